''' <summary>
''' Base user control whose four overridable members each throw NotImplementedException, so a
''' derived control must override every member that callers use; iIOMI_ID hands out an instance
''' through its ucIOMI property.
''' </summary>
Public Class clsUcIOMI
    Inherits System.Windows.Forms.UserControl

    Public Overridable Function Activate(ByRef Configuration As IOLDT_IOMI.iIOMI.clsConfiguration, CommState As iIOMI.eCommState, Lang As String, CheckVariableListOnly As Boolean) As IOLDT_IOMI.iIOMI.eConfigError
        Throw New NotImplementedException
    End Function

    Public Overridable Sub Deactivate()
        Throw New NotImplementedException
    End Sub

    Public Overridable Sub SetIOMI(ByRef pIOMI As iIOMI)
        Throw New NotImplementedException
    End Sub

    Public Overridable Function SupportsConfPDLength() As Boolean
        Throw New NotImplementedException
    End Function

End Class
