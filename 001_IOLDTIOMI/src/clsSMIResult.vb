''' <summary>
''' Holds a result code together with the instance that reported it, either given as two parts or
''' unpacked from one 32-bit value whose low 16 bits carry the code and whose high 16 bits carry the
''' instance. clsConfigCheck starts with SMI_RESULT_UNSPECIFIC from SMI_INST_UNKNOWN through the
''' two-part constructor.
''' </summary>
Public Class clsSMIResult
    Public Enum eCode
        SMI_RESULT_SUCCESS = &H0
        SMI_RESULT_STATE_CONFLICT = &H1
        SMI_RESULT_NOT_SUPPORTED = &H2
        SMI_RESULT_SERVICE_PENDING = &H3
        SMI_RESULT_WRONG_PARAMETER = &H4
        SMI_RESULT_ABORT = &H8
        SMI_RESULT_FIRMWARE_NOT_COMPATIBLE = &H65
        SMI_RESULT_WRONG_COMMAND = &H68
        SMI_RESULT_TIMEOUT = &H6C
        SMI_RESULT_CONNECTION_LOST = &H6D
        SMI_RESULT_APP_DEV = &H8000
        SMI_RESULT_IDX_NOTAVAIL = &H8011
        SMI_RESULT_SUBIDX_NOTAVAIL = &H8012
        SMI_RESULT_SERV_NOTAVAIL = &H8020
        SMI_RESULT_SERV_NOTAVAIL_LOCCTRL = &H8021
        SMI_RESULT_SERV_NOTAVAIL_DEVCTRL = &H8022
        SMI_RESULT_IDX_NOT_ACCESSIBLE = &H8023
        SMI_RESULT_PAR_VALOUTOFRNG = &H8030
        SMI_RESULT_PAR_VALGTLIM = &H8031
        SMI_RESULT_PAR_VALLTLIM = &H8032
        SMI_RESULT_VAL_LENOVRRUN = &H8033
        SMI_RESULT_VAL_LENUNDRUN = &H8034
        SMI_RESULT_FUNC_NOTAVAIL = &H8035
        SMI_RESULT_FUNC_UNAVAILTEMP = &H8036
        SMI_RESULT_PAR_SETINVALID = &H8040
        SMI_RESULT_PAR_SETINCONSIST = &H8041
        SMI_RESULT_APP_DEVNOTRDY = &H8082
        SMI_RESULT_UNSPECIFIC = &H8100
        SMI_RESULT_COM_ERR = &H1000
        SMI_RESULT_I_SERVICE_TIMEOUT = &H1100
        SMI_RESULT_M_ISDU_CHECKSUM = &H5600
        SMI_RESULT_M_ISDU_ILLEGAL = &H5700
        SMI_RESULT_ARGBLOCK_NOT_SUPPORTED = &H4001
        SMI_RESULT_ARGBLOCK_INCONSISTENT = &H4002
        SMI_RESULT_DEVICE_NOT_ACCESSIBLE = &H4003
        SMI_RESULT_SERVICE_NOT_SUPPORTED = &H4004
        SMI_RESULT_DEVICE_NOT_IN_OPERATE = &H4005
        SMI_RESULT_MEMORY_OVERRUN = &H4006
        SMI_RESULT_PORT_NUM_INVALID = &H4011
        SMI_RESULT_ARGBLOCK_LENGTH_INVALID = &H4034
        SMI_RESULT_SERVICE_TEMP_UNAVAILABLE = &H4036
    End Enum


    Public Enum eInstance
        SMI_INST_DEVICE = &H0
        SMI_INST_IOLMPORT = &H1
        SMI_INST_IOLMMODULE = &H2
        SMI_INST_TOPOLOGY = &H4
        SMI_INST_DLL = &H8
        SMI_INST_UNKNOWN = &HFF
    End Enum

    Public Instance As eInstance
    Public Result As eCode

    Public Sub New(ByVal dllresult As UInt32)
        ' Masking with 65535 keeps the low 16 bits: for &H18011 Result becomes &H8011,
        ' SMI_RESULT_IDX_NOTAVAIL, and the shift below yields 1, SMI_INST_IOLMPORT.
        Me.Result = dllresult And 65535
        ' A high word above 8, such as 255 from &HFF0000, is not cast but mapped to
        ' SMI_INST_UNKNOWN.
        If dllresult >> 16 <= 8 Then
            Me.Instance = CType(dllresult >> 16, eInstance)
        Else
            Me.Instance = eInstance.SMI_INST_UNKNOWN
        End If

    End Sub

    ''' <summary>
    ''' Stores both parts exactly as given, with no range check on either.
    ''' </summary>
    Public Sub New(ByVal code As eCode, ByVal inst As eInstance)
        Me.Instance = inst
        Me.Result = code
    End Sub
    ''' <summary>
    ''' Overload for a raw 16-bit code, stored in Result unchanged whether or not eCode has a member
    ''' with that value.
    ''' </summary>
    Public Sub New(ByVal code As UInt16, ByVal inst As eInstance)
        Me.Instance = inst
        Me.Result = code
    End Sub

End Class
