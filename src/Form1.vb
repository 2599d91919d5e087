' Runs the main weather window: it downloads a weather page into a cached file, pulls fields out
' of it by plain string search and shows them in labels, keeps the last five pressure readings in
' a file and draws them as bars, and appends a moon-phase line. Load reads the settings and the
' cached page. Refresh, the city dialog and the interval timer each call loadxml and then readxml,
' and readxml drives cut, temperatur, xmls, luftsave, luftview and mondphase in turn. The shared
' flag save links loadxml to luftsave, so a pressure reading is stored only after a good download.
' A second timer runs a daily schedule from the hours in s1 and s2.
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Globalization
Imports System.Data
Imports Microsoft.WindowsMobile
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Financial
Imports Microsoft.VisualBasic.Conversion

Public Class Form1

    ''' <summary>
    ''' Pfad must be set before lesen and readxml, because every file path is built from it. readxml
    ''' here only reads the cached wetter.xml, so the window first shows the last saved data without
    ''' going online. nx starts at 0 so the first timed refresh waits a full interval.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        app = "Wetterstation"
        ver = "1.6"
        exe = "wetterstation.exe"
        Share = True
        F1 = Me
        Pfad = apath()
        lesen()
        schrift()
        initsprache()
        lesencolor()
        display()
        readxml()
        nx = 0
        tx1 = Timer1
        tx1.Enabled = cx1
        ShareReg()
    End Sub

    ''' <summary>
    ''' Sprache 0 keeps the captions set in the designer. Any other value switches the title, menu
    ''' items and Label1 to English and disables MenuItem14.
    ''' </summary>
    Sub initsprache()
        readSprache()
        If Sprache = 0 Then
        Else
            app = "Weather Station"
            Me.Text = app
            MenuItem1.Text = "Exit"
            MenuItem2.Text = "Menu"
            MenuItem3.Text = "Refresh"
            MenuItem4.Text = "Settings"
            MenuItem5.Text = "Colors..."
            MenuItem6.Text = "City..."
            MenuItem7.Text = "Common..."
            MenuItem8.Text = "Help"
            MenuItem9.Text = "Help"
            MenuItem14.Text = "Miscellaneous"
            MenuItem14.Enabled = False
            MenuItem16.Text = "Update: Weather Symbols"
            Label1.Text = "Temperature:"
        End If
    End Sub

    ''' <summary>
    ''' A window at least as wide as it is tall counts as landscape and hides the detail text in
    ''' Label9. Portrait shows it.
    ''' </summary>
    Sub display()
        'Verhältnis von Breite zu Höhe
        Dim vx1 = Me.Width / Me.Height
        '>= 1 ist Landschaft
        If vx1 >= 1 Then
            Label9.Visible = False
        Else
            Label9.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole response at the URL in dropfile as ASCII text. Because of On Error Resume
    ''' Next, a failed request leaves strx empty, so no file is written and save is left False.
    ''' </summary>
    Sub loadxml()
        On Error Resume Next
        Dim strPfad = Pfad & "wetter.xml"
        Dim strPfad2 = Pfad & "temp.xml"
        mouse(11)
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(dropfile)
        Dim response As System.Net.WebResponse = request.GetResponse()
        Dim res As System.IO.Stream = response.GetResponseStream()
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("ascii")
        Dim reader As New System.IO.StreamReader(res, enc)
        Dim strx As String = reader.ReadToEnd()
        reader.Close()
        enc = Nothing
        res.Close()
        response.GetResponseStream().Close()
        response.Close()
        response = Nothing
        request = Nothing
        ' save is cleared before the checks, so only a normal page written to wetter.xml sets it
        ' True and lets luftsave record a new pressure value.
        save = False

        If strx <> "" Then
            ' A page holding the "Slow Down" title goes to temp.xml instead, so wetter.xml keeps
            ' the last good copy and readxml keeps showing it.
            If InStr(strx, "<title>Slow Down</title>") = 0 Then
                Dim streicher As System.IO.StreamWriter = System.IO.File.CreateText(strPfad)
                streicher.Write(strx)
                streicher.Flush()
                streicher.Close()
                save = True
            Else
                Dim streicher As System.IO.StreamWriter = System.IO.File.CreateText(strPfad2)
                streicher.Write(strx)
                streicher.Flush()
                streicher.Close()
                save = False
            End If
        End If

        GC.Collect()
        mouse(0)
    End Sub

    ''' <summary>
    ''' Reads every value out of the cached page by searching for fixed markup around it, not by
    ''' parsing XML. Each value comes from cut, so a missing marker gives an empty value and never
    ''' stops the method.
    ''' </summary>
    Sub readxml()
        On Error Resume Next
        Dim t1, t2, t3, b1
        Dim strPfad = Pfad & "wetter.xml"
        ''''''''''
        Dim str3 As System.IO.StreamReader = System.IO.File.OpenText(strPfad)
        Dim temp = str3.ReadToEnd
        str3.Close()
        ''''''''''
        '--------------------
        Dim nl = vbCrLf
        b1 = ControlChars.Quote
        temp = Replace(temp, "&#176;", "°")
        ' Takes the text between the title tags, drops " Weather" and capitalises the letter after
        ' the first hyphen. "abc-def Weather" gives t3 = 4 and becomes "abc-Def". With no hyphen
        ' t3 is 0, so the first letter is capitalised instead.
        t1 = InStr(temp, "<title>") + 7
        t2 = InStr(temp, "</title>")
        Dim strx As Object = Mid(temp, t1, t2 - t1)
        strx = Replace(strx, " Weather", "")
        t3 = InStr(strx, "-")
        Dim s As String
        s = Mid(strx, t3 + 1, 1)
        strx = Mid(strx, 1, t3) & UCase(s) & Mid(strx, t3 + 2, Len(strx) - t3 + 2)
        If Sprache = 0 Then
            Label9.Text = "Stadt: " & strx & nl
            Label9.Text += "Letzte Aktualisierung: " & File.GetLastWriteTime(strPfad) & nl
        Else
            Label9.Text = "City: " & strx & nl
            Label9.Text += "Last refresh: " & File.GetLastWriteTime(strPfad) & nl
        End If
        '----------
        strx = cut(temp, "<pubDate>", "</pubDate>")
        If Sprache = 0 Then Label9.Text += "Datum: " & strx & nl
        If Sprache = 1 Then Label9.Text += "Date: " & strx & nl
        If Sprache = 0 Then
            If sx1 And sx2 Then Label9.Text += "Schaltuhr: " & s1 & " bis " & s2 & nl
        End If
        If Sprache = 1 Then
            If sx1 And sx2 Then Label9.Text += "Clock Timer: " & s1 & " to " & s2 & nl
        End If
        '-------
        strx = cut(temp, "<img src=" & b1, b1 & " alt=")
        ' Temperature, humidity and the other fields all pass through temperatur inside cut, so
        ' any value ending in °F or °C is already in the unit chosen by c1.
        strx = cut(temp, "class=" & b1 & "temp" & b1 & ">", "</span>")
        Label2.Text = strx
        '-----
        strx = cut(temp, "<dd id=" & b1 & "humidity" & b1 & " style=" & b1 & "display: inline;" & b1 & ">", "</dd>")
        If Sprache = 0 Then Label6.Text = "Feuchtigkeit: " & strx
        If Sprache = 1 Then Label6.Text = "Humidity: " & strx
        '-----
        strx = cut(temp, "<dd id=" & b1 & "windspeed" & b1 & " style=" & b1 & "display: inline;" & b1 & ">", "</dd>")
        If Sprache = 0 Then
            strx = Replace(strx, "KMH", "km/h")
            Label8.Text = "Wind: " & strx & nl
        End If
        If Sprache = 1 Then
            Label8.Text = "Windspeed: " & strx & nl
        End If
        '
        strx = cut(temp, "<dd id=" & b1 & "winddir" & b1 & " style=" & b1 & "display: inline;" & b1 & ">", "</dd>")
        If Sprache = 0 Then
            ' Every capital E becomes O for Sprache 0, including each E inside a direction such as
            ' "ENE".
            strx = Replace(strx, "E", "O")
        End If
        If Sprache = 0 Then
            Label8.Text += "Richtung: " & strx & nl
        End If
        If Sprache = 1 Then
            Label8.Text += "Winddir: " & strx & nl
        End If
        '------------------
        strx = cut(temp, "<dd id=" & b1 & "pressure" & b1 & " style=" & b1 & "display: inline;" & b1 & ">", "</dd>")
        If Sprache = 0 Then
            Label7.Text = "Luftdruck: " & strx
        End If
        If Sprache = 1 Then
            Label7.Text = "Pressure: " & strx
        End If
        ' The stored reading must be a bare number for luftview. "29.92 in." becomes "1012 mb" and
        ' then "1012", and "1013 mb" becomes "1013".
        strx = luftinmb(strx)
        strx = Replace(strx, " mb", "")
        strx = Replace(strx, " ", "")
        luftsave(strx)
        '------------------
        strx = cut(temp, "<dd id=" & b1 & "dewpoint" & b1 & " style=" & b1 & "display: inline;" & b1 & ">", "</dd>")
        If Sprache = 0 Then Label8.Text += "Taupunkt: " & strx & nl
        If Sprache = 1 Then Label8.Text += "Dewpoint: " & strx & nl
        '------------------
        strx = cut(temp, "<dd id=" & b1 & "heatindex" & b1 & " style=" & b1 & "display: inline;" & b1 & ">", "</dd>")
        If Sprache = 0 Then Label8.Text += "Hitzeindex: " & strx & nl
        If Sprache = 1 Then Label8.Text += "Headindex: " & strx & nl
        '------------------
        strx = cut(temp, "<dd id=" & b1 & "windchill" & b1 & " style=" & b1 & "display: inline;" & b1 & ">", "</dd>")
        If Sprache = 0 Then Label5.Text = "Gefühlt: " & strx
        If Sprache = 1 Then Label5.Text = "Windchill: " & strx
        '---------------------------------
        strx = cut(temp, "<dd id=" & b1 & "visibility" & b1 & " style=" & b1 & "display: inline;" & b1 & ">", "</dd>")
        If Sprache = 0 Then Label8.Text += "Sichtweite: " & strx
        If Sprache = 1 Then Label8.Text += "Visibility: " & strx
        '------------------
        strx = cut(temp, "<span class=" & b1 & "sky" & b1 & ">", "</span>")

        Dim symbol, deu, groesse
        symbol = ""
        groesse = ""
        deu = ""
        ' eng2 keeps the sky text as scraped, because xmls takes strx by reference and overwrites
        ' it with the table's own English text. With Sprache 1 that table text is what ends up in
        ' Label4.
        Dim eng2 = strx
        xmls(strx, deu, symbol, groesse)

        If Sprache = 1 Then deu = strx
        ' The symbol is drawn with a font named "Weather" at the size taken from the table row.
        Label3.Font = New Font("Weather", CSng(groesse), FontStyle.Regular)
        Label3.Text = symbol

        ' If no German text was found, the raw sky text is shown.
        If deu = "" Then deu = eng2
        Label4.Text = deu
        luftview()
        mondphase()
    End Sub

    ''' <summary>
    ''' Looks up the sky text eng by its start in the symbol table. eng and deu receive the row's
    ''' English and German text, symbol the glyph drawn in the Weather font, groesse its font size.
    ''' </summary>
    Sub xmls(ByRef eng, ByRef deu, ByRef symbol, ByRef groesse)
        ' Errors are ignored here, so a missing file or a filter with no match leaves the
        ' first-row reads unassigned. Only the checks at the end then decide deu and groesse.
        On Error Resume Next
        Dim source As String = Pfad & "wettersymbole.xml"
        Dim ds As DataSet
        ds = New DataSet
        ds.ReadXml(source)

        Dim dv As DataView
        dv = New DataView
        Dim tbl As DataTable = ds.Tables("Wettersymbole")
        dv.Table = tbl
        ' Single quotes are doubled so the sky text can sit inside the filter literal. The
        ' trailing % matches any row whose eng column starts with that text. The first match wins.
        dv.RowFilter = "eng LIKE '" & Replace(eng, "'", "''") & "%'"
        dv.AllowNew = True
        dv.AllowDelete = True

        Dim counter = dv.Count
        Dim strx = CStr(dv.Item(0).Row.Item(0))
        Dim str1 = CStr(dv.Item(0).Row.Item(1))
        Dim str2 = CStr(dv.Item(0).Row.Item(2))
        Dim str3 = CStr(dv.Item(0).Row.Item(3))
        eng = strx
        deu = str1
        symbol = str2
        groesse = str3
        '-------------
        If str1 = "" Then
            deu = ""
            groesse = 65
        End If
        If counter = 0 Then
            deu = ""
        End If
    End Sub
    Function luftinmb(ByVal x)
        Dim strz
        If InStr(x, " in.") Then
            ' Drops the trailing " in." (4 chars). "29.92 in." becomes "29.92", and 29.92 * 33.85
            ' = 1012.79, truncated to "1012 mb". Val reads the point as the decimal separator
            ' whatever the culture.
            strz = Mid(x, 1, Len(x) - 4)
            x = Int(Val(strz) * 33.85) & " mb"
        End If
        Return x
    End Function
    ''' <summary>
    ''' Returns the text between the first str1 and the first str2 found at or after it. The result
    ''' is reset to empty when either marker is missing, and every result is passed through
    ''' temperatur.
    ''' </summary>
    Function cut(ByVal strx As String, ByVal str1 As String, ByVal str2 As String)
        On Error Resume Next
        Dim t1 = InStr(strx, str1)
        Dim t2 = InStr(t1, strx, str2)
        cut = Mid(strx, t1 + Len(str1), t2 - t1 - Len(str1))
        If t1 <= 0 Or t2 <= 0 Then
            cut = ""
        End If
        cut = temperatur(cut)
    End Function
    ''' <summary>
    ''' c1 = 0 converts Fahrenheit to Celsius and c1 = 1 converts Celsius to Fahrenheit. Only one
    ''' branch can fire for a given c1. Int rounds down, so "77°F" gives "25°C", while "30°F" gives
    ''' -1.11, which becomes "-2°C".
    ''' </summary>
    Function temperatur(ByVal x)
        If InStr(x, "°F") Then
            If c1 = 0 Then
                ' Strips the two-character unit suffix and relies on late-bound conversion of the
                ' rest to a number.
                Dim y = Mid(x, 1, Len(x) - 2)
                x = Int((y - 32) * 5 / 9) & "°C"
            End If
        End If
        If InStr(x, "°C") Then
            If c1 = 1 Then
                Dim y = Mid(x, 1, Len(x) - 2)
                x = Int((y * 9 / 5) + 32) & "°F"
            End If
        End If
        Return x
    End Function

    ''' <summary>
    ''' Manual refresh; nx is reset so the next timed refresh waits a full interval.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        loadxml()
        readxml()
        nx = 0
    End Sub
    Private Sub Label8_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.ParentChanged

    End Sub


    ''' <summary>
    ''' sx4 is turned off while the colour dialog is open, so Timer2 does not call noOff during it.
    ''' The saved value is put back afterwards. The chart is redrawn at once in the new colours.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim x = sx4
        If sx4 Then sx4 = False
        Dim f6 As New Form6
        f6.ShowDialog()
        luftview()
        sx4 = x
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        display()
    End Sub
    ''' <summary>
    ''' Keeps a rolling file of at most five readings, using ListBox1 as the buffer. Five stored
    ''' lines plus the new one make six, so the oldest is dropped. Blank lines are skipped when
    ''' reading.
    ''' </summary>
    Sub luftsave(ByVal x)
        On Error Resume Next
        If save = False Then Exit Sub
        Dim i
        Dim strPfad = Pfad & "Luftdruck.dat"
        Dim str As System.IO.StreamReader = System.IO.File.OpenText(strPfad)
        Dim strx
        ListBox1.Items.Clear()
        For i = 0 To 4
            strx = ""
            strx = str.ReadLine
            If strx <> "" Then ListBox1.Items.Add(strx)
        Next
        str.Close()
        ListBox1.Items.Add(x)
        If ListBox1.Items.Count > 5 Then
            ListBox1.Items.RemoveAt(0)
        End If
        ' CreateText replaces the file, so the list is written back in full, oldest first.
        Dim str2 As System.IO.StreamWriter = System.IO.File.CreateText(strPfad)
        For i = 0 To ListBox1.Items.Count - 1
            str2.WriteLine(ListBox1.Items.Item(i))
        Next
        str2.Flush()
        str2.Close()
    End Sub
    ''' <summary>
    ''' Draws one bar per stored reading on a fresh bitmap. The new image is set on the picture box
    ''' before the old one is disposed, so the control never points at a disposed bitmap.
    ''' </summary>
    Sub luftview()
        On Error Resume Next
        Dim strX
        Dim i, i2
        Dim strY(6)
        ' **** gfx ***
        Dim picLuft As PictureBox = PictureBox1
        Dim bmp As Bitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim alt = picLuft.Image
        picLuft.Image = bmp
        If Not alt Is Nothing Then alt.Dispose()
        Dim g As Graphics = Graphics.FromImage(bmp)

        Dim stift1 As Pen = New Pen(farben.color1)
        Dim stift2 As Pen = New Pen(farben.color2)
        Dim pinsel1 As SolidBrush = New SolidBrush(farben.color1)
        Dim pinsel2 As SolidBrush = New SolidBrush(farben.color2)
        ' ***********
        g.FillRectangle(pinsel1, 0, 0, picLuft.Width, picLuft.Height)
        '*************************************************
        Dim strPfad = Pfad & "Luftdruck.dat"
        Dim Str1 As System.IO.StreamReader = System.IO.File.OpenText(strPfad)
        ListBox1.Items.Clear()
        For i = 0 To 4
            strX = ""
            strX = Str1.ReadLine
            If strX <> "" Then ListBox1.Items.Add(strX)
            strY(i) = strX
        Next
        Str1.Close()


        Dim zx, balken, schwelle, hx
        ' vga() selects a layout with doubled offset, bar width and gap step, for a
        ' higher-resolution screen.
        If vga() = True Then
            zx = 15
            balken = 24
            schwelle = -10
        Else
            zx = 7
            balken = 12
            schwelle = -5
        End If
        hx = 1
        '-----------
        For i = 0 To 4
            ' Bars start zx pixels into each fifth of the width.
            Dim paint = zx + picLuft.Width * i / 5
            ' The scale spans 900 to 1010 mb over the picture height. The bar is drawn from its top,
            ' hx2 above the bottom edge, with the positive height hx2. With height 54, 950 mb gives
            ' 50*54/110 ≈ 24.5 px.
            Dim hx2 = Int(strY(i) - 900) * picLuft.Height / 110 * hx
            g.FillRectangle(pinsel2, CInt(paint), CInt(picLuft.Height - hx2), CInt(balken), CInt(hx2))
            '----------
            For i2 = picLuft.Height To 0 Step schwelle
                g.DrawLine(stift1, CInt(paint), CInt(i2), CInt(paint + balken), CInt(i2))
            Next
        Next
        ' Marks 1000 mb, which is 100 above the 900 base on the 110 mb scale. With height 55 the
        ' line lies at y = 55 - 50 = 5.
        Dim y = picLuft.Height - (100 * picLuft.Height / 110) * hx
        g.DrawLine(stift2, 0, CInt(y), picLuft.Width, CInt(y))
        ' Graphics objects, pens and brushes are released here; the bitmap stays in use as the
        ' picture box image.
        g.Dispose()
        stift1.Dispose()
        stift2.Dispose()
        pinsel1.Dispose()
        pinsel2.Dispose()
    End Sub

    ''' <summary>
    ''' When the dialog changes dropfile, the pressure history is replaced by a single empty line,
    ''' because the old readings belong to the previous location. The data is then downloaded and
    ''' shown again.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim x = dropfile
        '----------
        Dim f2 As New Form2
        f2.ShowDialog()
        If x <> dropfile Then
            ListBox1.Items.Clear()
            Dim strPfad = Pfad & "Luftdruck.dat"
            Dim str2 As System.IO.StreamWriter = File.CreateText(strPfad)
            str2.WriteLine("")
            str2.Flush()
            str2.Close()
        End If
        loadxml()
        readxml()
        speichern()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim f3 As New Form3
        f3.ShowDialog()
        ' save is cleared so that redisplaying the cached page with new settings does not store
        ' the same pressure reading a second time.
        save = False
        readxml()
        If cx1 Then
            nx = 0
        End If
        ' Turning automatic refresh on restarts the countdown from zero.
        Timer1.Enabled = cx1
    End Sub

    ''' <summary>
    ''' Steps through the year in strides of 29.53 days, starting 118.12 days before the date from
    ''' osterMond. Each stride tests four dates spaced 7.3825 days apart against the current week
    ''' number and year. The first date that falls in this week sets the phase text and the start
    ''' letter in ausgabe.
    ''' </summary>
    Sub mondphase()
        On Error Resume Next
        Dim vollmond, neumond
        ' In VB.NET one As clause applies to every name in the list, so all five are Date. Each
        ' FormatDateTime string assigned to them is converted back, which drops the time of day.
        Dim date2, date3, date4, date5, datum As Date
        Dim zykmond, tage As Double
        Dim zeit = Now()
        Dim osterM = osterMond(Year(zeit))
        Dim woche2 = WocheX(zeit)
        zykmond = 7.3825
        Dim dateteil
        Dim ausgabe, neu1, neu2, voll1, voll2 As String
        Dim ficheck = False
        Dim jahr = Now.Year
        Dim vollmond2, neumond2, differenz

        If Sprache = 0 Then
            vollmond = "Vollmond"
            vollmond2 = "Abnehmend"
            neumond = "Neumond"
            neumond2 = "Zunehmend"
        Else
            vollmond = "Full moon"
            vollmond2 = "Last Quarter"
            neumond = "New moon"
            neumond2 = "First Quarter"
        End If

        neu1 = "N"
        neu2 = "T"
        voll1 = "m"
        voll2 = "G"
        ' A match that already lies in the past moves woche2 one week on and searches again. The
        ' loop ends when a match lies today or later, or when a week has no match.
        Do
10:
            ficheck = False
            For tage = -118.12 To 365 Step 29.53
                date2 = FormatDateTime(DateAdd("h", tage * 24, osterM), vbShortDate)
                date3 = FormatDateTime(DateAdd("h", (zykmond + tage) * 24, osterM), vbShortDate)
                date4 = FormatDateTime(DateAdd("h", (zykmond * 2 + tage) * 24, osterM), vbShortDate)
                date5 = FormatDateTime(DateAdd("h", (zykmond * 3 + tage) * 24, osterM), vbShortDate)

                If WocheX(date2) = woche2 And jahr = date2.Year Then
                    ficheck = True
                    If Sprache = 0 Then dateteil = "Mond: " & Mid(WeekdayNameB(Weekday(date2)), 1, 2) & ", " & date2 & " " & vollmond
                    If Sprache = 1 Then dateteil = "Moon: " & Mid(WeekdayNameB(Weekday(date2)), 1, 2) & ", " & date2 & " " & vollmond
                    datum = date2
                    ausgabe = neu1
                    Exit For
                End If

                If WocheX(date3) = woche2 And jahr = date3.Year Then
                    ficheck = True
                    If Sprache = 0 Then dateteil = "Mond: " & Mid(WeekdayNameB(Weekday(date3)), 1, 2) & ", " & date3 & " " & vollmond2
                    If Sprache = 1 Then dateteil = "Moon: " & Mid(WeekdayNameB(Weekday(date3)), 1, 2) & ", " & date3 & " " & vollmond2
                    datum = date3
                    ausgabe = neu2
                    Exit For
                End If

                If WocheX(date4) = woche2 And jahr = date4.Year Then
                    ficheck = True
                    If Sprache = 0 Then dateteil = "Mond: " & Mid(WeekdayNameB(Weekday(date4)), 1, 2) & ", " & date4 & " " & neumond
                    If Sprache = 1 Then dateteil = "Moon: " & Mid(WeekdayNameB(Weekday(date4)), 1, 2) & ", " & date4 & " " & neumond
                    datum = date4
                    ausgabe = voll1
                    Exit For
                End If

                If WocheX(date5) = woche2 And jahr = date5.Year Then
                    ficheck = True
                    If Sprache = 0 Then dateteil = "Mond: " & Mid(WeekdayNameB(Weekday(date5)), 1, 2) & ", " & date5 & " " & neumond2
                    If Sprache = 1 Then dateteil = "Moon: " & Mid(WeekdayNameB(Weekday(date5)), 1, 2) & ", " & date5 & " " & neumond2
                    datum = date5
                    ausgabe = voll2
                    Exit For
                End If
            Next
            If ficheck = False Then
                If Sprache = 0 Then dateteil = "Mond: Keine Mondphase in dieser Woche."
                If Sprache = 1 Then dateteil = "Moon: No moonphase in this week."
                Exit Do
            End If
            differenz = DateDiff(DateInterval.Day, datum, Now)
            If differenz > 0 Then
                woche2 = woche2 + 1
            Else
                Exit Do
            End If
        Loop


        ' Shifts the character code down by the number of days left. A match two days ahead turns
        ' "N" (78) into Chr(76), "L".
        differenz = DateDiff(DateInterval.Day, Now, datum)
        ausgabe = Chr(Asc(ausgabe) - differenz)
        Label9.Text += dateteil
        Label10.Text = ausgabe
    End Sub

    ''' <summary>
    ''' Uses Gregorian week numbers with Monday as the first day and the FirstFourDayWeek rule. With
    ''' Sprache 1 the result is one higher.
    ''' </summary>
    Function WocheX(ByVal Thisdate)
        On Error Resume Next
        Dim gc As Calendar = New GregorianCalendar
        Dim weekstart = DayOfWeek.Monday
        WocheX = gc.GetWeekOfYear(Thisdate, CalendarWeekRule.FirstFourDayWeek, weekstart)
        If Sprache = 1 Then
            WocheX = WocheX + 1
        End If
    End Function
    ''' <summary>
    ''' w follows the default numbering of Weekday, with 1 for Sunday through 7 for Saturday. Any
    ''' other value returns Nothing.
    ''' </summary>
    Function WeekdayNameB(ByVal w)
        Dim w2 As String
        If Sprache = 0 Then
            If w = 2 Then w2 = "Montag"
            If w = 3 Then w2 = "Dienstag"
            If w = 4 Then w2 = "Mittwoch"
            If w = 5 Then w2 = "Donnerstag"
            If w = 6 Then w2 = "Freitag"
            If w = 7 Then w2 = "Samstag"
            If w = 1 Then w2 = "Sonntag"
        Else
            If w = 2 Then w2 = "Monday"
            If w = 3 Then w2 = "Tuesday"
            If w = 4 Then w2 = "Wednesday"
            If w = 5 Then w2 = "Thursday"
            If w = 6 Then w2 = "Friday"
            If w = 7 Then w2 = "Saturday"
            If w = 1 Then w2 = "Sunday"
        End If
        Return w2
    End Function
    ''' <summary>
    ''' Works from the year's remainders modulo 19, 4 and 7. For 2024 these are 10, 0 and 1, which
    ''' give mondTage 4 and wochenTage 5. The day is 22 + 4 + 5 = 31, which is below 32 and so stays
    ''' in March. Subtracting 5 + 1 then gives 25 March 2024.
    ''' </summary>
    Function osterMond(ByVal Jahr)
        On Error Resume Next
        Dim Monat, ostertag
        Dim rest19 = Jahr Mod 19
        Dim rest4 = Jahr Mod 4
        Dim rest7 = Jahr Mod 7
        Dim mondTage = ((19 * rest19) + 24) Mod 30
        Dim wochenTage = ((2 * rest4) + (4 * rest7) + (6 * mondTage) + 5) Mod 7

        ostertag = 22 + mondTage + wochenTage

        If (ostertag < 32) Then
            Monat = 3
        Else
            ostertag = mondTage + wochenTage - 9

            ' In the April branch, a computed day of 26 is moved to 18 only when the extra
            ' conditions hold. Otherwise it is moved to 19.
            If (ostertag = 26 And mondTage = 28) And wochenTage = 6 And rest19 > 10 Then
                ostertag = 18
            End If
            If (ostertag = 26) Then
                ostertag = 19
            End If
            Monat = 4
        End If
        ostertag = ostertag - wochenTage - 1
        Return DateSerial(Jahr, Monat, ostertag)
    End Function
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        nx += 1
        Dim flx2 = False
        Select Case c2
            Case 0
                ' Timer1 ticks every 1000 ms, so nx counts seconds: 1200 is 20 minutes, and each
                ' step of c2 adds 20 minutes up to 7200 (2 hours). A c2 outside 0 to 5 never
                ' triggers a refresh.
                If nx >= 1200 Then flx2 = True
            Case 1
                If nx > 2400 Then flx2 = True
            Case 2
                If nx > 3600 Then flx2 = True
            Case 3
                If nx > 4800 Then flx2 = True
            Case 4
                If nx > 6000 Then flx2 = True
            Case 5
                If nx > 7200 Then flx2 = True
        End Select

        '####################
        If flx2 = True And cx1 Then

            nx = 0
            loadxml()
            readxml()
        End If
    End Sub

    ''' <summary>
    ''' Each step fires only during the first six seconds of minute 1 of the hour given by the first
    ''' two characters of s1 or s2. The five-second Sleep uses up most of that window, which makes a
    ''' second run in the same minute unlikely.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error Resume Next
        If sx4 Then noOff()
        Dim uhr As Date = Now
        If sx1 Then
            ' Builds today's date at the s1 hour. t must be positive, meaning at least one minute
            ' past that hour, which minute 1 satisfies.
            Dim a1 As Date = FormatDateTime(Now, vbShortDate) & " " & Mid(s1, 1, 2) & ":00:00"
            Dim t = DateDiff(DateInterval.Minute, a1, Now)

            If (t > 0) And (uhr.Hour = a1.Hour) And (uhr.Minute = 1) And (uhr.Second < 6) Then
                kalenderdelete()
                kalenderset()
                vorne(Me)
                Sleep(5000)
                hinten(Me)

                loadxml()
                readxml()


                nx = 0
            End If

        End If
        If sx1 Then
            ' At the s2 hour the calendar entries are rebuilt the same way, while s1 is also
            ' active.
            Dim a1 As Date = FormatDateTime(Now, vbShortDate) & " " & Mid(s1, 1, 2) & ":00:00"
            Dim a2 As Date = FormatDateTime(Now, vbShortDate) & " " & Mid(s2, 1, 2) & ":00:00"
            Dim t = DateDiff(DateInterval.Minute, a1, Now)

            If (t > 0) And (uhr.Hour = a2.Hour) And (uhr.Minute = 1) And (uhr.Second < 6) Then
                kalenderdelete()
                kalenderset()
                Sleep(5000)
            End If
        End If
        ' With sx2 set, the s2 hour clears the entries, sets them again only if sx1 is on, and
        ' then calls PowerOff.
        If sx2 Then
            Dim a1 As Date = FormatDateTime(Now, vbShortDate) & " " & Mid(s2, 1, 2) & ":00:00"
            Dim t = DateDiff(DateInterval.Minute, a1, Now)

            If (t > 0) And (uhr.Hour = a1.Hour) And (uhr.Minute = 1) And (uhr.Second < 6) Then
                kalenderdelete()
                If sx1 Then kalenderset()
                Sleep(5000)
                PowerOff()
            End If
        End If

    End Sub
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Programminfo()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        mailTorvirel()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        wwwTorvirel()
    End Sub
    ''' <summary>
    ''' Pfad is read again and the help text file is chosen by language. The message box appears
    ''' even if the file could not be read.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem9.Click
        On Error Resume Next
        Pfad = apath()
        Dim strPfad
        If Sprache = 0 Then strPfad = Pfad & "Wetter.txt"
        If Sprache = 1 Then strPfad = Pfad & "Weather.txt"
        Dim str As System.IO.StreamReader = System.IO.File.OpenText(strPfad)
        Dim strx = str.ReadToEnd
        str.Close()
        If Sprache = 0 Then MsgBoxB(strx, MsgBoxStyle.Question, "Hilfe...")
        If Sprache = 1 Then MsgBoxB(strx, MsgBoxStyle.Question, "Help...")
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim nl = vbCrLf
        Dim str
        If Sprache = 0 Then
            str = "Programm: © Torvirel.de"
            str += nl & nl
            str += "Daten: © www.rssweather.com, www.hamweather.com"
        Else
            str = "Program: © Torvirel.de"
            str += nl & nl
            str += "Data: © www.rssweather.com, www.hamweather.com"
        End If
        MsgBox(str, MsgBoxStyle.Information, "Copyright...")
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim fx = "http://www.tv1.de/tv1/cms/_vm300/59334/asx.asx"
        ' VersionOS results up to 2002 start the older player executable; later versions start the
        ' newer one.
        Dim v As Integer = VersionOS()
        If v <= 2002 Then
            Shellx("windows\player.exe", fx)
        Else
            Shellx("Windows\wmplayer.exe", fx)
        End If
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        On Error Resume Next
        Dim str = Pfad & "wettersymbole.xml"
        mouse(11)
        '-------------------
        Dim x As XmlDocument
        x = New XmlDocument
        ' With no resolver, external resources referenced by the downloaded document are not
        ' fetched.
        x.XmlResolver = Nothing
        x.Load("http://www.torvirel.de/download/radio/wettersymbole.xml")

        ' Error 5 from Load is treated as having no connection, so the local symbol file is left
        ' unchanged.
        If Err().Number = 5 Then
            mouse(0)
            If Sprache = 0 Then MsgBox("Es besteht keine Internetverbindung. Stellen Sie eine Verbindung über WLAN, GPRS, UMTS oder Active Sync (PC) her.", MsgBoxStyle.Information, "Hinweis...")
            If Sprache = 1 Then MsgBox("You are not connect with the Internet. Please connect via WLAN, GPRS, UMTS or Active Sync (PC).", MsgBoxStyle.Information, "Hint...")
            Exit Sub
        End If

        ' Overwrites the symbol table that xmls reads on each display.
        x.Save(str)
        Dim str1 As System.IO.StreamReader = System.IO.File.OpenText(str)
        Dim str2 = str1.ReadToEnd
        str1.Close()
        mouse(0)
        If Sprache = 0 Then MsgBox("Es wurde ein Update der Wettersymbole erfolgreich durchgeführt.", MsgBoxStyle.Information, "Update...")
        If Sprache = 1 Then MsgBox("Update of the Weather Symbols successful.", MsgBoxStyle.Information, "Update...")
    End Sub
    Private Sub Label3_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.ParentChanged

    End Sub

End Class
