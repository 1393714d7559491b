''' <summary>
''' The "Create shortcuts" page: a shortcut that starts this program with one argument, a saved
''' jumplist's name, a folder or ##COMPUTER##, to pin to the taskbar.
''' </summary>
Public Class skapaGenvägar

    Private Sub ComboBox1_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDown
        ComboBox1.Items.Clear()
        ' The saved jumplists follow Form2's four fixed pages.
        For i As Integer = 4 To Form2.TreeView1.Nodes.Count - 1
            ComboBox1.Items.Add(Form2.TreeView1.Nodes(i).Text)
        Next
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        TextBox1.Text = ComboBox1.SelectedItem
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then TextBox1.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TextBox1.Text = "##COMPUTER##"
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If TextBox1.Text = "" Then
            Form1.errorMsg("Choose a jumplist, a folder or Computer first.", False)
        ElseIf SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            skapaGenväg(SaveFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes the shortcut through Windows Script Host. Its working folder is the program's own,
    ''' as Form1 relaunches the program and reads "Custom icons" relative to it.
    ''' </summary>
    Friend Sub skapaGenväg(ByVal fil As String)
        Try
            Dim genväg As Object = CreateObject("WScript.Shell").CreateShortcut(fil)
            genväg.TargetPath = IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName & ".exe")
            genväg.Arguments = """" & TextBox1.Text & """"
            genväg.WorkingDirectory = My.Application.Info.DirectoryPath
            genväg.Save()
        Catch
            Form1.errorMsg("Error while creating the shortcut.", False)
        End Try
    End Sub
End Class
