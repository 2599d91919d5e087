''' <summary>
''' Dialog for the common settings: temperature unit, automatic refresh and its interval, the clock
''' timer's start and end hours, and keeping the device on. Load copies the module's globals into
''' the controls. OK copies them back and writes them to the settings file through speichern before
''' closing.
''' </summary>
Public Class Form3

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Sprache = 1 Then
            Me.Text = "Common"
            Label1.Text = "Temperature:"
            CheckBox1.Text = "Refresh every:"
            CheckBox2.Text = "Clock timer, start:"
            CheckBox3.Text = "Clock timer, end:"
            CheckBox4.Text = "Keep the device on"
        End If
        ' The hour lists must be filled before s1 and s2 are selected below, because SelectedItem
        ' only picks an item already in the list, such as "07:00".
        For i = 0 To 23
            ComboBox2.Items.Add(Format(i, "00") & ":00")
            ComboBox3.Items.Add(Format(i, "00") & ":00")
        Next
        ComboBox1.SelectedIndex = c1
        CheckBox1.Checked = cx1
        ComboBox4.SelectedIndex = c2
        CheckBox2.Checked = sx1
        ComboBox2.SelectedItem = s1
        CheckBox3.Checked = sx2
        ComboBox3.SelectedItem = s2
        CheckBox4.Checked = sx4
    End Sub

    ' Only OK stores the settings; closing the dialog otherwise changes nothing.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        c1 = ComboBox1.SelectedIndex
        cx1 = CheckBox1.Checked
        c2 = ComboBox4.SelectedIndex
        sx1 = CheckBox2.Checked
        s1 = ComboBox2.SelectedItem
        sx2 = CheckBox3.Checked
        s2 = ComboBox3.SelectedItem
        sx4 = CheckBox4.Checked
        speichern()
        Me.Close()
    End Sub
End Class
