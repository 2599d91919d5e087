''' <summary>
''' xUnit tests of the main form against local copies of the example weather page. Most set dropfile
''' to a file: address from seite, click MenuItem3 to refresh, and then check the labels and the
''' files written to Pfad: wetter.xml, temp.xml and Luftdruck.dat. Other tests cover the timed
''' refresh, the landscape layout, the English texts, and the helpers temperatur and luftinmb.
''' </summary>
Public Class Form1Tests

    <Fact>
    Sub Start_zeigt_die_gespeicherte_Seite_ohne_Download()
        ' The page is put beside the program as wetter.xml before Form1 is created, so the form
        ' shows it at start. Finally deletes it so that later tests do not start with it.
        File.Copy(apath() & "berlin.html", apath() & "wetter.xml", True)
        Try
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("de-DE")
            save = False
            Dim f As New Form1
            f.Show()
            Assert.Equal("Aktualisieren", f.MenuItem3.Text)
            Assert.Equal("5°C", f.Label2.Text)
            Assert.Equal("teilweise bewölkt", f.Label4.Text)
            Assert.False(File.Exists(apath() & "Luftdruck.dat"))
            f.Close()
        Finally
            File.Delete(apath() & "wetter.xml")
        End Try
    End Sub

    <Fact>
    Sub Aktualisieren_speichert_und_zeigt_die_Seite()
        Dim f = starten("de-DE")
        dropfile = seite()
        f.MenuItem3.PerformClick()
        Assert.True(File.Exists(Pfad & "wetter.xml"))
        Assert.Equal("5°C", f.Label2.Text)
        Assert.Equal("Feuchtigkeit: 81%", f.Label6.Text)
        Assert.Equal("Gefühlt: 1°C", f.Label5.Text)
        Assert.Contains("Wind: 14 km/h", f.Label8.Text)
        Assert.Contains("Richtung: NO", f.Label8.Text)
        Assert.Contains("Taupunkt: 2°C", f.Label8.Text)
        Assert.Equal("teilweise bewölkt", f.Label4.Text)
        Assert.Equal("E", f.Label3.Text)
        Assert.Contains("Stadt: Berlin-Tegel", f.Label9.Text)
        Assert.Contains("Mond: ", f.Label9.Text)
        Assert.Equal("1012", File.ReadAllText(Pfad & "Luftdruck.dat").Trim())
        f.Close()
    End Sub

    <Fact>
    Sub Luftdruck_haelt_die_letzten_fuenf_Werte()
        Dim f = starten("de-DE")
        For i = 1 To 6
            ' Each pass swaps the page's inch reading for a millibar one, from 1001 mb to 1006 mb.
            ' After six downloads only the last five remain, so 1001 has been dropped.
            dropfile = seite("29.92 in.", "100" & i & " mb")
            f.MenuItem3.PerformClick()
        Next
        Assert.Equal({"1002", "1003", "1004", "1005", "1006"}, File.ReadAllLines(Pfad & "Luftdruck.dat"))
        f.Close()
    End Sub

    <Fact>
    Sub SlowDown_Seite_geht_nach_temp_und_die_letzte_bleibt()
        Dim f = starten("de-DE")
        dropfile = seite()
        f.MenuItem3.PerformClick()
        ' The Slow Down page also carries 99°F, so showing it would change Label2. It must go only
        ' to temp.xml, leaving wetter.xml, the 5°C and the single pressure reading as they were.
        dropfile = seite("Berlin-tegel Weather", "Slow Down", "41&#176;F", "99&#176;F")
        f.MenuItem3.PerformClick()
        Assert.Contains("Slow Down", File.ReadAllText(Pfad & "temp.xml"))
        Assert.Contains("Berlin-tegel", File.ReadAllText(Pfad & "wetter.xml"))
        Assert.Equal("5°C", f.Label2.Text)
        Assert.Single(File.ReadAllLines(Pfad & "Luftdruck.dat"))
        f.Close()
    End Sub

    <Fact>
    Sub Beenden_schliesst_das_Programm()
        Dim f = starten("de-DE")
        f.MenuItem1.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub Automatisch_aktualisieren_nach_20_Minuten()
        Dim f = starten("de-DE")
        dropfile = seite()
        ' Fahrenheit leaves the interval at 20 minutes.
        c1 = 1
        c2 = 0
        cx1 = True
        f.Timer1.Enabled = True
        ' Starting nx at 1198 makes the refresh fall within the five seconds the loop waits.
        ' DoEvents lets Timer1 tick on this thread, and nx is back at 0 afterwards.
        nx = 1198
        Dim bis = Now.AddSeconds(5)
        Do Until File.Exists(Pfad & "wetter.xml") Or Now > bis
            Windows.Forms.Application.DoEvents()
        Loop
        Assert.Equal("41°F", f.Label2.Text)
        Assert.Equal(0, nx)
        c1 = 0
        f.Close()
    End Sub

    <Fact>
    Sub Querformat_versteckt_den_Infotext()
        Dim f = starten("de-DE")
        f.ClientSize = New Size(320, 200)
        Assert.False(f.Label9.Visible)
        f.ClientSize = New Size(240, 320)
        Assert.True(f.Label9.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub Englisch_zeigt_englische_Menues_und_die_Texte_der_Seite()
        Dim f = starten("en-US")
        dropfile = seite()
        f.MenuItem3.PerformClick()
        Assert.Equal("Refresh", f.MenuItem3.Text)
        Assert.Equal("Humidity: 81%", f.Label6.Text)
        Assert.Contains("Winddir: NE", f.Label8.Text)
        Assert.Contains("Windspeed: 14 KMH", f.Label8.Text)
        Assert.Equal("Partly Cloudy", f.Label4.Text)
        f.Close()
    End Sub

    <Fact>
    Sub temperatur_rechnet_nur_in_die_gewaehlte_Einheit_um()
        Dim f = starten("de-DE")
        c1 = 0
        ' The value is converted only when its unit differs from c1. 50°F becomes (50 − 32) × 5 /
        ' 9 = 10°C, 0°F gives −17.8, shown as −18°C, and text without a degree unit, such as 81%,
        ' passes through unchanged.
        Assert.Equal("10°C", f.temperatur("50°F"))
        Assert.Equal("-18°C", f.temperatur("0°F"))
        Assert.Equal("10°C", f.temperatur("10°C"))
        c1 = 1
        Assert.Equal("50°F", f.temperatur("10°C"))
        Assert.Equal("50°F", f.temperatur("50°F"))
        Assert.Equal("81%", f.temperatur("81%"))
        c1 = 0
        f.Close()
    End Sub

    <Fact>
    Sub luftinmb_rechnet_Zoll_in_jeder_Kultur()
        Dim f = starten("de-DE")
        ' 29.92 in. must give 1012 mb under both cultures, although de-DE uses a comma as its
        ' decimal separator. A value already in mb is kept as it is.
        For Each k In {"en-US", "de-DE"}
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(k)
            Assert.Equal("1012 mb", f.luftinmb("29.92 in."))
        Next
        Assert.Equal("1013 mb", f.luftinmb("1013 mb"))
        f.Close()
    End Sub

    <Fact>
    Sub Himmel_ohne_Treffer_zeigt_den_Text_der_Seite_ohne_Symbol()
        Dim f = starten("de-DE")
        ' A sky text with no entry in wettersymbole.xml is shown as the page gives it, and Label3,
        ' which holds the symbol, stays empty.
        dropfile = seite("Partly Cloudy", "Volcanic Ash")
        f.MenuItem3.PerformClick()
        Assert.Equal("Volcanic Ash", f.Label4.Text)
        Assert.Equal("", f.Label3.Text)
        f.Close()
    End Sub
End Class
