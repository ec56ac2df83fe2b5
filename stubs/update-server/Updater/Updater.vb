' Stand-in for the real updater: it installs nothing, it records that it ran and exits.
Module Updater
    Sub Main()
        Dim folder As String = IO.Path.Combine(Environ("APPDATA"), "ExArchiving", "updater")
        IO.Directory.CreateDirectory(folder)
        IO.File.AppendAllText(IO.Path.Combine(folder, "updater.log"), "update.exe ran at " & DateTime.Now.ToString("s") & Environment.NewLine)
    End Sub
End Module
