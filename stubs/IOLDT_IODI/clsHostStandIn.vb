' Stand-in for the host program and the device behind it, which are not part of this project. It
' holds the device on plain data loaded from a text file of name=value lines, and prints each write
' it receives to the console:
'   CommState=COMM_OK, UserRole=ROLE_SPECIALIST, PDAccess=..., IODD=..., Language=...
'   PDIn=<process data input as hex bytes>
'   <index>=<hex bytes>       a direct index (index 2 takes the system commands)
'   <name>=<value>            a named variable
' Blank lines and lines starting with # are skipped.

''' <summary>
''' Serves iIODI and iIODI_direct from the data of a device file.
''' </summary>
Public Class clsHostStandIn
    Inherits iIODI
    Implements iIODI_direct

    Public Const IDX_NOTAVAIL As UShort = &H8011

    Public PortState As New clsPortState
    Public WriteMode As eWriteMode
    Public Variables As New Dictionary(Of String, String)
    Public Indexes As New Dictionary(Of UShort, Byte())
    Public ProcessDataIn() As Byte = {}
    Public ProcessDataOut() As Byte = {}
    ''' <summary>
    ''' Every write received, in order, as printed.
    ''' </summary>
    Public Writes As New List(Of String)

    Public Sub New(ByVal DeviceFile As String)
        For Each line As String In IO.File.ReadAllLines(DeviceFile)
            If line.Trim = "" OrElse line.StartsWith("#") Then Continue For
            Dim name As String = line.Substring(0, line.IndexOf("=")).Trim
            Dim value As String = line.Substring(line.IndexOf("=") + 1).Trim
            Select Case name
                Case "CommState"
                    PortState.CommState = [Enum].Parse(GetType(eCommState), value)
                Case "UserRole"
                    PortState.UserRole = [Enum].Parse(GetType(eUserRole), value)
                Case "PDAccess"
                    PortState.PDAccess = value
                Case "IODD"
                    PortState.IODD = value
                Case "Language"
                    PortState.Language = value
                Case "PDIn"
                    ProcessDataIn = HexBytes(value)
                Case Else
                    If IsNumeric(name) Then
                        Indexes(CUShort(name)) = HexBytes(value)
                    Else
                        Variables(name) = value
                    End If
            End Select
        Next
    End Sub

    Private Shared Function HexBytes(ByVal text As String) As Byte()
        Return Array.ConvertAll(text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries), Function(b) Convert.ToByte(b, 16))
    End Function

    Private Sub Log(ByVal text As String)
        Writes.Add(text)
        Console.WriteLine(text)
    End Sub

    Public Overrides Function GetPortState() As clsPortState
        Return PortState
    End Function

    Public Overrides Sub SetWriteMode(ByVal WriteMode As eWriteMode)
        Me.WriteMode = WriteMode
        Log("SetWriteMode " & WriteMode.ToString)
    End Sub

    Public Overrides Sub ReadVariable(ByVal Name As String, ByRef Item As clsItemValue, ByVal FromDevice As Boolean)
        If Variables.ContainsKey(Name) Then
            Item.value = Variables(Name)
            Item.state = e_VariableState.ReadOK
        Else
            Item.value = ""
            Item.state = e_VariableState.ReadError
        End If
    End Sub

    Public Overrides Sub WriteVariable(ByVal Name As String, ByVal Value As String, ByVal ToDevice As Boolean, ByVal Verify As Boolean)
        Variables(Name) = Value
        Log("WriteVariable " & Name & "=" & Value & " (" & ToDevice & ", " & Verify & ")")
    End Sub

    Public Overrides Function ReadProcessData() As Byte()
        Return ProcessDataIn
    End Function

    Public Overrides Sub WriteProcessDataOutput(ByVal Data() As Byte, ByVal Valid As Boolean)
        ProcessDataOut = CType(Data.Clone, Byte())
        Log("WriteProcessDataOutput " & BitConverter.ToString(Data) & " (" & Valid & ")")
    End Sub

    Public Function ReadIndex(ByVal Index As UShort, ByVal Subindex As Byte, ByRef Data() As Byte) As UShort Implements iIODI_direct.ReadVariable
        If Not Indexes.ContainsKey(Index) Then Return IDX_NOTAVAIL
        Data = CType(Indexes(Index).Clone, Byte())
        Return 0
    End Function

    Public Function WriteIndex(ByVal Index As UShort, ByVal Subindex As Byte, ByVal Data() As Byte) As UShort Implements iIODI_direct.WriteVariable
        If Not Indexes.ContainsKey(Index) Then Return IDX_NOTAVAIL
        Indexes(Index) = CType(Data.Clone, Byte())
        Log("WriteIndex " & Index & "." & Subindex & " " & BitConverter.ToString(Data))
        Return 0
    End Function

End Class
