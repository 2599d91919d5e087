Public Class Form2

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Sprache = 1 Then
            Me.Text = "City"
            Label1.Text = "Address of the weather page:"
        End If
        TextBox1.Text = dropfile
    End Sub

    ' Only OK takes the address; closing the dialog otherwise leaves dropfile as it was.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        dropfile = TextBox1.Text
        Me.Close()
    End Sub
End Class
