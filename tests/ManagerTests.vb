''' <summary>Form3's start without arguments: the manager window and its pages.</summary>
Public Class ManagerTests

    <Fact>
    Public Sub NoArgumentsOpensTheManagerWithItsPages()
        Starta()
        Dim form2 = MyProject.Forms.Form2
        Assert.True(form2.Visible)
        Assert.False(MyProject.Forms.Form1.Visible)
        ' The four fixed pages come first in this order, and node 2, the New jumplist page, is
        ' selected at start.
        Dim pages = form2.TreeView1.Nodes.Cast(Of TreeNode).Take(4).Select(Function(n) n.Tag.GetType.Name)
        Assert.Equal({"skapaGenvägar", "iconsPage", "nyPage", "OptionsPage"}, pages)
        Assert.Same(form2.TreeView1.Nodes(2), form2.TreeView1.SelectedNode)
    End Sub

    <Fact>
    Public Sub WhatIsThisOpensHelpAgainAndAgain()
        Starta()
        ' Loops twice so that a second click must show Help again after the first Help window was
        ' closed.
        For i = 1 To 2
            MyProject.Forms.Form2.Button1.PerformClick()
            Dim help = MyProject.Forms.Help
            Assert.True(help.Visible)
            Assert.Contains("Alt+click", help.TextBox1.Text)
            help.Close()
        Next
    End Sub
End Class
