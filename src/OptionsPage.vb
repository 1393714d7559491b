''' <summary>
''' The "Options" page. Form3.loadSettings fills it from My.Settings; each change is stored
''' back with the same mapping, and saved when the program exits.
''' </summary>
Public Class OptionsPage

    ''' <summary>
    ''' Builds a new Font from the chosen family name and keeps the stored point size, so changing
    ''' the family never resets the size.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        My.Settings.AppearanceFont = New Font(ComboBox1.Text, My.Settings.AppearanceFont.Size)
    End Sub

    ''' <summary>
    ''' The dialog starts on the swatch's current colour. Only OK changes the swatch and the
    ''' setting; Cancel leaves both as they were.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ColorDialog1.Color = PictureBox1.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            PictureBox1.BackColor = ColorDialog1.Color
            My.Settings.AppearanceFontColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' The value goes straight into the width setting. OptionsTests sets 400 here and expects a
    ''' popup 400 pixels wide.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        My.Settings.AppearanceSizeWidth = NumericUpDown1.Value
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        My.Settings.AppearanceSizeHeight = NumericUpDown2.Value
    End Sub

    ''' <summary>
    ''' Automatic height must be off for NumericUpDown2's height to count. OptionsTests clears this
    ''' box before expecting a height of 300.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        My.Settings.AppearanceSizeHeightAuto = CheckBox1.Checked
    End Sub

    ' Index 1 of ComboBox2 and ComboBox3 is "Open in Explorer"; index 0 of ComboBox5 is a single click.
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Any index other than 1 stores False, including -1 when nothing is selected. The same
        ' holds for ComboBox3 and, with index 0, for ComboBox5.
        My.Settings.ControlsAltInEx = (ComboBox2.SelectedIndex = 1)
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        My.Settings.ControlsClickInEx = (ComboBox3.SelectedIndex = 1)
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        My.Settings.ControlsActivationSingle = (ComboBox5.SelectedIndex = 0)
    End Sub
End Class
