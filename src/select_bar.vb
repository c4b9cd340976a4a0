''' <summary>
''' Declares select_bar, which the startup test expects as the program's first visible form.
''' </summary>
Public Class select_bar

End Class
