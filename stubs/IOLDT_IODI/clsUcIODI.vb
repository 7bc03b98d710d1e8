' Stand-in for the host program's device GUI contract (IOLDT_IODI), which is not part of this
' project: only the members that the QualeTra device GUI calls.

''' <summary>
''' Base for each device's user control. Every member throws NotImplementedException, so a device
''' GUI must override each one the host calls.
''' </summary>
Public Class clsUcIODI
    Inherits System.Windows.Forms.UserControl

    Public Overridable Sub SetIODI(ByRef pIODI As iIODI)
        Throw New NotImplementedException
    End Sub

    Public Overridable Sub SetIODI_direct(ByRef pIODI_direct As iIODI_direct)
        Throw New NotImplementedException
    End Sub

    Public Overridable Sub PortStateChanged(ByVal PortState As iIODI.clsPortState)
        Throw New NotImplementedException
    End Sub

    Public Overridable Sub Activate()
        Throw New NotImplementedException
    End Sub

    Public Overridable Sub ParameterChanged()
        Throw New NotImplementedException
    End Sub

    Public Overridable Sub Deactivate()
        Throw New NotImplementedException
    End Sub

    Public Overridable Sub IOLEvent(ByVal Evt As iIODI.clsEvent)
        Throw New NotImplementedException
    End Sub

End Class
