Public Class Form6

    ' Each button shows its colour: Button1 the chart's ground (color1), Button2 the bars (color2).
    Private Sub Form6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Sprache = 1 Then
            Me.Text = "Colors"
            Button1.Text = "Background"
            Button2.Text = "Bars"
        End If
        Button1.BackColor = farben.color1
        Button2.BackColor = farben.color2
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click
        Dim d As New ColorDialog
        d.Color = sender.BackColor
        If d.ShowDialog() = DialogResult.OK Then sender.BackColor = d.Color
    End Sub

    ' Only OK stores the colours; closing the dialog otherwise changes nothing.
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        farben.color1 = Button1.BackColor
        farben.color2 = Button2.BackColor
        speicherncolor()
        Me.Close()
    End Sub
End Class
