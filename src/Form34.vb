''' <summary>
''' Asks how to read the file named thisFileName. The answer goes into extTextOrHtml: 1 for text, 2
''' for HTML, and 0 to cancel.
''' </summary>
Public Class Form34

    Private Sub Form34_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' キャンセル・×・Esc で閉じたときは 0 (読み込み中止)
        extTextOrHtml = 0
        Label5.Text = thisFileName
    End Sub

    Private Sub btnText_Click(sender As Object, e As EventArgs) Handles btnText.Click
        extTextOrHtml = 1
        Me.Close()
    End Sub

    Private Sub btnHtml_Click(sender As Object, e As EventArgs) Handles btnHtml.Click
        extTextOrHtml = 2
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel sets the same 0 that Load set, so it matches closing by × or Esc.
        extTextOrHtml = 0
        Me.Close()
    End Sub

End Class
