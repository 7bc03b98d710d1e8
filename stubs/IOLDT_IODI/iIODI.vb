' Stand-in for the host program's device GUI contract (IOLDT_IODI), which is not part of this
' project: only the members that the QualeTra device GUI calls. iIODI is a MustInherit class
' because the device GUI imports its nested types.

''' <summary>
''' Access to the device's variables by name, and to its process data and port state.
''' </summary>
Public MustInherit Class iIODI

    Public Enum eCommState
        COMM_DOWN
        COMM_OK
        COMM_STARTUP
    End Enum

    Public Enum eUserRole
        ROLE_OBSERVER
        ROLE_MAINTENANCE
        ROLE_SPECIALIST
    End Enum

    Public Enum eWriteMode
        SingleShot
    End Enum

    Public Enum e_VariableState
        ReadOK
        DifferentValue
        AccessRestricted
        UserWriteRequest
        DefaultNone
        WriteError
        ReadError
    End Enum

    Public Class clsPortState
        Public CommState As eCommState = eCommState.COMM_DOWN
        Public UserRole As eUserRole = eUserRole.ROLE_OBSERVER
        Public PDAccess As String = ""
        Public IODD As String = ""
        Public Language As String = ""
    End Class

    Public Class clsEvent
    End Class

    Public Class clsItemValue
        Public value As String = ""
        Public state As e_VariableState = e_VariableState.DefaultNone
    End Class

    Public MustOverride Function GetPortState() As clsPortState

    Public MustOverride Sub SetWriteMode(ByVal WriteMode As eWriteMode)

    Public MustOverride Sub ReadVariable(ByVal Name As String, ByRef Item As clsItemValue, ByVal FromDevice As Boolean)

    Public MustOverride Sub WriteVariable(ByVal Name As String, ByVal Value As String, ByVal ToDevice As Boolean, ByVal Verify As Boolean)

    Public MustOverride Function ReadProcessData() As Byte()

    Public MustOverride Sub WriteProcessDataOutput(ByVal Data() As Byte, ByVal Valid As Boolean)

End Class

''' <summary>
''' Access to the device by index and subindex. A result of 0 means success.
''' </summary>
Public Interface iIODI_direct

    Function ReadVariable(ByVal Index As UShort, ByVal Subindex As Byte, ByRef Data() As Byte) As UShort

    Function WriteVariable(ByVal Index As UShort, ByVal Subindex As Byte, ByVal Data() As Byte) As UShort

End Interface
