''' <summary>
''' Asks after each saved page whether to keep saving. It returns the answer in pageStep: the
''' NumericUpDown1 value to continue, or 0 to stop.
''' </summary>
Public Class Form21

    Private Sub Form21_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 「中止」・×・Esc で閉じたときは pageStep = 0 (保存を中止)
        pageStep = 0
        ' saveThisPage は 0 から数えるページ番号
        Label1.Text = saveName & "  " & (saveThisPage - saveStartPage + 2) & " / " & (saveEndPage - saveStartPage + 1) & " ページを保存しました。" & vbCrLf & vbCrLf & "続けますか？"
    End Sub

    Private Sub btnContinue_Click(sender As Object, e As EventArgs) Handles btnContinue.Click
        ' The chosen value becomes the step, so choosing 0 here acts the same as stopping.
        pageStep = NumericUpDown1.Value
        Me.Close()
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        pageStep = 0
        Me.Close()
    End Sub

End Class
