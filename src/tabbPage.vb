''' <summary>
''' The page of one saved jumplist. Tag is its node in Form2's tree, whose child nodes are the
''' items: Text is the name and Tag the path.
''' </summary>
Public Class tabbPage

    Private Sub tabbPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim stack As TreeNode = Me.Tag
        Label1.Text = stack.Text
        For Each node As TreeNode In stack.Nodes
            ListView1.Items.Add(New ListViewItem(New String() {node.Text, node.Tag}))
        Next
    End Sub
End Class
