''' <summary>
''' Small tool window that pauses or resumes automatic page turning and changes its interval. Every
''' change goes through setAutoMovePauseButton, and then focus goes back to Form1.
''' </summary>
Public Class Form22
    ' 自動送りの一時停止／速度ボタン。位置・表示・有効無効は setAutoMovePauseButton が決める

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            ' Returning True lets the window appear without taking focus away from Form1.
            Return True
        End Get
    End Property

    Private Sub btnPause_Click(sender As Object, e As EventArgs) Handles btnPause.Click
        autoMoveEnabled = Not autoMoveEnabled
        ' Both flags get the same new state, so they agree after a click.
        autoMoveEnabled_beforeShift = autoMoveEnabled
        setAutoMovePauseButton()
        Form1.Activate()
    End Sub

    ' 間隔は 0.1 秒単位：Ｓ で遅く、Ｆ で速く
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        changeInterval(1)
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        changeInterval(-1)
    End Sub

    Private Sub changeInterval(d As Integer)
        autoMoveInterval = autoMoveInterval + d
        setAutoMovePauseButton()
        ' The interval counts tenths of a second, so a value of 5 sets Timer2 to 500 milliseconds.
        Form1.Timer2.Interval = autoMoveInterval * 100
        Form1.Activate()
    End Sub

    ' 呼び出し側がインスタンスを使い回すので、閉じずに隠す
    Private Sub Form22_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close made by the user becomes a hide. Closes for other reasons go ahead
        ' normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
