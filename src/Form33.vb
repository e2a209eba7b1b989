''' <summary>
''' Form class that declares no members or event handlers itself.
''' </summary>
Public Class Form33

End Class
