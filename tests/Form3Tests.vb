Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

' Windows Forms: all tests in this one class, so that they run one at a time.
Public Class Form3Tests

    Private Shared ReadOnly StandInProxy As String = StartStandIn()

    Private Shared Function StartStandIn() As String
        ' Port 0 lets the system choose a free port, which is then read back from LocalEndpoint so
        ' the returned URL names the real one.
        Dim listener As Sockets.TcpListener = SiteStandIn.Listen(0)
        ' Serve loops for ever, so it runs on a background thread, which does not keep the test
        ' process alive once the tests finish.
        Dim serving As New Thread(Sub() SiteStandIn.Serve(listener)) With {.IsBackground = True}
        serving.Start()
        Return "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

    ' Calls onTick every 200 ms while run runs its message loop.
    Private Shared Sub RunWithTimer(run As Action, onTick As Action)
        ' This timer ticks on the thread that runs the message loop, so onTick may touch the
        ' forms; it is started before run, because run blocks until its loop ends.
        Using timer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub() onTick()
            timer.Start()
            run()
        End Using
    End Sub

    <Fact>
    Public Sub StartRunsForm3AsMainFormUntilItCloses()
        Dim title As String = Nothing
        ' The entry point is called with an empty argument array and returns only when its main
        ' form closes, so the tick reads the title and closes the form.
        RunWithTimer(Sub() GetType(Form3).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}),
                     Sub()
                         Dim main As Form3 = Application.OpenForms.OfType(Of Form3)().FirstOrDefault()
                         If main IsNot Nothing Then title = main.Text : main.Close()
                     End Sub)
        Assert.Equal("Connection test - DXSU", title)
    End Sub

    <Theory>
    <InlineData("Button1", True, "You are connected to the internet!")>
    <InlineData("Button2", True, "You are connected to the internet!")>
    <InlineData("Button3", True, "You are connected to the internet!")>
    <InlineData("Button1", False, "You are not connected to the internet!")>
    <InlineData("Button2", False, "You are not connected to the internet!")>
    <InlineData("Button3", False, "You are not connected to the internet!")>
    Public Sub ButtonSaysWhetherConnected(button As String, sitesReachable As Boolean, expected As String)
        ' Nothing listens on port 1 of this machine.
        WebRequest.DefaultWebProxy = New WebProxy(If(sitesReachable, StandInProxy, "http://127.0.0.1:1"))
        Dim form As New Form3()
        ' The click waits for Shown so that it happens inside the running message loop, where the
        ' message box can be seen by the timer.
        AddHandler form.Shown, Sub() CType(form.Controls(button), Button).PerformClick()
        Dim shown As String = Nothing
        RunWithTimer(Sub() Application.Run(form),
                     Sub()
                         ' Form3 is closed a tick after the message box: closing both in one tick hangs.
                         If shown IsNot Nothing Then form.Close() : Return
                         Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                         If box Is Nothing Then Return
                         ' The message box is an open form, and its text is read by reflection
                         ' from its non-public msgbox_text field.
                         shown = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                         box.Close()
                     End Sub)
        Assert.Equal(expected, shown)
    End Sub

End Class
