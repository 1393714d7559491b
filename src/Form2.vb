' Serves as an MDI parent whose tree view picks which docked, borderless child page is in front.
' Each top-level node's Tag holds its page: Form2_Load tags the first four nodes with fixed pages,
' and later nodes are jump lists that Form3 tags with tabbPage forms. Deleting a jump list
' rewrites Stack.dll from the jump-list nodes that remain.
Imports System.Runtime.InteropServices
Public Class Form2
    Private Declare Auto Function SetWindowLong Lib "User32.Dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Auto Function GetWindowLong Lib "User32.Dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer

    Private Const GWL_EXSTYLE As Integer = (-20)
    Private Const WS_EX_CLIENTEDGE As Integer = &H200

    ''' <summary>
    ''' Finds the first MdiClient among the controls and clears WS_EX_CLIENTEDGE from its extended
    ''' style. The one-pixel width change forces a resize, so the frame is redrawn without the edge.
    ''' </summary>
    Private Sub RemoveMdiBorder()
        ' Where User32 lacks these calls (not Windows) the edge stays.
        On Error Resume Next
        Dim ctlMDI As Control
        For Each ctlMDI In Me.Controls
            If TypeOf ctlMDI Is MdiClient Then
                Dim v As Long = GetWindowLong(ctlMDI.Handle, GWL_EXSTYLE)
                v = v And (Not WS_EX_CLIENTEDGE)
                SetWindowLong(ctlMDI.Handle, GWL_EXSTYLE, v)
                ctlMDI.Width = ctlMDI.Width + 1
                Exit For
            End If
        Next
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        On Error Resume Next
        Dim f As Form
        ' A child node's FullPath contains the path separator, so it uses its parent's page, while
        ' a top-level node uses its own Tag. If the Tag holds no form, Activate fails and On Error
        ' Resume Next carries on to the colouring.
        If e.Node.FullPath.Contains("\") Then
            f = e.Node.Parent.Tag
        Else
            f = e.Node.Tag

        End If
        f.Activate()
        ' Only top-level nodes are recoloured, so selecting a child leaves every top node in
        ' window colours.
        For Each Node As TreeNode In TreeView1.Nodes
            If TreeView1.SelectedNode.Equals(Node) Then
                Node.BackColor = SystemColors.Highlight
                Node.ForeColor = SystemColors.HighlightText
            Else
                Node.BackColor = SystemColors.Window
                Node.ForeColor = SystemColors.WindowText
            End If
        Next
    End Sub

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RemoveMdiBorder()
        ' AfterSelect activates whatever each node's Tag holds, so the order matters: node 0 gets
        ' skapaGenvägar, 1 iconsPage, 2 nyPage and 3 OptionsPage.
        Dim shortcutsForm As New skapaGenvägar
        shortcutsForm.MdiParent = Me
        shortcutsForm.Dock = DockStyle.Fill
        shortcutsForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None

        shortcutsForm.Show()
        TreeView1.Nodes(0).Tag = shortcutsForm
        Dim iconsForm As New iconsPage
        iconsForm.MdiParent = Me
        iconsForm.Dock = DockStyle.Fill
        iconsForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        iconsForm.Show()
        TreeView1.Nodes(1).Tag = iconsForm
        Dim newForm As New nyPage
        newForm.MdiParent = Me
        newForm.Dock = DockStyle.Fill
        newForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        newForm.Show()
        TreeView1.Nodes(2).Tag = newForm
        OptionsPage.MdiParent = Me
        OptionsPage.Dock = DockStyle.Fill
        OptionsPage.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        OptionsPage.Show()
        TreeView1.Nodes(3).Tag = OptionsPage
    End Sub

    Private Sub Form2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.MdiChildren(Me.MdiChildren.Count - 1).Activate()
        TreeView1.Focus()
        ' Selecting node 2 raises AfterSelect, which brings the nyPage form to the front and
        ' highlights that node.
        TreeView1.SelectedNode = TreeView1.Nodes(2)
        TreeView1.Focus()
    End Sub

    Private Sub DeleteJumplistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteJumplistToolStripMenuItem.Click
        Try
            TreeView1.Nodes.Remove(TreeView1.SelectedNode)
            ' Empties Stack.dll, since append is False. Each remaining jump list is then appended,
            ' starting at index 4, past the four fixed pages.
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Stack.dll", "", False)
            For i As Integer = 4 To TreeView1.Nodes.Count - 1
                Try
                    ' Each list is written as Label2's text plus an unclosed stack element, then
                    ' one unclosed param element per child. Names and values pass through
                    ' nyPage.översätt with False, the reverse of the True that Form3 uses when it
                    ' reads them. A list with no children gets a zero-length array and writes only
                    ' its stack element.
                    Dim s As String = tabbPage.Label2.Text & "<stack name=""" & nyPage.översätt(False, TreeView1.Nodes(i).Text) & """>"
                    Dim dblArray(TreeView1.Nodes(i).Nodes.Count - 1) As String
                    For j As Integer = 0 To TreeView1.Nodes(i).Nodes.Count - 1
                        dblArray(j) = tabbPage.Label2.Text & "<param name=""" & nyPage.översätt(False, TreeView1.Nodes(i).Nodes(j).Text) & """ value=""" & nyPage.översätt(False, TreeView1.Nodes(i).Nodes(j).Tag) & """>"
                    Next
                    For Each s2 As String In dblArray
                        s = s & s2
                    Next
                    My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Stack.dll", s, True)
                Catch
                    Form1.errorMsg("Error while changing jumplist properties.", False)
                End Try
            Next
        Catch
            Form1.errorMsg("Error while changing jumplist properties.", False)
        End Try
    End Sub

    Private Sub TreeView1_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' Right-clicking selects the node first, so the context menu acts on the node that was
        ' clicked.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            TreeView1.SelectedNode = e.Node
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Help.Show()
    End Sub
End Class
