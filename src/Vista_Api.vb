Namespace Vista_Api
    ''' <summary>
    ''' The popup's list: a ListView that takes the Explorer look (selection and hover) where
    ''' Windows offers it through uxtheme.
    ''' </summary>
    Public Class ListView
        Inherits System.Windows.Forms.ListView

        ' A right click is for the context menu alone. Mono's one-click activation also fires on
        ' the right button's release, which would run the item instead.
        Private rightClick As Boolean

        Private Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal hWnd As IntPtr, ByVal pszSubAppName As String, ByVal pszSubIdList As String) As Integer

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            rightClick = (e.Button = MouseButtons.Right)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            rightClick = False
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnItemActivate(ByVal e As System.EventArgs)
            If Not rightClick Then MyBase.OnItemActivate(e)
        End Sub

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
