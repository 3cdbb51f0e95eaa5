' Stand-in for the print server exe that "Launch server" starts, which cannot be had here: it
' takes -port:N and -pathconfig:FILE as the window builds them and echoes what it receives.
Imports System.Threading
Imports it.l.r.h.network.socket.simpleserver.core

Module PrintServer

    Sub Main(ByVal args As String())
        Dim port As Integer = 666
        Dim conf As String = ""
        For Each arg As String In args
            If arg.StartsWith("-port:") Then
                port = CInt(arg.Substring("-port:".Length))
            ElseIf arg.StartsWith("-pathconfig:") Then
                conf = arg.Substring("-pathconfig:".Length)
            End If
        Next
        Dim handler As New EchoClientHandler()
        handler.SetEndMessage("FINE-FILE")
        Dim srv As New Server("PRINT SERVER STAND-IN", port, handler, Nothing, Nothing)
        srv.Start()
        Console.WriteLine("Print server stand-in on port " & port & ", config file: " & conf)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
