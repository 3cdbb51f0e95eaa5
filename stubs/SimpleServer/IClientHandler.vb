' Replacement for the outside simpleserver socket library, which cannot be had here:
' only the members that this project calls.
Imports System.Net.Sockets

Namespace it.l.r.h.network.socket.simpleserver.core

    ''' <summary>
    ''' A handler serves one client of a Server. The handler given to the Server is a template:
    ''' for each client the Server makes a new handler of the same type and initializes it from it.
    ''' </summary>
    Public Interface IClientHandler
        Sub InitFromTemplate(ByVal c As TcpClient, ByVal s As Server, ByVal sid As String, Optional ByVal clienthandler As IClientHandler = Nothing)
        Sub Run()
    End Interface

End Namespace
