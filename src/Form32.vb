''' <summary>
''' Tells the user that the file on display was updated. It reports the choice in reopenYesFlag,
''' which becomes True only through the Yes button.
''' </summary>
Public Class Form32

    Private Sub Form32_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 「いいえ」・×・Esc のどれで閉じても再読み込みしない
        reopenYesFlag = False
        ' Only the file name part of currentFilePath is shown, without its folder.
        Label1.Text = "表示中のファイルが更新されました。" & vbCrLf & vbCrLf & System.IO.Path.GetFileName(currentFilePath)
    End Sub

    Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        reopenYesFlag = True
        Me.Close()
    End Sub

    Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        reopenYesFlag = False
        Me.Close()
    End Sub

End Class
