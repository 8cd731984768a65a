' Stand-in for nanyasys.exe, the school's main system that OBSABEX starts when it has updated the
' program files: it adds a line to nanyasys.log beside it with the folder it was started in, and ends.
Module nanyasys

    Sub Main()
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "nanyasys.log"), "started in " & Environment.CurrentDirectory & vbLf)
    End Sub

End Module
