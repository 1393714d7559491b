' Stand-in for the Windows API Code Pack's KnownFolderHelper, which no package serves here.
' It resolves the parsing names of the known folders that Windows libraries (.library-ms) list,
' "knownfolder:{GUID}", to this machine's folders.
Namespace Microsoft.WindowsAPICodePack.Shell
    Public Class KnownFolderHelper
        Private Shared ReadOnly folders As New Collections.Generic.Dictionary(Of Guid, Environment.SpecialFolder) From {
            {New Guid("FDD39AD0-238F-46AF-ADB4-6C85480369C7"), Environment.SpecialFolder.MyDocuments},
            {New Guid("4BD8D571-6D19-48D3-BE97-422220080E43"), Environment.SpecialFolder.MyMusic},
            {New Guid("33E28130-4E1E-4676-835A-98395C3BC3BB"), Environment.SpecialFolder.MyPictures},
            {New Guid("18989B1D-99B5-455B-841C-AB7C74E4DDFC"), Environment.SpecialFolder.MyVideos},
            {New Guid("ED4824AF-DCE4-45A8-81E2-FC7965083634"), Environment.SpecialFolder.CommonDocuments},
            {New Guid("3214FAB5-9757-4298-BB61-92A9DEAA44FF"), Environment.SpecialFolder.CommonMusic},
            {New Guid("B6EBFB86-6907-413C-9AF7-4FC2ABF07CC5"), Environment.SpecialFolder.CommonPictures},
            {New Guid("2400183A-6185-49FB-A2D8-4A392A602BA3"), Environment.SpecialFolder.CommonVideos}}

        ''' <summary>Throws ArgumentException for a name that is not one of the known folders above.</summary>
        Public Shared Function FromParsingName(ByVal parsingName As String) As KnownFolder
            Dim id As Guid
            If Not parsingName.StartsWith("knownfolder:", StringComparison.OrdinalIgnoreCase) OrElse Not Guid.TryParse(parsingName.Substring(12), id) OrElse Not folders.ContainsKey(id) Then
                Throw New ArgumentException("Not a known folder: " & parsingName, "parsingName")
            End If
            Return New KnownFolder(Environment.GetFolderPath(folders(id), Environment.SpecialFolderOption.DoNotVerify))
        End Function
    End Class

    Public Class KnownFolder
        Public ReadOnly Property Path As String

        Public Sub New(ByVal path As String)
            Me.Path = path
        End Sub
    End Class
End Namespace
