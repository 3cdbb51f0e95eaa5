Imports System.IO
Imports System.Text
Imports Xunit

''' <summary>
''' Drives the echo-server and client parts of the window through FormDriver; each test makes and
''' disposes its own window, and Closing_HaltsEchoServer checks that disposing it stops the echo
''' server it launched.
''' </summary>
Public Class EchoServerTests

    ''' <summary>
    ''' Launches the echo server on a free port and points the client box txtPort at that same port,
    ''' so btnSendData reaches it; the port is returned for Answers checks.
    ''' </summary>
    Private Shared Function LaunchEcho(ByVal w As FormDriver) As Integer
        ' FreePort only finds a port and releases it again, so nothing holds the port between this
        ' call and the launch.
        Dim port As Integer = FormDriver.FreePort()
        w.Box("txtEchoSeverPort").Text = port.ToString()
        w.Click("btnLaunchEchoServer")
        w.Box("txtPort").Text = port.ToString()
        Return port
    End Function

    <Fact>
    Public Sub LaunchEchoServer_StartsThenRestartsOnSamePort()
        Using w As New FormDriver()
            Dim port As Integer = LaunchEcho(w)
            Assert.Contains("SERVER TESTER START", w.Box("txtOutEchoServer").Text)
            w.Click("btnSendData")
            ' A second launch while the server runs is expected to log the end line, start again
            ' and leave the same port answering.
            w.Click("btnLaunchEchoServer")
            Assert.Contains("SERVER TESTER (MAYBE) END", w.Box("txtOutEchoServer").Text)
            Assert.Contains("SERVER TESTER START", w.Box("txtOutEchoServer").Text)
            Assert.True(FormDriver.Answers(port))
        End Using
    End Sub

    <Fact>
    Public Sub SendData_ShowsEchoAndWritesReplyFile()
        Using w As New FormDriver()
            LaunchEcho(w)
            w.Click("btnSendData")
            Dim out As String = w.Box("txtClientOut").Text
            ' The default txtData, checked in StartTests, ends with the FINE-FILE line that
            ' matches the echo handler's end message, so both lines come back, each ending in CR
            ' LF.
            Assert.Contains("Il server è attivo?" & vbCrLf & "FINE-FILE" & vbCrLf, out)
            Assert.Contains("Done" & vbCrLf & "End client.", out)
            ' The reply file is read as code page 1252, the encoding the echo handler uses, so "è"
            ' compares equal.
            Assert.StartsWith("Il server è attivo?", File.ReadAllText(Path.Combine(w.LogsFolder, "FClientTester.out"), Encoding.GetEncoding(1252)))
        End Using
    End Sub

    <Fact>
    Public Sub SendData_WithNothingListening_ShowsErrorAndEndsClient()
        Using w As New FormDriver()
            ' A freshly freed port has no listener, so the client's connect is refused.
            w.Box("txtPort").Text = FormDriver.FreePort().ToString()
            ' ErrorBoxOf returns the caption of the box the click opens; a failed send is expected
            ' to show "ERRORS".
            Assert.Equal("ERRORS", w.ErrorBoxOf(Sub() w.Click("btnSendData")))
            Assert.Contains("End client.", w.Box("txtClientOut").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EchoLog_HoldsOnlyTheLastReceivedText()
        Using w As New FormDriver()
            LaunchEcho(w)
            w.Box("txtData").Text = "first" & vbCrLf & "FINE-FILE"
            w.Click("btnSendData")
            w.Box("txtData").Text = "second" & vbCrLf & "FINE-FILE"
            w.Click("btnSendData")
            Dim log As String = File.ReadAllText(Path.Combine(w.LogsFolder, "EchoClientHandlerTest.log"))
            Assert.Contains("second", log)
            ' The second send must replace the log, not append to it.
            Assert.DoesNotContain("first", log)
        End Using
    End Sub

    <Fact>
    Public Sub OutputTab_ShowsLogOrErrorWhenThereIsNone()
        Using w As New FormDriver()
            Dim tabs As System.Windows.Forms.TabControl = w.Tabs()
            ' Going to index 0, focusing and then to 2 makes a real change of tab, so the window's
            ' handling for entering the output tab runs each time.
            Dim enterOutputTab As Action = Sub()
                                               tabs.SelectedIndex = 0
                                               tabs.Focus()
                                               tabs.SelectedIndex = 2
                                           End Sub
            ' With no echo run yet, entering the output tab is expected to show an error box.
            Assert.Equal("ERRORS", w.ErrorBoxOf(enterOutputTab))
            tabs.SelectedIndex = 0
            LaunchEcho(w)
            w.Click("btnSendData")
            ' After one send, entering shows no box and the echoed text appears instead.
            Assert.Null(w.ErrorBoxOf(enterOutputTab))
            Assert.Contains("Il server è attivo?", w.Box("txtOutEchoServer").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Closing_HaltsEchoServer()
        Dim port As Integer
        Using w As New FormDriver()
            ' The port is kept outside the Using block so it can be checked after the window is
            ' closed and disposed.
            port = LaunchEcho(w)
            Assert.True(FormDriver.Answers(port))
        End Using
        Assert.False(FormDriver.Answers(port))
    End Sub

End Class
