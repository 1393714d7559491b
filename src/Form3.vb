''' <summary>
''' Runs at startup without being seen. It makes sure the Custom icons folder and Stack.dll exist,
''' fills OptionsPage from the saved settings, and turns each stack element of Stack.dll into a tree
''' node with its own tabbPage, both attached to Form2. With command-line arguments, the collection
''' of stack nodes and the mouse position go to Form1, which is shown; otherwise Form2 is shown. The
''' form closes itself as soon as it is first shown.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' A value of (0,0) counts as unset, and Load then fills it with the current mouse position
    ''' before handing it to Form1.
    ''' </summary>
    Public MousePositionZ As System.Drawing.Point

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\Custom icons") = False Then
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\Custom icons")
        End If
        ' An empty file is created so the XmlTextReader below has something to open on first run.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Stack.dll") = False Then
            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Stack.dll", "", True)
        End If
        ' Under Mono a list that is closing saves the settings by rewriting user.config in place, so
        ' a list started from it can find the file empty or half written. The settings are read
        ' again every 100 ms, two seconds at most, before loadSettings reads them as before.
        For försök As Integer = 1 To 20
            Try
                Dim font As Font = My.Settings.AppearanceFont
                Exit For
            Catch ex As Configuration.ConfigurationErrorsException
                ' After 20 failed reads the loop ends and loadSettings runs anyway.
                Threading.Thread.Sleep(100)
            End Try
        Next
        loadSettings()
        ' Places the window far to the right and below, so it stays out of view in the moment
        ' before Shown closes it.
        Me.Location = New Drawing.Point(3000, 3000)
        If MousePositionZ = New System.Drawing.Point(0, 0) Then
            MousePositionZ = MousePosition
        End If
        Dim xtr As New Xml.XmlTextReader(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Stack.dll")
        ' With no resolver, the reader fetches no external DTD or entity.
        xtr.XmlResolver = Nothing
        ' i counts stack elements and matches the 1-based Collection, so dblCol(i) is always the
        ' latest stack. After two stacks i is 2, and each following param joins the second stack.
        ' A param before any stack reads dblCol(0), which throws and ends the read.
        Dim i As Integer = 0
        Dim dblCol As New Collection()
        Try
            ' The loop stops at the end of the file, or when the reader throws (the saved file
            ' leaves its elements open), and the empty Catch ends the read.
            Do
                If Not xtr.Read() Then Exit Do
                If xtr.Name = "stack" Then
                    i = i + 1
                    Dim trParent As New TreeNode
                    trParent.Text = nyPage.översätt(True, xtr.GetAttribute("name"))
                    trParent.ImageIndex = 2
                    trParent.SelectedImageIndex = 2
                    dblCol.Add(trParent)
                End If
                If xtr.Name = "param" Then

                    Dim tn As New TreeNode
                    tn.Text = nyPage.översätt(True, xtr.GetAttribute("name"))
                    tn.Tag = nyPage.översätt(True, xtr.GetAttribute("value"))
                    tn.ImageIndex = 3
                    tn.SelectedImageIndex = 3
                    Dim RootTree As TreeNode = dblCol(i)
                    RootTree.Nodes.Add(tn)

                End If

            Loop
        Catch
        End Try
        xtr.Close()

        ' Node and page point at each other through Tag, which lets Form2's AfterSelect reach the
        ' page from the node. The nodes are added at the end of Form2's tree, after the nodes that
        ' Form2_Load tags by index 0 to 3.
        For Each topNode As TreeNode In dblCol
            Dim page As New tabbPage
            page.MdiParent = Form2
            page.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            page.Dock = DockStyle.Fill
            page.Tag = topNode
            topNode.Tag = page
            topNode.ContextMenuStrip = Form2.ContextMenuStrip1
            Form2.TreeView1.Nodes.Add(topNode)
            page.Show()
        Next

        If My.Application.CommandLineArgs.Count > 0 Then
            Form1.startcol = dblCol
            Form1.MousePositionZ = MousePositionZ
            Form1.Show()
        Else
            Form2.Show()
        End If

    End Sub
    ''' <summary>
    ''' The font family whose name matches the saved font is selected. If none matches, the
    ''' selection is left as it was.
    ''' </summary>
    Public Sub loadSettings()
        ' Load appearance
        For Each family As FontFamily In FontFamily.Families
            OptionsPage.ComboBox1.Items.Add(family.Name)
            If My.Settings.AppearanceFont.Name = family.Name Then
                OptionsPage.ComboBox1.SelectedIndex = OptionsPage.ComboBox1.Items.Count - 1
            End If
        Next
        OptionsPage.PictureBox1.BackColor = My.Settings.AppearanceFontColor
        OptionsPage.NumericUpDown1.Text = My.Settings.AppearanceSizeWidth.ToString
        OptionsPage.NumericUpDown2.Text = My.Settings.AppearanceSizeHeight.ToString
        OptionsPage.CheckBox1.Checked = My.Settings.AppearanceSizeHeightAuto

        ' Load Controls
        If My.Settings.ControlsAltInEx Then
            OptionsPage.ComboBox2.SelectedIndex = 1
        Else
            OptionsPage.ComboBox2.SelectedIndex = 0
        End If
        If My.Settings.ControlsClickInEx Then
            OptionsPage.ComboBox3.SelectedIndex = 1
        Else
            OptionsPage.ComboBox3.SelectedIndex = 0
        End If

        If My.Settings.ControlsActivationSingle Then
            OptionsPage.ComboBox5.SelectedIndex = 0
        Else
            OptionsPage.ComboBox5.SelectedIndex = 1
        End If

        If My.Settings.ControlsActivationSingle Then
            Form1.ListView1.Activation = ItemActivation.OneClick
        Else
            Form1.ListView1.Activation = ItemActivation.TwoClick
        End If
    End Sub

    Private Sub Form3_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Close()
    End Sub
End Class
