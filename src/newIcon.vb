''' <summary>
''' Lets the user pair a file or folder name with an icon file, then copies the icon into the
''' relative "Custom icons" folder under a name built from that lowercased name. TextBox1 gets the
''' bare name from either picker and TextBox2 the icon's full path. The final button copies the
''' icon, then adds a row to the active iconsPage list and closes.
''' </summary>
Public Class newIcon

    Private Sub fileDialog_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fileDialog.FileOk
        ' SafeFileName drops the directory, so only a name like "notes.txt" is kept.
        TextBox1.Text = fileDialog.SafeFileName
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim result As DialogResult = FolderBrowserDialog1.ShowDialog()
        If result = DialogResult.OK Then
            ' Keeps only the last path part, so C:\Data\Photos gives "Photos".
            TextBox1.Text = My.Computer.FileSystem.GetDirectoryInfo(FolderBrowserDialog1.SelectedPath).Name
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        fileDialog.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        iconDialog.ShowDialog()
    End Sub

    Private Sub iconDialog_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iconDialog.FileOk
        TextBox2.Text = iconDialog.FileName
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If My.Computer.FileSystem.FileExists(TextBox2.Text) = True Then
            Try
                If CheckBox1.Checked = False Then
                    ' For example, "Readme.TXT" becomes "Custom icons\readme.txt.ico".
                    My.Computer.FileSystem.CopyFile(TextBox2.Text, "Custom icons\" + TextBox1.Text.ToLower + ".ico")
                Else
                    My.Computer.FileSystem.CopyFile(TextBox2.Text, "Custom icons\" + TextBox1.Text.ToLower + ".library-ms.ico")
                End If
            Catch ex As Exception
                ' Only a plain IOException means that the icon file exists; other errors are shown as they are.
                Form1.errorMsg(If(ex.GetType Is GetType(IO.IOException), "A custom icon for that file or folder already exists.", ex.Message), False)
                Exit Sub
            End Try
            Dim li As New ListViewItem
            li.Text = TextBox1.Text
            li.SubItems.Add(TextBox2.Text)
            ' The list row is added only after the copy succeeds, because the Catch exits first.
            CType(Form2.ActiveMdiChild, iconsPage).ListView1.Items.Add(li)
            Me.Close()
        Else
            Form1.errorMsg("Icon does not exist.", False)
        End If
    End Sub
End Class
