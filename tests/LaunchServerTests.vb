Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports Xunit

Public Class LaunchServerTests

    <Fact>
    Public Sub LaunchServer_RunsStandInThatEchoesOnTheTypedPort()
        ' Records the mono-sgen processes already running, so the Finally block kills only those
        ' that appeared during the test.
        Dim before As Integer() = Process.GetProcessesByName("mono-sgen").Select(Function(p) p.Id).ToArray()
        Using w As New FormDriver()
            Dim port As Integer = FormDriver.FreePort()
            w.Box("txtServerExe").Text = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PrintServer.exe")
            w.Box("txtPort").Text = port.ToString()
            w.Box("txtConfServer").Text = "srv.conf"
            Try
                w.Click("btnLaunchExeServer")
                Dim waited As New Stopwatch()
                waited.Start()
                ' Polls every 200 ms for up to 20 seconds while the new process starts and binds;
                ' if it never answers, the send below fails the assertion.
                While Not FormDriver.Answers(port) AndAlso waited.ElapsedMilliseconds < 20000
                    Thread.Sleep(200)
                End While
                w.Click("btnSendData")
                Assert.Contains("Il server è attivo?" & vbCrLf & "FINE-FILE" & vbCrLf, w.Box("txtClientOut").Text)
            Finally
                For Each p As Process In Process.GetProcessesByName("mono-sgen")
                    If Not before.Contains(p.Id) Then p.Kill()
                Next
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LaunchServer_WithEmptyOrWrongPath_ShowsError()
        Using w As New FormDriver()
            ' An empty path and a file that does not exist both make starting the process throw;
            ' each must end in an error box.
            For Each exe As String In {"", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "missing.exe")}
                w.Box("txtServerExe").Text = exe
                Assert.Equal("ERRORS", w.ErrorBoxOf(Sub() w.Click("btnLaunchExeServer")))
            Next
            ' After both failures the window must still be open.
            Assert.True(w.Form.Visible)
        End Using
    End Sub

End Class
