''' <summary>
''' Form class that declares no members or event handlers itself.
''' </summary>
Public Class Form43

End Class
