' Stand-in, compiled into the program, for the one member of System.Diagnostics.Process that the viewer
' calls: Start with a file or an address, handed to the desktop's program for it. Shell execute fails
' under Mono 6.6 and later on Linux, so on Unix the argument goes to xdg-open; elsewhere it is handed
' on to System.Diagnostics.Process.Start.
Public Class Process
    Public Shared Function Start(fileName As String) As System.Diagnostics.Process
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Return System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
        End If
        Return System.Diagnostics.Process.Start(fileName)
    End Function
End Class
