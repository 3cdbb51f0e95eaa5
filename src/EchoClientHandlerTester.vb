Imports System.IO
Imports it.l.r.h.network.socket.simpleserver.core

'''	<summary>
''' The Class defines a log destination file and relies on the
''' ElaborateText() method to write the data collected to that file
''' after the echo.
''' </summary>
''' <remarks>
''' This class is intended, thus, to be used to develop other classes as
''' a reference model or extended to be used as well as it is.
''' </remarks>
Public Class EchoClientHandlerTester
	Inherits EchoClientHandler

	Protected m_logFile As String

	Sub New()
		' required by compiler
		MyBase.New()

		' The EchoClientHandler does not log anything.
		' And the str_end is "FINE-FILE"
		MyBase.SetEndMessage("FINE-FILE")
		' Only the bare file name is set here; PrepareLogs prefixes the logs folder to it, so
		' it must run once per instance or the folder is prefixed twice.
		m_logFile = "EchoClientHandlerTest.log"
		Me.PrepareLogs()
	End Sub

	Protected Overrides Sub ElaborateText(ByVal text As String, ByVal netstream As System.Net.Sockets.NetworkStream, ByVal outstream As System.IO.Stream, ByVal buffer As Integer)
		MyBase.ElaborateText(text, netstream, outstream, buffer)
		' Logging runs after the base echo; True appends, so each received text adds a
		' CRLF-framed block to the same file.
		My.Computer.FileSystem.WriteAllText(m_logFile, vbCrLf + text + vbCrLf, True)
	End Sub

	Protected Sub PrepareLogs()
		Dim curr As String = My.Application.Info.DirectoryPath + "\logs"
		If Not Directory.Exists(curr) Then
			Directory.CreateDirectory(curr)
		End If
		m_logFile = curr + "\" + m_logFile
		' Deleting any old file means each new handler starts with an empty log.
		If File.Exists(m_logFile) Then
			File.Delete(m_logFile)
		End If
	End Sub

End Class
