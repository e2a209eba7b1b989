' Handles the settings form's controls for character spacing, the three margins, seven drawing
' colours and the main font, writing each change into shared layout and colour fields that the
' drawing routines read. Spacing and margins are stored as percentages of mainFontSize and turned
' into pixel values with CInt. When a change makes the page larger, the code shrinks lineLength or
' lineSize until the page fits screenSizeX or screenSizeY, then moves Form1 back on screen. Most
' handlers end with the same sequence: save the position, readFile, restore the position, then
' wWritePage(startLine). Colour handlers only redraw.
Option Explicit On

Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click adds 5 percentage points to the gap between characters. The _bScreenMode False
    ''' branch keeps Form1's height and position on screen. The True branch resizes PictureBox1 and
    ''' derives lineLength directly from the screen height.
    ''' </summary>
    Private Sub btnCharacterSpaceUp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCharacterSpaceUp.Click
        If _bScreenMode = False Then
            characterSpacePercentage = characterSpacePercentage + 5
            ' Example: with percentage 20 and mainFontSize 24, the click makes it 25, and
            ' CInt(25*24/100) gives a gap of 6. With 30 the result would be CInt(7.2) = 7.
            characterSpace = CInt(characterSpacePercentage * mainFontSize / 100)
            ' A larger gap makes each line taller, so lineLength drops one step at a time until
            ' checkNewSizeY reports that the new size is acceptable. If checkNewSizeY never
            ' returns True, this loop does not end.
            Do While (checkNewSizeY(0, 0, 0, 0, 0) = False)
                lineLength = lineLength - 1
            Loop
            ' Height is topMargin + lineLength*mainFontSize + (lineLength-1)*characterSpace +
            ' endMargin + frameY. Example: Top 200, height 900, screenSizeY 1080 gives an overflow
            ' of 20, so Top becomes 180. Top is clamped at 0 when the page is taller than the
            ' screen.
            If (Form1.Top + topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY - screenSizeY > 0) Then
                Form1.Top = screenSizeY - (topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY)
                If Form1.Top < 0 Then Form1.Top = 0
            End If
            ' The position is saved before readFile and restored after it, so wWritePage draws
            ' from the restored startLine rather than from wherever readFile leaves it.
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        Else
            characterSpacePercentage = characterSpacePercentage + 5
            characterSpace = CInt(characterSpacePercentage * mainFontSize / 100)
            ' PictureBox width is two left margins, plus lineSize columns of mainFontSize, plus
            ' lineSize-1 gaps of lineSpace. This recomputes the width with the current margin and
            ' font values.
            Form1.PictureBox1.Width = CInt(((2 * leftMargin) + (lineSize * mainFontSize)) + ((lineSize - 1) * lineSpace))
            ' Int truncates toward negative infinity. Example: screenSizeY 1080, topMargin 48,
            ' endMargin 48, mainFontSize 24, characterSpace 6 gives 984/30 = 32.8, so 32 lines.
            lineLength = Int((screenSizeY - topMargin - endMargin) / (mainFontSize + characterSpace))
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        End If
    End Sub
    ''' <summary>
    ''' Reducing the gap only frees space. The False branch therefore skips the fit loop, the Top
    ''' adjustment and the reload, and just redraws the page.
    ''' </summary>
    Private Sub btnCharacterSpaceDown_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCharacterSpaceDown.Click
        If _bScreenMode = False Then
            characterSpacePercentage = characterSpacePercentage - 5
            characterSpace = CInt(characterSpacePercentage * mainFontSize / 100)
            dispLabelNumbers()
            wWritePage(startLine)
            checkButtonEnabled()
        Else
            characterSpacePercentage = characterSpacePercentage - 5
            characterSpace = CInt(characterSpacePercentage * mainFontSize / 100)
            Form1.PictureBox1.Width = CInt(((2 * leftMargin) + (lineSize * mainFontSize)) + ((lineSize - 1) * lineSpace))
            lineLength = Int((screenSizeY - topMargin - endMargin) / (mainFontSize + characterSpace))
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        End If
    End Sub
    ''' <summary>
    ''' The left margin steps by 50 percentage points of mainFontSize, and the same margin is
    ''' counted on both sides of the text block.
    ''' </summary>
    Private Sub btnLeftMarginUp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftMarginUp.Click
        If _bScreenMode = False Then
            leftMarginPercentage = leftMarginPercentage + 50
            leftMargin = CInt(leftMarginPercentage * mainFontSize / 100)
            If wPageMode = True Then
                ' VB evaluates the < first and then compares the result with False, so the loop
                ' runs while the width is not below screenSizeX. When wPageMode is True the block
                ' width is counted twice before frameX is added.
                Do While ((2 * leftMargin) + (lineSize * mainFontSize) + ((lineSize - 1) * lineSpace)) * 2 + frameX < screenSizeX = False
                    lineSize = lineSize - 1
                Loop
            Else
                Do While ((2 * leftMargin) + (lineSize * mainFontSize) + ((lineSize - 1) * lineSpace)) + frameX < screenSizeX = False
                    lineSize = lineSize - 1
                Loop
            End If
            ' The floor of 5 is applied after the fit loop, so it wins over the screen-width fit
            ' when the margins are very large.
            If lineSize < 5 Then lineSize = 5
            If wPageMode = True Then
                ' This mirrors the vertical case on the horizontal axis. If Form1's right edge
                ' passes screenSizeX, Left moves back by the overflow and is clamped at 0. In
                ' wPageMode the doubled block width is used.
                If Form1.Left + (2 * ((2 * leftMargin) + ((lineSize) * mainFontSize) + ((lineSize - 1) * lineSpace))) + frameX - screenSizeX > 0 Then
                    Form1.Left = screenSizeX - ((2 * ((2 * leftMargin) + ((lineSize) * mainFontSize) + ((lineSize - 1) * lineSpace))) + frameX)
                    If Form1.Left < 0 Then Form1.Left = 0
                End If
            Else
                If Form1.Left + ((2 * leftMargin) + ((lineSize) * mainFontSize) + ((lineSize - 1) * lineSpace)) + frameX - screenSizeX > 0 Then
                    Form1.Left = screenSizeX - (((2 * leftMargin) + ((lineSize) * mainFontSize) + ((lineSize - 1) * lineSpace)) + frameX)
                    If Form1.Left < 0 Then Form1.Left = 0
                End If
            End If
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        Else
            leftMarginPercentage = leftMarginPercentage + 50
            leftMargin = CInt(leftMarginPercentage * mainFontSize / 100)
            If wPageMode = True Then
                ' In screen mode the fit test leaves out frameX and compares the block, doubled
                ' when wPageMode is True, against screenSizeX alone.
                Do While (((2 * leftMargin) + (lineSize * mainFontSize) + ((lineSize - 1) * lineSpace)) * 2) < screenSizeX = False
                    lineSize = lineSize - 1
                Loop
            Else
                Do While ((2 * leftMargin) + (lineSize * mainFontSize) + ((lineSize - 1) * lineSpace)) < screenSizeX = False
                    lineSize = lineSize - 1
                Loop
            End If
            If lineSize < 5 Then lineSize = 5
            ' Width is set after lineSize has been fitted and floored, so it reflects the final
            ' column count.
            Form1.PictureBox1.Width = CInt(((2 * leftMargin) + (lineSize * mainFontSize)) + ((lineSize - 1) * lineSpace))
            lineLength = Int((screenSizeY - topMargin - endMargin) / (mainFontSize + characterSpace))
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        End If
    End Sub
    ''' <summary>
    ''' Decreasing the left margin needs no column refit. The False branch just redraws with the
    ''' smaller margin.
    ''' </summary>
    Private Sub btnLeftMarginDown_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftMarginDown.Click
        If _bScreenMode = False Then
            leftMarginPercentage = leftMarginPercentage - 50
            leftMargin = CInt(leftMarginPercentage * mainFontSize / 100)
            dispLabelNumbers()
            wWritePage(startLine)
            checkButtonEnabled()
        Else
            leftMarginPercentage = leftMarginPercentage - 50
            leftMargin = CInt(leftMarginPercentage * mainFontSize / 100)
            Form1.PictureBox1.Width = CInt(((2 * leftMargin) + (lineSize * mainFontSize)) + ((lineSize - 1) * lineSpace))
            lineLength = Int((screenSizeY - topMargin - endMargin) / (mainFontSize + characterSpace))
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        End If
    End Sub
    ''' <summary>
    ''' This follows the character-space handler's pattern, but the value changed is topMargin,
    ''' which adds directly to the page height tested by checkNewSizeY.
    ''' </summary>
    Private Sub btnTopMarginUp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopMarginUp.Click
        If _bScreenMode = False Then
            topMarginPercentage = topMarginPercentage + 50
            topMargin = CInt(topMarginPercentage * mainFontSize / 100)
            Do While (checkNewSizeY(0, 0, 0, 0, 0) = False)
                lineLength = lineLength - 1
            Loop
            If (Form1.Top + topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY - screenSizeY > 0) Then
                Form1.Top = screenSizeY - (topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY)
                If Form1.Top < 0 Then Form1.Top = 0
            End If
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        Else
            topMarginPercentage = topMarginPercentage + 50
            topMargin = CInt(topMarginPercentage * mainFontSize / 100)
            Form1.PictureBox1.Width = CInt(((2 * leftMargin) + (lineSize * mainFontSize)) + ((lineSize - 1) * lineSpace))
            lineLength = Int((screenSizeY - topMargin - endMargin) / (mainFontSize + characterSpace))
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other Down handlers, the False branch here also runs the save, readFile and
    ''' restore sequence before drawing.
    ''' </summary>
    Private Sub btnTopMarginDown_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopMarginDown.Click
        If _bScreenMode = False Then
            topMarginPercentage = topMarginPercentage - 50
            topMargin = CInt(topMarginPercentage * mainFontSize / 100)
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        Else
            topMarginPercentage = topMarginPercentage - 50
            topMargin = CInt(topMarginPercentage * mainFontSize / 100)
            Form1.PictureBox1.Width = CInt(((2 * leftMargin) + (lineSize * mainFontSize)) + ((lineSize - 1) * lineSpace))
            lineLength = Int((screenSizeY - topMargin - endMargin) / (mainFontSize + characterSpace))
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        End If
    End Sub
    ''' <summary>
    ''' endMargin is the bottom term of the height sum, so growing it can reduce lineLength in the
    ''' same way as the top margin.
    ''' </summary>
    Private Sub btnEndMarginUp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndMarginUp.Click
        If _bScreenMode = False Then
            endMarginPercentage = endMarginPercentage + 50
            endMargin = CInt(endMarginPercentage * mainFontSize / 100)
            Do While (checkNewSizeY(0, 0, 0, 0, 0) = False)
                lineLength = lineLength - 1
            Loop
            If (Form1.Top + topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY - screenSizeY > 0) Then
                Form1.Top = screenSizeY - (topMargin + (lineLength * mainFontSize) + ((lineLength - 1) * characterSpace) + endMargin + frameY)
                If Form1.Top < 0 Then Form1.Top = 0
            End If
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        Else
            endMarginPercentage = endMarginPercentage + 50
            endMargin = CInt(endMarginPercentage * mainFontSize / 100)
            Form1.PictureBox1.Width = CInt(((2 * leftMargin) + (lineSize * mainFontSize)) + ((lineSize - 1) * lineSpace))
            lineLength = Int((screenSizeY - topMargin - endMargin) / (mainFontSize + characterSpace))
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        End If
    End Sub
    ''' <summary>
    ''' Shrinking the end margin only redraws in the False branch. The True branch recomputes the
    ''' width and lineLength, then reloads.
    ''' </summary>
    Private Sub btnEndMarginDown_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndMarginDown.Click
        If _bScreenMode = False Then
            endMarginPercentage = endMarginPercentage - 50
            endMargin = CInt(endMarginPercentage * mainFontSize / 100)
            dispLabelNumbers()
            wWritePage(startLine)
            checkButtonEnabled()
        Else
            endMarginPercentage = endMarginPercentage - 50
            endMargin = CInt(endMarginPercentage * mainFontSize / 100)
            Form1.PictureBox1.Width = CInt(((2 * leftMargin) + (lineSize * mainFontSize)) + ((lineSize - 1) * lineSpace))
            lineLength = Int((screenSizeY - topMargin - endMargin) / (mainFontSize + characterSpace))
            dispLabelNumbers()
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            checkButtonEnabled()
        End If
    End Sub
    ''' <summary>
    ''' Each colour button follows the same pattern: seed the dialog, and on OK store R, G and B in
    ''' that colour's fields, paint the preview label and redraw. On Cancel every field is left
    ''' unchanged.
    ''' </summary>
    Private Sub btnMainFontColor_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainFontColor.Click
        ' One customColors array is shared by all colour buttons, so custom swatches defined in
        ' one dialog appear in the others.
        ColorDialog1.CustomColors = customColors                  ' userの定色
        ColorDialog1.Color = ColorTranslator.FromWin32(0)      ' 初期カラーの指定
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Alpha is forced to 255 so the preview label shows an opaque swatch. Back and fore
            ' colours match, which hides any label text.
            lblMainFontColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblMainFontColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            mainFontColor_R = ColorDialog1.Color.R
            mainFontColor_G = ColorDialog1.Color.G
            mainFontColor_B = ColorDialog1.Color.B
            ' Custom colours are copied back after OK, so the shared swatch list only keeps edits
            ' confirmed with OK.
            customColors = ColorDialog1.CustomColors
            wWritePage(startLine)
        End If
    End Sub
    ''' <summary>
    ''' This is the same pattern as the main font colour, storing into the rubyFontColor fields and
    ''' seeding the dialog with a different start value.
    ''' </summary>
    Private Sub btnRubyFontColor_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRubyFontColor.Click
        ColorDialog1.CustomColors = customColors                  ' userの定色
        ColorDialog1.Color = ColorTranslator.FromWin32(128) ' 初期カラーの指定
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            lblRubyFontColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblRubyFontColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            rubyFontColor_R = ColorDialog1.Color.R
            rubyFontColor_G = ColorDialog1.Color.G
            rubyFontColor_B = ColorDialog1.Color.B
            customColors = ColorDialog1.CustomColors
            wWritePage(startLine)
        End If
    End Sub
    ''' <summary>
    ''' The outer colour uses the same dialog round trip and fills the outerColor_R, _G and _B
    ''' fields.
    ''' </summary>
    Private Sub btnOuterColor_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOuterColor.Click
        ColorDialog1.CustomColors = customColors                  ' userの定色
        ColorDialog1.Color = ColorTranslator.FromWin32(&HA6D9AF)      ' 初期カラーの指定
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            lblOuterColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblOuterColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            outerColor_R = ColorDialog1.Color.R
            outerColor_G = ColorDialog1.Color.G
            outerColor_B = ColorDialog1.Color.B
            customColors = ColorDialog1.CustomColors
            wWritePage(startLine)
        End If
    End Sub
    Private Sub btnBackColor_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackColor.Click
        ColorDialog1.CustomColors = customColors                  ' userの定色
        ColorDialog1.Color = ColorTranslator.FromWin32(&HFFFFFF)      ' 初期カラーの指定
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            lblBackColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblBackColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            backColor_R = ColorDialog1.Color.R
            backColor_G = ColorDialog1.Color.G
            backColor_B = ColorDialog1.Color.B
            customColors = ColorDialog1.CustomColors
            wWritePage(startLine)
        End If
    End Sub
    ''' <summary>
    ''' Ruled-line colour uses the same pattern. The stored channels are read when wWritePage
    ''' redraws.
    ''' </summary>
    Private Sub btnRuledLineColor_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRuledLineColor.Click
        ColorDialog1.CustomColors = customColors                  ' userの定色
        ColorDialog1.Color = ColorTranslator.FromWin32(&HB5DAFF)      ' 初期カラーの指定
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            lblRuledLineColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblRuledLineColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            ruledLineColor_R = ColorDialog1.Color.R
            ruledLineColor_G = ColorDialog1.Color.G
            ruledLineColor_B = ColorDialog1.Color.B
            customColors = ColorDialog1.CustomColors
            wWritePage(startLine)
        End If
    End Sub
    ''' <summary>
    ''' The chuuki colour follows the same pattern with its own seed value and fields.
    ''' </summary>
    Private Sub btnChuukiColor_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChuukiColor.Click
        ColorDialog1.CustomColors = customColors                  ' userの定色
        ColorDialog1.Color = ColorTranslator.FromWin32(&H800000)      ' 初期カラーの指定
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            lblChuukiColor.BackColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            lblChuukiColor.ForeColor = Color.FromArgb(255, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            chuukiColor_R = ColorDialog1.Color.R
            chuukiColor_G = ColorDialog1.Color.G
            chuukiColor_B = ColorDialog1.Color.B
            customColors = ColorDialog1.CustomColors
            wWritePage(startLine)
        End If
    End Sub

    ''' <summary>
    ''' Applies a font picked in the combo box. List entries carry a two-character prefix, "* " or
    ''' two spaces, which is stripped before the name is stored.
    ''' </summary>
    Private Sub cmbMainFontName_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMainFontName.SelectedIndexChanged
        ' Changes during initialisation are ignored. fileSelectCancelFlag is set by a cancelled
        ' change below, so the next SelectedIndexChanged is skipped once and the flag is cleared.
        If initialMode = 1 Or fileSelectCancelFlag = True Then
            fileSelectCancelFlag = False
            Exit Sub
        End If
        Dim i As String = cmbMainFontName.Text
        ' Mid(i, 3) drops the prefix before comparing. Example: "* ABC" is compared as "ABC".
        ' Choosing the already active font is ignored unless mainFontNameClicked is set.
        If mainFontName = Mid(i, 3) And mainFontNameClicked = False Then
            Exit Sub
        Else
            mainFontNameClicked = False
        End If
        ' ssPrevious keeps the older name so that a cancel can roll back both mainFontName and
        ' previousMainFontName one step.
        Dim ssPrevious = previousMainFontName
        previousMainFontName = mainFontName
        mainFontName = cmbMainFontName.Text
        ' Text without either prefix is kept whole as the font name.
        If Strings.Left(mainFontName, 2) = "* " Then mainFontName = Mid(mainFontName, 3)

        If Strings.Left(mainFontName, 2) = "  " Then mainFontName = Mid(mainFontName, 3)
        lblFontName.Text = mainFontName
        ' yesNoCancel is preset to vbYes, so the rollback below runs only if it is vbCancel after
        ' checkAutoFontAdjust returns.
        yesNoCancel = vbYes
        checkAutoFontAdjust(False, mainFontName)
        If yesNoCancel = vbCancel Then
            mainFontName = previousMainFontName
            previousMainFontName = ssPrevious
            fileSelectCancelFlag = True
            lblFontName.Text = mainFontName
        End If

        ' For these two font names the quote-shift option, the two group boxes and the user X/Y
        ' offset inputs are disabled. Any other name turns them on again.
        If lblFontName.Text = "ＭＳ 明朝" Or lblFontName.Text = "ＭＳ ゴシック" Then
            chkQuoteShift.Enabled = False
            GroupBox12.Enabled = False
            GroupBox2.Enabled = False
            numUserMainXXoffset.Enabled = False
            numUserMainYYoffset.Enabled = False
        Else
            chkQuoteShift.Enabled = True
            GroupBox12.Enabled = True
            GroupBox2.Enabled = True
            numUserMainXXoffset.Enabled = True
            numUserMainYYoffset.Enabled = True
        End If
        ' The page is redrawn with the chosen font before pageDesign runs, even when the change
        ' was cancelled and the previous font restored.
        wWritePage(startLine)           ' 2020/11/21
        pageDesign()
    End Sub

End Class
