''' <summary>
''' The "Custom icons" page: the icons in the "Custom icons" folder beside the program, and
''' the newIcon dialog that adds one.
''' </summary>
Public Class iconsPage

    Private Sub iconsPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each ikon As String In My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath & "\Custom icons", FileIO.SearchOption.SearchTopLevelOnly, "*.ico")
            Dim li As New ListViewItem
            li.Text = IO.Path.GetFileNameWithoutExtension(ikon)
            li.SubItems.Add(ikon)
            ListView1.Items.Add(li)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Using dialog As New newIcon
            dialog.ShowDialog()
        End Using
    End Sub
End Class
