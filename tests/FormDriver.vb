Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms

''' <summary>Drives the FClientTester window as a user does: boxes, buttons, tabs and error boxes.</summary>
Public Class FormDriver
    Implements IDisposable

    ''' <summary>
    ''' One window per driver; it is shown in the constructor so its controls are live and its Load
    ''' handlers have run.
    ''' </summary>
    Public ReadOnly Form As New FClientTester()

    Public Sub New()
        Form.Show()
    End Sub

    Public Function Box(ByVal name As String) As TextBox
        ' Find with True searches nested containers such as tab pages; an unknown name throws at
        ' (0) and a control of another type fails the cast.
        Return CType(Form.Controls.Find(name, True)(0), TextBox)
    End Function

    Public Function Tabs() As TabControl
        Return CType(Form.Controls.Find("tabctrlMain", True)(0), TabControl)
    End Function

    Public Sub Click(ByVal name As String)
        ' PerformClick raises Click as a user would, and the handlers run to the end before this
        ' returns.
        CType(Form.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Runs the action and closes the error box that it opens; returns that box's caption, or Nothing.</summary>
    Public Function ErrorBoxOf(ByVal action As Action) As String
        Dim caption As String = Nothing
        ' A Windows Forms timer ticks through the message loop, which a modal box keeps running,
        ' so the box can be closed while action is still blocked in it.
        Dim timer As New Timer()
        timer.Interval = 200
        AddHandler timer.Tick, Sub()
                                   ' ToList copies the list because closing forms changes
                                   ' OpenForms; every form other than the driven window counts,
                                   ' and with several the last caption wins.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f IsNot Form Then
                                           caption = f.Text
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        timer.Dispose()
        ' Nothing when the action opened no other form before the timer was stopped.
        Return caption
    End Function

    Public ReadOnly Property LogsFolder As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "logs")
        End Get
    End Property

    Public Shared Function FreePort() As Integer
        ' Port 0 makes the system pick a free port.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    Public Shared Function Answers(ByVal port As Integer) As Boolean
        Try
            ' Connecting succeeds only while something listens; a refused connect raises
            ' SocketException and gives False.
            Using c As New TcpClient("localhost", port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Close raises the window's closing events, where the echo server is expected to stop.
        Form.Close()
        Form.Dispose()
    End Sub
End Class
