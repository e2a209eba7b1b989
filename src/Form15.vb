''' <summary>
''' Joins Form1's owned forms on load, and on each showing takes the shared position and size and
''' leaves the caret at the text start with nothing selected.
''' </summary>
Public Class Form15
    ' TXT 注記の表示。writeTXT が決めた位置・サイズに、表示されるたびに合わせる

    Private Sub Form15_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form1.AddOwnedForm(Me)
    End Sub

    Private Sub Form15_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires when the form is hidden, and that case is ignored.
        If Not Me.Visible Then Exit Sub
        Me.Location = New Point(xxPos_public, yyPos_public)
        Me.Size = New Size(widthSize_public, heightSize_public)
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0
    End Sub

End Class
