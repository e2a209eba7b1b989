' Handles the layout and font controls of this form. Leaving a size or font-size control redraws
' the page only while hotEvent is True, and the handler then clears the flag. Every redraw path
' that rereads runs the same order: saveStartlineAndShioi, readFile, loadStartlineAndShiori, and
' then wWritePage(startLine). The start-side radio buttons only flip leftOrRight and redraw, while
' the two option checkboxes copy their state and run the full sequence. mainFontAutoAdjust writes
' one font's correction values into either the normal or the bold set of fields and controls,
' after asking the user when nonAutoAdjust is False.
Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both a MouseLeave and a Leave handler exist for the same controls. Whichever fires first
    ''' while hotEvent is True does the reload and redraw and clears the flag, so the other finds it
    ''' False and does nothing.
    ''' </summary>
    Private Sub pbxFontSizeDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxFontSizeDown.MouseLeave

        ' hotEvent is only read and cleared here, never set. The work happens once per burst of
        ' changes, when the pointer leaves, not on every click.
        If hotEvent = True Then
            ' The save comes before readFile and the load after it, so the values the pair handles
            ' are restored before wWritePage draws from startLine. Swapping the order would redraw
            ' with whatever readFile left behind.
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            ' Clearing the flag last means a failure in the calls above leaves it True, and the
            ' next leave event retries the whole sequence.
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Same deferred reload as the font-size handler, triggered when the pointer leaves the wide
    ''' button.
    ''' </summary>
    Private Sub btnWide_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWide.MouseLeave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Pointer-leave twin of the narrow button's focus-leave handler further down; the first of the
    ''' two to run does the work.
    ''' </summary>
    Private Sub btnNarrow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNarrow.MouseLeave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Same guarded sequence for the tall button.
    ''' </summary>
    Private Sub btnTall_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTall.MouseLeave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Same guarded sequence for the small button.
    ''' </summary>
    Private Sub btnSmall_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSmall.MouseLeave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Leave fires when keyboard focus moves away, not the pointer. This covers changes made
    ''' without the mouse leaving the control.
    ''' </summary>
    Private Sub pbxFontSizeUp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxFontSizeUp.Leave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Focus-leave counterpart of the font-size-down MouseLeave handler; the shared hotEvent flag
    ''' stops the reload from running twice.
    ''' </summary>
    Private Sub pbxFontSizeDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxFontSizeDown.Leave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Focus-leave version for the wide button, with the same once-only guard.
    ''' </summary>
    Private Sub btnWide_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWide.Leave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Focus-leave version for the narrow button.
    ''' </summary>
    Private Sub btnNarrow_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNarrow.Leave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Focus-leave version for the tall button.
    ''' </summary>
    Private Sub btnTall_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTall.Leave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Focus-leave version for the small button.
    ''' </summary>
    Private Sub btnSmall_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSmall.Leave

        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Choosing the start side only changes leftOrRight and redraws from the current startLine.
    ''' There is no save, readFile or load, so the rest of the state stays as it is.
    ''' </summary>
    Private Sub rbnStartRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnStartRight.Click

        leftOrRight = False
        wWritePage(startLine)

    End Sub

    ''' <summary>
    ''' Mirror of the right-start handler, with leftOrRight set to True.
    ''' </summary>
    Private Sub rbnStartLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnStartLeft.Click

        leftOrRight = True
        wWritePage(startLine)

    End Sub

    ''' <summary>
    ''' Unlike the start-side buttons, this change runs the full save, readFile and load sequence
    ''' before redrawing. The new insertBlancPage value is assigned first, so readFile and
    ''' wWritePage already see it.
    ''' </summary>
    Private Sub chkInsertBlancPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInsertBlancPage.Click

        insertBlancPage = chkInsertBlancPage.Checked
        saveStartlineAndShioi()
        readFile()
        loadStartlineAndShiori()
        wWritePage(startLine)

    End Sub

    ''' <summary>
    ''' Same full sequence as the blank-page checkbox, with autoLeftOrRight updated before the
    ''' reload.
    ''' </summary>
    Private Sub chkAutoLeftOrRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoLeftOrRight.Click

        autoLeftOrRight = chkAutoLeftOrRight.Checked
        saveStartlineAndShioi()
        readFile()
        loadStartlineAndShiori()
        wWritePage(startLine)

    End Sub

    Private Sub btnShowTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowTest.Click

        ' The path is built by appending a backslash and the file name to GetAppPath(), then
        ' passed to callFileNewOpen.
        Call callFileNewOpen(GetAppPath() + "\fontTest.txt")

    End Sub

    ''' <summary>
    ''' boldFlag picks which set is written: the normal fields and controls, or the bold ones.
    ''' nomMenJapanFlag and gaijMenJapanFlag are expected to be 0, 1 or 2. Any other value matches
    ''' no Case, so those option buttons and their fields keep their current state. X and Y go into
    ''' NumericUpDown.Value, which throws ArgumentOutOfRangeException if they fall outside the
    ''' control's Minimum and Maximum.
    ''' </summary>
    Sub mainFontAutoAdjust(ByVal fontName As String, ByVal boldFlag As Boolean, ByVal colonFlag As Boolean, ByVal quoteShiftFlag As Boolean, ByVal nomMenJapanFlag As Integer, ByVal gaijMenJapanFlag As Integer, ByVal X As Integer, ByVal Y As Integer)
        Dim Z As String

        ' When nonAutoAdjust is True, no dialog appears and the passed values are applied as they
        ' are.
        If nonAutoAdjust = False Then
            ' フォントを適用する前に、設定データがあったら、適用するか聞く

            If boldFlag = True Then
                ' Z only holds the caption of the dialogs, naming the normal or bold main font.
                Z = "主フォント（太字）の補正"
            Else
                Z = "主フォント（通常）の補正"
            End If

            yesNoCancel = MessageBox.Show(fontName & vbCrLf & vbCrLf & "標準設定データを使用して、自動補正を行いますか？", _
                                            Z, _
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            ' Cancel returns before anything is written, so the fields and controls keep their
            ' previous values.
            If yesNoCancel = DialogResult.Cancel Then
                Exit Sub
            ElseIf yesNoCancel = DialogResult.No Then
                nomMenJapanFlag = 0
                gaijMenJapanFlag = 0
                colonFlag = False
                quoteShiftFlag = False
                X = 0
                Y = 0
                If boldFlag = True Then
                    Z = "主フォント（太字）の補正"
                Else
                    Z = "主フォント（通常）の補正"
                End If

                MessageBox.Show("自動補正を行いません" & vbCrLf & "フォント補正タブを開いて、手動で補正を行ってください" & vbCrLf & vbCrLf & "自動補正を行うには、リストから再度このフォントを選択します", _
                    Z, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        End If

        ' Normal-font branch. The bold branch after Else repeats each step against the Bold fields
        ' and controls.
        If boldFlag = False Then
            ' 標準設定の反映
            If colonFlag = True Then
                ' InStr returns 0 when the full-width colon is absent, so the colon is appended
                ' only once. Calling this again with colonFlag True leaves the string unchanged.
                If InStr(rightRotateCharacters, "：") = 0 Then
                    rightRotateCharacters = rightRotateCharacters & "："
                    btnAddColonN.Text = "：を削除"
                    txtRightRotationCharacters.Text = rightRotateCharacters
                End If
            Else
                If InStr(rightRotateCharacters, "：") <> 0 Then
                    ' Replace removes every occurrence, so the string ends with no colon no matter
                    ' how many it held.
                    rightRotateCharacters = Replace(rightRotateCharacters, "：", "")
                    rightRotateCharacters = Replace(rightRotateCharacters, "：", "")
                    btnAddColonN.Text = "：を追加"
                    txtRightRotationCharacters.Text = rightRotateCharacters
                End If
            End If

            ' The quoteShift field and its checkbox are kept in step, so later code can read
            ' either one.
            If quoteShiftFlag = True Then
                quoteShift = True
                chkQuoteShift.Checked = True
            Else
                quoteShift = False
                chkQuoteShift.Checked = False
            End If

            ' Each Case checks one of the three option buttons and clears the other two. The
            ' following lines then work out the value from whatever is checked. Example:
            ' nomMenJapanFlag = 1 leaves option 1 checked, so replaceFontNormal becomes 1 and
            ' option 1 turns blue. Options 1 and 2 are reset to black first, and option 0 never
            ' has its colour changed.
            Select Case nomMenJapanFlag
                Case 0
                    optReplaceFontNormal0.Checked = True
                    optReplaceFontNormal1.Checked = False
                    optReplaceFontNormal2.Checked = False

                    optReplaceFontNormal1.ForeColor = Color.Black
                    optReplaceFontNormal2.ForeColor = Color.Black
                    If optReplaceFontNormal0.Checked = True Then replaceFontNormal = 0
                    If optReplaceFontNormal1.Checked = True Then replaceFontNormal = 1 : optReplaceFontNormal1.ForeColor = Color.Blue
                    If optReplaceFontNormal2.Checked = True Then replaceFontNormal = 2 : optReplaceFontNormal2.ForeColor = Color.Blue
                Case 1
                    optReplaceFontNormal0.Checked = False
                    optReplaceFontNormal1.Checked = True
                    optReplaceFontNormal2.Checked = False

                    optReplaceFontNormal1.ForeColor = Color.Black
                    optReplaceFontNormal2.ForeColor = Color.Black
                    If optReplaceFontNormal0.Checked = True Then replaceFontNormal = 0
                    If optReplaceFontNormal1.Checked = True Then replaceFontNormal = 1 : optReplaceFontNormal1.ForeColor = Color.Blue
                    If optReplaceFontNormal2.Checked = True Then replaceFontNormal = 2 : optReplaceFontNormal2.ForeColor = Color.Blue
                Case 2
                    optReplaceFontNormal0.Checked = False
                    optReplaceFontNormal1.Checked = False
                    optReplaceFontNormal2.Checked = True

                    optReplaceFontNormal1.ForeColor = Color.Black
                    optReplaceFontNormal2.ForeColor = Color.Black
                    If optReplaceFontNormal0.Checked = True Then replaceFontNormal = 0
                    If optReplaceFontNormal1.Checked = True Then replaceFontNormal = 1 : optReplaceFontNormal1.ForeColor = Color.Blue
                    If optReplaceFontNormal2.Checked = True Then replaceFontNormal = 2 : optReplaceFontNormal2.ForeColor = Color.Blue
            End Select

            ' Same pattern for the gaiji replacement option. For example, gaijMenJapanFlag = 2
            ' gives ReplaceGaijiFontNormal = 2 and a blue option 2.
            Select Case gaijMenJapanFlag
                Case 0
                    optReplaceGaijiFontNormal0.Checked = True
                    optReplaceGaijiFontNormal1.Checked = False
                    optReplaceGaijiFontNormal2.Checked = False

                    optReplaceGaijiFontNormal1.ForeColor = Color.Black
                    optReplaceGaijiFontNormal2.ForeColor = Color.Black
                    If optReplaceGaijiFontNormal0.Checked = True Then ReplaceGaijiFontNormal = 0
                    If optReplaceGaijiFontNormal1.Checked = True Then ReplaceGaijiFontNormal = 1 : optReplaceGaijiFontNormal1.ForeColor = Color.Blue
                    If optReplaceGaijiFontNormal2.Checked = True Then ReplaceGaijiFontNormal = 2 : optReplaceGaijiFontNormal2.ForeColor = Color.Blue
                Case 1
                    optReplaceGaijiFontNormal0.Checked = False
                    optReplaceGaijiFontNormal1.Checked = True
                    optReplaceGaijiFontNormal2.Checked = False

                    optReplaceGaijiFontNormal1.ForeColor = Color.Black
                    optReplaceGaijiFontNormal2.ForeColor = Color.Black
                    If optReplaceGaijiFontNormal0.Checked = True Then ReplaceGaijiFontNormal = 0
                    If optReplaceGaijiFontNormal1.Checked = True Then ReplaceGaijiFontNormal = 1 : optReplaceGaijiFontNormal1.ForeColor = Color.Blue
                    If optReplaceGaijiFontNormal2.Checked = True Then ReplaceGaijiFontNormal = 2 : optReplaceGaijiFontNormal2.ForeColor = Color.Blue
                Case 2
                    optReplaceGaijiFontNormal0.Checked = False
                    optReplaceGaijiFontNormal1.Checked = False
                    optReplaceGaijiFontNormal2.Checked = True

                    optReplaceGaijiFontNormal1.ForeColor = Color.Black
                    optReplaceGaijiFontNormal2.ForeColor = Color.Black
                    If optReplaceGaijiFontNormal0.Checked = True Then ReplaceGaijiFontNormal = 0
                    If optReplaceGaijiFontNormal1.Checked = True Then ReplaceGaijiFontNormal = 1 : optReplaceGaijiFontNormal1.ForeColor = Color.Blue
                    If optReplaceGaijiFontNormal2.Checked = True Then ReplaceGaijiFontNormal = 2 : optReplaceGaijiFontNormal2.ForeColor = Color.Blue
            End Select

            ' X goes through the control and back into the field, so the stored offset is whatever
            ' the control accepted.
            numUserMainXXoffset.Value = X
            userMainNormalXXOffset = numUserMainXXoffset.Value

            ' A zero offset shows a white box, and any other value tints it a pale blue,
            ' Color.FromArgb(255, 192, 192, 255). For example, X = 3 gives an offset of 3 and a
            ' tinted box, while X = 0 gives white.
            If userMainNormalXXOffset = 0 Then
                numUserMainXXoffset.BackColor = Color.White
            Else
                numUserMainXXoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
            End If

            ' The vertical offset follows the same round trip through the control and the same
            ' white or tinted rule, using Y.
            numUserMainYYoffset.Value = Y
            userMainNormalYYOffset = numUserMainYYoffset.Value

            If userMainNormalYYOffset = 0 Then
                numUserMainYYoffset.BackColor = Color.White
            Else
                numUserMainYYoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
            End If

        Else

            ' Bold branch. The colon goes into rightRotateCharactersBold with the same add-once
            ' and remove-all rules as the normal branch.
            If colonFlag = True Then
                If InStr(rightRotateCharactersBold, "：") = 0 Then
                    rightRotateCharactersBold = rightRotateCharactersBold & "："
                    btnAddColonN.Text = "：を削除"
                    txtRightRotationCharactersBold.Text = rightRotateCharactersBold
                End If
            Else
                If InStr(rightRotateCharactersBold, "：") <> 0 Then
                    rightRotateCharactersBold = Replace(rightRotateCharactersBold, "：", "")
                    rightRotateCharactersBold = Replace(rightRotateCharactersBold, "：", "")
                    btnAddColonN.Text = "：を追加"
                    txtRightRotationCharactersBold.Text = rightRotateCharactersBold
                End If
            End If

            ' quoteShiftBold and its checkbox are set together, as in the normal branch.
            If quoteShiftFlag = True Then
                quoteShiftBold = True
                chkQuoteShiftBold.Checked = True
            Else
                quoteShiftBold = False
                chkQuoteShiftBold.Checked = False
            End If

            ' Same select-then-derive step as the normal branch, writing replaceFontBold. For
            ' example, nomMenJapanFlag = 0 checks bold option 0 and sets replaceFontBold to 0,
            ' leaving options 1 and 2 black.
            Select Case nomMenJapanFlag
                Case 0
                    optReplaceFontbold0.Checked = True
                    optReplaceFontbold1.Checked = False
                    optReplaceFontbold2.Checked = False

                    optReplaceFontbold1.ForeColor = Color.Black
                    optReplaceFontbold2.ForeColor = Color.Black
                    If optReplaceFontbold0.Checked = True Then replaceFontBold = 0
                    If optReplaceFontbold1.Checked = True Then replaceFontBold = 1 : optReplaceFontbold1.ForeColor = Color.Blue
                    If optReplaceFontbold2.Checked = True Then replaceFontBold = 2 : optReplaceFontbold2.ForeColor = Color.Blue
                Case 1
                    optReplaceFontbold0.Checked = False
                    optReplaceFontbold1.Checked = True
                    optReplaceFontbold2.Checked = False

                    optReplaceFontbold1.ForeColor = Color.Black
                    optReplaceFontbold2.ForeColor = Color.Black
                    If optReplaceFontbold0.Checked = True Then replaceFontBold = 0
                    If optReplaceFontbold1.Checked = True Then replaceFontBold = 1 : optReplaceFontbold1.ForeColor = Color.Blue
                    If optReplaceFontbold2.Checked = True Then replaceFontBold = 2 : optReplaceFontbold2.ForeColor = Color.Blue
                Case 2
                    optReplaceFontbold0.Checked = False
                    optReplaceFontbold1.Checked = False
                    optReplaceFontbold2.Checked = True

                    optReplaceFontbold1.ForeColor = Color.Black
                    optReplaceFontbold2.ForeColor = Color.Black
                    If optReplaceFontbold0.Checked = True Then replaceFontBold = 0
                    If optReplaceFontbold1.Checked = True Then replaceFontBold = 1 : optReplaceFontbold1.ForeColor = Color.Blue
                    If optReplaceFontbold2.Checked = True Then replaceFontBold = 2 : optReplaceFontbold2.ForeColor = Color.Blue
            End Select

            ' Bold gaiji option. A value outside 0 to 2 leaves ReplaceGaijiFontBold unchanged.
            Select Case gaijMenJapanFlag
                Case 0
                    optReplaceGaijiFontBold0.Checked = True
                    optReplaceGaijiFontBold1.Checked = False
                    optReplaceGaijiFontBold2.Checked = False

                    optReplaceGaijiFontBold1.ForeColor = Color.Black
                    optReplaceGaijiFontBold2.ForeColor = Color.Black
                    If optReplaceGaijiFontBold0.Checked = True Then ReplaceGaijiFontBold = 0
                    If optReplaceGaijiFontBold1.Checked = True Then ReplaceGaijiFontBold = 1 : optReplaceGaijiFontBold1.ForeColor = Color.Blue
                    If optReplaceGaijiFontBold2.Checked = True Then ReplaceGaijiFontBold = 2 : optReplaceGaijiFontBold2.ForeColor = Color.Blue
                Case 1
                    optReplaceGaijiFontBold0.Checked = False
                    optReplaceGaijiFontBold1.Checked = True
                    optReplaceGaijiFontBold2.Checked = False

                    optReplaceGaijiFontBold1.ForeColor = Color.Black
                    optReplaceGaijiFontBold2.ForeColor = Color.Black
                    If optReplaceGaijiFontBold0.Checked = True Then ReplaceGaijiFontBold = 0
                    If optReplaceGaijiFontBold1.Checked = True Then ReplaceGaijiFontBold = 1 : optReplaceGaijiFontBold1.ForeColor = Color.Blue
                    If optReplaceGaijiFontBold2.Checked = True Then ReplaceGaijiFontBold = 2 : optReplaceGaijiFontBold2.ForeColor = Color.Blue
                Case 2
                    optReplaceGaijiFontBold0.Checked = False
                    optReplaceGaijiFontBold1.Checked = False
                    optReplaceGaijiFontBold2.Checked = True

                    optReplaceGaijiFontBold1.ForeColor = Color.Black
                    optReplaceGaijiFontBold2.ForeColor = Color.Black
                    If optReplaceGaijiFontBold0.Checked = True Then ReplaceGaijiFontBold = 0
                    If optReplaceGaijiFontBold1.Checked = True Then ReplaceGaijiFontBold = 1 : optReplaceGaijiFontBold1.ForeColor = Color.Blue
                    If optReplaceGaijiFontBold2.Checked = True Then ReplaceGaijiFontBold = 2 : optReplaceGaijiFontBold2.ForeColor = Color.Blue
            End Select

            ' The bold horizontal offset makes the same trip through the control. The bold box is
            ' white for 0 and tinted otherwise.
            numUserMainBoldXXoffset.Value = X
            userMainBoldXXOffset = numUserMainBoldXXoffset.Value

            If userMainBoldXXOffset = 0 Then
                numUserMainBoldXXoffset.BackColor = Color.White
            Else
                numUserMainBoldXXoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
            End If

            ' The bold vertical offset is handled the same way. A Y outside the control's range
            ' throws here, after every earlier bold setting has already been applied.
            numUserMainBoldYYoffset.Value = Y
            userMainBoldYYOffset = numUserMainBoldYYoffset.Value

            If userMainBoldYYOffset = 0 Then
                numUserMainBoldYYoffset.BackColor = Color.White
            Else
                numUserMainBoldYYoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
            End If

        End If

    End Sub

End Class
