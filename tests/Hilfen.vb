Module Hilfen
    ' Starts Form1 as the program does, in the given language, then points Pfad at a folder of the
    ' test's own that holds the symbol table.
    Function starten(ByVal kultur As String) As Form1
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(kultur)
        save = False
        Dim f As New Form1
        f.Show()
        Pfad = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Pfad)
        File.Copy(apath() & "wettersymbole.xml", Pfad & "wettersymbole.xml")
        Return f
    End Function

    ' Writes the site stand-in's example page with the given replacements (old, new, ...) into Pfad
    ' and returns its file: address.
    Function seite(ByVal ParamArray ersetzen() As String) As String
        Dim s = File.ReadAllText(apath() & "berlin.html")
        For i = 0 To ersetzen.Length - 2 Step 2
            s = s.Replace(ersetzen(i), ersetzen(i + 1))
        Next
        Dim datei = Pfad & Path.GetRandomFileName() & ".html"
        File.WriteAllText(datei, s)
        Return New Uri(datei).AbsoluteUri
    End Function
End Module
