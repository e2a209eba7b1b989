' Settings dialog that copies the edited control values into the program's shared settings fields
' when OK is pressed, then redraws the page. Shortcut-key choices are checked for duplicates
' first; on a clash the old assignments are restored and nothing after the check is applied. After
' the settings are copied, the open file is re-read, or reopened when a join-related option
' changed, so the page reflects the new format. Cancel hides the form without copying any value.
Option Explicit On

Partial Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub btnOk_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnOk.Click

        xnumFontSize = numFontSize.Value

        ' Snapshot of the current key assignments, taken before the combo boxes overwrite them, so
        ' a rejected edit can be rolled back.
        Dim OriginalKeyFunction(49) As String
        Dim ix1 As Integer
        Dim ix2 As Integer

        For ix1 = 0 To 49
            OriginalKeyFunction(ix1) = keyFunction(ix1)
        Next

        ' Each combo box cmbN feeds slot N, covering slots 0 to 47.
        keyFunction(0) = cmb0.Text
        keyFunction(1) = cmb1.Text
        keyFunction(2) = cmb2.Text
        keyFunction(3) = cmb3.Text
        keyFunction(4) = cmb4.Text
        keyFunction(5) = cmb5.Text
        keyFunction(6) = cmb6.Text
        keyFunction(7) = cmb7.Text
        keyFunction(8) = cmb8.Text
        keyFunction(9) = cmb9.Text
        keyFunction(10) = cmb10.Text
        keyFunction(11) = cmb11.Text
        keyFunction(12) = cmb12.Text
        keyFunction(13) = cmb13.Text
        keyFunction(14) = cmb14.Text
        keyFunction(15) = cmb15.Text
        keyFunction(16) = cmb16.Text
        keyFunction(17) = cmb17.Text
        keyFunction(18) = cmb18.Text
        keyFunction(19) = cmb19.Text
        keyFunction(20) = cmb20.Text
        keyFunction(21) = cmb21.Text
        keyFunction(22) = cmb22.Text
        keyFunction(23) = cmb23.Text
        keyFunction(24) = cmb24.Text
        keyFunction(25) = cmb25.Text
        keyFunction(26) = cmb26.Text
        keyFunction(27) = cmb27.Text
        keyFunction(28) = cmb28.Text
        keyFunction(29) = cmb29.Text
        keyFunction(30) = cmb30.Text
        keyFunction(31) = cmb31.Text
        keyFunction(32) = cmb32.Text
        keyFunction(33) = cmb33.Text
        keyFunction(34) = cmb34.Text
        keyFunction(35) = cmb35.Text
        keyFunction(36) = cmb36.Text
        keyFunction(37) = cmb37.Text
        keyFunction(38) = cmb38.Text
        keyFunction(39) = cmb39.Text
        keyFunction(40) = cmb40.Text
        keyFunction(41) = cmb41.Text
        keyFunction(42) = cmb42.Text
        keyFunction(43) = cmb43.Text
        keyFunction(44) = cmb44.Text
        keyFunction(45) = cmb45.Text
        keyFunction(46) = cmb46.Text
        keyFunction(47) = cmb47.Text

        ' Compares every pair with ix2 < ix1 across slots 0 to 47, so each pair is tested once.
        ' Entries equal to "(なし)" are exempt, so any number of slots may hold it. The font size
        ' stored above is already applied when this check runs.
        For ix2 = 0 To 46
            For ix1 = ix2 + 1 To 47
                If keyFunction(ix2) <> "(なし)" And _
                   keyFunction(ix1) <> "(なし)" And _
                   keyFunction(ix2) = keyFunction(ix1) Then
                    MessageBox.Show("ショートカットキーの設定に重複があります　", _
                                    "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Restores the snapshot and pushes it back into the combo boxes, so the dialog
                    ' shows the last accepted keys. Exit Sub then skips every later setting.
                    For ix3 As Integer = 0 To 47
                        keyFunction(ix3) = OriginalKeyFunction(ix3)
                    Next
                    cmb0.Text = keyFunction(0)
                    cmb1.Text = keyFunction(1)
                    cmb2.Text = keyFunction(2)
                    cmb3.Text = keyFunction(3)
                    cmb4.Text = keyFunction(4)
                    cmb5.Text = keyFunction(5)
                    cmb6.Text = keyFunction(6)
                    cmb7.Text = keyFunction(7)
                    cmb8.Text = keyFunction(8)
                    cmb9.Text = keyFunction(9)
                    cmb10.Text = keyFunction(10)
                    cmb11.Text = keyFunction(11)
                    cmb12.Text = keyFunction(12)
                    cmb13.Text = keyFunction(13)
                    cmb14.Text = keyFunction(14)
                    cmb15.Text = keyFunction(15)
                    cmb16.Text = keyFunction(16)
                    cmb17.Text = keyFunction(17)
                    cmb18.Text = keyFunction(18)
                    cmb19.Text = keyFunction(19)
                    cmb20.Text = keyFunction(20)
                    cmb21.Text = keyFunction(21)
                    cmb22.Text = keyFunction(22)
                    cmb23.Text = keyFunction(23)
                    cmb24.Text = keyFunction(24)
                    cmb25.Text = keyFunction(25)
                    cmb26.Text = keyFunction(26)
                    cmb27.Text = keyFunction(27)
                    cmb28.Text = keyFunction(28)
                    cmb29.Text = keyFunction(29)
                    cmb30.Text = keyFunction(30)
                    cmb31.Text = keyFunction(31)
                    cmb32.Text = keyFunction(32)
                    cmb33.Text = keyFunction(33)
                    cmb34.Text = keyFunction(34)
                    cmb35.Text = keyFunction(35)
                    cmb36.Text = keyFunction(36)
                    cmb37.Text = keyFunction(37)
                    cmb38.Text = keyFunction(38)
                    cmb39.Text = keyFunction(39)
                    cmb40.Text = keyFunction(40)
                    cmb41.Text = keyFunction(41)
                    cmb42.Text = keyFunction(42)
                    cmb43.Text = keyFunction(43)
                    cmb44.Text = keyFunction(44)
                    cmb45.Text = keyFunction(45)
                    cmb46.Text = keyFunction(46)
                    cmb47.Text = keyFunction(47)
                    Exit Sub
                End If
            Next
        Next

        ' folderOrArchive changes only when auto-continue is on; with "No" selected it keeps its
        ' previous value.
        If rbnNo.Checked = True Then
            autoContinue = False
        Else
            autoContinue = True
            If rbnFolder.Checked = True Then
                folderOrArchive = True
            Else
                folderOrArchive = False
            End If
        End If

        topMostFlag = chkTopMostFlag.Checked

        checkUpdate = chkCheckUpdate.Checked
        updateManual = rbnUpdateManual.Checked
        updateAuto = rbnUpdateAuto.Checked

        ' Sizes are derived from mainFontSize as percentages; for example, mainFontSize 20 with
        ' rubyFontSizePercentage 60 gives 20 * 60 / 100 = 12.
        rubyFontSize = mainFontSize * rubyFontSizePercentage / 100

        lineSpace = mainFontSize * lineSpacePercentage / 100
        characterSpace = mainFontSize * characterSpacePercentage / 100
        endMargin = mainFontSize * endMarginPercentage / 100

        ' Extensions are lower-cased, then normalised into a space-separated list with one
        ' trailing space.
        textExtension = LCase(txtTextExtension.Text)
        htmlExtension = LCase(txtHtmlExtension.Text)

        ' Trace: ".TXT.text  .log" becomes ".txt.text  .log", then " .txt .text   .log" after each
        ' "." gains a leading space, then ".txt .text   .log" after LTrim. The two Replace calls
        ' collapse the spaces, and the trailing space makes ".txt .text .log ". Blank input ends
        ' as " " and falls back to the default.
        textExtension = LTrim(Replace(Trim(textExtension), ".", " .", 1, -1))
        textExtension = Replace(textExtension, "   ", " ")
        textExtension = Replace(textExtension, "  ", " ") & " "
        If Trim(textExtension) = "" Then
            textExtension = ".txt"
        End If
        ' Same normalisation as for textExtension, with its own default list.
        htmlExtension = LTrim(Replace(Trim(htmlExtension), ".", " .", 1, -1))
        htmlExtension = Replace(htmlExtension, "   ", " ")
        htmlExtension = Replace(htmlExtension, "  ", " ") & " "
        If Trim(htmlExtension) = "" Then
            htmlExtension = ".htm .html .ttx"
        End If

        xrbnName1 = rbnName1.Checked
        xrbnName2 = rbnName2.Checked

        ' For a file other than the temp file, the start line and bookmark are saved around the
        ' re-read so the view returns to the same position.
        If currentFilePath <> tempFilePath Then
            saveStartlineAndShioi()
            readFile() '掲示板を表示するため
            loadStartlineAndShiori()
            wWritePage(startLine) 'その後現在のフォーマットに合わせて再度書き　直す
        End If

        ' The _last fields hold the values that were in force when the text was last loaded. A
        ' change in the PRE flag or NoJoinCharacters forces a full reopen; otherwise the same
        ' save, re-read and restore path is used.
        If currentFilePath = tempFilePath And _
            clipboardMode = False Then
            If xchkPREflag <> xchkPREflag_last Or _
                NoJoinCharacters <> NoJoinCharacters_last Then
                xchkPREflag_last = xchkPREflag
                NoJoinCharacters_last = NoJoinCharacters
                fileReOpen()
            Else
                If currentFilePath <> "" Then
                    saveStartlineAndShioi()
                    readFile() '掲示板を表示するため
                    loadStartlineAndShiori()
                    wWritePage(startLine) 'その後現在のフォーマットに合わせて再度書き　直す
                End If
            End If
        End If

        ' Clipboard mode mirrors the branch above but uses the clip-join flag. Before
        ' fileClipboard rebuilds the text, the original clipboard text is put back, so the rebuild
        ' works from the unjoined source.
        If currentFilePath = tempFilePath And _
            clipboardMode = True Then
            If xchkClipJoinFlag <> xchkClipJoinFlag_last Or _
                NoJoinCharacters <> NoJoinCharacters_last Then
                xchkClipJoinFlag_last = xchkClipJoinFlag
                NoJoinCharacters_last = NoJoinCharacters
                Clipboard.SetText(orgClipboardText)
                fileClipboard()
            Else
                If currentFilePath <> "" Then
                    saveStartlineAndShioi()
                    readFile() '掲示板を表示するため
                    loadStartlineAndShiori()
                    wWritePage(startLine) 'その後現在のフォーマットに合わせて再度書き　直す
                End If
            End If
        End If

        ' setToolTip runs here and again near the end, after the remaining settings are copied.
        toolTipFlag = chkShowToolTips.Checked
        Call setToolTip()

        ' Radio pairs are stored as booleans; the unchecked button means False.
        If rbnWheelLine.Checked = True Then
            wheelFunctionLine = True
        Else
            wheelFunctionLine = False
        End If

        If rbnAutoHideOn.Checked = True Then
            cursorAutoHide = True
        Else
            cursorAutoHide = False
        End If

        ' setButtons is called after the four click and touch flags it follows from are stored.
        touchPanelMode = chkTouchPanelMode.Checked
        rightSideBack = chkRightSideBack.Checked
        leftClickChuuki = chkLeftClickChuuki.Checked
        clickMenuAndBar = chkClickMenuAndBar.Checked
        Call setButtons()

        mousePointerInvisible = chkMousePointerInvisible.Checked
        TopEndFunction = chkTopEndFunction.Checked
        proofreadingMode = chkProofreadingMode.Checked

        ' Each highlight colour is kept as separate R, G and B components taken from its sample
        ' label's background.
        hankakuColor_R = lblHankakuColor.BackColor.R
        hankakuColor_G = lblHankakuColor.BackColor.G
        hankakuColor_B = lblHankakuColor.BackColor.B

        katakanaColor_R = lblKatakanaColor.BackColor.R
        katakanaColor_G = lblKatakanaColor.BackColor.G
        katakanaColor_B = lblKatakanaColor.BackColor.B

        dainisuijunColor_R = lblDainisuijunColor.BackColor.R
        dainisuijunColor_G = lblDainisuijunColor.BackColor.G
        dainisuijunColor_B = lblDainisuijunColor.BackColor.B

        textGroup1Color_R = lblTextGroup1Color.BackColor.R
        textGroup1Color_G = lblTextGroup1Color.BackColor.G
        textGroup1Color_B = lblTextGroup1Color.BackColor.B

        textGroup2Color_R = lblTextGroup2Color.BackColor.R
        textGroup2Color_G = lblTextGroup2Color.BackColor.G
        textGroup2Color_B = lblTextGroup2Color.BackColor.B

        kogakikanaColor_R = lblKogakikanaColor.BackColor.R
        kogakikanaColor_G = lblKogakikanaColor.BackColor.G
        kogakikanaColor_B = lblKogakikanaColor.BackColor.B

        gaijiColor_R = lblGaijiColor.BackColor.R
        gaijiColor_G = lblGaijiColor.BackColor.G
        gaijiColor_B = lblGaijiColor.BackColor.B


        ' Text groups are stored as raw text, with no normalisation.
        textGroup1 = txtTextGroup1.Text
        textGroup2 = txtTextGroup2.Text

        ' Focus returns to Form1's picture box before hiding. The final wWritePage redraws the
        ' current page with every new setting in place.
        Call setToolTip()
        Form1.PictureBox1.Focus()

        Me.Hide()

        wWritePage(startLine)

    End Sub

    ''' <summary>
    ''' Hides only; no control value is copied into the settings fields.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Hide()

    End Sub

    ''' <summary>
    ''' Places the dialog at the top-left corner each time the form loads.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
    End Sub

End Class
