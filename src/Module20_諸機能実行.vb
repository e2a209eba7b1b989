''' <summary>
''' Gathers the reader's command handlers: a magnifier mode with zoomed crops of the page images, a
''' launcher for a user-configured external program with placeholders filled from the open file and
''' the visible lines, and routines that fill and open the settings and utility forms. Many entry
''' points first clear autoMoveEnabled and call setAutoMovePauseButton, so automatic movement stops
''' and the floating cForm22 shows the paused state before another form appears. Several routines
''' also reset PictureBox1 and PictureBox7–9 to the same Top or Height, which keeps the stacked
''' boxes aligned. The magnify routines write the shared checkYY, and setAutoMovePauseButton reads
''' it to size its buttons.
''' </summary>
Module Module20_諸機能実行
    ''' <summary>
    ''' Toggles lupeMode after stopping auto movement. Leaving the mode restores the cursor and,
    ''' outside _bScreenMode, redraws from startLine to replace the zoomed image. Entering it swaps
    ''' the button image and records startLineLupe. pageHeight is captured first and written back at
    ''' the end, so any height change made during the toggle is undone.
    ''' </summary>
    Public Sub changeLupeMode()
        pageHeight = Form1.PictureBox1.Height
        autoMoveEnabled = False                         ''拡大モードを解除して自動移動を一時停止
        ' The _beforeShift copy is cleared as well, so both auto-move flags agree that movement is
        ' off.
        autoMoveEnabled_beforeShift = False
        setAutoMovePauseButton()                        '一時停止ボタンセット
        If lupeMode Then
            lupeMode = False
            resetMouseCursor()                          '标准のマウスカーソルに戻す
            If _bScreenMode = False Then
                wWritePage(startLine)                    '普通拡大モードの後で再表示
            End If
        Else
            lupeMode = True
            ' Picks the "on" image for the toolbar scale: buttonSize 20, 40 and 60 each have their
            ' own image, and any other size falls through to the last one.
            If buttonSize = 20 Then
                Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_on
            Else
                If buttonSize = 40 Then
                    Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_on_L
                Else
                    If buttonSize = 60 Then
                        Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_on_L3
                    Else
                        Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_on_L15
                    End If
                End If
            End If
            changeMouseCursor()
            ' Records which line was at the top when the magnifier was switched on.
            startLineLupe = startLine
        End If
        ' PictureBox1 gets the saved height first, and PictureBox7, 8 and 9 then copy it, so all
        ' four end with equal heights.
        Form1.PictureBox1.Height = pageHeight
        Form1.PictureBox7.Height = Form1.PictureBox1.Height
        Form1.PictureBox8.Height = Form1.PictureBox1.Height
        Form1.PictureBox9.Height = Form1.PictureBox1.Height
        ' Keyboard input goes back to the main picture box after the toggle.
        Form1.PictureBox1.Focus()

    End Sub
    ''' <summary>
    ''' Replaces PictureBox1's image with a zoom by factor mm around the point (xx, yy). A region
    ''' 1/mm of the image's size is cut out and stretched to full size with bicubic interpolation.
    ''' The crop origin is the point scaled by (mm-1)/mm, so the point maps onto itself. For
    ''' example, mm = 2 on an 800×600 image with xx = 400, yy = 300 crops (200,150) 400×300, and
    ''' pixel 400 of the output again shows source x 400. Exceptions are caught and discarded.
    ''' </summary>
    Sub magnifyPicture(ByVal xx As Integer, ByVal yy As Integer, ByVal mm As Integer)
        Try
            Dim g As Graphics        ' 描画先とするImageオブジェクトを作成する
            ' Works on a copy because PictureBox1.Image is replaced and disposed further down
            ' while bmp is still needed as the source.
            Dim bmp As New Bitmap(Form1.PictureBox1.Image)
            ' checkYY is the height of a top band: the full mainFontSize when topMarginPercentage
            ' is below 100, otherwise half of it, and never more than 30. It is module-level, so
            ' setAutoMovePauseButton later sizes its buttons from it.
            If topMarginPercentage < 100 Then
                checkYY = Convert.ToInt32(mainFontSize)
            Else
                checkYY = Convert.ToInt32(mainFontSize / 2) '補正
            End If
            If checkYY > 30 Then
                checkYY = 30
            End If
            ' A pointer inside the top band snaps to 0, which pins the crop to the top edge. For
            ' example, mainFontSize 24 with topMarginPercentage 80 gives checkYY 24, so any yy
            ' below 48 becomes 0.
            If yy < checkYY + mainFontSize Then
                yy = 0
            End If
            ' In _bScreenMode, a pointer within 24 + mainFontSize pixels of screenSizeY snaps to
            ' the box height. The crop origin then becomes height*(mm-1)/mm, so the crop ends at
            ' the bottom edge when the image and box heights agree.
            If _bScreenMode = True And yy > screenSizeY - 24 - mainFontSize Then
                yy = Form1.PictureBox1.Height
            End If
            ' mm = 1 gives an origin of 0 and the full size, which copies the image unchanged.
            ' Larger mm shrinks the crop and moves it toward the pointer.
            Dim srcRect As New RectangleF(CSng(xx * (mm - 1) / mm), CSng(yy * (mm - 1) / mm), CSng(bmp.Width / mm), CSng(bmp.Height / mm))     ' 切り抜く部分を指定する
            ' The destination is the bitmap's full size, so the crop is stretched by exactly mm in
            ' both directions.
            Dim destRect As New RectangleF(0, 0, bmp.Width, bmp.Height)     '   出力部分を指定する
            g = Form1.PictureBox1.CreateGraphics()
            g.Dispose()
            With Form1.PictureBox1
                ' The new blank bitmap is assigned before the old image is disposed, so the box
                ' never refers to a disposed image. The new bitmap takes the box's size, not
                ' bmp's.
                Dim oldImage As Image = .Image
                .Image = New Bitmap(.Width, .Height)
                If oldImage IsNot Nothing Then oldImage.Dispose()
                ' Drawing goes into the box's bitmap rather than onto the control, so the zoom
                ' stays when the box repaints.
                g = Graphics.FromImage(.Image)
            End With
            Dim iMode As System.Drawing.Drawing2D.InterpolationMode
            ' High-quality bicubic interpolation smooths the enlarged glyphs, at some cost in
            ' drawing time.
            iMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            g.InterpolationMode = iMode
            g.DrawImage(bmp, destRect, srcRect, GraphicsUnit.Pixel)
            ' The source copy and the drawing surface are released once the draw has finished.
            bmp.Dispose() '        後片付け
            g.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same zoom as magnifyPicture to PictureBox7. The bottom snap uses PictureBox7's
    ''' height, and the shared checkYY is written with the same value. Any change to the crop
    ''' arithmetic here should be made in magnifyPicture too, so the two boxes zoom alike.
    ''' </summary>
    Sub magnifyPicture2(ByVal xx As Integer, ByVal yy As Integer, ByVal mm As Integer)
        Try
            Dim g As Graphics        ' 描画先とするImageオブジェクトを作成する
            ' Copied before PictureBox7.Image is swapped and disposed below.
            Dim bmp As New Bitmap(Form1.PictureBox7.Image)
            If topMarginPercentage < 100 Then
                checkYY = Convert.ToInt32(mainFontSize)
            Else
                checkYY = Convert.ToInt32(mainFontSize / 2) '補正
            End If
            If checkYY > 30 Then
                checkYY = 30
            End If
            If yy < checkYY + mainFontSize Then
                yy = 0
            End If
            If _bScreenMode = True And yy > screenSizeY - 24 - mainFontSize Then
                yy = Form1.PictureBox7.Height
            End If
            ' Uses the same crop formula. For example, mm = 3 and xx = 300 give a source x of 200
            ' and a width of one third of the image.
            Dim srcRect As New RectangleF(CSng(xx * (mm - 1) / mm), CSng(yy * (mm - 1) / mm), CSng(bmp.Width / mm), CSng(bmp.Height / mm))     ' 切り抜く部分を指定する
            Dim destRect As New RectangleF(0, 0, bmp.Width, bmp.Height)     '   出力部分を指定する
            g = Form1.PictureBox7.CreateGraphics()
            g.Dispose()
            With Form1.PictureBox7
                Dim oldImage As Image = .Image
                .Image = New Bitmap(.Width, .Height)
                If oldImage IsNot Nothing Then oldImage.Dispose()
                g = Graphics.FromImage(.Image)
            End With
            Dim iMode As System.Drawing.Drawing2D.InterpolationMode
            iMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            g.InterpolationMode = iMode
            g.DrawImage(bmp, destRect, srcRect, GraphicsUnit.Pixel)
            bmp.Dispose() '        後片付け
            g.Dispose()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Pauses auto movement and shows cForm20 as a form owned by Form1, so it stays in front of the
    ''' main window and is minimized and closed along with it.
    ''' </summary>
    Sub savePageEntrance()
        autoMoveEnabled = False                         '自動移動を一時停止
        setAutoMovePauseButton()                        '一時停止ボタンセット
        Form1.AddOwnedForm(cForm20)
        cForm20.Show()
    End Sub
    ''' <summary>
    ''' Resets the main view before opening cForm24. menuOK is cleared, the four picture boxes go
    ''' back to Top 0, and btnQuit, btnMinimam and btnDummyButton are hidden. Auto movement is then
    ''' paused, hideAndCloseWindows and saveHistoryTop run, and the form is shown. taskTrayIn and
    ''' doAutoMoveSetting repeat the same reset block.
    ''' </summary>
    Public Sub aozorabunkoIndex()
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        ' PictureBox7–9 copy PictureBox1's Top after it is set, so all four stay aligned.
        Form1.PictureBox9.Top = Form1.PictureBox1.Top

        Form1.btnQuit.Visible = False
        Form1.btnQuit.Enabled = False
        Form1.btnMinimam.Visible = False
        Form1.btnMinimam.Enabled = False
        Form1.btnDummyButton.Visible = False
        autoMoveEnabled = False
        setAutoMovePauseButton()
        hideAndCloseWindows()
        saveHistoryTop()
        Form1.AddOwnedForm(cForm24)
        cForm24.Show()
        ' The save button is set after Show, so its state is refreshed on every call, even when
        ' the form is already open. It is enabled in black on white only when currentCommand
        ' equals "aozorabunko"; otherwise it is disabled and greyed.
        If currentCommand = "aozorabunko" Then
            cForm24.btnSave.Enabled = True
            cForm24.btnSave.ForeColor = Color.Black
            cForm24.btnSave.BackColor = Color.White
        Else
            cForm24.btnSave.Enabled = False
            cForm24.btnSave.ForeColor = Color.Gainsboro
            cForm24.btnSave.BackColor = SystemColors.Control
        End If
    End Sub
    ''' <summary>
    ''' Opens cForm25 with the same pause, hideAndCloseWindows and saveHistoryTop sequence as
    ''' aozorabunkoIndex. It does not reset the picture boxes or hide the buttons.
    ''' </summary>
    Public Sub fileUrl()
        autoMoveEnabled = False
        setAutoMovePauseButton()
        hideAndCloseWindows()
        saveHistoryTop()
        Form1.AddOwnedForm(cForm25)
        cForm25.Show()
    End Sub
    ''' <summary>
    ''' Clears searchNum, pauses auto movement and stores startLine as text in homeLine, then shows
    ''' Form4.
    ''' </summary>
    Public Sub doSearchString()
        searchNum = 0
        autoMoveEnabled = False
        setAutoMovePauseButton()
        homeLine = CStr(startLine)
        Form4.Show()
    End Sub
    ''' <summary>
    ''' Runs the program configured in execute(num) after filling placeholders in its command and
    ''' parameter. %f, %n and %d become the quoted path, file name and folder. %l, %m and %e become
    ''' original line numbers of the top, middle and last visible lines plus 1, and %e0–%e9 become
    ''' the last line plus 1–10. %s becomes the quoted search(0) and %c the quoted clipboard text.
    ''' Uppercase letters work the same. Errors show a message with the expanded text.
    ''' </summary>
    Public Sub executeProgram(ByVal num As Integer)
        Form29.Hide()
        autoMoveEnabled = False
        autoMoveEnabled_beforeShift = False
        setAutoMovePauseButton()
        ' The clipboard text is cut to its first 50 characters and stripped of double quotes,
        ' because %c wraps it in quotes and an inner quote would end the quoted argument early.
        Dim ee As String = Clipboard.GetText
        ee = Left(ee, 50)
        ee = Replace(ee, """", "")
        Dim cc0 As String
        Dim pp0 As String
        ' num must index an existing execute entry. These reads come before the Try, so a bad
        ' index is not caught by the handler below.
        cc0 = execute(num).command
        pp0 = execute(num).parameter
        cc0 = RTrim(LTrim(cc0))
        pp0 = RTrim(LTrim(pp0))
        ' Gives the line halfway down the page. For example, startLine 100 with lineSize 30 gives
        ' 100 + Int(15) = 115, clamped to lastLine near the end of the text.
        Dim middleLine As Integer = startLine + Int(lineSize / 2)
        If middleLine > lastLine Then
            middleLine = lastLine
        End If
        ' Gives the last line on the page. For example, startLine 100 with lineSize 30 gives 129,
        ' or lastLine if that is smaller.
        Dim endLine As Integer = startLine + lineSize - 1
        If endLine > lastLine Then
            endLine = lastLine
        End If

        Try
            If cc0 <> "" Then
                ' When the open file is the temporary copy at tempFilePath, the path placeholders
                ' use originalFilePath instead of currentFilePath.
                If currentFilePath = tempFilePath Then
                    cc0 = Replace(cc0, "%f", """" & originalFilePath & """")
                    cc0 = Replace(cc0, "%F", """" & originalFilePath & """")
                    cc0 = Replace(cc0, "%n", """" & System.IO.Path.GetFileName(originalFilePath) & """")
                    cc0 = Replace(cc0, "%N", """" & System.IO.Path.GetFileName(originalFilePath) & """")
                    cc0 = Replace(cc0, "%d", """" & System.IO.Path.GetDirectoryName(originalFilePath) & """")
                    cc0 = Replace(cc0, "%D", """" & System.IO.Path.GetDirectoryName(originalFilePath) & """")
                Else
                    cc0 = Replace(cc0, "%f", """" & currentFilePath & """")
                    cc0 = Replace(cc0, "%F", """" & currentFilePath & """")
                    cc0 = Replace(cc0, "%n", """" & System.IO.Path.GetFileName(currentFilePath) & """")
                    cc0 = Replace(cc0, "%N", """" & System.IO.Path.GetFileName(currentFilePath) & """")
                    cc0 = Replace(cc0, "%d", """" & System.IO.Path.GetDirectoryName(currentFilePath) & """")
                    cc0 = Replace(cc0, "%D", """" & System.IO.Path.GetDirectoryName(currentFilePath) & """")
                End If

                ' Each line placeholder becomes orgLineNum + 1 of the chosen line, turned into
                ' text by implicit conversion in Replace.
                cc0 = Replace(cc0, "%l", line(startLine).orgLineNum + 1)
                cc0 = Replace(cc0, "%L", line(startLine).orgLineNum + 1)
                cc0 = Replace(cc0, "%m", line(middleLine).orgLineNum + 1)
                cc0 = Replace(cc0, "%M", line(middleLine).orgLineNum + 1)
                ' %e0–%e9 must be replaced before the plain %e further down, or "%e3" would turn
                ' into the end number followed by "3". For example, with orgLineNum 41 on endLine,
                ' %e0 becomes 42, %e3 becomes 45 and %e becomes 42.
                cc0 = Replace(cc0, "%e0", line(endLine).orgLineNum + 1)
                cc0 = Replace(cc0, "%E0", line(endLine).orgLineNum + 1)
                cc0 = Replace(cc0, "%e1", line(endLine).orgLineNum + 2)
                cc0 = Replace(cc0, "%E1", line(endLine).orgLineNum + 2)
                cc0 = Replace(cc0, "%e2", line(endLine).orgLineNum + 3)
                cc0 = Replace(cc0, "%E2", line(endLine).orgLineNum + 3)
                cc0 = Replace(cc0, "%e3", line(endLine).orgLineNum + 4)
                cc0 = Replace(cc0, "%E3", line(endLine).orgLineNum + 4)
                cc0 = Replace(cc0, "%e4", line(endLine).orgLineNum + 5)
                cc0 = Replace(cc0, "%E4", line(endLine).orgLineNum + 5)
                cc0 = Replace(cc0, "%e5", line(endLine).orgLineNum + 6)
                cc0 = Replace(cc0, "%E5", line(endLine).orgLineNum + 6)
                cc0 = Replace(cc0, "%e6", line(endLine).orgLineNum + 7)
                cc0 = Replace(cc0, "%E6", line(endLine).orgLineNum + 7)
                cc0 = Replace(cc0, "%e7", line(endLine).orgLineNum + 8)
                cc0 = Replace(cc0, "%E7", line(endLine).orgLineNum + 8)
                cc0 = Replace(cc0, "%e8", line(endLine).orgLineNum + 9)
                cc0 = Replace(cc0, "%E8", line(endLine).orgLineNum + 9)
                cc0 = Replace(cc0, "%e9", line(endLine).orgLineNum + 10)
                cc0 = Replace(cc0, "%E9", line(endLine).orgLineNum + 10)
                cc0 = Replace(cc0, "%e", line(endLine).orgLineNum + 1)
                cc0 = Replace(cc0, "%E", line(endLine).orgLineNum + 1)
                ' search(0) is used even when no search has been made, so %s can expand to an
                ' empty pair of quotes.
                cc0 = Replace(cc0, "%s", """" & search(0) & """")
                cc0 = Replace(cc0, "%S", """" & search(0) & """")
                cc0 = Replace(cc0, "%c", """" & ee & """")
                cc0 = Replace(cc0, "%C", """" & ee & """")


                ' The parameter string gets exactly the same substitutions, but only when it is
                ' not empty.
                If pp0 <> "" Then
                    If currentFilePath = tempFilePath Then
                        pp0 = Replace(pp0, "%f", """" & originalFilePath & """")
                        pp0 = Replace(pp0, "%F", """" & originalFilePath & """")
                        pp0 = Replace(pp0, "%n", """" & System.IO.Path.GetFileName(originalFilePath) & """")
                        pp0 = Replace(pp0, "%N", """" & System.IO.Path.GetFileName(originalFilePath) & """")
                        pp0 = Replace(pp0, "%d", """" & System.IO.Path.GetDirectoryName(originalFilePath) & """")
                        pp0 = Replace(pp0, "%D", """" & System.IO.Path.GetDirectoryName(originalFilePath) & """")
                    Else
                        pp0 = Replace(pp0, "%f", """" & currentFilePath & """")
                        pp0 = Replace(pp0, "%F", """" & currentFilePath & """")
                        pp0 = Replace(pp0, "%n", """" & System.IO.Path.GetFileName(currentFilePath) & """")
                        pp0 = Replace(pp0, "%N", """" & System.IO.Path.GetFileName(currentFilePath) & """")
                        pp0 = Replace(pp0, "%d", """" & System.IO.Path.GetDirectoryName(currentFilePath) & """")
                        pp0 = Replace(pp0, "%D", """" & System.IO.Path.GetDirectoryName(currentFilePath) & """")
                    End If
                    pp0 = Replace(pp0, "%l", line(startLine).orgLineNum + 1)
                    pp0 = Replace(pp0, "%L", line(startLine).orgLineNum + 1)
                    pp0 = Replace(pp0, "%m", line(middleLine).orgLineNum + 1)
                    pp0 = Replace(pp0, "%M", line(middleLine).orgLineNum + 1)
                    pp0 = Replace(pp0, "%e0", line(endLine).orgLineNum + 1)
                    pp0 = Replace(pp0, "%E0", line(endLine).orgLineNum + 1)
                    pp0 = Replace(pp0, "%e1", line(endLine).orgLineNum + 2)
                    pp0 = Replace(pp0, "%E1", line(endLine).orgLineNum + 2)
                    pp0 = Replace(pp0, "%e2", line(endLine).orgLineNum + 3)
                    pp0 = Replace(pp0, "%E2", line(endLine).orgLineNum + 3)
                    pp0 = Replace(pp0, "%e3", line(endLine).orgLineNum + 4)
                    pp0 = Replace(pp0, "%E3", line(endLine).orgLineNum + 4)
                    pp0 = Replace(pp0, "%e4", line(endLine).orgLineNum + 5)
                    pp0 = Replace(pp0, "%E4", line(endLine).orgLineNum + 5)
                    pp0 = Replace(pp0, "%e5", line(endLine).orgLineNum + 6)
                    pp0 = Replace(pp0, "%E5", line(endLine).orgLineNum + 6)
                    pp0 = Replace(pp0, "%e6", line(endLine).orgLineNum + 7)
                    pp0 = Replace(pp0, "%E6", line(endLine).orgLineNum + 7)
                    pp0 = Replace(pp0, "%e7", line(endLine).orgLineNum + 8)
                    pp0 = Replace(pp0, "%E7", line(endLine).orgLineNum + 8)
                    pp0 = Replace(pp0, "%e8", line(endLine).orgLineNum + 9)
                    pp0 = Replace(pp0, "%E8", line(endLine).orgLineNum + 9)
                    pp0 = Replace(pp0, "%e9", line(endLine).orgLineNum + 10)
                    pp0 = Replace(pp0, "%E9", line(endLine).orgLineNum + 10)
                    pp0 = Replace(pp0, "%e", line(endLine).orgLineNum + 1)
                    pp0 = Replace(pp0, "%E", line(endLine).orgLineNum + 1)
                    pp0 = Replace(pp0, "%s", """" & search(0) & """")
                    pp0 = Replace(pp0, "%S", """" & search(0) & """")
                    pp0 = Replace(pp0, "%c", """" & ee & """")
                    pp0 = Replace(pp0, "%C", """" & ee & """")

                    If LCase(Left(cc0, 7)) = "http://" Or
                        LCase(Left(cc0, 8)) = "https://" Then
                        If IO.Path.DirectorySeparatorChar = "/" Then System.Diagnostics.Process.Start("xdg-open", cc0 & pp0) Else System.Diagnostics.Process.Start(cc0 & pp0)
                    Else
                        ' A command that is not a URL is started with the parameters passed as a
                        ' separate argument string.
                        System.Diagnostics.Process.Start(cc0, pp0)
                    End If

                Else
                    If IO.Path.DirectorySeparatorChar = "/" And LCase(cc0) Like "http*://*" Then System.Diagnostics.Process.Start("xdg-open", cc0) Else System.Diagnostics.Process.Start(cc0)
                End If
            Else
                ' A command that is empty after trimming shows an error instead of starting
                ' anything.
                MessageBox.Show("実行プログラムが設定されていません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' cc0 and pp0 are declared before the Try, so the message shows them as far as they
            ' were expanded when the failure happened.
            MessageBox.Show(cc0 & " " & pp0 & vbCrLf & vbCrLf & "実行できません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Copies every layout, font, colour and display setting from module variables into cForm5's
    ''' controls, sets which controls are enabled from the related settings, and then shows the form
    ''' owned by Form1. Apart from the controls, the only state it changes is limitWidth, which is
    ''' rounded and clamped, initialMode, the three *Clicked flags, and a brief toggle of
    ''' xchkShowPictureFlag.
    ''' </summary>
    Public Sub pageDesign()
        mainFontNameClicked = False
        boldFontNameClicked = False
        rubyFontNameClicked = False

        autoMoveEnabled = False
        setAutoMovePauseButton()

        cForm5.chkMainAntialias.Checked = xchkMainAntialias
        cForm5.chkMainEmphasize.Checked = xchkMainEmphasize
        cForm5.chkRubyAntialias.Checked = xchkRubyAntialias
        cForm5.chkRubyEmphasize.Checked = xchkRubyEmphasize

        ' InStr checks whether the name appears anywhere in fontNamesAll, so a name contained in a
        ' longer listed name also counts as found. Found names get a marker prefix ("* " for main
        ' and bold, "> " for ruby); others get two spaces, so all entries keep the same indent.
        If InStr(fontNamesAll, mainFontName) > 0 Then
            cForm5.cmbMainFontName.Text = "* " & mainFontName
        Else
            cForm5.cmbMainFontName.Text = "  " & mainFontName
        End If
        If InStr(fontNamesAll, boldFontName) > 0 Then
            cForm5.cmbBoldFontName.Text = "* " & boldFontName
        Else
            cForm5.cmbBoldFontName.Text = "  " & boldFontName
        End If
        If InStr(fontNamesAll, rubyFontName) > 0 Then
            cForm5.cmbRubyFontName.Text = "> " & rubyFontName
        Else
            cForm5.cmbRubyFontName.Text = "  " & rubyFontName
        End If
        cForm5.lblFontSize.Text = mainFontSize & " pixels"
        cForm5.lblLineSize.Text = lineSize
        cForm5.lblLineLength.Text = lineLength
        cForm5.lblRubyFontSize.Text = rubyFontSizePercentage & "%"
        cForm5.lblLineSpace.Text = lineSpacePercentage & "%"
        cForm5.lblCharacterSpace.Text = characterSpacePercentage & "%"
        cForm5.lblLeftMargin.Text = leftMarginPercentage & "%"
        cForm5.lblTopMargin.Text = topMarginPercentage & "%"
        cForm5.lblEndMargin.Text = endMarginPercentage & "%"
        ' Each colour label gets the colour, at full alpha 255, as both BackColor and ForeColor,
        ' so it shows as a solid swatch with its text blended in.
        cForm5.lblMainFontColor.BackColor = Color.FromArgb(255, mainFontColor_R, mainFontColor_G, mainFontColor_B)
        cForm5.lblRubyFontColor.BackColor = Color.FromArgb(255, rubyFontColor_R, rubyFontColor_G, rubyFontColor_B)
        cForm5.lblRuledLineColor.BackColor = Color.FromArgb(255, ruledLineColor_R, ruledLineColor_G, ruledLineColor_B)
        cForm5.lblBackColor.BackColor = Color.FromArgb(255, backColor_R, backColor_G, backColor_B)
        cForm5.lblChuukiColor.BackColor = Color.FromArgb(255, chuukiColor_R, chuukiColor_G, chuukiColor_B)
        cForm5.lblOuterColor.BackColor = Color.FromArgb(255, outerColor_R, outerColor_G, outerColor_B)

        cForm5.lblMainFontColor.ForeColor = Color.FromArgb(255, mainFontColor_R, mainFontColor_G, mainFontColor_B)
        cForm5.lblRubyFontColor.ForeColor = Color.FromArgb(255, rubyFontColor_R, rubyFontColor_G, rubyFontColor_B)
        cForm5.lblRuledLineColor.ForeColor = Color.FromArgb(255, ruledLineColor_R, ruledLineColor_G, ruledLineColor_B)
        cForm5.lblBackColor.ForeColor = Color.FromArgb(255, backColor_R, backColor_G, backColor_B)
        cForm5.lblChuukiColor.ForeColor = Color.FromArgb(255, chuukiColor_R, chuukiColor_G, chuukiColor_B)
        cForm5.lblOuterColor.ForeColor = Color.FromArgb(255, outerColor_R, outerColor_G, outerColor_B)

        cForm5.chkShowRuledLine.Checked = xchkShowRuledLine
        cForm5.chkShowLogicalLineNumber.Checked = xchkShowLogicalLineNumber
        cForm5.chkShowPageDirection.Checked = showPageDirection
        ' The slide-speed buttons and label are usable only while showPageDirection is on.
        ' setSlideSpeedButtons runs after this.
        If showPageDirection Then
            cForm5.btnSlideSpeedUp.Enabled = True
            cForm5.btnSlideSpeedDown.Enabled = True
            cForm5.lblSlideSpeed.Enabled = True
        Else
            cForm5.btnSlideSpeedUp.Enabled = False
            cForm5.btnSlideSpeedDown.Enabled = False
            cForm5.lblSlideSpeed.Enabled = False
        End If
        cForm5.setSlideSpeedButtons()

        cForm5.rbnX1.Checked = x1Checked
        cForm5.rbnX2.Checked = x2Checked
        cForm5.rbnX3.Checked = x3Checked
        cForm5.rbnX4.Checked = x4Checked
        cForm5.rbnShowFileName.Checked = showFileName
        cForm5.rbnShowBookName.Checked = showBookName
        cForm5.chkShowTitle.Checked = xchkshowTitle
        ' Reads back the checkbox that was just assigned, so the file-name and book-name choices
        ' are enabled only while the title is shown.
        If cForm5.chkShowTitle.Checked Then
            cForm5.rbnShowBookName.Enabled = True
            cForm5.rbnShowFileName.Enabled = True
        Else
            cForm5.rbnShowBookName.Enabled = False
            cForm5.rbnShowFileName.Enabled = False
        End If
        cForm5.chkShowRuby.Checked = xchkShowRuby
        cForm5.chkShowChuuki.Checked = xchkShowChuuki
        ' The direct-display option for chuuki is enabled only when chuuki display is on. Its
        ' Checked value is still copied whether or not it is enabled.
        If xchkShowChuuki Then
            cForm5.chkDirectDispChuuki.Enabled = True
            cForm5.lblDirectDispChuuki.Enabled = True
        Else
            cForm5.chkDirectDispChuuki.Enabled = False
            cForm5.lblDirectDispChuuki.Enabled = False
        End If
        cForm5.chkDirectDispChuuki.Checked = directDispChuuki
        cForm5.chkShowPageNumber.Checked = xchkshowPageNumber
        ' The total-page option and Label22 follow the page-number checkbox in the same way.
        If xchkshowPageNumber Then
            cForm5.chkShowTotalPageNumber.Enabled = True
            cForm5.Label22.Enabled = True
        Else
            cForm5.chkShowTotalPageNumber.Enabled = False
            cForm5.Label22.Enabled = False
        End If
        cForm5.chkShowTotalPageNumber.Checked = xchkShowTotalPageNumber
        If leftOrRight = True Then
            cForm5.rbnStartLeft.Checked = True
            cForm5.rbnStartRight.Checked = False
        Else
            cForm5.rbnStartLeft.Checked = False
            cForm5.rbnStartRight.Checked = True
        End If
        cForm5.chkInsertBlancPage.Checked = insertBlancPage
        cForm5.chkAutoLeftOrRight.Checked = autoLeftOrRight

        cForm5.rbnFullSize.Checked = xrbnFullSizeChecked
        cForm5.rbnHalfSize.Checked = xrbnHalfSizeChecked
        cForm5.numLimitWidth.Enabled = True
        ' limitWidth is rounded toward zero to a multiple of 10 and kept within 0–100 before it
        ' reaches the numeric control. For example, 57 becomes 50, 137 becomes 130 and then 100,
        ' and -57 becomes -50 and then 0. The rounded value is written back to the module
        ' variable.
        If limitWidth Mod 10 <> 0 Then
            limitWidth = limitWidth - limitWidth Mod 10
            If limitWidth < 0 Then
                limitWidth = 0
            End If
            If limitWidth > 100 Then
                limitWidth = 100
            End If
        End If
        cForm5.numLimitWidth.Value = limitWidth

        cForm5.numPictMagni.Value = pictMagni
        cForm5.chkshowWallPaper.Checked = showWallPaper
        ' When wallPaperPath is empty, the preview is hidden and a "not set" label is shown.
        ' Otherwise the file name appears in brackets and the preview is loaded.
        If wallPaperPath <> "" Then
            cForm5.lblWallPaper.Text = "[" & System.IO.Path.GetFileName(wallPaperPath) & "]"
            ' Visible is set before loading, so if loadUnlockedImage or setPanelImage throws, the
            ' Catch can hide the panel again.
            Try
                cForm5.pnlWallPaperPicture.Visible = True
                Form5.setPanelImage(cForm5.pnlWallPaperPicture, Form5.loadUnlockedImage(wallPaperPath))
            Catch
                cForm5.pnlWallPaperPicture.Visible = False
            End Try

        Else
            cForm5.pnlWallPaperPicture.Visible = False
            cForm5.lblWallPaper.Text = "                　   (未設定)"
        End If
        If showWallPaper Then
            cForm5.lblWallPaper.Enabled = True
        Else
            cForm5.lblWallPaper.Enabled = False
        End If

        cForm5.chkshowOuterWallPaper.Checked = showOuterWallPaper
        ' The outer wallpaper follows the same pattern with its own path, label and panel.
        If outerWallPaperPath <> "" Then
            cForm5.lblOuterWallPaper.Text = "[" & System.IO.Path.GetFileName(outerWallPaperPath) & "]"
            Try
                cForm5.pnlOuterWallPaperPicture.Visible = True
                Form5.setPanelImage(cForm5.pnlOuterWallPaperPicture, Form5.loadUnlockedImage(outerWallPaperPath))
            Catch
                cForm5.pnlOuterWallPaperPicture.Visible = False
            End Try

        Else
            cForm5.pnlOuterWallPaperPicture.Visible = False
            cForm5.lblOuterWallPaper.Text = "             　      (未設定)"
        End If
        If showOuterWallPaper Then
            cForm5.lblOuterWallPaper.Enabled = True
        Else
            cForm5.lblOuterWallPaper.Enabled = False
        End If

        ' xchkShowPictureFlag is 1 only while chkShowPicture.Checked is assigned, so it covers any
        ' CheckedChanged handling that this assignment raises.
        xchkShowPictureFlag = 1
        cForm5.chkShowPicture.Checked = xchkShowPicture
        xchkShowPictureFlag = 0
        ' Both magnification buttons are disabled when pictures are hidden. Otherwise Up is
        ' disabled at 300 or more and Down at 50 or less, so the steps stop at 50 and 300.
        ' Disabled buttons are painted DarkGray and enabled ones White.
        If xchkShowPicture = False Then
            cForm5.btnPictMagniUp.Enabled = False
            cForm5.btnPictMagniUp.BackColor = Color.DarkGray
            cForm5.btnPictMagniDown.Enabled = False
            cForm5.btnPictMagniDown.BackColor = Color.DarkGray
        Else
            If pictMagni >= 300 Then
                cForm5.btnPictMagniUp.Enabled = False
                cForm5.btnPictMagniUp.BackColor = Color.DarkGray
            Else
                cForm5.btnPictMagniUp.Enabled = True
                cForm5.btnPictMagniUp.BackColor = Color.White
            End If
            If pictMagni <= 50 Then
                cForm5.btnPictMagniDown.Enabled = False
                cForm5.btnPictMagniDown.BackColor = Color.DarkGray
            Else
                cForm5.btnPictMagniDown.Enabled = True
                cForm5.btnPictMagniDown.BackColor = Color.White
            End If
        End If
        cForm5.lblPictMagni.Text = pictMagni.ToString & " %"

        ' Only shioriNumber values 1–4 check a radio button. Any other value leaves all four as
        ' they were.
        If shioriNumber = 1 Then
            cForm5.rbnShioriNumber1.Checked = True
        End If
        If shioriNumber = 2 Then
            cForm5.rbnShioriNumber2.Checked = True
        End If
        If shioriNumber = 3 Then
            cForm5.rbnShioriNumber3.Checked = True
        End If
        If shioriNumber = 4 Then
            cForm5.rbnShioriNumber4.Checked = True
        End If
        initialMode = 0

        If _bScreenMode = False Then
            cForm5.checkButtonEnabled()
        Else
            cForm5.checkButtonEnabled()
        End If
        cForm5.txtRightRotationCharacters.Text = rightRotateCharacters
        cForm5.txtLeftRotationCharacters.Text = leftRotateCharacters
        cForm5.txtRightRotationCharactersBold.Text = rightRotateCharactersBold
        cForm5.txtLeftRotationCharactersBold.Text = leftRotateCharactersBold

        cForm5.numUserMainXXoffset.Value = userMainNormalXXOffset
        cForm5.numUserMainYYoffset.Value = userMainNormalYYOffset
        cForm5.numUserMainBoldXXoffset.Value = userMainBoldXXOffset
        cForm5.numUserMainBoldYYoffset.Value = userMainBoldYYOffset
        cForm5.numUserRubyXXOffset.Value = userRubyXXOffset
        ' A non-zero ruby offset tints its box light blue (192,192,255); zero keeps it white. The
        ' main and bold offset boxes get the same tint further down.
        If userRubyXXOffset = 0 Then
            cForm5.numUserRubyXXOffset.BackColor = Color.White
        Else
            cForm5.numUserRubyXXOffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        ' Each of the four replace-font groups works the same way. All three options are first
        ' reset to black. Value 1 or 2 then checks that option and colours it blue, value 0 checks
        ' the first option and leaves it black, and any other value changes no Checked state.
        cForm5.optReplaceFontNormal0.ForeColor = Color.Black
        cForm5.optReplaceFontNormal1.ForeColor = Color.Black
        cForm5.optReplaceFontNormal2.ForeColor = Color.Black
        Select Case replaceFontNormal
            Case 0
                cForm5.optReplaceFontNormal0.Checked = True
                cForm5.optReplaceFontNormal1.Checked = False
                cForm5.optReplaceFontNormal2.Checked = False
            Case 1
                cForm5.optReplaceFontNormal0.Checked = False
                cForm5.optReplaceFontNormal1.Checked = True
                cForm5.optReplaceFontNormal1.ForeColor = Color.Blue
                cForm5.optReplaceFontNormal2.Checked = False
            Case 2
                cForm5.optReplaceFontNormal0.Checked = False
                cForm5.optReplaceFontNormal1.Checked = False
                cForm5.optReplaceFontNormal2.Checked = True
                cForm5.optReplaceFontNormal2.ForeColor = Color.Blue
        End Select
        cForm5.optReplaceFontbold0.ForeColor = Color.Black
        cForm5.optReplaceFontbold1.ForeColor = Color.Black
        cForm5.optReplaceFontbold2.ForeColor = Color.Black
        Select Case replaceFontBold
            Case 0
                cForm5.optReplaceFontbold0.Checked = True
                cForm5.optReplaceFontbold1.Checked = False
                cForm5.optReplaceFontbold2.Checked = False
            Case 1
                cForm5.optReplaceFontbold0.Checked = False
                cForm5.optReplaceFontbold1.Checked = True
                cForm5.optReplaceFontbold1.ForeColor = Color.Blue
                cForm5.optReplaceFontbold2.Checked = False
            Case 2
                cForm5.optReplaceFontbold0.Checked = False
                cForm5.optReplaceFontbold1.Checked = False
                cForm5.optReplaceFontbold2.Checked = True
                cForm5.optReplaceFontbold2.ForeColor = Color.Blue
        End Select
        cForm5.optReplaceGaijiFontNormal0.ForeColor = Color.Black
        cForm5.optReplaceGaijiFontNormal1.ForeColor = Color.Black
        cForm5.optReplaceGaijiFontNormal2.ForeColor = Color.Black
        Select Case ReplaceGaijiFontNormal
            Case 0
                cForm5.optReplaceGaijiFontNormal0.Checked = True
                cForm5.optReplaceGaijiFontNormal1.Checked = False
                cForm5.optReplaceGaijiFontNormal2.Checked = False
            Case 1
                cForm5.optReplaceGaijiFontNormal0.Checked = False
                cForm5.optReplaceGaijiFontNormal1.Checked = True
                cForm5.optReplaceGaijiFontNormal1.ForeColor = Color.Blue
                cForm5.optReplaceGaijiFontNormal2.Checked = False
            Case 2
                cForm5.optReplaceGaijiFontNormal0.Checked = False
                cForm5.optReplaceGaijiFontNormal1.Checked = False
                cForm5.optReplaceGaijiFontNormal2.Checked = True
                cForm5.optReplaceGaijiFontNormal2.ForeColor = Color.Blue
        End Select
        cForm5.optReplaceGaijiFontBold0.ForeColor = Color.Black
        cForm5.optReplaceGaijiFontBold1.ForeColor = Color.Black
        cForm5.optReplaceGaijiFontBold2.ForeColor = Color.Black
        Select Case ReplaceGaijiFontBold
            Case 0
                cForm5.optReplaceGaijiFontBold0.Checked = True
                cForm5.optReplaceGaijiFontBold1.Checked = False
                cForm5.optReplaceGaijiFontBold2.Checked = False
            Case 1
                cForm5.optReplaceGaijiFontBold0.Checked = False
                cForm5.optReplaceGaijiFontBold1.Checked = True
                cForm5.optReplaceGaijiFontBold1.ForeColor = Color.Blue
                cForm5.optReplaceGaijiFontBold2.Checked = False
            Case 2
                cForm5.optReplaceGaijiFontBold0.Checked = False
                cForm5.optReplaceGaijiFontBold1.Checked = False
                cForm5.optReplaceGaijiFontBold2.Checked = True
                cForm5.optReplaceGaijiFontBold2.ForeColor = Color.Blue
        End Select

        cForm5.chkQuoteShift.Checked = quoteShift
        cForm5.chkQuoteShiftBold.Checked = quoteShiftBold
        cForm5.lblFontName.Text = mainFontName
        cForm5.lblFontNameBold.Text = boldFontName
        cForm5.lblRubyFontName.Text = rubyFontName
        ' When the main font label exactly equals either of two specific font names, the
        ' quote-shift checkbox, GroupBox12, GroupBox2 and the main offset boxes are disabled. Any
        ' other name enables them.
        If cForm5.lblFontName.Text = "ＭＳ 明朝" Or cForm5.lblFontName.Text = "ＭＳ ゴシック" Then
            cForm5.chkQuoteShift.Enabled = False
            cForm5.GroupBox12.Enabled = False
            cForm5.GroupBox2.Enabled = False
            cForm5.numUserMainXXoffset.Enabled = False
            cForm5.numUserMainYYoffset.Enabled = False
        Else
            cForm5.chkQuoteShift.Enabled = True
            cForm5.GroupBox12.Enabled = True
            cForm5.GroupBox2.Enabled = True
            cForm5.numUserMainXXoffset.Enabled = True
            cForm5.numUserMainYYoffset.Enabled = True
        End If
        ' The bold font gets the same test, which switches its quote shift, GroupBox13, GroupBox3
        ' and the bold offset boxes.
        If cForm5.lblFontNameBold.Text = "ＭＳ 明朝" Or cForm5.lblFontNameBold.Text = "ＭＳ ゴシック" Then
            cForm5.chkQuoteShiftBold.Enabled = False
            cForm5.GroupBox13.Enabled = False
            cForm5.GroupBox3.Enabled = False
            cForm5.numUserMainBoldXXoffset.Enabled = False
            cForm5.numUserMainBoldYYoffset.Enabled = False
        Else
            cForm5.chkQuoteShiftBold.Enabled = True
            cForm5.GroupBox13.Enabled = True
            cForm5.GroupBox3.Enabled = True
            cForm5.numUserMainBoldXXoffset.Enabled = True
            cForm5.numUserMainBoldYYoffset.Enabled = True
        End If
        If userMainNormalXXOffset = 0 Then
            cForm5.numUserMainXXoffset.BackColor = Color.White
        Else
            cForm5.numUserMainXXoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        If userMainNormalYYOffset = 0 Then
            cForm5.numUserMainYYoffset.BackColor = Color.White
        Else
            cForm5.numUserMainYYoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        If userMainBoldXXOffset = 0 Then
            cForm5.numUserMainBoldXXoffset.BackColor = Color.White
        Else
            cForm5.numUserMainBoldXXoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        If userMainBoldYYOffset = 0 Then
            cForm5.numUserMainBoldYYoffset.BackColor = Color.White
        Else
            cForm5.numUserMainBoldYYoffset.BackColor = Color.FromArgb(255, 192, 192, 255)
        End If
        cForm5.chkShowRecomendedOnly.Checked = showRecomendedOnly
        cForm5.numMainEmphasizeLevel.Value = mainEmphasizeLevel
        cForm5.numRubyEmphasizeLevel.Value = rubyEmphasizeLevel

        ' Each emphasis-level box is enabled only when its emphasize checkbox setting is on.
        If xchkMainEmphasize Then
            cForm5.numMainEmphasizeLevel.Enabled = True
        Else
            cForm5.numMainEmphasizeLevel.Enabled = False
        End If
        If xchkRubyEmphasize Then
            cForm5.numRubyEmphasizeLevel.Enabled = True
        Else
            cForm5.numRubyEmphasizeLevel.Enabled = False
        End If
        ' The form is shown only after every control has been filled, so it opens with the current
        ' settings.
        Form1.AddOwnedForm(cForm5)
        cForm5.Show()
    End Sub
    ''' <summary>
    ''' Loads cForm12's seven key combo boxes from execute(0)–execute(6) and the track-bar auto-hide
    ''' setting, then shows the form. QBNumber is saved before the combo texts are set and restored
    ''' after, so any change to it while those texts are assigned is undone.
    ''' </summary>
    Public Sub callExecute()
        autoMoveEnabled = False                                         '自動移動を一時停止
        setAutoMovePauseButton()                                        '一時停止ボタンセット

        Dim xx As Integer
        xx = QBNumber
        cForm12.cmbExecuteKey1.Text = execute(0).key
        cForm12.cmbExecuteKey2.Text = execute(1).key
        cForm12.cmbExecuteKey3.Text = execute(2).key
        cForm12.cmbExecuteKey4.Text = execute(3).key
        cForm12.cmbExecuteKey5.Text = execute(4).key
        cForm12.cmbExecuteKey6.Text = execute(5).key
        cForm12.cmbExecuteKey7.Text = execute(6).key
        QBNumber = xx
        cForm12.chkTrackBarAutoHide.Checked = trackBarAutoHide
        Form1.AddOwnedForm(cForm12)
        cForm12.Show()
        ' DesktopLocation is set after Show, so the form moves to desktop position (0,0) wherever
        ' it first appeared.
        cForm12.DesktopLocation = New Point(0, 0)   '//フォームの初期表示位置を設定
    End Sub
    ''' <summary>
    ''' Sends the reader to the notification area. In _bScreenMode it sets taskTrayFullFlag and
    ''' leaves full-screen through toNormalScreenMode(0), so the flag records whether full-screen
    ''' was active. Then the standard view reset runs, taskTrayInMode and taskTrayInStartLine store
    ''' the mode and the top line, auto movement pauses, the tray icon appears, other windows close
    ''' and Form1 hides.
    ''' </summary>
    Public Sub taskTrayIn()
        If _bScreenMode Then
            taskTrayFullFlag = True
            toNormalScreenMode(0)
        Else
            taskTrayFullFlag = False
        End If

        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top

        Form1.btnQuit.Visible = False
        Form1.btnQuit.Enabled = False
        Form1.btnMinimam.Visible = False
        Form1.btnMinimam.Enabled = False
        Form1.btnDummyButton.Visible = False
        taskTrayInMode = True
        taskTrayInStartLine = startLine
        autoMoveEnabled = False                         '自動移動を一時停止
        setAutoMovePauseButton()
        ' The test on DirectorySeparatorChar limits the taskbar change to systems that use
        ' backslash paths.
        If IO.Path.DirectorySeparatorChar = "\" Then Form1.ShowInTaskbar = False ' これでタスクバーに表示しなくなります (Mono では Load が再発)
        Form1.NotifyIcon1.Visible = True         'アイコンを表示
        hideAndCloseWindows()
        Form1.Hide()
    End Sub
    ''' <summary>
    ''' Places and labels the floating cForm22 and does nothing while autoMoveMode is 0. In
    ''' _bScreenMode it sits at the form's top, with Left measured across the client width.
    ''' Otherwise it sits 30 pixels below the window top, 8 pixels in from the chosen edge.
    ''' autoMoveButtonPosition 1 means right, 0 means left, and any other value centres it. The
    ''' result is saved in form22Left and form22Top.
    ''' </summary>
    Sub setAutoMovePauseButton()
        '    自動移動一時停止のボタン位置セット　移動中に隠す。画面サイズ変更に対応
        If autoMoveMode = 0 Then
            Exit Sub
        End If
        Dim xx As Size = Form1.ClientSize
        If _bScreenMode Then
            cForm22.Top = Form1.Top
            If autoMoveButtonPosition = 1 Then
                cForm22.Left = xx.Width - cForm22.Width
            Else
                If autoMoveButtonPosition = 0 Then
                    cForm22.Left = 0
                Else
                    ' For example, a client width of 1920 and a cForm22 width of 300 give (1920 -
                    ' 300) / 2 = 810. The Double result is converted to an Integer on assignment.
                    cForm22.Left = (xx.Width - cForm22.Width) / 2
                End If
            End If

        Else

            cForm22.Top = Form1.Top + 30
            If autoMoveButtonPosition = 1 Then
                cForm22.Left = Form1.Left + Form1.Width - cForm22.Width - 8
            Else
                If autoMoveButtonPosition = 0 Then
                    cForm22.Left = Form1.Left + 8
                Else
                    cForm22.Left = Form1.Left + (Form1.Width - cForm22.Width) / 2
                End If
            End If
        End If
        form22Left = cForm22.Left
        form22Top = cForm22.Top
        ' Button height is checkYY + 2, with a minimum of 22. For example, checkYY 30 gives 32 and
        ' checkYY 12 gives 22.
        Dim dd As Integer = checkYY + 2
        If dd < 22 Then
            dd = 22
        End If
        cForm22.btnPause.Height = dd
        cForm22.btnUp.Height = dd
        cForm22.btnDown.Height = dd

        ' autoMoveInterval is clamped to the range 5–600, and the clamped value is written back,
        ' so 700 becomes 600. At each limit, the button that would push further shows a dash and
        ' is disabled.
        If autoMoveInterval >= 600 Then
            cForm22.btnUp.Enabled = False
            cForm22.btnUp.Text = "―"
            autoMoveInterval = 600
        Else
            cForm22.btnUp.Enabled = True
            cForm22.btnUp.Text = "Ｓ"
        End If
        If autoMoveInterval <= 5 Then
            cForm22.btnDown.Enabled = False
            cForm22.btnDown.Text = "―"
            autoMoveInterval = 5
        Else
            cForm22.btnDown.Enabled = True
            cForm22.btnDown.Text = "Ｆ"
        End If
        ' The pause caption follows autoMoveEnabled, so callers that clear the flag before calling
        ' this get the resume caption.
        If autoMoveEnabled Then
            cForm22.btnPause.Text = "一時停止"
        Else
            cForm22.btnPause.Text = " ≪  再 開"
        End If
    End Sub
    ''' <summary>
    ''' Toggles auto-move mode 1. From mode 0 it shows cForm22, enables both flags, resets
    ''' autoMoveCount and redraws from startLine. From any other mode, including mode 2, it hides
    ''' cForm22 and turns movement off.
    ''' </summary>
    Public Sub doChangeAutoMovePage()
        If autoMoveMode = 0 Then
            Form1.AddOwnedForm(cForm22)
            cForm22.Show()
            autoMoveMode = 1
            autoMoveEnabled = True
            autoMoveEnabled_beforeShift = True
            autoMoveCount = 0
            ' Runs after autoMoveMode is set, because setAutoMovePauseButton returns early while
            ' the mode is 0.
            setAutoMovePauseButton()
            wWritePage(startLine)
        Else
            cForm22.Hide()
            autoMoveMode = 0
            autoMoveEnabled = False
            autoMoveEnabled_beforeShift = False
        End If
    End Sub
    ''' <summary>
    ''' The same toggle for mode 2. It leaves autoMoveCount untouched and sets the pause button's
    ''' background to bar0 before positioning the window.
    ''' </summary>
    Public Sub doChangeAutoMoveLine()
        If autoMoveMode = 0 Then
            Form1.AddOwnedForm(cForm22)
            cForm22.Show()
            autoMoveMode = 2
            autoMoveEnabled = True
            autoMoveEnabled_beforeShift = True
            autoMoveEnabled = True
            autoMoveEnabled_beforeShift = True
            cForm22.btnPause.BackgroundImage = My.Resources.bar0
            ' Called after the mode is set to 2, for the same early-return reason as in
            ' doChangeAutoMovePage.
            setAutoMovePauseButton()        '        一時停止反転ボタンセット
            wWritePage(startLine)
        Else
            cForm22.Hide()
            autoMoveMode = 0
            autoMoveEnabled = False
            autoMoveEnabled_beforeShift = False
        End If
    End Sub
    ''' <summary>
    ''' Runs the standard view reset, then creates a new Form28 on each call and shows it owned by
    ''' Form1, where other routines reuse a shared form variable.
    ''' </summary>
    Public Sub doAutoMoveSetting()
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top

        Form1.btnQuit.Visible = False
        Form1.btnQuit.Enabled = False
        Form1.btnMinimam.Visible = False
        Form1.btnMinimam.Enabled = False
        Form1.btnDummyButton.Visible = False

        Dim fff As New Form28
        Form1.AddOwnedForm(fff)
        fff.Show()
    End Sub

End Module
