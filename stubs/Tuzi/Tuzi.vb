' Stand-in for Tuzi.exe, the maker's updater. 检查更新 starts it from the program folder once it has
' copied an update's files there, and then ends the program; this one starts the updated program
' (teldalin.exe beside it) again. The folder comes from its own path as started, which may hold a
' backslash (MONO_IOMAP maps it).
Module Tuzi
    Sub Main()
        Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location), "teldalin.exe"))
    End Sub
End Module
