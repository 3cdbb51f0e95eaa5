' Replacement for the outside crr.util library, which cannot be had here:
' only the member that this project calls.
Imports System.Diagnostics

Namespace com.renreto.thermfw.dotnet.crr.util

    Public Module MCRRUtil

        ''' <summary>
        ''' Starts the program cmd with the argument string params; waits for it to end only when
        ''' wait is True. An empty or wrong path throws to the caller.
        ''' </summary>
        Public Sub ExeLauncher(ByVal cmd As String, ByVal params As String, ByVal wait As Boolean)
            Dim info As New ProcessStartInfo(cmd, params)
            info.UseShellExecute = False
            Dim p As Process = Process.Start(info)
            If wait Then
                p.WaitForExit()
            End If
        End Sub

    End Module

End Namespace
