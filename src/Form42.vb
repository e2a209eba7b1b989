''' <summary>
''' Form class with no members or event handlers of its own.
''' </summary>
Public Class Form42

End Class
