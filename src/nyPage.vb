''' <summary>
''' The "New jumplist" page: the user names a jumplist, adds its items (a name and a folder or
''' file path each) and saves it to Stack.dll.
''' </summary>
Public Class nyPage

    ''' <summary>
    ''' With tillbaka False, turns a name or a path into text that can stand inside a
    ''' double-quoted attribute of Stack.dll: %, the XML markup characters and control characters
    ''' become %XX. With tillbaka True, turns what the XML reader gives back into the original.
    ''' </summary>
    Public Shared Function översätt(ByVal tillbaka As Boolean, ByVal text As String) As String
        If tillbaka Then Return Uri.UnescapeDataString(text)
        Dim s As New System.Text.StringBuilder
        For Each c As Char In text
            If c < " "c Or "%&<>""'".IndexOf(c) >= 0 Then
                s.Append("%" & Hex(AscW(c)).PadLeft(2, "0"c))
            Else
                s.Append(c)
            End If
        Next
        Return s.ToString
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox2.Text = My.Computer.FileSystem.GetDirectoryInfo(FolderBrowserDialog1.SelectedPath).Name
            TextBox3.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If fileDialog.ShowDialog() = DialogResult.OK Then
            TextBox2.Text = fileDialog.SafeFileName
            TextBox3.Text = fileDialog.FileName
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ListView1.Items.Add(New ListViewItem(New String() {TextBox2.Text, TextBox3.Text}))
        TextBox2.Clear()
        TextBox3.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If TextBox1.Text.Trim = "" Then
            Form1.errorMsg("Give the jumplist a name.", False)
            Exit Sub
        End If
        ' Appended in the form that Form2 writes and Form3 reads: each element on a line of its own.
        Dim s As String = tabbPage.Label2.Text & "<stack name=""" & översätt(False, TextBox1.Text) & """>"
        Dim trParent As New TreeNode(TextBox1.Text, 2, 2)
        For Each item As ListViewItem In ListView1.Items
            s &= tabbPage.Label2.Text & "<param name=""" & översätt(False, item.Text) & """ value=""" & översätt(False, item.SubItems(1).Text) & """>"
            Dim tn As New TreeNode(item.Text, 3, 3)
            tn.Tag = item.SubItems(1).Text
            trParent.Nodes.Add(tn)
        Next
        Try
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Stack.dll", s, True)
        Catch
            Form1.errorMsg("Error while saving the jumplist.", False)
            Exit Sub
        End Try

        ' Added to the tree as Form3 adds a saved jumplist: the page and its node point at each
        ' other through Tag.
        Dim page As New tabbPage
        page.MdiParent = Form2
        page.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        page.Dock = DockStyle.Fill
        page.Tag = trParent
        trParent.Tag = page
        trParent.ContextMenuStrip = Form2.ContextMenuStrip1
        Form2.TreeView1.Nodes.Add(trParent)
        page.Show()
        Form2.TreeView1.SelectedNode = trParent
        TextBox1.Clear()
        ListView1.Items.Clear()
    End Sub
End Class
