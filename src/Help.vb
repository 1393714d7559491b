''' <summary>
''' The window that Form2's "What is this?" opens: what the program is for and how to use it.
''' </summary>
Public Class Help
End Class
