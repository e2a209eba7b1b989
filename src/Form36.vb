' Shows a history-deletion dialog where each button confirms with OK/Cancel, then stores its own
' code in the shared DeleteSwitch (0, 1, 2 or 3) and closes, leaving the choice there after the
' form is gone.
Option Explicit On

Public Class Form36


    Private Sub btnAll_Click(sender As Object, e As EventArgs) Handles btnAll.Click
        ' Reset first, so a cancelled confirmation leaves 0 rather than the value from an earlier
        ' use of the form.
        DeleteSwitch = 0

        ' Button2, which is Cancel, is the default, so pressing Enter does not confirm deletion.
        If MessageBox.Show("履歴をすべて消去しますか？　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            DeleteSwitch = 2
        End If

        Me.Close()
    End Sub


    Private Sub btnNonFavourite_Click(sender As Object, e As EventArgs) Handles btnNonFavourite.Click
        DeleteSwitch = 0

        If MessageBox.Show("消去を実行しますか？　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            DeleteSwitch = 1
        End If

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DeleteSwitch = 0
        Me.Close()
    End Sub

    Private Sub btnMarked_Click(sender As Object, e As EventArgs) Handles btnMarked.Click
        DeleteSwitch = 0

        If MessageBox.Show("消去を実行しますか？　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            DeleteSwitch = 3
        End If

        Me.Close()
    End Sub

    Private Sub Form36_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Centres the form over Form3: with Form3 at Top 100 and Height 400, and this form 200
        ' high, Top becomes 200.
        Me.Top = CInt(Form3.Top + (Form3.Height - Me.Height) / 2)
        Me.Left = CInt(Form3.Left + (Form3.Width - Me.Width) / 2)

        ' The caption names the current selectedMark, the mark that code 3 refers to.
        btnMarked.Text = "「" & selectedMark & "」の付いたものを消去"
    End Sub


End Class
