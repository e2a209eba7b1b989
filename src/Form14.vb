Public Class Form14
    ' CSV 注記の表。内容・位置・サイズは writeCSV が設定する

    Private Sub Form14_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form1.AddOwnedForm(Me)
    End Sub

End Class
