''' <summary>The Options page, My.Settings behind it, and the popup that reads them.</summary>
Public Class OptionsTests

    <Fact>
    Public Sub ChangedOptionsAreKeptAndThePopupUsesThem()
        ' Resetting here, and resetting and saving in Finally, keeps these changes out of other
        ' tests even when an assertion fails.
        MySettings.Default.Reset()
        Try
            Starta()
            Dim page = MyProject.Forms.OptionsPage
            ' Defaults: ComboBox3 on index 1 (open in Explorer), ComboBox2 on 0, and ComboBox5 on
            ' 0 (single-click activation).
            Assert.Equal({1, 0, 0}, {page.ComboBox3.SelectedIndex, page.ComboBox2.SelectedIndex, page.ComboBox5.SelectedIndex})
            page.PictureBox1.BackColor = Color.Red
            ' PictureBox1's click opens the colour dialog modally. Answering OK keeps the red set
            ' just before as the chosen colour.
            Medan(Function(f) f.Modal, Sub(f) f.DialogResult = DialogResult.OK, Sub() Anropa(page.PictureBox1, "OnClick", EventArgs.Empty))
            page.NumericUpDown1.Value = 400
            ' Automatic height is cleared so that NumericUpDown2's 300 decides the popup's height.
            page.CheckBox1.Checked = False
            page.NumericUpDown2.Value = 300
            page.ComboBox3.SelectedIndex = 0
            page.ComboBox5.SelectedIndex = 1
            ' As at the program's exit, and read back at the next start.
            MySettings.Default.Save()
            MySettings.Default.Reload()

            ' The page is refilled from the reloaded settings, so each value set above must show
            ' again.
            Starta()
            page = MyProject.Forms.OptionsPage
            Assert.Equal(Color.Red.ToArgb, page.PictureBox1.BackColor.ToArgb)
            Assert.Equal({"400", "300"}, {page.NumericUpDown1.Text, page.NumericUpDown2.Text})
            Assert.False(page.CheckBox1.Checked)
            Assert.Equal({0, 0, 1}, {page.ComboBox3.SelectedIndex, page.ComboBox2.SelectedIndex, page.ComboBox5.SelectedIndex})

            Dim dir = NyMapp("options")
            Directory.CreateDirectory(Path.Combine(dir, "sub"))
            Starta(dir)
            Dim form = MyProject.Forms.Form1
            ' The popup takes width 400 and height 300, and ComboBox5's index 1 gives two-click
            ' activation. Item 1 is used for the colour check because item 0 is the "Go up" row.
            Assert.Equal(New Size(400, 300), form.Size)
            Assert.Equal(ItemActivation.TwoClick, form.ListView1.Activation)
            Assert.Equal(Color.Red.ToArgb, form.ListView1.Items(1).ForeColor.ToArgb)
        Finally
            MySettings.Default.Reset()
            MySettings.Default.Save()
        End Try
    End Sub
End Class
