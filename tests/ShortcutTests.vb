''' <summary>The Create shortcuts page, and the popup that such a shortcut starts.</summary>
Public Class ShortcutTests
    Private ReadOnly dir As String = NyMapp("shortcuts")

    Public Sub New()
        ' Writes one stack, TV, whose Here parameter is the test folder, so the drop-down can
        ' offer only that name.
        File.WriteAllText(StackFil, vbCrLf & "<stack name=""TV"">" & vbCrLf & "<param name=""Here"" value=""" & dir & """>")
        Starta()
    End Sub

    Private Shared ReadOnly Property Sidan As skapaGenvägar
        Get
            ' The page object is kept in the Tag of the first tree node.
            Return MyProject.Forms.Form2.TreeView1.Nodes(0).Tag
        End Get
    End Property

    ''' <summary>The shortcut's values, by name.</summary>
    Private Shared Function Läs(ByVal lnk As String) As Dictionary(Of String, String)
        ' Splits each line at its first equals sign, so a value that contains one stays whole; a
        ' repeated key would throw.
        Return File.ReadAllLines(lnk).ToDictionary(Function(l) l.Split("="c)(0), Function(l) l.Substring(l.IndexOf("="c) + 1))
    End Function

    <Fact>
    Public Sub ShortcutStartsTheProgramOnAJumplistOrAFolder()
        Dim page = Sidan
        ' Opening the drop-down fills its items from the stack file.
        Anropa(page.ComboBox1, "OnDropDown", EventArgs.Empty)
        Assert.Equal({"TV"}, page.ComboBox1.Items.Cast(Of String))
        page.ComboBox1.SelectedIndex = 0
        Anropa(page.ComboBox1, "OnSelectionChangeCommitted", EventArgs.Empty)
        ' The first shortcut targets the selected jumplist; the next targets the folder typed into
        ' the text box.
        page.skapaGenväg(Path.Combine(dir, "TV.lnk"))
        page.TextBox1.Text = dir
        page.skapaGenväg(Path.Combine(dir, "Folder.lnk"))

        Dim app = MyProject.Application.Info
        For Each lnk In {"TV", "Folder"}
            Dim values = Läs(Path.Combine(dir, lnk & ".lnk"))
            Assert.Equal(Path.Combine(app.DirectoryPath, "CymeRia.exe"), values("TargetPath"))
            Assert.Equal(app.DirectoryPath, values("WorkingDirectory"))
            ' The arguments are quoted, so the quotes are stripped before restarting with them.
            Starta(values("Arguments").Trim(""""c))
            ' The first group header shows the jumplist name or the folder's own name.
            Assert.Equal(If(lnk = "TV", "TV", "shortcuts"), MyProject.Forms.Form1.ListView1.Groups(0).Header)
        Next
        Assert.Equal("""" & dir & """", Läs(Path.Combine(dir, "Folder.lnk"))("Arguments"))
    End Sub

    <Fact>
    Public Sub NoTargetShowsAnErrorAndWritesNothing()
        Assert.Equal("Choose a jumplist, a folder or Computer first.", Felruta(Sub() Sidan.Button3.PerformClick()))
        ' The failed attempt leaves the folder empty.
        Assert.Empty(Directory.GetFiles(dir))
    End Sub
End Class
