''' <summary>
''' Floating bar that does not take focus. Its up and down images ask cForm5 to change the font size
''' as soon as the mouse is pressed.
''' </summary>
Public Class Form29
    ' 主フォントサイズの＋－バー。表示・配置は Form1.showTrackBar が行う

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Private Sub Form29_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Because Form1 owns it, the bar stays above Form1 and is minimized along with it.
        Form1.AddOwnedForm(Me)
    End Sub

    Private Sub pbxFontSizeUp_MouseDown(sender As Object, e As MouseEventArgs) Handles pbxFontSizeUp.MouseDown
        cForm5.doFontSizeUp()
    End Sub

    Private Sub pbxFontSizeDown_MouseDown(sender As Object, e As MouseEventArgs) Handles pbxFontSizeDown.MouseDown
        cForm5.doFontSizeDown()
    End Sub

End Class
