' Shows a small always-on-top dialog centred over Form1 with its checkbox cleared; Button1 copies
' the checkbox into the shared chiisaimojiKakkoInfomationShowFlag and closes.
Imports System.Windows.Forms
Public Class form41

    Private Sub form41_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim dx, dy As Integer


        dx = CInt(Form1.Left + Form1.Width / 2 - Me.Width / 2)
        If dx < 0 Then dx = 0
        If dx + Me.Width > screenSizeX Then
            dx = screenSizeX - CInt(Me.Width)
        End If

        dy = CInt(Form1.Top + Form1.Height / 2 - Me.Height / 2)

        If dy + Me.Height > screenSizeY Then
            dy = screenSizeY - CInt(Me.Height)
        End If
        ' The top clamp runs after the bottom clamp, so a dialog taller than the screen sits at y
        ' = 0; horizontally the order is reversed, so the right edge wins.
        If dy < 0 Then dy = 0

        Me.DesktopLocation = New Point(dx, dy)


        Me.chkChiisaimojiKakkoFlag.Checked = False
        Me.TopMost = True

        Exit Sub


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        chiisaimojiKakkoInfomationShowFlag = Me.chkChiisaimojiKakkoFlag.Checked
        Me.Close()

    End Sub

End Class
