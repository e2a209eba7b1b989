Partial Class Form31
    Inherits System.Windows.Forms.Form

    Public WithEvents chkKakkoRuby As System.Windows.Forms.CheckBox
End Class
