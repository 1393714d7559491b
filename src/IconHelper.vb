Namespace Etier.IconHelper
    ''' <summary>
    ''' The shell's icon of a file or folder, through SHGetFileInfo. Throws where the shell
    ''' cannot be reached or has no icon; Form1 then falls back to its own icon.
    ''' </summary>
    Public Class IconReader
        Public Enum IconSize
            Large = 0
            Small = 1
        End Enum

        Public Enum FolderType
            Open = 0
            Closed = 1
        End Enum

        Private Const SHGFI_LINKOVERLAY As Integer = &H8000
        Private Const SHGFI_OPENICON As Integer = &H2
        Private Const SHGFI_USEFILEATTRIBUTES As Integer = &H10
        Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
        Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80

        Friend Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

        Public Shared Function GetFileIcon(ByVal name As String, ByVal size As IconSize, ByVal linkOverlay As Boolean) As Icon
            Dim flags As Integer = Form1.SHGFI_ICON Or SHGFI_USEFILEATTRIBUTES Or size
            If linkOverlay Then flags = flags Or SHGFI_LINKOVERLAY
            Return shellIcon(name, FILE_ATTRIBUTE_NORMAL, flags)
        End Function

        Public Shared Function GetFolderIcon(ByVal folderPath As String, ByVal size As IconSize, ByVal folderType As FolderType) As Icon
            Dim flags As Integer = Form1.SHGFI_ICON Or size
            If folderType = FolderType.Open Then flags = flags Or SHGFI_OPENICON
            Return shellIcon(folderPath, FILE_ATTRIBUTE_DIRECTORY, flags)
        End Function

        ' Copies the shell's icon so that its handle can be given back at once.
        Private Shared Function shellIcon(ByVal path As String, ByVal attributes As Integer, ByVal flags As Integer) As Icon
            Dim shinfo As New Form1.SHFILEINFO
            Form1.SHGetFileInfo(path, attributes, shinfo, Runtime.InteropServices.Marshal.SizeOf(shinfo), flags)
            Dim ikon As Icon = Icon.FromHandle(shinfo.hIcon).Clone()
            DestroyIcon(shinfo.hIcon)
            Return ikon
        End Function
    End Class
End Namespace
