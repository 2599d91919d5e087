' Stand-in for the device's media player (Windows\wmplayer.exe): it plays nothing and prints
' the address it was given.
Module wmplayer
    Sub Main(ByVal args() As String)
        Console.WriteLine("wmplayer: " & String.Join(" ", args))
    End Sub
End Module
