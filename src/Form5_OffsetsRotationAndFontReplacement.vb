' Keeps the page renderer's shared settings in step with this form's controls. Each control event
' copies its value into shared variables, such as offsets, rotation character sets,
' font-replacement modes, the bookmark number, picture magnification and the width limit, then
' redraws the page with wWritePage(startLine). Settings that only change drawing redraw directly.
' Layout settings instead run saveStartlineAndShioi, readFile, loadStartlineAndShiori and then
' wWritePage, in that order, and skip all four while xchkShowPictureFlag is nonzero. Most handlers
' return at once while initialMode is 1, so controls set in that state change neither the
' variables nor the page. pageSizeX and pageSizeY derive the page's width and height from the
' margin, font-size and spacing variables.
Partial Public Class Form5
    Inherits Form


    ''' <summary>
    ''' The four X radio handlers are identical, and each copies all four Checked states so the
    ''' flags always match the whole group. Only the handler whose button ended up checked rebuilds
    ''' buttons and redraws, so one click never draws twice.
    ''' </summary>
    Private Sub btnX1_click(sender As System.Object, e As System.EventArgs) Handles rbnX1.Click
        ' While initialMode is 1, the handler returns before touching any state, so setting this
        ' control then changes neither the globals nor the page.
        If initialMode = 1 Then Exit Sub
        x1Checked = rbnX1.Checked
        x2Checked = rbnX2.Checked
        x3Checked = rbnX3.Checked
        x4Checked = rbnX4.Checked
        ' setButtons runs before the redraw so button states reflect the new flags. The track bar
        ' is shown whenever the picture box height differs from Form1's client height, which
        ' covers a page larger or smaller than the window.
        If x1Checked = True Then
            setButtons()
            If Form1.PictureBox1.Height <> Form1.ClientSize.Height Then
                Form1.showTrackBar()
            End If
            wWritePage(startLine)
        End If
    End Sub

    ''' <summary>
    ''' Same as the first X handler, keyed on rbnX2 being the checked button.
    ''' </summary>
    Private Sub rbnX2_click_1(sender As System.Object, e As System.EventArgs) Handles rbnX2.Click
        If initialMode = 1 Then Exit Sub
        x1Checked = rbnX1.Checked
        x2Checked = rbnX2.Checked
        x3Checked = rbnX3.Checked
        x4Checked = rbnX4.Checked
        If x2Checked = True Then
            setButtons()
            If Form1.PictureBox1.Height <> Form1.ClientSize.Height Then
                Form1.showTrackBar()
            End If
            wWritePage(startLine)
        End If

    End Sub

    ''' <summary>
    ''' Same as the first X handler, keyed on rbnX3 being the checked button.
    ''' </summary>
    Private Sub rbnX3_click_1(sender As System.Object, e As System.EventArgs) Handles rbnX3.Click
        If initialMode = 1 Then Exit Sub
        x1Checked = rbnX1.Checked
        x2Checked = rbnX2.Checked
        x3Checked = rbnX3.Checked
        x4Checked = rbnX4.Checked
        If x3Checked = True Then
            setButtons()
            If Form1.PictureBox1.Height <> Form1.ClientSize.Height Then
                Form1.showTrackBar()
            End If
            wWritePage(startLine)
        End If

    End Sub

    ''' <summary>
    ''' Same as the first X handler, keyed on rbnX4 being the checked button.
    ''' </summary>
    Private Sub rbnX4_click(sender As System.Object, e As System.EventArgs) Handles rbnX4.Click
        If initialMode = 1 Then Exit Sub
        x1Checked = rbnX1.Checked
            x2Checked = rbnX2.Checked
            x3Checked = rbnX3.Checked
            x4Checked = rbnX4.Checked
            If x4Checked = True Then
                setButtons()
                If Form1.PictureBox1.Height <> Form1.ClientSize.Height Then
                    Form1.showTrackBar()
                End If
                wWritePage(startLine)
            End If

    End Sub


    ''' <summary>
    ''' The four bookmark handlers share one body that maps whichever radio is checked to
    ''' shioriNumber 1 to 4. If none is checked, shioriNumber keeps its old value. Unlike the X
    ''' handlers, they rebuild buttons and redraw even when the clicked button's state did not
    ''' change.
    ''' </summary>
    Private Sub rbnShioriNumber1_click_1(sender As System.Object, e As System.EventArgs) Handles rbnShioriNumber1.Click
        If initialMode = 1 Then Exit Sub
        If rbnShioriNumber1.Checked Then shioriNumber = 1
        If rbnShioriNumber2.Checked Then shioriNumber = 2
        If rbnShioriNumber3.Checked Then shioriNumber = 3
        If rbnShioriNumber4.Checked Then shioriNumber = 4
        setButtons()
        wWritePage(startLine)

    End Sub

    ''' <summary>
    ''' Same mapping as the first bookmark handler, raised by the second radio.
    ''' </summary>
    Private Sub rbnShioriNumber2_click_1(sender As System.Object, e As System.EventArgs) Handles rbnShioriNumber2.Click
        If initialMode = 1 Then Exit Sub
        If rbnShioriNumber1.Checked Then shioriNumber = 1
        If rbnShioriNumber2.Checked Then shioriNumber = 2
        If rbnShioriNumber3.Checked Then shioriNumber = 3
        If rbnShioriNumber4.Checked Then shioriNumber = 4
        setButtons()
        wWritePage(startLine)

    End Sub

    ''' <summary>
    ''' Same mapping as the first bookmark handler, raised by the third radio.
    ''' </summary>
    Private Sub rbnShioriNumber3_click_1(sender As System.Object, e As System.EventArgs) Handles rbnShioriNumber3.Click
        If initialMode = 1 Then Exit Sub
        If rbnShioriNumber1.Checked Then shioriNumber = 1
        If rbnShioriNumber2.Checked Then shioriNumber = 2
        If rbnShioriNumber3.Checked Then shioriNumber = 3
        If rbnShioriNumber4.Checked Then shioriNumber = 4
        setButtons()
        wWritePage(startLine)

    End Sub

    ''' <summary>
    ''' Same mapping as the first bookmark handler, raised by the fourth radio.
    ''' </summary>
    Private Sub rbnShioriNumber4_click_1(sender As System.Object, e As System.EventArgs) Handles rbnShioriNumber4.Click
        If initialMode = 1 Then Exit Sub
        If rbnShioriNumber1.Checked Then shioriNumber = 1
        If rbnShioriNumber2.Checked Then shioriNumber = 2
        If rbnShioriNumber3.Checked Then shioriNumber = 3
        If rbnShioriNumber4.Checked Then shioriNumber = 4
        setButtons()
        wWritePage(startLine)

    End Sub


    ''' <summary>
    ''' There is no initialMode guard here, so a click always stores the checkbox state and redraws.
    ''' </summary>
    Private Sub chkQuoteShift_click(sender As System.Object, e As System.EventArgs) Handles chkQuoteShift.Click
        quoteShift = chkQuoteShift.Checked
        wWritePage(startLine)
    End Sub


    ''' <summary>
    ''' Bold counterpart of the quote-shift checkbox, also unguarded by initialMode.
    ''' </summary>
    Private Sub chkQuoteShiftBold_click(sender As System.Object, e As System.EventArgs) Handles chkQuoteShiftBold.Click
        quoteShiftBold = chkQuoteShiftBold.Checked
        wWritePage(startLine)
    End Sub


    ''' <summary>
    ''' Runs on every keystroke, so each edit of the right-rotation set redraws the page at once.
    ''' The string is stored as typed, with duplicates and an empty value accepted.
    ''' </summary>
    Private Sub txtRightRotationCharacters_TextChanged(sender As System.Object, e As System.EventArgs) _
        Handles txtRightRotationCharacters.TextChanged
        If initialMode = 1 Then Exit Sub
        ' btnAddColonN also ends up here, because it writes the text box and that raises this
        ' event.
        rightRotateCharacters = txtRightRotationCharacters.Text
        wWritePage(startLine)
    End Sub


    ''' <summary>
    ''' Bold counterpart of the right-rotation set, also reached from btnAddColonB through its text
    ''' write.
    ''' </summary>
    Private Sub txtRightRotationCharactersBold_TextChanged(sender As System.Object, e As System.EventArgs) _
        Handles txtRightRotationCharactersBold.TextChanged
        If initialMode = 1 Then Exit Sub
        rightRotateCharactersBold = txtRightRotationCharactersBold.Text
        wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' Left-rotation counterpart, stored as typed and redrawn on each change.
    ''' </summary>
    Private Sub txtLeftRotationCharacters_TextChanged(sender As System.Object, e As System.EventArgs) _
        Handles txtLeftRotationCharacters.TextChanged
        If initialMode = 1 Then Exit Sub
        leftRotateCharacters = txtLeftRotationCharacters.Text
        wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' Bold left-rotation counterpart, stored as typed and redrawn on each change.
    ''' </summary>
    Private Sub txtLeftRotationCharactersBold_TextChanged(sender As System.Object, e As System.EventArgs) _
        Handles txtLeftRotationCharactersBold.TextChanged
        If initialMode = 1 Then Exit Sub
        leftRotateCharactersBold = txtLeftRotationCharactersBold.Text
        wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' The five offset handlers share one shape. Each stores the control's Value in its global,
    ''' tints the box when the offset is nonzero so a changed offset stands out against white, and
    ''' redraws. They have no initialMode guard, so loading values into these boxes also redraws.
    ''' </summary>
    Private Sub numUserMainXXoffset_ValueChanged(sender As System.Object, e As System.EventArgs) _
        Handles numUserMainXXoffset.ValueChanged
        userMainNormalXXOffset = numUserMainXXoffset.Value
        ' Any value other than exactly 0, including negatives, gets the tint. For example, -1 and
        ' 1 are both tinted, and 0 returns to white.
        If userMainNormalXXOffset = 0 Then
            numUserMainXXoffset.BackColor = Color.White
        Else
            numUserMainXXoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' Vertical counterpart of the main normal-font offset, with the same tint rule.
    ''' </summary>
    Private Sub numUserMainYYoffset_ValueChanged(sender As System.Object, e As System.EventArgs) _
        Handles numUserMainYYoffset.ValueChanged
        userMainNormalYYOffset = numUserMainYYoffset.Value
        If userMainNormalYYOffset = 0 Then
            numUserMainYYoffset.BackColor = Color.White
        Else
            numUserMainYYoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        wWritePage(startLine)
    End Sub


    ''' <summary>
    ''' Horizontal offset for bold text, with the same tint rule.
    ''' </summary>
    Private Sub numUserMainBoldXXoffset_ValueChanged(sender As System.Object, e As System.EventArgs) _
        Handles numUserMainBoldXXoffset.ValueChanged
        userMainBoldXXOffset = numUserMainBoldXXoffset.Value
        If userMainBoldXXOffset = 0 Then
            numUserMainBoldXXoffset.BackColor = Color.White
        Else
            numUserMainBoldXXoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        wWritePage(startLine)
    End Sub


    ''' <summary>
    ''' Vertical offset for bold text, with the same tint rule.
    ''' </summary>
    Private Sub numUserMainBoldYYoffset_ValueChanged(sender As System.Object, e As System.EventArgs) _
        Handles numUserMainBoldYYoffset.ValueChanged
        userMainBoldYYOffset = numUserMainBoldYYoffset.Value
        If userMainBoldYYOffset = 0 Then
            numUserMainBoldYYoffset.BackColor = Color.White
        Else
            numUserMainBoldYYoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        wWritePage(startLine)
    End Sub


    ''' <summary>
    ''' Horizontal offset for ruby text, with the same tint rule. No vertical ruby offset is handled
    ''' here.
    ''' </summary>
    Private Sub numUserRubyXXOffset_ValueChanged(sender As System.Object, e As System.EventArgs) _
        Handles numUserRubyXXOffset.ValueChanged
        userRubyXXOffset = numUserRubyXXOffset.Value
        If userRubyXXOffset = 0 Then
            numUserRubyXXOffset.BackColor = Color.White
        Else
            numUserRubyXXOffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        wWritePage(startLine)
    End Sub


    ''' <summary>
    ''' The three normal-font replacement handlers are identical, so any option's click recomputes
    ''' the whole group. Options 1 and 2 are reset to black first, and only the checked one turns
    ''' blue. Option 0 is never coloured, so the group shows black when replacement is off.
    ''' </summary>
    Private Sub optReplaceFontNormal0_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceFontNormal0.Click

        optReplaceFontNormal1.ForeColor = Color.Black
        optReplaceFontNormal2.ForeColor = Color.Black
        ' replaceFontNormal becomes 0, 1 or 2 from the checked option. If none is checked, it
        ' keeps its previous value.
        If optReplaceFontNormal0.Checked Then replaceFontNormal = 0
        If optReplaceFontNormal1.Checked Then
            replaceFontNormal = 1
            optReplaceFontNormal1.ForeColor = Color.Blue
        End If
        If optReplaceFontNormal2.Checked Then
            replaceFontNormal = 2
            optReplaceFontNormal2.ForeColor = Color.Blue
        End If

        wWritePage(startLine) '2016-0806

    End Sub

    ''' <summary>
    ''' Same body as the option-0 handler, raised by option 1.
    ''' </summary>
    Private Sub optReplaceFontNormal1_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceFontNormal1.Click
        optReplaceFontNormal1.ForeColor = Color.Black
        optReplaceFontNormal2.ForeColor = Color.Black
        If optReplaceFontNormal0.Checked Then replaceFontNormal = 0
        If optReplaceFontNormal1.Checked Then
            replaceFontNormal = 1
            optReplaceFontNormal1.ForeColor = Color.Blue
        End If
        If optReplaceFontNormal2.Checked Then
            replaceFontNormal = 2
            optReplaceFontNormal2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub

    ''' <summary>
    ''' Same body as the option-0 handler, raised by option 2.
    ''' </summary>
    Private Sub optReplaceFontNormal2_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceFontNormal2.Click
        optReplaceFontNormal1.ForeColor = Color.Black
        optReplaceFontNormal2.ForeColor = Color.Black
        If optReplaceFontNormal0.Checked Then replaceFontNormal = 0
        If optReplaceFontNormal1.Checked Then
            replaceFontNormal = 1
            optReplaceFontNormal1.ForeColor = Color.Blue
        End If
        If optReplaceFontNormal2.Checked Then
            replaceFontNormal = 2
            optReplaceFontNormal2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub


    ''' <summary>
    ''' Bold-font replacement group, following the same rules as the normal group: reset 1 and 2 to
    ''' black, colour the checked one blue, store 0 to 2 in replaceFontBold and redraw.
    ''' </summary>
    Private Sub optReplaceFontbold0_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceFontbold0.Click
        optReplaceFontbold1.ForeColor = Color.Black
        optReplaceFontbold2.ForeColor = Color.Black
        If optReplaceFontbold0.Checked Then replaceFontBold = 0
        If optReplaceFontbold1.Checked Then
            replaceFontBold = 1
            optReplaceFontbold1.ForeColor = Color.Blue
        End If
        If optReplaceFontbold2.Checked Then
            replaceFontBold = 2
            optReplaceFontbold2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub

    ''' <summary>
    ''' Same body as the bold option-0 handler, raised by option 1.
    ''' </summary>
    Private Sub optReplaceFontbold1_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceFontbold1.Click
        optReplaceFontbold1.ForeColor = Color.Black
        optReplaceFontbold2.ForeColor = Color.Black
        If optReplaceFontbold0.Checked Then replaceFontBold = 0
        If optReplaceFontbold1.Checked Then
            replaceFontBold = 1
            optReplaceFontbold1.ForeColor = Color.Blue
        End If
        If optReplaceFontbold2.Checked Then
            replaceFontBold = 2
            optReplaceFontbold2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub

    ''' <summary>
    ''' Same body as the bold option-0 handler, raised by option 2.
    ''' </summary>
    Private Sub optReplaceFontbold2_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceFontbold2.Click
        optReplaceFontbold1.ForeColor = Color.Black
        optReplaceFontbold2.ForeColor = Color.Black
        If optReplaceFontbold0.Checked Then replaceFontBold = 0
        If optReplaceFontbold1.Checked Then
            replaceFontBold = 1
            optReplaceFontbold1.ForeColor = Color.Blue
        End If
        If optReplaceFontbold2.Checked Then
            replaceFontBold = 2
            optReplaceFontbold2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub

    ''' <summary>
    ''' Replacement mode for gaiji in normal text, stored in ReplaceGaijiFontNormal as 0 to 2 with
    ''' the same colouring rule as the other groups.
    ''' </summary>
    Private Sub optReplaceGaijiFontNormal0_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceGaijiFontNormal0.Click

        optReplaceGaijiFontNormal1.ForeColor = Color.Black
        optReplaceGaijiFontNormal2.ForeColor = Color.Black
        If optReplaceGaijiFontNormal0.Checked Then ReplaceGaijiFontNormal = 0
        If optReplaceGaijiFontNormal1.Checked Then
            ReplaceGaijiFontNormal = 1
            optReplaceGaijiFontNormal1.ForeColor = Color.Blue
        End If
        If optReplaceGaijiFontNormal2.Checked Then
            ReplaceGaijiFontNormal = 2
            optReplaceGaijiFontNormal2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub

    ''' <summary>
    ''' Same body as the gaiji normal option-0 handler, raised by option 1.
    ''' </summary>
    Private Sub optReplaceGaijiFontNormal1_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceGaijiFontNormal1.Click

        optReplaceGaijiFontNormal1.ForeColor = Color.Black
        optReplaceGaijiFontNormal2.ForeColor = Color.Black
        If optReplaceGaijiFontNormal0.Checked Then ReplaceGaijiFontNormal = 0
        If optReplaceGaijiFontNormal1.Checked Then
            ReplaceGaijiFontNormal = 1
            optReplaceGaijiFontNormal1.ForeColor = Color.Blue
        End If
        If optReplaceGaijiFontNormal2.Checked Then
            ReplaceGaijiFontNormal = 2
            optReplaceGaijiFontNormal2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub

    ''' <summary>
    ''' Same body as the gaiji normal option-0 handler, raised by option 2.
    ''' </summary>
    Private Sub optReplaceGaijiFontNormal2_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceGaijiFontNormal2.Click

        optReplaceGaijiFontNormal1.ForeColor = Color.Black
        optReplaceGaijiFontNormal2.ForeColor = Color.Black
        If optReplaceGaijiFontNormal0.Checked Then ReplaceGaijiFontNormal = 0
        If optReplaceGaijiFontNormal1.Checked Then
            ReplaceGaijiFontNormal = 1
            optReplaceGaijiFontNormal1.ForeColor = Color.Blue
        End If
        If optReplaceGaijiFontNormal2.Checked Then
            ReplaceGaijiFontNormal = 2
            optReplaceGaijiFontNormal2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub


    ''' <summary>
    ''' Replacement mode for gaiji in bold text, stored in ReplaceGaijiFontBold as 0 to 2 with the
    ''' same colouring rule.
    ''' </summary>
    Private Sub optReplaceGaijiFontBold0_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceGaijiFontBold0.Click

        optReplaceGaijiFontBold1.ForeColor = Color.Black
        optReplaceGaijiFontBold2.ForeColor = Color.Black
        If optReplaceGaijiFontBold0.Checked Then ReplaceGaijiFontBold = 0
        If optReplaceGaijiFontBold1.Checked Then
            ReplaceGaijiFontBold = 1
            optReplaceGaijiFontBold1.ForeColor = Color.Blue
        End If
        If optReplaceGaijiFontBold2.Checked Then
            ReplaceGaijiFontBold = 2
            optReplaceGaijiFontBold2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub

    ''' <summary>
    ''' Same body as the gaiji bold option-0 handler, raised by option 1.
    ''' </summary>
    Private Sub optReplaceGaijiFontBold1_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceGaijiFontBold1.Click
        optReplaceGaijiFontBold1.ForeColor = Color.Black
        optReplaceGaijiFontBold2.ForeColor = Color.Black
        If optReplaceGaijiFontBold0.Checked Then ReplaceGaijiFontBold = 0
        If optReplaceGaijiFontBold1.Checked Then
            ReplaceGaijiFontBold = 1
            optReplaceGaijiFontBold1.ForeColor = Color.Blue
        End If
        If optReplaceGaijiFontBold2.Checked Then
            ReplaceGaijiFontBold = 2
            optReplaceGaijiFontBold2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub

    ''' <summary>
    ''' Same body as the gaiji bold option-0 handler, raised by option 2.
    ''' </summary>
    Private Sub optReplaceGaijiFontBold2_click(sender As System.Object, e As System.EventArgs) _
        Handles optReplaceGaijiFontBold2.Click
        optReplaceGaijiFontBold1.ForeColor = Color.Black
        optReplaceGaijiFontBold2.ForeColor = Color.Black
        If optReplaceGaijiFontBold0.Checked Then ReplaceGaijiFontBold = 0
        If optReplaceGaijiFontBold1.Checked Then
            ReplaceGaijiFontBold = 1
            optReplaceGaijiFontBold1.ForeColor = Color.Blue
        End If
        If optReplaceGaijiFontBold2.Checked Then
            ReplaceGaijiFontBold = 2
            optReplaceGaijiFontBold2.ForeColor = Color.Blue
        End If
        wWritePage(startLine) '2016-0806
    End Sub

    ''' <summary>
    ''' Sets the help file name and title, then opens the help window. Only PictureBox7 is moved to
    ''' the top afterwards.
    ''' </summary>
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs)
        Cursor = Cursors.WaitCursor
        helpFileName = "DraroDorAboutFont.txt"
        helpFileTitle = "フォント補正について"
        ' Closing the default Form8 instance before Show means a fresh instance is shown after
        ' helpFileName and helpFileTitle have been set.
        Form8.Close()
        Form8.Show()
        Cursor = Cursors.Default
        menuOK = 0
        Form1.PictureBox7.Top = 0
    End Sub

    ''' <summary>
    ''' Opens the same help text as btnHelp_Click. It then moves PictureBox1 to the top and aligns
    ''' PictureBox7, 8 and 9 with it, so the four boxes stay level.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Cursor = Cursors.WaitCursor
        helpFileName = "DraroDorAboutFont.txt"
        helpFileTitle = "フォント補正について"
        Form8.Close()
        Form8.Show()
        Cursor = Cursors.Default
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
    End Sub

    ''' <summary>
    ''' The file-name and book-name radios share one body and copy both states. Exactly one flag is
    ''' set when the radios are exclusive.
    ''' </summary>
    Private Sub rbnShowFileName_click(sender As System.Object, e As System.EventArgs) Handles rbnShowFileName.Click
        If initialMode = 1 Then Exit Sub
        showFileName = rbnShowFileName.Checked
        showBookName = rbnShowBookName.Checked
        wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' Same body as the file-name radio handler.
    ''' </summary>
    Private Sub rbnShowBookName_click(sender As System.Object, e As System.EventArgs) Handles rbnShowBookName.Click
        If initialMode = 1 Then Exit Sub
        showFileName = rbnShowFileName.Checked
        showBookName = rbnShowBookName.Checked
        wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' The three width-policy radios share this body. Each enables the width box and reloads the
    ''' page through the layout sequence.
    ''' </summary>
    Private Sub rbnAlwaysYes_mouseclick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If initialMode = 1 Then Exit Sub
        numLimitWidth.Enabled = True
        If xchkShowPictureFlag = 0 Then        '2016-1026
            ' The order matters: the start line and bookmark state are saved before readFile and
            ' loaded after it. wWritePage runs last, with the startLine that
            ' loadStartlineAndShiori leaves.
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
        End If

    End Sub

    ''' <summary>
    ''' Same body as rbnAlwaysYes_mouseclick.
    ''' </summary>
    Private Sub rbnUseLimitWidth_mouseclick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If initialMode = 1 Then Exit Sub
        numLimitWidth.Enabled = True
        If xchkShowPictureFlag = 0 Then        '2016-1026
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
        End If

    End Sub

    ''' <summary>
    ''' Same body as rbnAlwaysYes_mouseclick. numLimitWidth is enabled here as well.
    ''' </summary>
    Private Sub rbnAlwaysNo_mouseclick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If initialMode = 1 Then Exit Sub
        numLimitWidth.Enabled = True
        If xchkShowPictureFlag = 0 Then        '2016-1026
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
        End If

    End Sub

    ''' <summary>
    ''' Rounds the width limit down to a multiple of 10 before the layout reload. For example, 37
    ''' gives 37 Mod 10 = 7, so 30.
    ''' </summary>
    Private Sub numLimitWidth_ValueChanged(sender As System.Object, e As System.EventArgs) _
        Handles numLimitWidth.ValueChanged
        If initialMode = 1 Then Exit Sub
        limitWidth = CInt(numLimitWidth.Value)
        If limitWidth Mod 10 <> 0 Then
            limitWidth = limitWidth - (limitWidth Mod 10)
            ' VB's Mod keeps the dividend's sign, so -7 Mod 10 is -7 and -7 - (-7) gives 0. The
            ' clamp keeps the result from going below 0.
            If limitWidth < 0 Then limitWidth = 0
        End If
        ' Writing the rounded value back keeps the control in step with limitWidth. If the value
        ' differs, this raises ValueChanged again, and that run sees a multiple of 10.
        numLimitWidth.Value = limitWidth
        If xchkShowPictureFlag = 0 Then        '2016-1026
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
        End If

    End Sub

    ''' <summary>
    ''' Reloads the layout when the checkbox changes, using the same save, read, load and draw
    ''' order, unless xchkShowPictureFlag is nonzero.
    ''' </summary>
    Private Sub chkSkipKaipage_click(sender As System.Object, e As System.EventArgs)
        If initialMode = 1 Then Exit Sub
        If xchkShowPictureFlag = 0 Then        '2016-1026
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
        End If

    End Sub

    ''' <summary>
    ''' Toggles the full-width colon in the right-rotation set and flips the button caption between
    ''' remove and add. Replace strips every occurrence, so duplicates typed by hand also go.
    ''' </summary>
    Private Sub btnAddColonN_Click(sender As System.Object, e As System.EventArgs) Handles btnAddColonN.Click
        If InStr(rightRotateCharacters, "：") = 0 Then
            rightRotateCharacters = rightRotateCharacters & "："
            btnAddColonN.Text = "：を削除"
        Else
            rightRotateCharacters = Replace(rightRotateCharacters, "：", "")
            btnAddColonN.Text = "：を追加"
        End If
        ' This handler does not redraw itself. Assigning the text raises
        ' txtRightRotationCharacters_TextChanged, which stores the string again and redraws,
        ' unless initialMode is 1.
        txtRightRotationCharacters.Text = rightRotateCharacters
    End Sub

    ''' <summary>
    ''' Bold counterpart of the colon toggle. The redraw comes through
    ''' txtRightRotationCharactersBold_TextChanged.
    ''' </summary>
    Private Sub btnAddColonB_Click(sender As System.Object, e As System.EventArgs) Handles btnAddColonB.Click
        If InStr(rightRotateCharactersBold, "：") = 0 Then
            rightRotateCharactersBold = rightRotateCharactersBold & "："
            btnAddColonB.Text = "：を削除"
        Else
            rightRotateCharactersBold = Replace(rightRotateCharactersBold, "：", "")
            btnAddColonB.Text = "：を追加"
        End If
        txtRightRotationCharactersBold.Text = rightRotateCharactersBold
    End Sub

    ''' <summary>
    ''' Rounds the magnification down to a multiple of 10, raising a rounded result under 50 to 50.
    ''' For example, 87 gives 80, and 43 gives 40 and then 50. The up and down buttons cover 50 to
    ''' 300 in steps of 10.
    ''' </summary>
    Private Sub numPictMagni_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numPictMagni.ValueChanged
        If initialMode = 1 Then Exit Sub
        pictMagni = CInt(numPictMagni.Value)
        If pictMagni Mod 10 <> 0 Then           '2016-0830
            pictMagni = pictMagni - (pictMagni Mod 10)
            If pictMagni < 50 Then pictMagni = 50
        End If
        ' Writing the adjusted value back can raise this handler again if it changed. The nested
        ' run then finds a multiple of 10.
        numPictMagni.Value = pictMagni

        lblPictMagni.Text = pictMagni.ToString & " %"

        ' With picture display off, both step buttons are disabled and greyed. Otherwise up is
        ' disabled at 300 or more and down at 50 or less.
        If xchkShowPicture = False Then
            btnPictMagniUp.Enabled = False
            btnPictMagniUp.BackColor = Color.DarkGray
            btnPictMagniDown.Enabled = False
            btnPictMagniDown.BackColor = Color.DarkGray
        Else
            If pictMagni >= 300 Then
                btnPictMagniUp.Enabled = False
                btnPictMagniUp.BackColor = Color.DarkGray
            Else
                btnPictMagniUp.Enabled = True
                btnPictMagniUp.BackColor = Color.White
            End If
            If pictMagni <= 50 Then
                btnPictMagniDown.Enabled = False
                btnPictMagniDown.BackColor = Color.DarkGray
            Else
                btnPictMagniDown.Enabled = True
                btnPictMagniDown.BackColor = Color.White
            End If
        End If

        If xchkShowPictureFlag = 0 Then        '2016-1026
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            ' After the page is rebuilt, the annotation picture in Form10 is redrawn from its
            ' saved string and coordinates, but only while that form is visible.
            If Form10.Visible = True Then
                writeChuukiPicture(pict_chuukiString,
                    pict_xx0,
                    pict_yy0,
                    1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The button states are checked against the magnification before the step. The ValueChanged
    ''' handler then re-evaluates them with the new value.
    ''' </summary>
    Private Sub btnPictMagniUp_Click(sender As System.Object, e As System.EventArgs) Handles btnPictMagniUp.Click
        If xchkShowPicture = False Then
            btnPictMagniUp.Enabled = False
            btnPictMagniUp.BackColor = Color.DarkGray
            btnPictMagniDown.Enabled = False
            btnPictMagniDown.BackColor = Color.DarkGray
        Else
            If pictMagni >= 300 Then
                btnPictMagniUp.Enabled = False
                btnPictMagniUp.BackColor = Color.DarkGray
            Else
                btnPictMagniUp.Enabled = True
                btnPictMagniUp.BackColor = Color.White
            End If
            If pictMagni <= 50 Then
                btnPictMagniDown.Enabled = False
                btnPictMagniDown.BackColor = Color.DarkGray
            Else
                btnPictMagniDown.Enabled = True
                btnPictMagniDown.BackColor = Color.White
            End If
        End If

        ' At 300, the click does nothing further. Otherwise it steps up by 10, for example 290 to
        ' 300.
        If pictMagni >= 300 Then Exit Sub
        pictMagni += 10
        ' Assigning the value raises numPictMagni_ValueChanged, which also updates the label and
        ' buttons and runs its own reload when initialMode is not 1.
        numPictMagni.Value = pictMagni

        lblPictMagni.Text = pictMagni.ToString & " %"

        If xchkShowPictureFlag = 0 Then        '2016-1026
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            If Form10.Visible = True Then
                writeChuukiPicture(pict_chuukiString,
                    pict_xx0,
                    pict_yy0,
                    1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the up button: button states use the value before the step, and the ValueChanged
    ''' handler refreshes them afterwards.
    ''' </summary>
    Private Sub btnPictMagniDown_Click(sender As System.Object, e As System.EventArgs) Handles btnPictMagniDown.Click
        If xchkShowPicture = False Then
            btnPictMagniUp.Enabled = False
            btnPictMagniUp.BackColor = Color.DarkGray
            btnPictMagniDown.Enabled = False
            btnPictMagniDown.BackColor = Color.DarkGray
        Else
            If pictMagni >= 300 Then
                btnPictMagniUp.Enabled = False
                btnPictMagniUp.BackColor = Color.DarkGray
            Else
                btnPictMagniUp.Enabled = True
                btnPictMagniUp.BackColor = Color.White
            End If
            If pictMagni <= 50 Then
                btnPictMagniDown.Enabled = False
                btnPictMagniDown.BackColor = Color.DarkGray
            Else
                btnPictMagniDown.Enabled = True
                btnPictMagniDown.BackColor = Color.White
            End If
        End If

        ' At 50, the click does nothing further. Otherwise it steps down by 10, for example 60 to
        ' 50.
        If pictMagni <= 50 Then Exit Sub
        pictMagni -= 10
        numPictMagni.Value = pictMagni

        lblPictMagni.Text = pictMagni.ToString & " %"

        If xchkShowPictureFlag = 0 Then        '2016-1026
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            If Form10.Visible = True Then
                writeChuukiPicture(pict_chuukiString,
                    pict_xx0,
                    pict_yy0,
                    1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Greys Label3 and lblLineLength while _bScreenMode is True, and shows them black otherwise.
    ''' </summary>
    Private Sub Form5_VisibleChanged(sender As Object, e As System.EventArgs)
        If _bScreenMode = True Then
            Label3.ForeColor = Color.DarkGray
            lblLineLength.ForeColor = Color.DarkGray
        Else
            Label3.ForeColor = Color.Black
            lblLineLength.ForeColor = Color.Black
        End If
    End Sub



    ''' <summary>
    ''' Returns an Object, since no return type is declared. Width is both left margins plus
    ''' lineSize columns of mainFontSize plus the lineSize - 1 gaps. For example, 2*10 + 3*20 + 2*5
    ''' = 90, doubled to 180 when wPageMode is -1.
    ''' </summary>
    Public Function pageSizeX()
        pageSizeX = 2 * leftMargin + lineSize * mainFontSize + (lineSize - 1) * lineSpace
        If wPageMode = -1 Then pageSizeX *= 2
    End Function

    ''' <summary>
    ''' Height is the top margin plus lineLength characters of mainFontSize, lineLength - 1
    ''' character gaps and the end margin. For example, 10 + 4*20 + 3*2 + 10 = 106.
    ''' </summary>
    Public Function pageSizeY()
        pageSizeY = topMargin + lineLength * mainFontSize + (lineLength - 1) * characterSpace + endMargin
    End Function


    ''' <summary>
    ''' Performs a pending reload when the pointer leaves the font-size control, but only when
    ''' hotEvent is set. hotEvent is cleared after the redraw, so a later leave does nothing until
    ''' it is set again.
    ''' </summary>
    Private Sub pbxFontSizeUp_MouseLeave(sender As Object, e As System.EventArgs) Handles pbxFontSizeUp.MouseLeave
        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        End If
    End Sub
End Class
