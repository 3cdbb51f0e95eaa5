' Replacement for the outside simpleserver socket library, which cannot be had here:
' only the members that this project calls.
Imports System
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace it.l.r.h.network.socket.simpleserver.core

    ''' <summary>
    ''' A TCP server that accepts clients in the background and serves each one on its own thread
    ''' with a new handler made from the template handler.
    ''' </summary>
    Public Class Server
        Private m_Name As String
        Private m_Template As IClientHandler
        Private m_Log As TextWriter
        Private m_Listener As TcpListener
        Private m_Sessions As Integer

        ''' <param name="address">The local address to listen on; Nothing listens on every address.</param>
        ''' <param name="log">Where the server writes what it does; Nothing writes nothing.</param>
        Public Sub New(ByVal name As String, ByVal port As Integer, ByVal handler As IClientHandler, ByVal address As IPAddress, ByVal log As TextWriter)
            m_Name = name
            m_Template = handler
            m_Log = log
            m_Listener = New TcpListener(If(address, IPAddress.Any), port)
        End Sub

        ''' <summary>Binds the port (a busy port throws here), then accepts clients in the background.</summary>
        Public Sub Start()
            m_Listener.Start()
            Dim t As New Thread(AddressOf AcceptClients)
            t.IsBackground = True
            t.Start()
            Me.Trace(m_Name & " listening on " & m_Listener.LocalEndpoint.ToString())
        End Sub

        ''' <summary>Stops listening and frees the port; clients being served are left to end.</summary>
        Public Sub StopProcess()
            m_Listener.Stop()
            Me.Trace(m_Name & " stopped")
        End Sub

        Private Sub AcceptClients()
            Try
                While True
                    Dim c As TcpClient = m_Listener.AcceptTcpClient()
                    m_Sessions += 1
                    Dim handler As IClientHandler = CType(Activator.CreateInstance(m_Template.GetType()), IClientHandler)
                    handler.InitFromTemplate(c, Me, m_Name & "-" & m_Sessions, m_Template)
                    Dim t As New Thread(AddressOf handler.Run)
                    t.IsBackground = True
                    t.Start()
                End While
            Catch ex As Exception
                ' StopProcess closed the listener.
                Me.Trace(m_Name & " no longer accepts clients: " & ex.Message)
            End Try
        End Sub

        Private Sub Trace(ByVal s As String)
            If m_Log IsNot Nothing Then
                m_Log.WriteLine(s)
            End If
        End Sub
    End Class

End Namespace
