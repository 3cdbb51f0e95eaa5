Imports System.Windows.Forms
Imports it.l.r.h.network.socket.simpleserver.core

''' <summary>
''' You must define a new client class with its ClientHandler implementation.
''' Then call this one having the reference of all form elements which may be 
''' affected by it.
''' </summary>
Public Class EchoServerTester
	Protected m_Server As Server
	Protected m_TextBox As TextBox

	Public Sub New(ByVal port As Integer, ByVal tb As TextBox)
		Try
			m_TextBox = tb
			Dim handler As New EchoClientHandlerTester()
			handler.AsBinary = False
			m_Server = New Server("SERVER TESTER", port, handler, Nothing, Nothing)
			m_Server.Start()
			Me.println(vbCrLf + "SERVER TESTER START" + vbCrLf)
		Catch ex As Exception
			Console.WriteLine(ex.StackTrace)
			Throw
		End Try
	End Sub

	Public ReadOnly Property AServer() As Server
		Get
			Return m_Server
		End Get
	End Property

	Public Function Halt() As Boolean
		If Not AServer Is Nothing Then
			AServer.StopProcess()
			' Clearing the reference makes a second Halt call do nothing.
			m_Server = Nothing
			Me.println(vbCrLf + "SERVER TESTER (MAYBE) END" + vbCrLf)
			Return True
		End If
		Return False
	End Function

	Protected Overridable Sub println(ByVal s As String)
		If Not s Is Nothing Then
			If Not m_TextBox Is Nothing Then
				' AppendText adds no line break, so callers wrap their messages in vbCrLf.
				m_TextBox.AppendText(s)
			End If
		End If
	End Sub
End Class
