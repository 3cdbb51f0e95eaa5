' Implements a Windows Forms test client that sends a text message over TCP to a server and shows
' the reply. It can also start a server executable with command-line options and host an
' in-process echo server. The send handler writes the message, copies every reply byte into
' logs\FClientTester.out, then reads that file back as text into the output box. The echo server
' instance is kept in one property, replaced on each relaunch and halted when the form closes.
' Both log files are deleted at construction, so each session starts from empty logs.
Imports System.Text
Imports System.IO
Imports System.Net.Sockets
Imports com.renreto.thermfw.dotnet.crr.util

Public Class FClientTester

    Public Const DEFAULT_PORT                   As Integer = 666
    Public Const DEFAULT_ECHO_SERVER_PORT       As Integer = 555
    Public Const DEFAULT_HOST                   As String  = "localhost"
    Public Const DEFAULT_ENDMESSAGE             As String  = "FINE-FILE"
    Public Const DEFAULT_MESSAGE                As String  = "Il server è attivo?" & vbCrLf & DEFAULT_ENDMESSAGE
    ''' <summary>
    ''' Used both to encode the outgoing message and to decode the saved reply, so the text
    ''' round-trips with one code page.
    ''' </summary>
    Public Const DEFAULT_ENCODING               As String  = "Windows-1252"

    ''' <summary>
    ''' Holds the running echo server, or Nothing when none has been launched or it has been halted.
    ''' </summary>
    Private m_EchoServer                        As EchoServerTester

    Public Sub New()
        InitializeComponent()
        ' Turns off the cross-thread check on controls, so code handed a control, such as the text
        ' box passed to the echo server, is not stopped by it when called off the UI thread.
        Control.CheckForIllegalCrossThreadCalls = False
        EchoServer = Nothing
        ' Both deletes share one Try, so if the first file is missing and DeleteFile throws, the
        ' second delete is skipped and the error is ignored.
        Try
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\logs\EchoClientHandlerTest.log")
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\logs\FClientTester.out")
        Catch ex As Exception
            'nop
        End Try
    End Sub

    Public Property EchoServer As EchoServerTester
        Get
            Return m_EchoServer
        End Get
        Set(ByVal value As EchoServerTester)
            m_EchoServer = value
        End Set
    End Property

    Private Sub btnLaunchExeServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunchExeServer.Click
        Dim sConf   As String
        Dim sCmd    As String = txtServerExe.Text.Trim()
        Dim sParam  As String
        Dim sPort   As String = txtPort.Text
        ' Each option is added only when its box is non-blank; port "666" and config "c:\a.xml"
        ' give "-port:666 -pathconfig:c:\a.xml" after the trailing space is trimmed, and two blank
        ' boxes give "".
        sPort = If(sPort.Trim() <> "", "-port:" & sPort.Trim() & " ", "")
        sConf = txtConfServer.Text
        sConf = If(sConf.Trim() <> "", "-pathconfig:" & sConf.Trim() & " ", "")
        sParam = (sPort & sConf).Trim()
        Try
            MCRRUtil.ExeLauncher(sCmd, sParam, False)
        Catch ex As Exception
            Mex(ex.Message & vbCrLf & ex.StackTrace, True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows nothing for a Nothing message; iserr picks both the caption and the icon.
    ''' </summary>
    Private Sub Mex(ByVal msg As String, ByVal iserr As Boolean)
        If Not msg Is Nothing Then
            MessageBox.Show(msg, If(iserr, "ERRORS", "INFORMATION"), MessageBoxButtons.OK, If(iserr, MessageBoxIcon.Error, MessageBoxIcon.Information))
        End If
    End Sub

    ''' <summary>
    ''' Any failure, from a non-numeric port to a refused connection, is reported through Mex, and
    ''' the Finally block still closes what was opened and writes the end banner.
    ''' </summary>
    Private Sub btnSendData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendData.Click
        Me.Text = ""
        Dim br            As BinaryReader  = Nothing
        Dim bw            As BinaryWriter  = Nothing
        Dim client        As TcpClient
        Dim bResp         As Byte
        Dim enc           As Encoding
        Dim pathOfFile    As String
        Dim strReadedLine As String
        Dim serverHost    As String
        Dim inputData     As String
        Dim netStream     As NetworkStream
        Dim writer        As StreamWriter
        Dim port          As Integer
        Dim stmReader     As StreamReader  = Nothing

        writer = Nothing
        netStream = Nothing
        client = Nothing
        inputData = txtData.Text

        enc = Encoding.GetEncoding(DEFAULT_ENCODING)
        serverHost = txtHostServer.Text
        Try
            port = CInt(txtPort.Text)
            txtClientOut.AppendText(vbCrLf)
            txtClientOut.AppendText("=.=.=.=.=.=.=.=.=.=.=.=.=.=.=.=.=." & vbCrLf)
            txtClientOut.AppendText("[" & Now.ToLongDateString() & " - " & Now.ToLongTimeString() & "]" & vbCrLf)
            txtClientOut.AppendText("Start client." & vbCrLf)
            txtClientOut.AppendText("==================================" & vbCrLf)
            txtClientOut.AppendText("Host       : " & serverHost & vbCrLf)
            txtClientOut.AppendText("Port       : " & port & vbCrLf)
            txtClientOut.AppendText("Encoding   : " & enc.EncodingName & vbCrLf)
            txtClientOut.AppendText("==================================" & vbCrLf)
            txtClientOut.AppendText(">> Open socket..." & vbCrLf)
            client = New TcpClient(serverHost, port)
            txtClientOut.AppendText(">> Write on stream socket..." & vbCrLf)
            netStream = client.GetStream()
            writer = New StreamWriter(netStream, enc)
            ' WriteLine adds a CRLF after the message, and Flush pushes the buffered text onto the
            ' socket before reading starts.
            writer.WriteLine(inputData)
            writer.Flush()
            txtClientOut.AppendText(">> Read from stream server socket..." & vbCrLf)
            txtClientOut.AppendText("[" & Now.ToLongDateString() & " - " & Now.ToLongTimeString() & "]" & vbCrLf)
            ' The reader takes bytes straight from the network stream until the server closes its
            ' side, so a server that never closes keeps this handler blocked on the UI thread.
            br = New BinaryReader(netStream)
            If Not Directory.Exists(My.Application.Info.DirectoryPath & "\logs") Then
                Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\logs")
            End If
            pathOfFile = My.Application.Info.DirectoryPath & "\logs\FClientTester.out"
            ' FileMode.Create truncates an existing file, so the file holds only the latest reply.
            bw = New BinaryWriter(New FileStream(pathOfFile, FileMode.Create))
            Try
                ' Copying stops when ReadByte throws at end of stream; a socket error goes on to
                ' the outer Catch.
                bResp = br.ReadByte
                While bResp <> -1
                    bw.Write(bResp)
                    bResp = br.ReadByte
                End While
            Catch ex As EndOfStreamException
                'nop
            End Try
            ' The writer is closed and cleared here so the file is released before the
            ' StreamReader opens it, and so the Finally block does not close it a second time.
            bw.Flush()
            bw.Close()
            bw = Nothing
            txtClientOut.AppendText(vbCrLf)
            txtClientOut.AppendText("---> See " & pathOfFile & vbCrLf)
            txtClientOut.AppendText(vbCrLf)
            txtClientOut.AppendText("[" & Now.ToLongDateString() & " - " & Now.ToLongTimeString() & "]" & vbCrLf)
            txtClientOut.AppendText(">> Reading " & pathOfFile & " (as text)..." & vbCrLf)
            txtClientOut.AppendText("==================================" & vbCrLf)
            ' The saved bytes are decoded with the same encoding used to send, and echoed line by
            ' line into the output box.
            stmReader = New StreamReader(pathOfFile, enc)
            strReadedLine = stmReader.ReadLine()
            While (strReadedLine IsNot Nothing)
                txtClientOut.AppendText(strReadedLine & vbCrLf)
                strReadedLine = stmReader.ReadLine()
            End While
            txtClientOut.AppendText("==================================" & vbCrLf)
            txtClientOut.AppendText(vbCrLf)
            txtClientOut.AppendText("Done" & vbCrLf)
        Catch ex As Exception
            Mex(ex.Message & vbCrLf & ex.StackTrace, True)
        Finally
            ' Closing the client also ends the network stream the readers and writer were built
            ' on.
            If client IsNot Nothing Then
                client.Close()
            End If
            If Not bw Is Nothing Then
                bw.Close()
            End If
            If Not stmReader Is Nothing Then
                stmReader.Close()
            End If
            txtClientOut.AppendText("End client." & vbCrLf)
            txtClientOut.AppendText("[" & Now.ToLongDateString() & " - " & Now.ToLongTimeString() & "]" & vbCrLf)
            txtClientOut.AppendText("=.=.=.=.=.=.=.=.=.=.=.=.=.=.=.=.=." & vbCrLf)
        End Try
    End Sub

    Private Sub FClientTester_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtData.Text = DEFAULT_MESSAGE
        ' Integer constants are turned into text implicitly when assigned to the Text properties.
        txtEchoSeverPort.Text = DEFAULT_ECHO_SERVER_PORT
        txtHostServer.Text = DEFAULT_HOST
        txtPort.Text = DEFAULT_PORT
        txtServerExe.Text = "C:\work\NET\Panthera\V3R0M8\Therm\CRR2008PrintServer\PrintServerConsole\bin\Debug\CRR2008Server.exe"
    End Sub

    ''' <summary>
    ''' A non-numeric port makes CInt throw before the old server is touched, so it keeps running in
    ''' that case.
    ''' </summary>
    Private Sub btnLaunchEchoServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunchEchoServer.Click
        txtOutEchoServer.Text = ""
        Try
            Dim port As Integer = CInt(txtEchoSeverPort.Text)
            ' The previous instance is halted before the field is replaced, so a relaunch does not
            ' leave it running unreferenced.
            If EchoServer IsNot Nothing Then
                EchoServer.Halt()
            End If
            EchoServer = Nothing
            EchoServer = New EchoServerTester(port, txtOutEchoServer)
            txtClientOut.AppendText(vbCrLf & vbCrLf & "New EchoServer On (see Out Echo Server tab)")
        Catch ex As Exception
            Mex(ex.Message & vbCrLf & ex.StackTrace, True)
        End Try
    End Sub

    ''' <summary>
    ''' Each visit to the tab replaces the box with the log file contents; if the log does not exist
    ''' yet, for example before any client has connected, the read fails and an error box is shown.
    ''' </summary>
    Private Sub tabOutEchoServer_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabOutEchoServer.Enter
        Try
            txtOutEchoServer.Text = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\logs\EchoClientHandlerTest.log")
        Catch ex As Exception
            Mex(ex.Message & vbCrLf & ex.StackTrace, True)
        End Try
    End Sub

    ''' <summary>
    ''' Halting here stops the echo server when the form closes, since nothing else stops it.
    ''' </summary>
    Private Sub FClientTester_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If EchoServer IsNot Nothing Then
            EchoServer.Halt()
        End If
        EchoServer = Nothing
    End Sub

End Class
