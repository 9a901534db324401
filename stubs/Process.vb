' Stand-in for one runtime member, compiled into the program: under Mono, Process.Start with a
' data file throws Win32Exception "Access denied" (it starts only executables). This Process
' hands the file to xdg-open and does not wait for the viewer.
Friend Class Process
    Inherits System.Diagnostics.Process

    Public Shared Shadows Function Start(ByVal fileName As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False})
    End Function
End Class
