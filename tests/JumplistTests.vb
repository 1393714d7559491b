''' <summary>Saved jumplists: nyPage writes them, Form3 reads them, Form2 deletes them.</summary>
Public Class JumplistTests

    ''' <summary>
    ''' Saved jumplists are appended to Stack.dll, so each test empties it and resets settings to
    ''' start with no saved jumplists.
    ''' </summary>
    Public Sub New()
        File.WriteAllText(StackFil, "")
        MySettings.Default.Reset()
    End Sub

    Private Shared ReadOnly Property Träd As TreeView
        Get
            Return MyProject.Forms.Form2.TreeView1
        End Get
    End Property

    ''' <summary>
    ''' Fills node 2's New jumplist page as a user does: Button3 adds each name and path pair, then
    ''' Button4 saves.
    ''' </summary>
    Private Shared Sub Spara(ByVal name As String, ByVal ParamArray items()() As String)
        Dim page As nyPage = Träd.Nodes(2).Tag
        page.TextBox1.Text = name
        For Each item In items
            page.TextBox2.Text = item(0)
            page.TextBox3.Text = item(1)
            page.Button3.PerformClick()
        Next
        page.Button4.PerformClick()
    End Sub

    Private Shared Function Sparade() As String()
        ' Skips Form2's four fixed pages. Each remaining node is a saved jumplist, rendered as
        ' "name: item=path, item=path".
        Return Träd.Nodes.Cast(Of TreeNode).Skip(4).Select(Function(n) n.Text & ": " & String.Join(", ", n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text & "=" & c.Tag))).ToArray
    End Function

    <Fact>
    Public Sub TranslationSurvivesTheXmlAttributeForAnyText()
        ' Covers the characters översätt escapes (&, <, >, quotes, %, tab, CR and LF), letters
        ' outside ASCII that it keeps, text that already looks escaped, and the empty string.
        For Each original In {"Work & play", "<a href=""x"">'q'</a>", "åäö ÅÄÖ", "100% %41", "tab" & vbTab & "line" & vbCrLf & "end", ""}
            ' The escaped text must parse inside a double-quoted attribute and unescape back
            ' unchanged. For example, "100% %41" is written as "100%25 %2541" and reads back as
            ' "100% %41".
            Dim xml = "<stack name=""" & nyPage.översätt(False, original) & """/>"
            Dim reader As New Xml.XmlTextReader(New StringReader(xml))
            reader.Read()
            Assert.Equal(original, nyPage.översätt(True, reader.GetAttribute("name")))
        Next
    End Sub

    <Fact>
    Public Sub SavedJumplistsComeBackAtTheNextStartAndPopUp()
        Dim dir = NyMapp("jumplists")
        Starta()
        ' Both the "&" in the name and the "å" in a path must survive the save and the next
        ' start's read.
        Spara("Work & play", {"Notes", dir & "/anteckningar.txt"}, {"Bilder", dir & "/å"})
        Spara("TV", {"Series", dir})
        Dim expected = {"Work & play: Notes=" & dir & "/anteckningar.txt, Bilder=" & dir & "/å", "TV: Series=" & dir}
        Assert.Equal(expected, Sparade)
        ' The first saved jumplist is node 4. Its page and its node point at each other through
        ' Tag.
        Dim page As tabbPage = Träd.Nodes(4).Tag
        Assert.Same(Träd.Nodes(4), page.Tag)
        Assert.Equal("Work & play", page.Label1.Text)
        Assert.Equal({"Notes", "Bilder"}, page.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' A jumplist node uses image 2 and its items image 3. This holds in the session that saved
        ' it and, as checked below, after a restart that reads Stack.dll.
        Assert.Equal(2, Träd.Nodes(4).ImageIndex)
        Assert.Same(MyProject.Forms.Form2.ContextMenuStrip1, Träd.Nodes(4).ContextMenuStrip)

        Starta()
        Assert.Equal(expected, Sparade)
        Assert.Equal(3, Träd.Nodes(4).Nodes(0).ImageIndex)
        Assert.IsType(Of tabbPage)(Träd.Nodes(5).Tag)

        ' A jumplist's name as the only argument opens the popup with one group headed by that
        ' name. Each item carries its path in Tag.
        Starta("Work & play")
        Dim lista = MyProject.Forms.Form1.ListView1
        Assert.Equal("Work & play", lista.Groups(0).Header)
        Assert.Equal({dir & "/anteckningar.txt", dir & "/å"}, lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Tag))
    End Sub

    <Fact>
    Public Sub SavingWithoutANameShowsAnErrorAndWritesNothing()
        Starta()
        ' " " trims to empty, so Button4 stops before writing Stack.dll or adding a tree node.
        Dim message = Felruta(Sub() Spara(" ", {"Notes", "/tmp"}))
        Assert.Equal("Give the jumplist a name.", message)
        Assert.Equal("", File.ReadAllText(StackFil))
        Assert.Equal(4, Träd.Nodes.Count)
    End Sub

    <Fact>
    Public Sub DeleteJumplistLeavesTheOthers()
        Starta()
        Spara("Work & play", {"Notes", "/tmp/å"})
        Spara("TV", {"Series", "/tmp"}, {"Films", "/srv"})
        Träd.SelectedNode = Träd.Nodes(4)
        ' Deletes node 4, "Work & play". The restart shows that the deletion reached Stack.dll and
        ' left "TV" with both of its items.
        MyProject.Forms.Form2.DeleteJumplistToolStripMenuItem.PerformClick()
        Starta()
        Assert.Equal({"TV: Series=/tmp, Films=/srv"}, Sparade)
    End Sub
End Class
