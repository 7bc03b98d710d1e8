Imports IOLDT_IODI

''' <summary>
''' Does the host program's part: loads the device GUI on a form, hands it the stand-in device
''' from the file named on the command line and activates it.
''' </summary>
Public Module modHost

    Public Sub Main(ByVal args As String())
        If args.Length < 1 Then
            Console.WriteLine("usage: QualeTraHost.exe device.txt")
            Return
        End If
        Application.Run(HostForm(New clsHostStandIn(args(0))))
    End Sub

    ''' <summary>
    ''' Joins the device GUI to the host as the host program does; the GUI is the form's only control.
    ''' </summary>
    Public Function HostForm(ByVal host As clsHostStandIn) As Form
        Dim gui As New QualeTra.ucIODI
        Dim form As New Form With {.Text = "QualeTra", .AutoSize = True}
        form.Controls.Add(gui)
        gui.SetIODI(host)
        gui.SetIODI_direct(host)
        gui.Activate()
        AddHandler form.FormClosed, Sub() gui.Deactivate()
        Return form
    End Function

End Module
