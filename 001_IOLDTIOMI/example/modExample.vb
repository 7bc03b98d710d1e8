Imports IOLDT_IOMI
Imports IOLDT_IOMI.iIOMI.clsAddress

''' <summary>
''' Parses an address, compares it with a second one and decodes a module result code.
''' Arguments: address, result code in hex, second address.
''' </summary>
Module modExample
    Function Main(args As String()) As Integer
        If args.Length < 3 Then
            Console.WriteLine("usage: IOLDTIOMIExample.exe ""(2|447|0|0 Port=3)"" 00018011 ""(2|500|0|0 Port=1)""")
            Return 1
        End If
        Dim addr As New iIOMI.clsAddress
        Dim other As New iIOMI.clsAddress
        If Not addr.SetAddr(args(0)) Or Not other.SetAddr(args(2)) Then
            Console.WriteLine("not an address")
            Return 2
        End If
        Console.WriteLine("address:  " & addr.ToString)
        Console.WriteLine("MaxLevel: " & addr.MaxLevel)
        For Each code In {eCompare.LT, eCompare.EQ, eCompare.GT}
            If addr.Compare(other, code) Then Console.WriteLine("compare:  " & code.ToString & " " & other.ToString)
        Next
        Dim result As New clsSMIResult(Convert.ToUInt32(args(1), 16))
        Console.WriteLine("result:   " & result.Result.ToString & " from " & result.Instance.ToString)
        Return 0
    End Function
End Module
