' Stand-in for the outside DotNetUpdater library (not served by any registry): a plain updater
' that runs no installer. It tells which installer it was handed, on the console and in
' updater.log beside the program, so a run can see it.
Public Class updater
    Public Sub getupdate(ByVal file As String)
        Dim line As String = "getupdate: " & System.IO.Path.GetFullPath(file)
        Console.WriteLine(line)
        System.IO.File.AppendAllText("updater.log", line & Environment.NewLine)
    End Sub
End Class
