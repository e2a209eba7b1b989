''' <summary>
''' Joins Form1's owned forms on load, then moves to xxPos_public, yyPos_public.
''' </summary>
Public Class Form10
    ' 画像注記の表示。画像・サイズは writeChuukiPicture が設定する

    Private Sub Form10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form1.AddOwnedForm(Me)
        Me.Location = New Point(xxPos_public, yyPos_public)
    End Sub

End Class
