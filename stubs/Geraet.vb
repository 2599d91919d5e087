' Stand-in for the device that the program ran on (a Windows Mobile host, not rebuilt here): its
' calendar, its power switch and its idle timer. It keeps the appointments in memory and writes
' one line to the console for each thing done.
Public Class Termin
    Public Betreff As String
    Public Beginn As Date
End Class

Public Module Geraet
    Public Termine As New List(Of Termin)

    Sub TerminNeu(ByVal betreff As String, ByVal beginn As Date)
        Termine.Add(New Termin With {.Betreff = betreff, .Beginn = beginn})
        Console.WriteLine("Kalender: Termin " & betreff & " am " & beginn)
    End Sub

    Sub TerminLoeschen(ByVal t As Termin)
        Termine.Remove(t)
        Console.WriteLine("Kalender: Termin " & t.Betreff & " am " & t.Beginn & " gelöscht")
    End Sub

    Sub Leerlauf()
        Console.WriteLine("Gerät: Leerlaufzeit zurückgesetzt")
    End Sub

    Sub Ausschalten()
        Console.WriteLine("Gerät: ausgeschaltet")
    End Sub
End Module
