Imports IOLDT_IODI
Imports Xunit

' Each test shows a form of its own on its own thread: none run in parallel.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The device GUI joined to the stand-in host by the example's HostForm, on the example's device
''' file with the test's own lines added after it (a later line wins).
''' </summary>
Friend Class HostedGui
    Implements IDisposable

    Public ReadOnly Device As clsHostStandIn
    Public ReadOnly Form As Form
    Public ReadOnly Gui As QualeTra.ucIODI
    Private ReadOnly File As String = IO.Path.GetTempFileName

    Public Sub New(ParamArray lines As String())
        Dim exampleFile = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "device.txt")
        IO.File.WriteAllLines(File, IO.File.ReadAllLines(exampleFile).Concat(lines))
        Device = New clsHostStandIn(File)
        Form = QualeTraHost.modHost.HostForm(Device)
        Gui = CType(Form.Controls(0), QualeTra.ucIODI)
        Form.Show()
    End Sub

    Public Function Ctl(Of T As Control)(name As String) As T
        ' The teach controls hold controls of the same names as the GUI's own.
        Return CType(Gui.Controls.Find(name, True).First(Function(c) Not TypeOf c.Parent Is QualeTra.ucTeach), T)
    End Function

    Public Function Teach(name As String) As QualeTra.ucTeach
        Return Ctl(Of QualeTra.ucTeach)(name)
    End Function

    ''' <summary>
    ''' Runs the form's message loop, so that the process data timer ticks, until the condition holds.
    ''' </summary>
    Public Sub WaitFor(condition As Func(Of Boolean))
        Dim sw = Stopwatch.StartNew
        Do Until condition() OrElse sw.ElapsedMilliseconds > 5000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condition())
    End Sub

    Public Sub WaitForProcessData()
        WaitFor(Function() Ctl(Of TextBox)("TBR").Text <> "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        Form.Dispose()
        IO.File.Delete(File)
    End Sub
End Class
