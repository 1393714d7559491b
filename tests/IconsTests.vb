''' <summary>The Custom icons page and the newIcon dialog it opens.</summary>
Public Class IconsTests
    ''' <summary>
    ''' Rewritten in a fresh temporary folder for each test, so every test adds the same icon file.
    ''' </summary>
    Private ReadOnly ikon As String = Path.Combine(NyMapp("icons"), "blue.ico")
    ''' <summary>
    ''' The "Custom icons" folder beside the program's assembly, which iconsPage lists. The
    ''' constructor deletes it so that icons from earlier tests are gone.
    ''' </summary>
    Private ReadOnly mapp As String = Path.Combine(Path.GetDirectoryName(GetType(CymeRia.Form1).Assembly.Location), "Custom icons")

    Public Sub New()
        File.WriteAllBytes(ikon, {0, 0, 1, 0})
        If Directory.Exists(mapp) Then Directory.Delete(mapp, True)
    End Sub

    ''' <summary>Opens newIcon from the page as the user does, fills it and clicks Add icon; gives the error shown, if any.</summary>
    Private Shared Function LäggTill(ByVal page As iconsPage, ByVal name As String, ByVal icon As String, ByVal library As Boolean) As String
        Dim message As String = Nothing
        ' Medan's handler has to be armed before Button1 is clicked, because ShowDialog blocks.
        ' Its timer finds the modal newIcon inside the dialog loop, fills it and clicks Add icon
        ' there.
        Medan(Function(f) TypeOf f Is newIcon,
              Sub(f)
                  Dim dialog As newIcon = f
                  dialog.TextBox1.Text = name
                  dialog.TextBox2.Text = icon
                  dialog.CheckBox1.Checked = library
                  ' Felruta gives the text of the error box that Add icon shows. Nothing means the
                  ' icon was accepted.
                  message = Felruta(Sub() dialog.Button4.PerformClick())
                  ' Closing the dialog ends ShowDialog, so Button1's Using block can dispose it
                  ' and the click returns. A dialog that already closed itself is left alone.
                  If Not dialog.IsDisposed Then dialog.Close()
              End Sub, Sub() page.Button1.PerformClick())
        Return message
    End Function

    Private Shared Function Sidan() As iconsPage
        ' Node 1 of Form2's tree carries the Custom icons page in its Tag, as ManagerTests checks.
        Dim page As iconsPage = MyProject.Forms.Form2.TreeView1.Nodes(1).Tag
        MyProject.Forms.Form2.TreeView1.SelectedNode = MyProject.Forms.Form2.TreeView1.Nodes(1)
        Return page
    End Function

    Private Shared Function Rader(ByVal page As iconsPage) As String()
        Return page.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "=" & i.SubItems(1).Text).ToArray
    End Function

    <Fact>
    Public Sub AddedIconsAreCopiedBesideTheProgramAndListed()
        Starta()
        Dim page = Sidan()
        Assert.Null(LäggTill(page, "Music", ikon, False))
        Assert.Null(LäggTill(page, "Docs", ikon, True))
        Assert.Equal({"Music=" & ikon, "Docs=" & ikon}, Rader(page))
        ' The copied file name is lower-cased, and the library flag keeps ".library-ms" before
        ' ".ico": "Docs" with library True becomes docs.library-ms.ico.
        Assert.Equal({"docs.library-ms.ico", "music.ico"}, Directory.GetFiles(mapp).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))

        Starta()
        ' After a restart, the page reads the folder itself. GetFileNameWithoutExtension strips
        ' only the last extension, so docs.library-ms.ico is listed as docs.library-ms with its
        ' full path.
        Assert.Equal({"docs.library-ms=" & mapp & "/docs.library-ms.ico", "music=" & mapp & "/music.ico"}, Rader(Sidan()).OrderBy(Function(r) r))
    End Sub

    <Fact>
    Public Sub MissingOrRepeatedIconsShowAnErrorAndAddNothing()
        Starta()
        Dim page = Sidan()
        ' A missing file is refused first. The real icon is then accepted once and refused the
        ' second time, leaving one row and one copied file.
        Assert.Equal("Icon does not exist.", LäggTill(page, "Music", ikon & ".missing", False))
        Assert.Null(LäggTill(page, "Music", ikon, False))
        Assert.Equal("A custom icon for that file or folder already exists.", LäggTill(page, "Music", ikon, False))
        Assert.Single(page.ListView1.Items.Cast(Of ListViewItem))
        Assert.Single(Directory.GetFiles(mapp))
    End Sub
End Class
