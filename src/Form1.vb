' Builds a small pop-up list, or "stack", of files, folders or drives from the command-line
' arguments, sizes it, places it against the taskbar edge, and slides it in with a fade driven by
' Timer1. Each argument may add one group: a folder, a file's containing folder, the
' "##COMPUTER##" drive list, a drive root, or a named entry in startcol. Activating items either
' opens them through the shell or relaunches this executable with the selected paths plus a
' "#LOC:" position, so the new stack appears at the same spot. Closing is deferred: FormClosing
' starts Timer2, which slides the form back to startfade, saves settings and ends the process.
' taskloc, startfade and fadeMargin are set in Load and shared by both timers and inStack.
Imports CymeRia.Etier.IconHelper, Microsoft.WindowsAPICodePack.Shell, System.IO, System.Xml, System.Drawing, System.Drawing.Text
Public Class Form1
    ''' <summary>
    ''' Untyped Alt flag, updated on every key down and key up; ItemActivate reads it to choose
    ''' between the Alt and the plain click setting.
    ''' </summary>
    Dim isAltPressed = False
    ''' <summary>
    ''' Position along the taskbar axis, taken from a "#LOC:" argument, for example "#LOC:340" gives
    ''' 340. Zero means none was given, and Load centres the form on MousePositionZ instead.
    ''' </summary>
    Dim extraStartWidth As Integer = 0
    ''' <summary>
    ''' Thickness of the taskbar in pixels, measured in Load from the gap between screen bounds and
    ''' working area.
    ''' </summary>
    Dim taskSize As Integer = 0
    ''' <summary>
    ''' taskloc is the screen edge the taskbar was found on. fadeMargin is the slide distance in
    ''' pixels. startfade is the coordinate the slide-in starts from and the slide-out returns to.
    ''' </summary>
    Dim taskloc As Windows.Forms.DockStyle = DockStyle.None, fadeMargin = 20, startfade As Integer = 0
    ''' <summary>
    ''' MousePositionZ is read only when no "#LOC:" argument is given; this class never assigns it.
    ''' startcol holds TreeNodes whose Text is matched against arguments, and whose child nodes
    ''' become the items.
    ''' </summary>
    Public MousePositionZ As Point, startcol As Collection
    ''' <summary>
    ''' Stays False until Timer1 finishes the slide-in, so losing focus during the animation does
    ''' not close the form.
    ''' </summary>
    Public activateDeactivate As Boolean = False
    ''' <summary>
    ''' Win32 shell call that fills an SHFILEINFO. When SHGFI_ICON is passed, the caller owns the
    ''' returned hIcon and must destroy it.
    ''' </summary>
    Public Declare Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    ''' <summary>
    ''' Field order and the fixed string sizes (260 for the display name, 80 for the type name) must
    ''' match the native struct, because Marshal.SizeOf of it is passed as cbFileInfo.
    ''' </summary>
    Public Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)>
        Public szDisplayName As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)>
        Public szTypeName As String
    End Structure
    ''' <summary>
    ''' Flags for SHGetFileInfo below: SHGFI_ICON Or SHGFI_SMALLICON asks for the small icon.
    ''' </summary>
    Public Const SHGFI_ICON As Integer = &H100
    Public Const SHGFI_SMALLICON As Integer = &H1
    ''' <summary>
    ''' Zero, so the large icon is what you get whenever SHGFI_SMALLICON is not set.
    ''' </summary>
    Public Const SHGFI_LARGEICON As Integer = &H0
    ''' <summary>
    ''' Each argument adds one ListViewGroup, and ImageList1 gets exactly one image per
    ''' ListViewItem. If no argument matched, the process ends; otherwise the form is sized and
    ''' positioned and the slide-in starts.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim loadsuccess As Boolean = False

        ' Arguments are handled independently, so several folder paths produce several groups in
        ' one list. inStack relies on this when it passes many paths.
        For Each str As String In My.Application.CommandLineArgs
            If str.StartsWith("#LOC:") Then
                ' CDbl result is stored in an Integer field. The "#LOC:" argument then continues
                ' through the checks below like any other argument.
                extraStartWidth = CDbl(str.Remove(0, 5))
            End If

            ' lista ut kända enheter
            Dim masterDeviceArray As New System.Collections.ObjectModel.Collection(Of String)
            ' Builds entries such as "C:" from each drive root. The list is rebuilt for every
            ' argument and used only by the drive-root test.
            For Each drive As IO.DriveInfo In My.Computer.FileSystem.Drives
                masterDeviceArray.Add(Strings.Left(drive.RootDirectory.FullName, 2))
            Next


            ' Only folders with a parent take this branch, so a drive root such as "D:\" falls
            ' through to the drive branch further down.
            If My.Computer.FileSystem.DirectoryExists(str) AndAlso My.Computer.FileSystem.GetDirectoryInfo(str).Parent IsNot Nothing Then
' Target of GoTo: a file argument re-enters here after str has been replaced by its containing
' folder.
std:
                ' ladda stack
                '-------------

                loadsuccess = True
                Dim LG As New ListViewGroup
                LG.Header = My.Computer.FileSystem.GetDirectoryInfo(str).Name
                ' The TreeView is never shown. It only collects nodes in order, with the up link
                ' first, then folders, then files, before they become list items.
                ListView1.Groups.Add(LG)

                'läs in filer och mappar
                Dim tv As New TreeView

                ' A parent that has a parent of its own is an ordinary folder. Otherwise the parent
                ' is a drive root such as "C:\" and labelled with its volume label, e.g. "Go up to
                ' Data (C:)".
                If My.Computer.FileSystem.GetDirectoryInfo(str).Parent.Parent IsNot Nothing Then
                    Dim tn As New TreeNode
                    tn.Text = "Go up to " & My.Computer.FileSystem.GetDirectoryInfo(str).Parent.Name
                    tn.Tag = My.Computer.FileSystem.GetDirectoryInfo(str).Parent.FullName
                    tn.ForeColor = Color.Magenta
                    tv.Nodes.Add(tn)
                Else
                    Dim tn As New TreeNode
                    tn.Text = "Go up to " & My.Computer.FileSystem.GetDriveInfo(My.Computer.FileSystem.GetDirectoryInfo(str).Parent.FullName).VolumeLabel & " (" & Strings.Left(My.Computer.FileSystem.GetDirectoryInfo(str).Parent.FullName, 2) & ")"
                    tn.Tag = My.Computer.FileSystem.GetDirectoryInfo(str).Parent.FullName
                    tn.ForeColor = Color.Magenta
                    tv.Nodes.Add(tn)
                End If

                For Each directoryn As String In My.Computer.FileSystem.GetDirectories(str)
                    Dim files As FileAttributes = My.Computer.FileSystem.GetDirectoryInfo(directoryn).Attributes
                    ' A folder with any of the Encrypted, Hidden, System or Temporary attributes
                    ' is skipped by the empty Then branch.
                    If (files And FileAttributes.Encrypted) > 0 Or (files And FileAttributes.Hidden) > 0 Or (files And FileAttributes.System) > 0 Or (files And FileAttributes.Temporary) > 0 Then
                    Else
                        Dim treenode As New TreeNode
                        ' GetFileInfo on a directory path still yields its last path segment as
                        ' Name, for example "C:\Docs\Work" gives "Work".
                        treenode.Text = My.Computer.FileSystem.GetFileInfo(directoryn).Name
                        treenode.Tag = directoryn
                        tv.Nodes.Add(treenode)
                    End If
                Next

                For Each directoryf As String In My.Computer.FileSystem.GetFiles(str)
                    ' The per-file Try means a file whose attributes cannot be read is dropped
                    ' from the list, and the rest still load.
                    Try
                        Dim filef As FileAttributes = My.Computer.FileSystem.GetFileInfo(directoryf).Attributes
                        If (filef And FileAttributes.Encrypted) > 0 Or (filef And FileAttributes.Hidden) > 0 Or (filef And FileAttributes.System) > 0 Or (filef And FileAttributes.Temporary) > 0 Then
                        Else
                            Dim treenode As New TreeNode
                            treenode.Text = My.Computer.FileSystem.GetFileInfo(directoryf).Name
                            treenode.Tag = directoryf
                            tv.Nodes.Add(treenode)
                        End If
                    Catch
                    End Try
                Next

                ' läs in som objekt

                For Each node As TreeNode In tv.Nodes
                    Dim lvwfil As New ListViewItem
                    lvwfil.Text = node.Text
                    lvwfil.Tag = node.Tag
                    ' Settings supply the font face, while the size always comes from the system
                    ' caption font.
                    lvwfil.Font = New System.Drawing.Font(My.Settings.AppearanceFont.Name, SystemFonts.CaptionFont.Size)
                    lvwfil.ForeColor = My.Settings.AppearanceFontColor
                    ' Magenta is the marker set on "Go up" nodes. Their items become italic, which
                    ' the context menu later counts as a folder.
                    If node.ForeColor = Color.Magenta Then
                        lvwfil.Font = New System.Drawing.Font(ListView1.Font, FontStyle.Italic)
                    End If
                    lvwfil.Group = LG
                    ' The index equals the item count before Add, which points at the image
                    ' appended in this same iteration. This holds only while every item adds
                    ' exactly one image.
                    lvwfil.ImageIndex = ListView1.Items.Count
                    Dim Ikon As Icon

                    Try


                        ' Looks for an override icon relative to the working directory, for
                        ' example the path "C:\Docs\report.txt" gives "Custom
                        ' icons\report.txt.ico". If GetFileInfo throws, the name is taken from
                        ' GetDirectoryInfo instead.
                        Dim customicon As String
                        Try
                            customicon = "Custom icons" & "\" & My.Computer.FileSystem.GetFileInfo(node.Tag).Name & ".ico"
                        Catch ex As Exception
                            customicon = "Custom icons" & "\" & My.Computer.FileSystem.GetDirectoryInfo(node.Tag).Name & ".ico"
                        End Try

                        If My.Computer.FileSystem.FileExists(customicon) Then
                            Dim shinfo As New SHFILEINFO

                            shinfo.szDisplayName = New String(Chr(0), 260)
                            shinfo.szTypeName = New String(Chr(0), 80)
                            ' SHGFI_ICON Or SHGFI_SMALLICON gives the small icon of the .ico file.
                            SHGetFileInfo(customicon, 0%, shinfo, System.Runtime.InteropServices.Marshal.SizeOf(shinfo), SHGFI_ICON Or SHGFI_SMALLICON)
                            ' Icon.FromHandle does not own the native handle. Clone makes a
                            ' managed copy, so the handle can be destroyed on the next line
                            ' without invalidating Ikon.
                            Ikon = Icon.FromHandle(shinfo.hIcon).Clone()
                            IconReader.DestroyIcon(shinfo.hIcon)
                        Else
                            ' FileExists is False for folders, so folders and the up link get a
                            ' closed-folder icon, with a trailing backslash added to the path.
                            If My.Computer.FileSystem.FileExists(lvwfil.Tag) Then

                                Ikon = IconReader.GetFileIcon(node.Tag, IconReader.IconSize.Small, False)
                            Else
                                Ikon = IconReader.GetFolderIcon(node.Tag + "\", IconReader.IconSize.Small, IconReader.FolderType.Closed)
                            End If
                        End If

                    Catch
                        ' Any failure while fetching an icon falls back to a bundled resource
                        ' icon, so an image is still added and indexes stay aligned.
                        Ikon = My.Resources.dmdskres_362
                    End Try

                    ImageList1.Images.Add(Ikon)
                    ListView1.Items.Add(lvwfil)
                Next
            Else
                ' This token is the Tag of the "Go up to Computer" item, so activating that item
                ' relaunches with this argument.
                If str = "##COMPUTER##" Then

                    ' Ladda i vyn "Computer"
                    '-----------------------

                    loadsuccess = True
                    Dim LG As New ListViewGroup
                    LG.Header = "Computer"
                    ListView1.Groups.Add(LG)

                    'läs in filer och mappar
                    Dim tv As New TreeView

                    For Each drive As IO.DriveInfo In My.Computer.FileSystem.Drives
                        ' A drive whose VolumeLabel throws, such as a drive that is not ready, is
                        ' skipped.
                        Try


                            Dim treenode As New TreeNode
                            ' Text has the form "Data (C:)", using the first two characters of the
                            ' drive name.
                            treenode.Text = drive.VolumeLabel & " (" & Strings.Left(drive.Name, 2) & ")"
                            treenode.Tag = drive.RootDirectory.FullName
                            tv.Nodes.Add(treenode)
                        Catch
                        End Try
                    Next

                    ' läs in som objekt

                    For Each node As TreeNode In tv.Nodes
                        Dim lvwfil As New ListViewItem
                        lvwfil.Text = node.Text
                        lvwfil.Tag = node.Tag
                        If node.ForeColor = Color.Magenta Then
                            lvwfil.Font = New System.Drawing.Font(ListView1.Font, FontStyle.Italic)
                        End If
                        lvwfil.Group = LG
                        lvwfil.ImageIndex = ListView1.Items.Count
                        ' Every drive gets the same resource icon, added once per item to keep
                        ' ImageIndex in step.
                        ImageList1.Images.Add(My.Resources.dmdskres_362)
                        ListView1.Items.Add(lvwfil)
                    Next
                Else
                    ' Removing the third character turns "D:\" into "D:" to match the list built
                    ' above. An argument shorter than 3 characters is not a drive, unless it is a
                    ' root folder such as "/", which the folder branch left to this one.
                    If (str.Length > 2 AndAlso masterDeviceArray.Contains(str.Remove(2, 1))) OrElse My.Computer.FileSystem.DirectoryExists(str) Then

                        ' Ladda en enhet
                        '--------------------------------

                        str = Strings.Left(str, 2)

                        ' At this point str has been cut to the drive letter and colon, for
                        ' example "D:\" becomes "D:", which GetDriveInfo accepts below.
                        loadsuccess = True
                        Dim LG As New ListViewGroup
                        ' Header has the form "Data (D:)", matching the drive items in the
                        ' Computer view.
                        LG.Header = My.Computer.FileSystem.GetDriveInfo(str).VolumeLabel & " (" & str & ")"
                        ListView1.Groups.Add(LG)

                        'läs in filer och mappar
                        Dim tv As New TreeView

                        ' An up link whose Tag is the Computer token, so activating it opens the
                        ' drive list as a new stack.
                        Dim treenode As New TreeNode
                        treenode.Text = "Go up to Computer"
                        treenode.Tag = "##COMPUTER##"
                        treenode.ForeColor = Color.Magenta
                        tv.Nodes.Add(treenode)

                        ' RootDirectory turns "D:" back into "D:\" before listing the folders
                        ' directly under the drive root.
                        For Each directoryn As String In My.Computer.FileSystem.GetDirectories(My.Computer.FileSystem.GetDriveInfo(str).RootDirectory.FullName)
                            Dim files As FileAttributes = My.Computer.FileSystem.GetDirectoryInfo(directoryn).Attributes
                            If (files And FileAttributes.Encrypted) > 0 Or (files And FileAttributes.Hidden) > 0 Or (files And FileAttributes.System) > 0 Or (files And FileAttributes.Temporary) > 0 Then
                            Else
                                Dim treenode1 As New TreeNode
                                treenode1.Text = My.Computer.FileSystem.GetFileInfo(directoryn).Name
                                treenode1.Tag = directoryn
                                tv.Nodes.Add(treenode1)
                            End If
                        Next

                        For Each directoryf As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.GetDriveInfo(str).RootDirectory.FullName)
                            Dim filef As FileAttributes = My.Computer.FileSystem.GetFileInfo(directoryf).Attributes
                            If (filef And FileAttributes.Encrypted) > 0 Or (filef And FileAttributes.Hidden) > 0 Or (filef And FileAttributes.System) > 0 Or (filef And FileAttributes.Temporary) > 0 Then
                            Else
                                Dim treenode2 As New TreeNode
                                treenode2.Text = My.Computer.FileSystem.GetFileInfo(directoryf).Name
                                treenode2.Tag = directoryf
                                tv.Nodes.Add(treenode2)
                            End If
                        Next

                        ' läs in som objekt

                        For Each node As TreeNode In tv.Nodes
                            Dim lvwfil As New ListViewItem
                            lvwfil.Text = node.Text
                            lvwfil.Tag = node.Tag


                            lvwfil.Font = New System.Drawing.Font(My.Settings.AppearanceFont.Name, SystemFonts.CaptionFont.Size)
                            lvwfil.ForeColor = My.Settings.AppearanceFontColor
                            If node.ForeColor = Color.Magenta Then
                                lvwfil.Font = New System.Drawing.Font(ListView1.Font, FontStyle.Italic)
                            End If
                            lvwfil.Group = LG
                            lvwfil.ImageIndex = ListView1.Items.Count
                            Dim Ikon As Icon

                            Try
                                Dim customicon As String
                                Try
                                    customicon = "Custom icons" & "\" & My.Computer.FileSystem.GetFileInfo(node.Tag).Name & ".ico"
                                Catch ex As Exception
                                    customicon = "Custom icons" & "\" & My.Computer.FileSystem.GetDirectoryInfo(node.Tag).Name & ".ico"
                                End Try

                                ' The up link is tested first and gets its own resource icon, so a
                                ' custom icon cannot replace it.
                                If node.Tag = "##COMPUTER##" Then
                                    Ikon = My.Resources.imageres_109
                                ElseIf My.Computer.FileSystem.FileExists(customicon) Then
                                    Dim shinfo As New SHFILEINFO

                                    shinfo.szDisplayName = New String(Chr(0), 260)
                                    shinfo.szTypeName = New String(Chr(0), 80)
                                    SHGetFileInfo(customicon, 0%, shinfo, System.Runtime.InteropServices.Marshal.SizeOf(shinfo), SHGFI_ICON Or SHGFI_SMALLICON)
                                    Ikon = Icon.FromHandle(shinfo.hIcon).Clone()
                                    IconReader.DestroyIcon(shinfo.hIcon)
                                Else
                                    If My.Computer.FileSystem.FileExists(lvwfil.Tag) Then

                                        Ikon = IconReader.GetFileIcon(node.Tag, IconReader.IconSize.Small, False)
                                    Else
                                        Ikon = IconReader.GetFolderIcon(node.Tag + "\", IconReader.IconSize.Small, IconReader.FolderType.Closed)
                                    End If
                                End If
                            Catch
                                Ikon = My.Resources.dmdskres_362
                            End Try

                            ImageList1.Images.Add(Ikon)
                            ListView1.Items.Add(lvwfil)
                        Next
                    Else
                        If My.Computer.FileSystem.FileExists(str) Then
                            ' For example "C:\Docs\a.txt" becomes "C:\Docs", and the folder branch
                            ' then loads that folder as usual.
                            str = My.Computer.FileSystem.GetFileInfo(str).Directory.FullName
                            GoTo std
                        End If
                        ' A named stack: each TreeNode in startcol whose Text equals the argument
                        ' has its child nodes listed as items, with their Tags taken as paths.
                        For Each TN As TreeNode In startcol

                            If TN.Text = str Then

                                ' Ladda en komplett mapp
                                '-----------------------
                                loadsuccess = True
                                Dim LG As New ListViewGroup
                                LG.Header = TN.Text
                                ListView1.Groups.Add(LG)

                                ' läs in som objekt

                                For Each node As TreeNode In TN.Nodes
                                    Dim lvwfil As New ListViewItem
                                    lvwfil.Text = node.Text
                                    lvwfil.Tag = node.Tag
                                    lvwfil.Group = LG
                                    lvwfil.ImageIndex = ListView1.Items.Count

                                    lvwfil.Font = New System.Drawing.Font(My.Settings.AppearanceFont.Name, SystemFonts.CaptionFont.Size)
                                    lvwfil.ForeColor = My.Settings.AppearanceFontColor
                                    Dim Ikon As Icon

                                    Try
                                        Dim customicon As String
                                        Try
                                            customicon = "Custom icons" & "\" & My.Computer.FileSystem.GetFileInfo(node.Tag).Name & ".ico"
                                        Catch ex As Exception
                                            customicon = "Custom icons" & "\" & My.Computer.FileSystem.GetDirectoryInfo(node.Tag).Name & ".ico"
                                        End Try

                                        If My.Computer.FileSystem.FileExists(customicon) Then
                                            Dim shinfo As New SHFILEINFO

                                            shinfo.szDisplayName = New String(Chr(0), 260)
                                            shinfo.szTypeName = New String(Chr(0), 80)
                                            SHGetFileInfo(customicon, 0%, shinfo, System.Runtime.InteropServices.Marshal.SizeOf(shinfo), SHGFI_ICON Or SHGFI_SMALLICON)
                                            Ikon = Icon.FromHandle(shinfo.hIcon).Clone()
                                            IconReader.DestroyIcon(shinfo.hIcon)
                                        Else
                                            If My.Computer.FileSystem.FileExists(lvwfil.Tag) Then

                                                Ikon = IconReader.GetFileIcon(node.Tag, IconReader.IconSize.Small, False)
                                            Else
                                                Ikon = IconReader.GetFolderIcon(node.Tag + "\", IconReader.IconSize.Small, IconReader.FolderType.Closed)
                                            End If
                                        End If
                                    Catch
                                        Ikon = My.Resources.dmdskres_362
                                    End Try

                                    ImageList1.Images.Add(Ikon)
                                    ListView1.Items.Add(lvwfil)
                                Next
                            End If
                        Next
                    End If
                End If
            End If
        Next

        If loadsuccess = False Then
            ' True makes errorMsg end the process after the message box is dismissed.
            errorMsg("Unknown stack.", True)
        Else
            Me.Width = My.Settings.AppearanceSizeWidth
            If My.Settings.AppearanceSizeHeightAuto = False Then
                Me.Height = My.Settings.AppearanceSizeHeight
            Else

                ' Estimates content height: 26 plus 24 per group plus 20 per item, so one group
                ' with 10 items gives 26+24+200 = 250.
                Me.Height = 26 + (ListView1.Groups.Count * 24) + (ListView1.Items.Count * 20)

            End If
            ' Caps the height at 200 pixels less than the working area, for example 840 on a
            ' working area 1040 pixels high.
            If Me.Height > My.Computer.Screen.WorkingArea.Height - 200 Then
                Me.Height = My.Computer.Screen.WorkingArea.Height - 200
            End If
        End If

        Dim ScreenSize As Size = My.Computer.Screen.Bounds.Size
        Dim TaskbarLoc As Point = My.Computer.Screen.WorkingArea.Location

        ' The working area starting below y=0 means a top taskbar. Starting at 0 but shorter than
        ' the screen means a bottom taskbar. A left offset means a left taskbar. Anything else,
        ' including no taskbar gap at all, is treated as right.
        If TaskbarLoc.Y > 0 Then
            taskloc = Windows.Forms.DockStyle.Top
        ElseIf TaskbarLoc.Y = 0 And ScreenSize.Height > My.Computer.Screen.WorkingArea.Height Then
            taskloc = Windows.Forms.DockStyle.Bottom
        ElseIf TaskbarLoc.X > 0 Then
            taskloc = Windows.Forms.DockStyle.Left
        Else
            taskloc = Windows.Forms.DockStyle.Right
        End If

        Dim startloc As Point

        If taskloc = Windows.Forms.DockStyle.Bottom Then
            ' On a 1080-pixel screen with a 1040-pixel working area, taskSize is 40.
            taskSize = ScreenSize.Height - My.Computer.Screen.WorkingArea.Height


            If extraStartWidth = 0 Then
                ' Starts fadeMargin-8 = 12 pixels lower than the resting spot. For height 250 that
                ' is 1040-250+12 = 802, and Timer1 lifts it to 782, which is 8 pixels above the
                ' taskbar.
                startloc = New Point(MousePositionZ.X - Me.Width / 2, My.Computer.Screen.WorkingArea.Height - Me.Height + fadeMargin - 8)
            Else
                ' Reuses the X of the stack that launched this one, so the new stack opens in the
                ' same place.
                startloc = New Point(extraStartWidth, My.Computer.Screen.WorkingArea.Height - Me.Height + fadeMargin - 8)
            End If

            ' Timer1 stops fadeMargin pixels away from this coordinate, and Timer2 slides back to
            ' it before ending.
            startfade = startloc.Y

        ElseIf taskloc = Windows.Forms.DockStyle.Top Then
            taskSize = TaskbarLoc.Y

            If extraStartWidth = 0 Then
                ' Starts 12 pixels above taskSize and slides down to taskSize+8.
                startloc = New Point(MousePositionZ.X - Me.Width / 2, taskSize - fadeMargin + 8)
            Else
                startloc = New Point(extraStartWidth, taskSize - fadeMargin + 8)
            End If

            startfade = startloc.Y

        ElseIf taskloc = Windows.Forms.DockStyle.Left Then
            taskSize = TaskbarLoc.X

            If extraStartWidth = 0 Then
                ' Horizontal slide for a left taskbar. The form's bottom sits 20 pixels below the
                ' mouse, or at the "#LOC:" value when one is given.
                startloc = New Point(taskSize - fadeMargin + 8, MousePositionZ.Y - Me.Height + 20)
            Else
                startloc = New Point(taskSize - fadeMargin + 8, extraStartWidth)
            End If

            startfade = startloc.X

        Else
            taskSize = ScreenSize.Width - My.Computer.Screen.WorkingArea.Width

            If extraStartWidth = 0 Then
                ' Starts 12 pixels past the resting X and slides left by fadeMargin to rest 8
                ' pixels inside the working area.
                startloc = New Point(My.Computer.Screen.WorkingArea.Width - Me.Width + fadeMargin - 8, MousePositionZ.Y - Me.Height + 20)
            Else
                startloc = New Point(My.Computer.Screen.WorkingArea.Width - Me.Width + fadeMargin - 8, extraStartWidth)
            End If

            startfade = startloc.X
        End If


        Me.Location = startloc
        ' Only the left screen edge is clamped; a negative X is moved to 0.
        If Me.Location.X < 0 Then
            Me.Location = New Point(0, Me.Location.Y)
        End If
        ' Starts the slide-in. activateDeactivate remains False until it completes.
        Timer1.Start()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Shows a modal warning. With avsluta True, End stops the process at once, without the
    ''' slide-out or the settings save.
    ''' </summary>
    Public Sub errorMsg(ByVal errMsg As String, ByVal avsluta As Boolean)
        On Error Resume Next
        MsgBox(errMsg, MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Error")
        If avsluta Then End
    End Sub

    ''' <summary>
    ''' After the slide-in, losing focus closes the form, and FormClosing turns that into the
    ''' slide-out.
    ''' </summary>
    Private Sub Form1_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        On Error Resume Next
        If activateDeactivate = True Then
            If Me.MdiParent.Equals(Nothing) Then Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Each tick moves fadeMargin/10 = 2 pixels toward the resting spot and adds 0.1 opacity, so
    ''' the 20-pixel slide takes 10 ticks, for example Y 802, 800 … 782.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next

        If taskloc = Windows.Forms.DockStyle.Bottom Then
            ' Exact equality is used as the stop test. It works because the start offset is
            ' exactly fadeMargin, and that is a whole number of 2-pixel steps.
            If Not Me.Location.Y = startfade - fadeMargin Then
                Me.Location = New Point(Me.Location.X, Me.Location.Y - (fadeMargin / 10))
                Me.Opacity += 0.1

            Else
                Timer1.Stop()
                ' Only from here on does Deactivate close the form.
                activateDeactivate = True
            End If
        ElseIf taskloc = Windows.Forms.DockStyle.Top Then
            If Not Me.Location.Y = startfade + fadeMargin Then
                Me.Location = New Point(Me.Location.X, Me.Location.Y + (fadeMargin / 10))
                Me.Opacity += 0.1
            Else
                Timer1.Stop()
                activateDeactivate = True
            End If
        ElseIf taskloc = Windows.Forms.DockStyle.Left Then
            If Not Me.Location.X = startfade + fadeMargin Then
                Me.Location = New Point(Me.Location.X + (fadeMargin / 10), Me.Location.Y)
                Me.Opacity += 0.1
            Else
                Timer1.Stop()
                activateDeactivate = True
            End If
        Else
            If Not Me.Location.X = startfade - fadeMargin Then
                Me.Location = New Point(Me.Location.X - (fadeMargin / 10), Me.Location.Y)
                Me.Opacity += 0.1
            Else
                Timer1.Stop()
                activateDeactivate = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The Alt state selects which pair of settings applies. A True setting opens the items through
    ''' the shell, and False opens them as a new stack.
    ''' </summary>
    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.ItemActivate
        If isAltPressed = True Then
            If My.Settings.ControlsAltInEx Then
                inExplorer()
            Else
                inStack()
            End If
        Else
            If My.Settings.ControlsClickInEx Then
                inExplorer()
            Else
                inStack()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts each selected Tag quoted through Shell. If that throws, for example for a path that
    ''' is not a program, Process.Start opens it with its associated handler. Remaining errors are
    ''' shown without ending the process.
    ''' </summary>
    Private Sub inExplorer()
        For i As Integer = 0 To ListView1.SelectedItems.Count - 1
            Try
                Shell("""" & ListView1.SelectedItems(i).Tag & """", AppWinStyle.NormalFocus, False, -1)
            Catch
                Try
                    Process.Start(ListView1.SelectedItems(i).Tag)
                Catch ex As Exception
                    errorMsg(ex.Message, False)
                End Try
            End Try
        Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Close only starts the slide-out, because FormClosing cancels it, so the form's location is
    ''' still valid for building the "#LOC:" argument below.
    ''' </summary>
    Private Sub inStack()
        Me.Close()
        Dim paths As String = ""
        For Each Item As ListViewItem In ListView1.SelectedItems
            ' A .library-ms file is expanded into the folders listed in its url elements. Entries
            ' beginning with "known" are resolved to real paths through KnownFolderHelper.
            If Item.Tag.ToString.EndsWith(".library-ms") Then
                For Each directory As String In getLibraryDirectories(Item.Tag)
                    If directory.StartsWith("known") Then
                        paths &= " """ & KnownFolderHelper.FromParsingName(directory).Path & """"
                    Else
                        ' A trailing backslash is doubled so it does not escape the closing quote
                        ' on the command line, for example "D:\" is passed as "D:\\", which parses
                        ' back to D:\.
                        paths &= " """ & directory & If(directory.EndsWith("\"), "\", "") & """"
                    End If
                Next
            Else
                paths += " """ + Item.Tag + If(Item.Tag.EndsWith("\"), "\", "") + Chr(34)
            End If

        Next
        Dim location As Integer

        ' Passes the coordinate along the taskbar axis: X for top and bottom taskbars, Y for side
        ' taskbars, matching how Load reads extraStartWidth.
        If taskloc = Windows.Forms.DockStyle.Top Or taskloc = Windows.Forms.DockStyle.Bottom Then
            location = Me.Location.X
        Else
            location = Me.Location.Y
        End If

        Timer2.Start()

        ' Relaunches this executable by assembly name, resolved against the working directory, as
        ' in: "App.exe" "#LOC:782" "C:\Docs". It does not wait for the new process.
        Shell("""" & My.Application.Info.AssemblyName & ".exe"" " & Chr(34) & "#LOC:" & location.ToString & Chr(34) & " " & paths, AppWinStyle.NormalFocus, False, -1)

    End Sub

    ''' <summary>
    ''' The first close request while Timer2 is idle starts the slide-out and cancels the close.
    ''' Otherwise settings are saved and End stops the process.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If Timer2.Enabled = False And Me.MdiParent.Equals(Nothing) Then
            Timer2.Start()
            e.Cancel = True
        Else
            My.Settings.Save()
            End
        End If
    End Sub

    ''' <summary>
    ''' Scans the library XML and returns the text of every element named url, in document order.
    ''' The result is empty when there are none.
    ''' </summary>
    Public Function getLibraryDirectories(ByVal filename As String) As System.Collections.ObjectModel.Collection(Of String)
        Dim libraryreader As New XmlTextReader(filename)
        ' With no resolver, the reader does not fetch external DTDs or entities referenced by the
        ' file.
        libraryreader.XmlResolver = Nothing
        getLibraryDirectories = New System.Collections.ObjectModel.Collection(Of String)
        While Not libraryreader.EOF()
            libraryreader.Read()
            If libraryreader.Name = "url" Then
                ' ReadElementContentAsString also moves the reader past the element before the
                ' next Read.
                getLibraryDirectories.Add(libraryreader.ReadElementContentAsString())
            End If
        End While
        libraryreader.Close()
    End Function

    ''' <summary>
    ''' Reverses the slide-in: each tick removes 0.1 opacity and moves 2 pixels back toward
    ''' startfade. On arrival it saves settings and ends the process, for example Y 782 back to 802
    ''' in 10 ticks.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error Resume Next
        If taskloc = Windows.Forms.DockStyle.Bottom Then
            If Me.Location.Y <> startfade Then
                Me.Opacity -= 0.1
                Me.Location = New Point(Me.Location.X, Me.Location.Y + (fadeMargin / 10))

            Else
                My.Settings.Save()
                End
            End If
        ElseIf taskloc = Windows.Forms.DockStyle.Top Then
            If Me.Location.Y <> startfade Then
                Me.Opacity -= 0.1
                Me.Location = New Point(Me.Location.X, Me.Location.Y - (fadeMargin / 10))
            Else
                My.Settings.Save()
                End
            End If
        ElseIf taskloc = Windows.Forms.DockStyle.Left Then
            If Me.Location.X <> startfade Then
                Me.Opacity -= 0.1
                Me.Location = New Point(Me.Location.X - (fadeMargin / 10), Me.Location.Y)
            Else
                My.Settings.Save()
                End
            End If
        Else
            If Me.Location.X <> startfade Then
                Me.Opacity -= 0.1
                Me.Location = New Point(Me.Location.X + (fadeMargin / 10), Me.Location.Y)
            Else
                My.Settings.Save()
                End
            End If
        End If
    End Sub

    ''' <summary>
    ''' One column fills the list. When the estimated content (24 per group plus 20 per item) is
    ''' taller than the form, the scrollbar width is left free so no horizontal scrollbar appears.
    ''' </summary>
    Private Sub ListView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Resize
        If Me.Height < (ListView1.Groups.Count * 24) + (ListView1.Items.Count * 20) Then
            ColumnHeader1.Width = ClientRectangle.Width - SystemInformation.VerticalScrollBarWidth
        Else
            ColumnHeader1.Width = ClientRectangle.Width
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' Re-checks periodically, narrowing the column when content outgrows the form. It widens
        ' the column to two pixels less than the client width only when content fits and the
        ' column is at the narrow width less 2.
        If Me.Height < (ListView1.Groups.Count * 24) + (ListView1.Items.Count * 20) And ColumnHeader1.Width = ClientRectangle.Width Then
            ColumnHeader1.Width = ClientRectangle.Width - SystemInformation.VerticalScrollBarWidth
        ElseIf Me.Height > (ListView1.Groups.Count * 24) + (ListView1.Items.Count * 20) And ColumnHeader1.Width = ClientRectangle.Width - SystemInformation.VerticalScrollBarWidth - 2 Then
            ColumnHeader1.Width = ClientRectangle.Width - 2
        End If
    End Sub

    ''' <summary>
    ''' One handler for key down and key up on both the list and the form, so releasing Alt clears
    ''' the flag.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown, ListView1.KeyUp, Me.KeyDown, Me.KeyUp
        isAltPressed = e.Alt
    End Sub
    Private Sub Form1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Takes focus once the form is visible, so that a later loss of focus triggers Deactivate.
        Me.Activate()
    End Sub

    Private Sub RunToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunToolStripMenuItem.Click
        inExplorer()
    End Sub

    Private Sub OpenFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderToolStripMenuItem.Click
        inStack()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        For Each item As ListViewItem In ListView1.Items
            item.Selected = True
        Next
    End Sub

    Private Sub CloseStackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseStackToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Classifies the selection before the menu shows. Existing folders, library files and italic
    ''' up links count as folders, and other existing files count as files. One file plus one folder
    ''' gives "Open folders" and "Run and Open".
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim contains_dir As Boolean = False, contains_file As Boolean = False, contains_both As Boolean = False
        If ListView1.SelectedItems.Count = 0 Then
            RunToolStripMenuItem.Text = "Run"
            RunToolStripMenuItem.Enabled = False
            OpenFolderToolStripMenuItem.Enabled = False
        Else
            OpenFolderToolStripMenuItem.Enabled = True
            RunToolStripMenuItem.Enabled = True
            For Each item As ListViewItem In ListView1.SelectedItems
                ' Single-line If with Else If: an item is tested as a file only when it did not
                ' count as a folder.
                If My.Computer.FileSystem.DirectoryExists(item.Tag) Or item.Tag.ToString.EndsWith(".library-ms") Or item.Font.Italic = True Then contains_dir = True Else If My.Computer.FileSystem.FileExists(item.Tag) Then contains_file = True
            Next
            If contains_file And contains_dir Then
                contains_both = True
                OpenFolderToolStripMenuItem.Text = "Open folders"
            Else : OpenFolderToolStripMenuItem.Text = "Open folder"
            End If
            ' Later lines override earlier ones, so the text is "Open" when the selection contains
            ' folders only and "Run and Open" when it contains both.
            If contains_file Then RunToolStripMenuItem.Text = "Run"
            If contains_dir Then RunToolStripMenuItem.Text = "Open"
            If contains_both Then RunToolStripMenuItem.Text = "Run and Open"
        End If
    End Sub
End Class
