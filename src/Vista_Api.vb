Namespace Vista_Api
    ''' <summary>
    ''' The popup's list: a ListView that takes the Explorer look (selection and hover) where
    ''' Windows offers it through uxtheme.
    ''' </summary>
    Public Class ListView
        Inherits System.Windows.Forms.ListView

        Private Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal hWnd As IntPtr, ByVal pszSubAppName As String, ByVal pszSubIdList As String) As Integer

        Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
            MyBase.OnHandleCreated(e)
            Try
                SetWindowTheme(Me.Handle, "explorer", Nothing)
            Catch
                ' No uxtheme (older Windows, or no Windows): the plain look stays.
            End Try
        End Sub
    End Class
End Namespace
