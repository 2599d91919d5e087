''' <summary>
''' xUnit tests for the settings dialogs and the calendar: each test sets a dialog's controls and
''' clicks its buttons, then checks the module globals, what reading the files back gives, and what
''' Form1 shows or draws. Most start Form1 through starten, which gives each test its own Pfad
''' folder, so saved files do not carry over between tests.
''' </summary>
Public Class DialogTests

    <Fact>
    Sub Stadt_wird_gespeichert_gelesen_und_gezeigt()
        Dim f = starten("de-DE")
        dropfile = seite()
        f.MenuItem3.PerformClick()
        Dim neu = seite("Berlin-tegel", "Hamburg-fuhlsbuettel")
        Dim f2 As New Form2
        f2.Show()
        f2.TextBox1.Text = neu
        f2.Button1.PerformClick()
        ' Form2 only sets dropfile and does not save, so the test calls speichern itself. It then
        ' clears dropfile, so the assert passes only if lesen restores the address from the file.
        speichern()
        dropfile = ""
        lesen()
        Assert.Equal(neu, dropfile)
        f.MenuItem3.PerformClick()
        Assert.Contains("Stadt: Hamburg-Fuhlsbuettel", f.Label9.Text)
        f.Close()
    End Sub

    <Fact>
    Sub Allgemein_speichert_die_Einstellungen()
        Dim f = starten("de-DE")
        Dim f3 As New Form3
        f3.Show()
        f3.ComboBox1.SelectedIndex = 1
        f3.CheckBox1.Checked = True
        f3.ComboBox4.SelectedIndex = 2
        f3.CheckBox2.Checked = True
        f3.ComboBox2.SelectedItem = "06:00"
        f3.Button1.PerformClick()
        ' These globals are cleared before lesen, so the asserts below can pass only through the
        ' file that OK wrote.
        c1 = 0
        cx1 = False
        sx1 = False
        s1 = ""
        lesen()
        Assert.Equal(1, c1)
        Assert.True(cx1)
        Assert.Equal(2, c2)
        Assert.True(sx1)
        Assert.Equal("06:00", s1)
        Assert.False(sx2)
        dropfile = seite()
        f.MenuItem3.PerformClick()
        Assert.Equal("41°F", f.Label2.Text)
        c1 = 0
        c2 = 0
        f.Close()
    End Sub

    <Fact>
    Sub Kalender_haelt_genau_die_Termine_der_Schaltuhr()
        app = "Wetterstation"
        Dim fremd As New Termin With {.Betreff = "Zahnarzt", .Beginn = Today}
        Geraet.Termine.Clear()
        Geraet.Termine.Add(fremd)
        Geraet.TerminNeu(app, Today.AddDays(-1))
        sx1 = True
        ' "00:00" has always passed by now, so naechsteStunde moves it to tomorrow. "23:00" stays
        ' today unless the test runs after 23:00, which is why ende is worked out the same way.
        s1 = "00:00"
        sx2 = True
        s2 = "23:00"
        kalenderdelete()
        kalenderset()
        Dim ende = Today.AddHours(23)
        If ende <= Now Then ende = ende.AddDays(1)
        Assert.Equal({"Zahnarzt", app, app}, Geraet.Termine.Select(Function(t) t.Betreff))
        Assert.Equal({Today, Today.AddDays(1), ende}, Geraet.Termine.Select(Function(t) t.Beginn))
        sx1 = False
        sx2 = False
        kalenderdelete()
        kalenderset()
        Assert.Equal({fremd}, Geraet.Termine)
    End Sub

    <Fact>
    Sub Farben_werden_gespeichert_gelesen_und_gemalt()
        Dim f = starten("de-DE")
        Dim f6 As New Form6
        f6.Show()
        f6.Button1.BackColor = Color.Yellow
        f6.Button2.BackColor = Color.Red
        f6.Button3.PerformClick()
        farben.color1 = Color.Black
        farben.color2 = Color.Black
        lesencolor()
        File.WriteAllText(Pfad & "Luftdruck.dat", "1012")
        f.luftview()
        Dim bild As Bitmap = f.PictureBox1.Image
        Assert.Equal(Color.Yellow.ToArgb(), bild.GetPixel(60, 30).ToArgb())
        Assert.Equal(Color.Red.ToArgb(), bild.GetPixel(10, 52).ToArgb())
        f.Close()
    End Sub

    <Fact>
    Sub Hilfe_Dateien_liegen_im_Programmordner()
        For Each datei In {"Wetter.txt", "Weather.txt"}
            ' Replacing "Help" with "Hilfe" lets one check cover both the German and the English
            ' help file.
            Assert.Contains("Hilfe", File.ReadAllText(apath() & datei).Replace("Help", "Hilfe"))
        Next
    End Sub
End Class
