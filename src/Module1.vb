Module Module1
    Public app, ver, exe As String
    Public Share As Boolean
    Public F1 As Form1
    Public tx1 As Timer
    Public Pfad As String
    Public Sprache As Integer
    ' The address of the city's weather page.
    Public dropfile As String
    ' save gates luftsave: True only after a fresh download.
    Public save As Boolean
    Public nx As Integer
    ' c1: 0 Celsius, 1 Fahrenheit. cx1: refresh automatically, every 20 minutes times (c2 + 1).
    ' sx1/s1 and sx2/s2: start and end hour of the clock timer, e.g. "07:00". sx4: keep the device
    ' from switching itself off.
    Public c1, c2 As Integer
    Public cx1, sx1, sx2, sx4 As Boolean
    Public s1, s2 As String

    Function apath() As String
        Return Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location) & Path.DirectorySeparatorChar
    End Function

    Sub lesen()
        On Error Resume Next
        dropfile = "http://www.rssweather.com/wx/de/berlin/wx.php"
        c1 = 0
        cx1 = False
        sx1 = False
        s1 = "07:00"
        sx2 = False
        s2 = "22:00"
        sx4 = False
        c2 = 0
        ' A missing file leaves the defaults.
        Dim str As StreamReader = File.OpenText(Pfad & "Einstellungen.dat")
        dropfile = str.ReadLine
        c1 = str.ReadLine
        cx1 = str.ReadLine
        sx1 = str.ReadLine
        s1 = str.ReadLine
        sx2 = str.ReadLine
        s2 = str.ReadLine
        sx4 = str.ReadLine
        c2 = str.ReadLine
        str.Close()
    End Sub

    Sub speichern()
        On Error Resume Next
        Dim str As StreamWriter = File.CreateText(Pfad & "Einstellungen.dat")
        str.WriteLine(dropfile)
        str.WriteLine(c1)
        str.WriteLine(cx1)
        str.WriteLine(sx1)
        str.WriteLine(s1)
        str.WriteLine(sx2)
        str.WriteLine(s2)
        str.WriteLine(sx4)
        str.WriteLine(c2)
        str.Close()
    End Sub

    Sub readSprache()
        If Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "de" Then
            Sprache = 0
        Else
            Sprache = 1
        End If
    End Sub

    ''' <summary>
    ''' The symbol fonts "Weather" and "Moon Phases" ship as .ttf files beside the program; they are
    ''' copied into the user's font folder, as the device kept them in its fonts folder.
    ''' </summary>
    Sub schrift()
        On Error Resume Next
        Dim ziel = Environment.GetFolderPath(Environment.SpecialFolder.Fonts)
        For Each datei In Directory.GetFiles(Pfad, "*.ttf")
            Directory.CreateDirectory(ziel)
            Dim neu = Path.Combine(ziel, Path.GetFileName(datei))
            If Not File.Exists(neu) Then File.Copy(datei, neu)
        Next
    End Sub

    ' 11 shows the wait cursor, 0 the normal one.
    Sub mouse(ByVal n)
        If n = 11 Then Cursor.Current = Cursors.WaitCursor
        If n = 0 Then Cursor.Current = Cursors.Default
    End Sub

    ' A VGA screen has 192 dpi, twice the 96 of QVGA.
    Function vga() As Boolean
        Dim g As Graphics = F1.CreateGraphics()
        vga = (g.DpiX = 192)
        g.Dispose()
    End Function

    Sub ShareReg()
        On Error Resume Next
        If Share = False Then Exit Sub
        Dim reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Torvirel\" & app)
        reg.SetValue("app", app)
        reg.SetValue("ver", ver)
        reg.SetValue("path", Pfad & exe)
        reg.Close()
    End Sub

    ''' <summary>
    ''' Puts the appointments that wake the device at the next start hour (sx1) and the next end
    ''' hour (sx2) into its calendar, with app as their subject.
    ''' </summary>
    Sub kalenderset()
        On Error Resume Next
        If sx1 Then Geraet.TerminNeu(app, naechsteStunde(s1))
        If sx2 Then Geraet.TerminNeu(app, naechsteStunde(s2))
    End Sub

    Function naechsteStunde(ByVal s) As Date
        naechsteStunde = Today.AddHours(Mid(s, 1, 2))
        If naechsteStunde <= Now Then naechsteStunde = naechsteStunde.AddDays(1)
    End Function

    ' Removes the program's appointments.
    Sub kalenderdelete()
        On Error Resume Next
        For Each t In Geraet.Termine.ToArray()
            If t.Betreff = app Then Geraet.TerminLoeschen(t)
        Next
    End Sub

    Sub vorne(ByVal f As Form)
        f.BringToFront()
        f.Activate()
    End Sub

    Sub hinten(ByVal f As Form)
        f.SendToBack()
    End Sub

    Sub Sleep(ByVal ms)
        Threading.Thread.Sleep(ms)
    End Sub

    ' Resets the device's idle timer, so it does not switch itself off.
    Sub noOff()
        Geraet.Leerlauf()
    End Sub

    Sub PowerOff()
        Geraet.Ausschalten()
    End Sub

    Sub MsgBoxB(ByVal text, ByVal style, ByVal titel)
        MsgBox(text, style, titel)
    End Sub

    Sub Programminfo()
        Dim nl = vbCrLf
        If Sprache = 0 Then MsgBox("Programm: " & app & nl & "Version: " & ver & nl & nl & "© Torvirel.de", MsgBoxStyle.Information, "Info...")
        If Sprache = 1 Then MsgBox("Program: " & app & nl & "Version: " & ver & nl & nl & "© Torvirel.de", MsgBoxStyle.Information, "Info...")
    End Sub

    ' xdg-open is the system's opener: Mono's shell execute finds it for an address but does not
    ' start it.
    Sub mailTorvirel()
        On Error Resume Next
        Process.Start("xdg-open", "mailto:info@torvirel.de?subject=" & Uri.EscapeDataString(app & " " & ver))
    End Sub

    Sub wwwTorvirel()
        On Error Resume Next
        Process.Start("xdg-open", "http://www.torvirel.de")
    End Sub

    ' The system as a year: Pocket PC 2002 (Windows CE 3) gives 2002, later ones more.
    Function VersionOS() As Integer
        If Environment.OSVersion.Platform = PlatformID.WinCE Then
            Return 1999 + Environment.OSVersion.Version.Major
        End If
        Return 2003
    End Function

    ''' <summary>
    ''' The device's paths use "\" and start at its root; here the separator is the platform's and
    ''' the root is the current folder.
    ''' </summary>
    Sub Shellx(ByVal programm, ByVal parameter)
        On Error Resume Next
        Process.Start(Replace(programm, "\", Path.DirectorySeparatorChar), parameter)
    End Sub
End Module

' The chart's colours: color1 the ground and the lines across the bars, color2 the bars and the
' 1000 mb line.
Module farben
    Public color1, color2 As Color

    Sub lesencolor()
        On Error Resume Next
        color1 = Color.White
        color2 = Color.Blue
        Dim str As StreamReader = File.OpenText(Pfad & "Farben.dat")
        color1 = Color.FromArgb(CInt(str.ReadLine))
        color2 = Color.FromArgb(CInt(str.ReadLine))
        str.Close()
    End Sub

    Sub speicherncolor()
        On Error Resume Next
        Dim str As StreamWriter = File.CreateText(Pfad & "Farben.dat")
        str.WriteLine(color1.ToArgb())
        str.WriteLine(color2.ToArgb())
        str.Close()
    End Sub
End Module
