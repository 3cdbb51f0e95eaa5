' Replacement for the outside simpleserver socket library, which cannot be had here:
' only the members that this project calls.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Namespace it.l.r.h.network.socket.simpleserver.core

    ''' <summary>
    ''' Reads a request up to and including the line equal to the end message, sends it back
    ''' (as text through ElaborateText, or as the bytes received when AsBinary) and closes the connection.
    ''' </summary>
    Public Class EchoClientHandler
        Implements IClientHandler

        Protected Const BUFFER_SIZE As Integer = 4096
        Protected Shared ReadOnly TEXT_ENCODING As Encoding = Encoding.GetEncoding("Windows-1252")

        Private m_EndMessage As String
        Private m_Client As TcpClient

        Public Property AsBinary As Boolean

        Public Sub SetEndMessage(ByVal s As String)
            m_EndMessage = s
        End Sub

        Protected Overridable Sub InitFromTemplate(ByVal c As TcpClient, ByVal s As Server, ByVal sid As String, Optional ByVal clienthandler As IClientHandler = Nothing) Implements IClientHandler.InitFromTemplate
            m_Client = c
            Dim template As EchoClientHandler = TryCast(clienthandler, EchoClientHandler)
            If template IsNot Nothing Then
                m_EndMessage = template.m_EndMessage
                AsBinary = template.AsBinary
            End If
        End Sub

        Protected Overridable Sub Run() Implements IClientHandler.Run
            Try
                Dim netstream As NetworkStream = m_Client.GetStream()
                Dim request As Byte() = ReadRequest(New BufferedStream(netstream, BUFFER_SIZE))
                If AsBinary Then
                    netstream.Write(request, 0, request.Length)
                    netstream.Flush()
                Else
                    ElaborateText(TEXT_ENCODING.GetString(request), netstream, netstream, BUFFER_SIZE)
                End If
            Finally
                m_Client.Close()
            End Try
        End Sub

        ''' <summary>The echo: writes the text back in the encoding it came in.</summary>
        Protected Overridable Sub ElaborateText(ByVal text As String, ByVal netstream As NetworkStream, ByVal outstream As Stream, ByVal buffer As Integer)
            Dim writer As New StreamWriter(outstream, TEXT_ENCODING, buffer)
            writer.Write(text)
            writer.Flush()
        End Sub

        Private Function ReadRequest(ByVal instream As Stream) As Byte()
            Dim request As New MemoryStream()
            Dim lineStart As Integer = 0
            Dim b As Integer = instream.ReadByte()
            While b <> -1
                request.WriteByte(CByte(b))
                If b = 10 Then
                    Dim line As String = TEXT_ENCODING.GetString(request.GetBuffer(), lineStart, CInt(request.Length) - lineStart)
                    If line.TrimEnd(ControlChars.Cr, ControlChars.Lf) = m_EndMessage Then
                        Exit While
                    End If
                    lineStart = CInt(request.Length)
                End If
                b = instream.ReadByte()
            End While
            Return request.ToArray()
        End Function
    End Class

End Namespace
