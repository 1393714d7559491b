''' <summary>Form1, the popup list, started with arguments as Form3 starts it.</summary>
Public Class PopupTests
    ''' <summary>
    ''' The folder "proj" under a parent named "ab", rebuilt by the constructor for each test.
    ''' </summary>
    Private ReadOnly dir As String

    Public Sub New()
        ' A parent with a short name ("ab"), sub-folders, files, a hidden file and a script.
        dir = Path.Combine(NyMapp("popup"), "data", "ab", "proj")
        Directory.CreateDirectory(Path.Combine(dir, "sub1"))
        Directory.CreateDirectory(Path.Combine(dir, "sub2"))
        File.WriteAllText(Path.Combine(dir, "notes.txt"), "hi")
        File.WriteAllText(Path.Combine(dir, ".hidden"), "")
        ' When run, the script writes "ran" into dir, so a test can tell that activating the item
        ' started it.
        File.WriteAllText(Path.Combine(dir, "run.sh"), "#!/bin/sh" & vbLf & "echo ran > """ & dir & "/ran""" & vbLf)
        Process.Start("chmod", "+x """ & dir & "/run.sh""").WaitForExit()
        ' Default settings, so options saved by another test do not change the list.
        MySettings.Default.Reset()
    End Sub

    Private ReadOnly Property Lista As ListView
        Get
            Return MyProject.Forms.Form1.ListView1
        End Get
    End Property

    Private Function Grupper() As String()
        Return Lista.Groups.Cast(Of ListViewGroup).Select(Function(g) g.Header).ToArray
    End Function

    ''' <summary>
    ''' Selects exactly the named items and clears every other item. With no names, nothing is
    ''' selected.
    ''' </summary>
    Private Function Välj(ByVal ParamArray names() As String) As ListViewItem()
        For Each item As ListViewItem In Lista.Items
            item.Selected = names.Contains(item.Text)
        Next
        Return Lista.SelectedItems.Cast(Of ListViewItem).ToArray
    End Function

    ''' <summary>Puts a stand-in "CymeRia.exe" in the current folder that writes down its arguments.</summary>
    Private Function FångaOmstart() As String
        Dim fake = NyMapp("relaunch")
        ' The script writes each argument it receives on its own line into "args". Changing the
        ' current folder routes the program's relaunch to this script.
        File.WriteAllText(Path.Combine(fake, "CymeRia.exe"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > """ & fake & "/args""" & vbLf)
        Process.Start("chmod", "+x """ & fake & "/CymeRia.exe""").WaitForExit()
        Environment.CurrentDirectory = fake
        Return Path.Combine(fake, "args")
    End Function

    Private Shared Function Vänta(ByVal fil As String) As String()
        ' Polls every 50 ms for up to 10 seconds. A file counts as complete once it ends with a
        ' line feed; after a timeout, ReadAllLines still runs and throws if the file is missing.
        Dim until = Now.AddSeconds(10)
        ' AndAlso binds tighter than OrElse. The loop therefore ends when the file is complete, or
        ' when time is up.
        Do Until File.Exists(fil) AndAlso File.ReadAllText(fil).EndsWith(vbLf) OrElse Now > until
            Threading.Thread.Sleep(50)
        Loop
        Return File.ReadAllLines(fil)
    End Function

    <Fact>
    Public Sub FolderListsGoUpItsFoldersAndFilesButNotHidden()
        Starta(dir)
        Assert.Equal({"proj"}, Grupper)
        Dim texts = Lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList
        ' The first row goes up to the parent. It is named by the parent's folder name and carries
        ' the parent's full path in Tag.
        Assert.Equal("Go up to ab", texts(0))
        Assert.Equal(Path.GetDirectoryName(dir), Lista.Items(0).Tag)
        ' ".hidden" is left out. Order among the other items is not checked, hence the sort.
        Assert.Equal({"notes.txt", "run.sh", "sub1", "sub2"}, texts.Skip(1).OrderBy(Function(t) t))
        ' One image for every item, so that each ImageIndex points at its own icon.
        Assert.Equal(Lista.Items.Count, MyProject.Forms.Form1.ImageList1.Images.Count)
    End Sub

    <Fact>
    Public Sub FileShowsItsFolderAndTwoFoldersGiveTwoGroups()
        ' A file argument lists its containing folder. Two folder arguments give two groups, one
        ' named after each folder.
        Starta(Path.Combine(dir, "notes.txt"))
        Assert.Equal({"proj"}, Grupper)
        Starta(Path.Combine(dir, "sub1"), Path.Combine(dir, "sub2"))
        Assert.Equal({"sub1", "sub2"}, Grupper)
    End Sub

    <Fact>
    Public Sub FolderUnderTheRootGoesUpToTheRootThenToComputer()
        ' Each "Go up" tag is started as Alt+click relaunches it.
        Dim top = "/" & dir.Split("/"c)(1)
        Starta(top)
        ' Below the root, "Go up" names the root as "/ (/)" with Tag "/". The root's list goes up
        ' to Computer through ##COMPUTER##, and Computer lists only the root.
        Assert.Equal({"Go up to / (/)", "/"}, {Lista.Items(0).Text, Lista.Items(0).Tag})
        Starta(Lista.Items(0).Tag)
        Assert.Equal({"/ (/)"}, Grupper)
        Assert.Equal({"Go up to Computer", "##COMPUTER##"}, {Lista.Items(0).Text, Lista.Items(0).Tag})
        Assert.Contains(Lista.Items.Cast(Of ListViewItem), Function(i) i.Tag = top)
        Starta(Lista.Items(0).Tag)
        Assert.Equal({"Computer"}, Grupper)
        Assert.Equal({"/ (/)"}, Lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub ListWaitsForASettingsFileThatAClosingListIsRewriting()
        ' As a closing list saves under Mono: the file is emptied, then written whole again.
        Starta(dir)
        MySettings.Default.Save()
        ' Save creates user.config so the test can find it. Emptying the file and reloading mimics
        ' a list that is still saving.
        Dim fil = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories).Single
        Dim hel = File.ReadAllText(fil)
        File.WriteAllText(fil, "")
        MySettings.Default.Reload()
        ' The timer restores the whole file 500 ms later, while Starta is already running. The
        ' list must still show its group; Using disposes the timer after Starta returns.
        Using t As New Threading.Timer(Sub() File.WriteAllText(fil, hel), Nothing, 500, Threading.Timeout.Infinite)
            Starta(dir)
        End Using
        Assert.Equal({"proj"}, Grupper)
    End Sub

    <Fact>
    Public Sub SavedJumplistWithShortNameOpens()
        ' Written as nyPage appends it: each element on a line of its own, with no root element
        ' and no closing tags. "TV" is a two-letter name.
        File.WriteAllText(StackFil, vbCrLf & "<stack name=""TV"">" & vbCrLf & "<param name=""Notes"" value=""" & dir & "/notes.txt"">")
        Starta("TV")
        Assert.Equal({"TV"}, Grupper)
        Assert.Equal("Notes", Lista.Items(0).Text)
        Assert.Equal(dir & "/notes.txt", Lista.Items(0).Tag)
        ' A well-formed file ends the read at its end.
        File.WriteAllText(StackFil, "<stacks><stack name=""TV""/><param name=""Notes"" value=""" & dir & "/notes.txt""/></stacks>")
        Starta("TV")
        Assert.Equal("Notes", Lista.Items(0).Text)
    End Sub

    <Fact>
    Public Sub UnknownStackShowsErrorAndEnds()
        Dim app = MyProject.Application
        Starta()
        ' The program runs as a separate process because this error ends it. xdotool waits for a
        ' window titled exactly "Error" and presses Return in it.
        Using p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(app.Info.DirectoryPath, "CymeRia.exe") & """ ""no such stack""") With {.UseShellExecute = False})
            Dim box = Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ^Error$ key --window %1 Return") With {.UseShellExecute = False})
            Assert.True(box.WaitForExit(30000), "no Error window")
            Assert.True(p.WaitForExit(30000), "did not end")
            ' Exit code 0 from xdotool means the window was found and answered. The program must
            ' have ended within 30 seconds.
            Assert.Equal(0, box.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub ClickRunsAFileThenTheListSlidesOut()
        Starta(dir)
        Välj("run.sh")
        ' Activation is raised directly, as a click would raise it. The script must run, and
        ' Timer2 starts the slide-out.
        Anropa(Lista, "OnItemActivate", EventArgs.Empty)
        Vänta(Path.Combine(dir, "ran"))
        Assert.True(File.Exists(Path.Combine(dir, "ran")))
        Assert.True(MyProject.Forms.Form1.Timer2.Enabled)
        ' In a folder with a space in its name, the script runs, not a file named as the path's first part.
        File.Delete(Path.Combine(dir, "ran"))
        Dim box = Path.Combine(dir, "tool box")
        Directory.CreateDirectory(box)
        File.Copy(Path.Combine(dir, "run.sh"), Path.Combine(box, "run.sh"))
        ' "tool" is an executable named like the path's part before the space. An unquoted path
        ' would start it instead of run.sh, and "ran" would never appear.
        File.WriteAllText(Path.Combine(dir, "tool"), "#!/bin/sh" & vbLf)
        Process.Start("chmod", "+x """ & dir & "/tool"" """ & box & "/run.sh""").WaitForExit()
        Starta(box)
        Välj("run.sh")
        Anropa(Lista, "OnItemActivate", EventArgs.Empty)
        Vänta(Path.Combine(dir, "ran"))
        Assert.True(File.Exists(Path.Combine(dir, "ran")))
    End Sub

    <Fact>
    Public Sub RightClickOnlyOpensTheMenu()
        Starta(dir)
        Välj("run.sh")
        ' A right-button press sets the list's rightClick flag, so the activation that follows is
        ' dropped: no script runs and no slide-out starts.
        Anropa(Lista, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
        Anropa(Lista, "OnItemActivate", EventArgs.Empty)
        ' Long enough for a script started by mistake to have written "ran".
        Threading.Thread.Sleep(500)
        Assert.False(File.Exists(Path.Combine(dir, "ran")))
        Assert.False(MyProject.Forms.Form1.Timer2.Enabled)
    End Sub

    <Fact>
    Public Sub AltClickOpensAFolderAsANewList()
        Starta(dir)
        Dim args = FångaOmstart()
        ' With no taskbar under Xvfb the list stands at the right, so its Y is passed on.
        MyProject.Forms.Form1.Location = New Point(300, 140)
        Välj("sub1")
        ' A key-down clears rightClick. With Alt held, the activation relaunches the program with
        ' the folder instead of opening it.
        Anropa(Lista, "OnKeyDown", New KeyEventArgs(Keys.Menu Or Keys.Alt))
        Anropa(Lista, "OnItemActivate", EventArgs.Empty)
        Assert.Equal({"#LOC:140", Path.Combine(dir, "sub1")}, Vänta(args))
    End Sub

    <Fact>
    Public Sub OpenFolderOpensALibraryAsItsFolders()
        ' Holds a plain folder URL and a knownfolder URL whose GUID KnownFolderHelper maps to
        ' MyMusic.
        File.WriteAllText(Path.Combine(dir, "Docs.library-ms"), "<libraryDescription><searchConnectorDescriptionList>" &
            "<searchConnectorDescription><simpleLocation><url>" & dir & "/sub2</url></simpleLocation></searchConnectorDescription>" &
            "<searchConnectorDescription><simpleLocation><url>knownfolder:{4BD8D571-6D19-48D3-BE97-422220080E43}</url></simpleLocation></searchConnectorDescription>" &
            "</searchConnectorDescriptionList></libraryDescription>")
        Starta(dir)
        Dim args = FångaOmstart()
        Välj("Docs.library-ms")
        MyProject.Forms.Form1.OpenFolderToolStripMenuItem.PerformClick()
        Dim music = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic, Environment.SpecialFolderOption.DoNotVerify)
        ' Skip(1) drops the leading location argument. Each library location becomes one argument,
        ' with the known folder resolved without checking that it exists.
        Assert.Equal({dir & "/sub2", music}, Vänta(args).Skip(1))
    End Sub

    <Fact>
    Public Sub ContextMenuNamesWhatTheSelectionDoes()
        Starta(dir)
        Dim form = MyProject.Forms.Form1
        Dim run = form.RunToolStripMenuItem
        ' Each case gives a selection, the Run item's text and the Open folder item's text. A file
        ' reads "Run", a folder or the Go up row reads "Open", and a mix reads "Run and Open" with
        ' "Open folders".
        Dim cases = {({"notes.txt"}, "Run", "Open folder"), ({"sub1"}, "Open", "Open folder"), ({"Go up to ab"}, "Open", "Open folder"),
                     ({"notes.txt", "sub1"}, "Run and Open", "Open folders")}
        For Each c In cases
            Välj(c.Item1)
            Anropa(form.ContextMenuStrip1, "OnOpening", New ComponentModel.CancelEventArgs)
            Assert.Equal(c.Item2, run.Text)
            Assert.Equal(c.Item3, form.OpenFolderToolStripMenuItem.Text)
            Assert.True(run.Enabled)
        Next
        ' With nothing selected, both items must be disabled.
        Välj()
        Anropa(form.ContextMenuStrip1, "OnOpening", New ComponentModel.CancelEventArgs)
        Assert.False(run.Enabled)
        Assert.False(form.OpenFolderToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub SelectAllSelectsEveryItem()
        Starta(dir)
        MyProject.Forms.Form1.SelectAllToolStripMenuItem.PerformClick()
        Assert.Equal(Lista.Items.Count, Lista.SelectedItems.Count)
    End Sub

    <Fact>
    Public Sub CloseStackSlidesOutInsteadOfClosingAtOnce()
        Starta(dir)
        Dim form = MyProject.Forms.Form1
        ' Closing starts Timer2 and leaves the form visible, so the list slides out instead of
        ' vanishing at once.
        form.CloseStackToolStripMenuItem.PerformClick()
        Assert.True(form.Visible)
        Assert.True(form.Timer2.Enabled)
    End Sub
End Class
