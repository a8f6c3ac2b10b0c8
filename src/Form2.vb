''' <summary>
''' The instructions window that HELP opens.
''' </summary>
Public Class Form2

End Class
