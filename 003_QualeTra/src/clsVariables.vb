''' <summary>
''' The device variables by the names the host knows them, the system command codes and the
''' process data image.
''' </summary>
Public Class clsVariables

    Public Class clsVariable
        Public ReadOnly Name As String

        Public Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub
    End Class

    ' System commands, written as one byte to index 2. 130 is IO-Link's Restore factory settings;
    ' the others are the device's own, from the vendor range.
    Public Const SC_RestoreFactorySettings As Byte = 130
    Public Const SC_TeachColor1 As Byte = 160
    Public Const SC_TeachColor2 As Byte = 161
    Public Const SC_TeachColor3 As Byte = 162
    Public Const SC_TeachColor4 As Byte = 163
    Public Const SC_TeachClear As Byte = 164
    Public Const SC_TeachIR As Byte = 165
    Public Const SC_WhiteCalibration As Byte = 166

    Public V_AMB_Red_Value1 As New clsVariable("V_AMB_Red_Value1")
    Public V_AMB_Red_Value2 As New clsVariable("V_AMB_Red_Value2")
    Public V_AMB_Red_Value3 As New clsVariable("V_AMB_Red_Value3")
    Public V_AMB_Red_Value4 As New clsVariable("V_AMB_Red_Value4")
    Public V_AMB_Green_Value1 As New clsVariable("V_AMB_Green_Value1")
    Public V_AMB_Green_Value2 As New clsVariable("V_AMB_Green_Value2")
    Public V_AMB_Green_Value3 As New clsVariable("V_AMB_Green_Value3")
    Public V_AMB_Green_Value4 As New clsVariable("V_AMB_Green_Value4")
    Public V_AMB_Blue_Value1 As New clsVariable("V_AMB_Blue_Value1")
    Public V_AMB_Blue_Value2 As New clsVariable("V_AMB_Blue_Value2")
    Public V_AMB_Blue_Value3 As New clsVariable("V_AMB_Blue_Value3")
    Public V_AMB_Blue_Value4 As New clsVariable("V_AMB_Blue_Value4")
    Public V_AMB_Clear_Limit As New clsVariable("V_AMB_Clear_Limit")
    Public V_AMB_IR_Limit As New clsVariable("V_AMB_IR_Limit")
    Public V_AMB_Filter As New clsVariable("V_AMB_Filter")
    Public V_AMBPGA As New clsVariable("V_AMBPGA")
    Public V_AMBTIM As New clsVariable("V_AMBTIM")

    Public PD As New clsPD

    ''' <summary>
    ''' The process data image, in IO-Link byte order (big-endian).
    ''' Input, 13 bytes: Red, Green, Blue, Clear and IR as UInt16 in bytes 0 to 9; Temp as Int16 in
    ''' tenths of a degree in bytes 10 and 11; byte 12, bits 0 to 7: Color0, Color1, Color2, Color3,
    ''' ClearLimit, IRLimit, TemperatureLimit, Pin2.
    ''' Output, 1 byte: bit 0 is Pin2.
    ''' </summary>
    Public Class clsPD
        Public ReadValues() As Byte
        Public OutputValues() As Byte = {0}

        Private Function Word(ByVal Offset As Integer) As Integer
            Return ReadValues(Offset) * 256 + ReadValues(Offset + 1)
        End Function

        Private Function Bit(ByVal BitNumber As Integer) As Boolean
            Return (ReadValues(12) And (1 << BitNumber)) <> 0
        End Function

        Public Function TN_PDIn_Red() As Integer
            Return Word(0)
        End Function

        Public Function TN_PDIn_Green() As Integer
            Return Word(2)
        End Function

        Public Function TN_PDIn_Blue() As Integer
            Return Word(4)
        End Function

        Public Function TN_PDIn_Clear() As Integer
            Return Word(6)
        End Function

        Public Function TN_PDIn_IR() As Integer
            Return Word(8)
        End Function

        Public Function TN_PDIn_Temp() As Integer
            Dim Temp As Integer = Word(10)
            If Temp > Short.MaxValue Then Temp -= 65536
            Return Temp
        End Function

        Public Function TN_PDIn_Color0() As Boolean
            Return Bit(0)
        End Function

        Public Function TN_PDIn_Color1() As Boolean
            Return Bit(1)
        End Function

        Public Function TN_PDIn_Color2() As Boolean
            Return Bit(2)
        End Function

        Public Function TN_PDIn_Color3() As Boolean
            Return Bit(3)
        End Function

        Public Function TN_PDIn_ClearLimit() As Boolean
            Return Bit(4)
        End Function

        Public Function TN_PDIn_IRLimit() As Boolean
            Return Bit(5)
        End Function

        Public Function TN_PDIn_TemperatureLimit() As Boolean
            Return Bit(6)
        End Function

        Public Function TN_PDIn_Pin2() As Boolean
            Return Bit(7)
        End Function

        Public Property TN_PDOut_Pin2() As Boolean
            Get
                Return (OutputValues(0) And 1) <> 0
            End Get
            Set(ByVal Value As Boolean)
                If Value Then
                    OutputValues(0) = OutputValues(0) Or CByte(1)
                Else
                    OutputValues(0) = OutputValues(0) And CByte(&HFE)
                End If
            End Set
        End Property
    End Class

End Class
