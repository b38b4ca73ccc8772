' A stand-in for the trading client Tc.exe, which can't be had here. It reads Connect.cfg in its own folder,
' appends one line naming the QSID that it would connect with to Tc.log there, and exits.
Module Tc
    Sub Main()
        ' The loader joins the path with backslashes, which Mono keeps in the assembly's location.
        Dim Dir As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(Reflection.Assembly.GetEntryAssembly().Location.Replace("\", "/")))
        Dim QSID As String = ""
        For Each Line As String In IO.File.ReadAllLines(IO.Path.Combine(Dir, "Connect.cfg"))
            If Line.StartsWith("QSID=") Then QSID = Line.Substring(5) : Exit For
        Next
        IO.File.AppendAllText(IO.Path.Combine(Dir, "Tc.log"), "Tc connects with QSID=" & QSID & vbCrLf)
    End Sub
End Module
