' Stand-in for Windows Script Host's "WScript.Shell", which needs COM and Windows. CreateObject
' finds it by its ProgId; a shortcut's Save writes its values to the file as plain text lines.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WshShell
    Public Function CreateShortcut(ByVal pathLink As String) As WshShortcut
        Return New WshShortcut(pathLink)
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly pathLink As String
    Public Property TargetPath As String = ""
    Public Property Arguments As String = ""
    Public Property WorkingDirectory As String = ""

    Public Sub New(ByVal pathLink As String)
        Me.pathLink = pathLink
    End Sub

    Public Sub Save()
        IO.File.WriteAllLines(pathLink, {"TargetPath=" & TargetPath, "Arguments=" & Arguments, "WorkingDirectory=" & WorkingDirectory})
    End Sub
End Class
