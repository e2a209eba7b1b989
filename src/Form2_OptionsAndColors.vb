' Event handlers for the Form2 options dialog, which work mostly through shared program-wide state
' (customColors, menuOK, tempFilePath, the history array) and the Form1, Form3 and Form8
' instances. The initialize button is the heavy path: it resets settings, reloads the current
' document from its source, redraws from startLine, rebuilds Form3's history list and restores the
' screen mode. The colour buttons all follow one pattern, sharing ColorDialog1 and the
' customColors palette so custom swatches carry from one picker to the next. The other handlers
' enable dependent controls, set tooltip flags, switch the IME or turn on proofreading mode when a
' related control is used.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub btnInitialize_Click(sender As Object, e As EventArgs) Handles btnInitialize.Click
        Dim pre As String
        Dim isNormalScreen As Boolean

        ' MessageBoxDefaultButton.Button2 makes Cancel the default, so pressing Enter does not
        ' start the reset.
        If MessageBox.Show("「機能設定」を初期化しますか？　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.OK Then
            Call hideAndCloseWindows()

            ' When _bScreenMode is set, toNormalScreenMode(1) runs before the reset, and
            ' isNormalScreen records this so the block at the end can choose how to restore the
            ' mode.
            If _bScreenMode = True Then
                toNormalScreenMode(1)
                isNormalScreen = True
            Else
                isNormalScreen = False
            End If

            ' A document opened from tempFilePath is reloaded by fileReOpen or fileClipboard, not
            ' readFile. tempFilePath is copied into pre before initialize(1) and written back
            ' afterwards, so the value is kept across the reset.
            If currentFilePath = tempFilePath Then
                If clipboardMode = False Then
                    pre = tempFilePath
                    initialize(1)
                    fileReOpen()
                    Call firstSetting(1)
                    tempFilePath = pre
                Else
                    pre = tempFilePath
                    initialize(1)
                    ' orgClipboardText is written back to the system clipboard before
                    ' fileClipboard runs, so the reload starts from the saved text rather than
                    ' whatever the clipboard now holds.
                    Clipboard.SetText(orgClipboardText)
                    fileClipboard()
                    Call firstSetting(1)
                    tempFilePath = pre
                End If
            Else
                ' For an ordinary file, saveStartlineAndShioi runs before readFile and
                ' loadStartlineAndShiori runs after it, bracketing the reload so the saved
                ' position is applied to the freshly read text.
                initialize(1)
                Call firstSetting(1)
                Call saveStartlineAndShioi()
                Call readFile()
                Call loadStartlineAndShiori()
            End If

            ' All three branches meet here, and the page is redrawn from startLine.
            Call wWritePage(startLine)

            Dim i As Integer
            ' The combo is cleared and refilled from history(0) through history(historyCounter -
            ' 1). A historyCounter of 0 leaves it empty.
            Form3.ComboBox1.Items.Clear()
            For i = 0 To historyCounter - 1
                Form3.ComboBox1.Items.Add(history(i).filePath)
            Next

            ' If the mode was switched above, toFullScreenMode(0) brings it back. Otherwise the
            ' toFullScreenMode(1) then toNormalScreenMode(0) pair is called in that order.
            If isNormalScreen = True Then
                toFullScreenMode(0)
            Else
                toFullScreenMode(1)
                toNormalScreenMode(0)
            End If

        End If

        ' These lines run whether the user chose OK or Cancel, so the menu state and PictureBox1
        ' position are always reset.
        menuOK = 0
        Form1.PictureBox1.Top = 0

        Call setButtons()

    End Sub

    ''' <summary>
    ''' The four flags are set to 2 only when the box becomes checked. Unchecking leaves them at
    ''' their current values.
    ''' </summary>
    Private Sub chkShowToolTips_click(sender As Object, e As EventArgs) Handles chkShowToolTips.Click
        If chkShowToolTips.Checked = True Then
            wheelToolTipFlag = 2
            helpToolTipFlag = 2
            dispPictureToolTipFlag = 2
            lupeToolTipFlag = 2
        End If
    End Sub

    ''' <summary>
    ''' helpFileName and helpFileTitle are set before Form8 is closed and shown again, so the
    ''' reopened form sees the new values. PictureBox7 to 9 are then aligned with PictureBox1 at 0.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        helpFileName = "DraroDorAboutFont.txt"
        helpFileTitle = "フォント補正について"
        Form8.Close()
        Form8.Show()
        Me.Cursor = Cursors.Default
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
    End Sub

    Private Sub chkCheckUpdate_click(sender As Object, e As EventArgs) Handles chkCheckUpdate.Click
        ' The two update radio buttons can be used only while update checking is on.
        If chkCheckUpdate.Checked = True Then
            rbnUpdateManual.Enabled = True
            rbnUpdateAuto.Enabled = True
        Else
            rbnUpdateManual.Enabled = False
            rbnUpdateAuto.Enabled = False
        End If
    End Sub

    Private Sub TabControl1_click(sender As Object, e As EventArgs) Handles TabControl1.Click
        ' SelectedIndex 3 is the fourth tab. Selecting it puts the caret in txtTextExtension.
        If TabControl1.SelectedIndex = 3 Then txtTextExtension.Focus()
    End Sub

    Private Sub btnHenkakuColor_Click(sender As Object, e As EventArgs) Handles btnHenkakuColor.Click
        ' Every colour button checks proofreading mode first, so the mode stays on even if the
        ' dialog is cancelled. The starting colour is a Win32 COLORREF integer converted with
        ' ColorTranslator.FromWin32. On OK, the chosen RGB gets alpha forced to 255 and is copied
        ' to both BackColor and ForeColor, so the label shows a solid swatch. The dialog's custom
        ' palette is then saved back to customColors.
        chkProofreadingMode.Checked = True
        ColorDialog1.CustomColors = customColors
        ColorDialog1.Color = ColorTranslator.FromWin32(16711680)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblHankakuColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblHankakuColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            customColors = ColorDialog1.CustomColors
        End If
    End Sub

    Private Sub btnDainisuijunColor_Click(sender As Object, e As EventArgs) Handles btnDainisuijunColor.Click
        ' Same pattern as btnHenkakuColor_Click, with its own starting COLORREF, storing the
        ' choice in lblDainisuijunColor.
        chkProofreadingMode.Checked = True
        ColorDialog1.CustomColors = customColors
        ColorDialog1.Color = ColorTranslator.FromWin32(30928)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblDainisuijunColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblDainisuijunColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            customColors = ColorDialog1.CustomColors
        End If
    End Sub

    Private Sub btnKatakanaColor_Click(sender As Object, e As EventArgs) Handles btnKatakanaColor.Click
        chkProofreadingMode.Checked = True
        ColorDialog1.CustomColors = customColors
        ColorDialog1.Color = ColorTranslator.FromWin32(5243135)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblKatakanaColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblKatakanaColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            customColors = ColorDialog1.CustomColors
        End If
    End Sub

    Private Sub btnTextGroup1Color_Click(sender As Object, e As EventArgs) Handles btnTextGroup1Color.Click
        ' The two text-group pickers match the text-group boxes, whose MouseDown handlers also
        ' turn on proofreading mode.
        chkProofreadingMode.Checked = True
        ColorDialog1.CustomColors = customColors
        ColorDialog1.Color = ColorTranslator.FromWin32(13133316)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblTextGroup1Color.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblTextGroup1Color.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            customColors = ColorDialog1.CustomColors
        End If
    End Sub

    Private Sub btnTextGroup2Color_Click(sender As Object, e As EventArgs) Handles btnTextGroup2Color.Click
        chkProofreadingMode.Checked = True
        ColorDialog1.CustomColors = customColors
        ColorDialog1.Color = ColorTranslator.FromWin32(16711830)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblTextGroup2Color.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblTextGroup2Color.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            customColors = ColorDialog1.CustomColors
        End If
    End Sub

    Private Sub btnkogakikanaColor_Click(sender As Object, e As EventArgs) Handles btnKogakikanaColor.Click
        ' Same shared-palette pattern, storing the choice in lblKogakikanaColor.
        chkProofreadingMode.Checked = True
        ColorDialog1.CustomColors = customColors
        ColorDialog1.Color = ColorTranslator.FromWin32(3648000)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblKogakikanaColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblKogakikanaColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            customColors = ColorDialog1.CustomColors
        End If
    End Sub

    Private Sub btnGaijiColor_Click(sender As Object, e As EventArgs) Handles btnGaijiColor.Click
        ' Same shared-palette pattern, storing the choice in lblGaijiColor.
        chkProofreadingMode.Checked = True
        ColorDialog1.CustomColors = customColors
        ColorDialog1.Color = ColorTranslator.FromWin32(12276982)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblGaijiColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblGaijiColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            customColors = ColorDialog1.CustomColors
        End If
    End Sub

    Private Sub GroupBox4_Enter(sender As Object, e As EventArgs) Handles GroupBox4.Enter
        ' The extension boxes take plain characters, so the IME is turned off for both as soon as
        ' their group is entered.
        txtTextExtension.ImeMode = ImeMode.Off
        txtHtmlExtension.ImeMode = ImeMode.Off
    End Sub

    Private Sub GroupBox5_Enter(sender As Object, e As EventArgs) Handles GroupBox5.Enter
        ' Entering GroupBox5 turns the IME on for the whole form, not for one control.
        Me.ImeMode = ImeMode.On
    End Sub

    Private Sub txtTextGroup1_MouseDown(sender As Object, e As MouseEventArgs) Handles txtTextGroup1.MouseDown
        ' Clicking into a text-group box turns on proofreading mode, as the colour buttons do.
        chkProofreadingMode.Checked = True
    End Sub

    Private Sub txtTextGroup2_MouseDown(sender As Object, e As MouseEventArgs) Handles txtTextGroup2.MouseDown
        chkProofreadingMode.Checked = True
    End Sub

    Private Sub txtkogakikana_MouseDown(sender As Object, e As MouseEventArgs)
        chkProofreadingMode.Checked = True
    End Sub

    Private Sub btnProofReadingHelp_Click(sender As Object, e As EventArgs) Handles btnProofReadingHelp.Click
        Form16.Show()
    End Sub

    Private Sub chkTouchPanelMode_Click(sender As Object, e As EventArgs) Handles chkTouchPanelMode.Click
        ' The touch panel group is enabled exactly while its checkbox is checked.
        If chkTouchPanelMode.Checked = True Then
            grpTouchPanelMode.Enabled = True
        Else
            grpTouchPanelMode.Enabled = False
        End If
    End Sub
End Class
