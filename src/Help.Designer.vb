<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(476, 376)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "CymeRia Jumplists pops up a list of folders and files beside the taskbar, so that the places you use " & _
            "most are one click away." & Global.Microsoft.VisualBasic.vbCrLf & Global.Microsoft.VisualBasic.vbCrLf & _
            "Make a jumplist: on the page ""New jumplist"" give it a name, add its items (a name and a folder " & _
            "or a file each, with Folder... or File...) and save it. It gets a page of its own here; right-click " & _
            "it to delete it." & Global.Microsoft.VisualBasic.vbCrLf & Global.Microsoft.VisualBasic.vbCrLf & _
            "Put it on the taskbar: on the page ""Create shortcuts"" choose the jumplist, a folder, or Computer " & _
            "for all drives, and save the shortcut. Pin that shortcut to the taskbar; clicking it pops the " & _
            "list up." & Global.Microsoft.VisualBasic.vbCrLf & Global.Microsoft.VisualBasic.vbCrLf & _
            "Custom icons: on the page ""Custom icons"" give a file or folder name an icon of your own. Every " & _
            "item with that name shows it. Tick ""Folder is library"" for a Windows library." & _
            Global.Microsoft.VisualBasic.vbCrLf & Global.Microsoft.VisualBasic.vbCrLf & _
            "Options: the items' font, colour, the list's width and height, and what a click does." & _
            Global.Microsoft.VisualBasic.vbCrLf & Global.Microsoft.VisualBasic.vbCrLf & _
            "In a popup list: a click (or a double click, as set in Options) runs a file or opens a folder in " & _
            "Explorer, and Alt+click opens a folder as a new list; Options can swap the two. Right-click for " & _
            "Run, Open folder, Select all and Close stack. The list closes when you click elsewhere."
        '
        'Help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(500, 400)
        Me.Controls.Add(Me.TextBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Help"
        Me.Padding = New System.Windows.Forms.Padding(12)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "What is this?"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
