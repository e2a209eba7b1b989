' Handles a mouse press on the reading picture box and picks one action from the current state and
' where the click landed. A pending hot-key event reloads the file while keeping the reading
' position and bookmarks. While the page is magnified, a click only redraws the page. Otherwise,
' in touch-panel mode the top and bottom strips show or hide the menu bar and track bar. With no
' file open, a click reopens a recent file; with a file open it magnifies, scrolls by line or
' page, toggles wheel behaviour, or opens the annotation under the cursor. Form-level fields such
' as menuOK, rewriteFlag, magnifyFlag, cc_last and tipMsgCC carry state from one click to the
' next.
Imports System.Environment
Imports System.IO.Compression

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '右マウスでホットキーON
    Private Sub PictureBox7_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseDown
        ' Both coordinates are read from the current cursor position converted to PictureBox7
        ' client space, not from the event arguments.
        Dim tempX As Integer
        Dim tempY As Integer

        ' The order matters: the start line and bookmarks are saved before readFile and restored
        ' after it, so the redraw at startLine shows the same place in the reloaded text. Clearing
        ' hotEvent lets the next click behave normally.
        If hotEvent Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
        Else
            cursorHideFlag = False
            ' While magnified, the click only redraws the normal page from startLine. magnifyFlag
            ' is set by the lupe branch further down, so a magnify click and the next click
            ' alternate between zooming and restoring.
            If magnifyFlag Then
                wWritePage(startLine)
            Else
                tempX = PictureBox7.PointToClient(System.Windows.Forms.Cursor.Position).X
                tempY = PictureBox7.PointToClient(System.Windows.Forms.Cursor.Position).Y
                '上マージンが有る場合
                If topMarginPercentage < 100 Then
                    ' checkYY is the height of the top strip that opens the menu: half the font
                    ' size with a top margin, otherwise the full font size, and never more than
                    ' 30. With font 24 and a margin it is 12; with font 80 and no margin, 80 is
                    ' capped to 30.
                    checkYY = mainFontSize / 2
                Else
                    '上マージンが無い場合
                    checkYY = mainFontSize
                End If
                If checkYY > 30 Then checkYY = 30

                'タッチパネルモード
                If touchPanelMode And clickMenuAndBar Then
                    ' If the track bar area is showing (PictureBox7 is shorter than the client
                    ' area), a click above the bottom band only hides the track bar. For example,
                    ' with height 600 and buttonSize 40 that covers y ≤ 556.
                    If Not PictureBox7.Height = Me.ClientSize.Height And tempY <= PictureBox7.Height - 4 - buttonSize Then
                        Call hideTrackBar()
                        Return
                    ElseIf PictureBox1.Height = Me.ClientSize.Height And tempY > PictureBox1.Height - 4 - buttonSize Then
                        Call showTrackBar()
                        Call hideMenuBar()

                        btnQuit.Visible = False
                        btnQuit.Enabled = False
                        btnMinimam.Visible = False
                        btnMinimam.Enabled = False
                        btnDummyButton.Visible = False

                        rewriteFlag = True
                        Return
                    Else
                        'まだ上の処理を通っていない場合の処理
                        If trackBaralwaysVisible = False Then
                            Call hideTrackBar()

                            ' The current search state is first copied into the org* fields, the
                            ' last-search values are swapped in for one redraw, and then the
                            ' current values are put back. Without the copy, the redraw would
                            ' overwrite the live search settings.
                            If rewriteFlag Then
                                orgSearchSetPositionMode = searchSetPositionMode
                                orgSearchSetPosition = searchSetPosition
                                orgSearchSetShift = searchSetShift
                                orgSearchTimeCounter = searchTimeCounter
                                orgSearchMode = searchMode

                                searchSetPositionMode = lastSearchSetPositionMode
                                searchSetPosition = lastSearchSetPosition
                                searchSetShift = lastSearchSetShift
                                searchTimeCounter = lastSearchTimeCounter
                                searchMode = lastSearchMode
                                wWritePage(startLine)

                                searchSetPositionMode = orgSearchSetPositionMode
                                searchSetPosition = orgSearchSetPosition
                                searchSetShift = orgSearchSetShift
                                searchTimeCounter = orgSearchTimeCounter
                                searchMode = orgSearchMode
                            End If

                            ' Clearing the flag limits the redraw to the first body click after
                            ' the track bar was shown.
                            rewriteFlag = False
                        End If
                    End If

                    ' A click inside the top strip while no menu is open opens the menu. The
                    ' auto-move state is remembered so it can be restored when the menu closes,
                    ' and auto-move is paused while the menu is up.
                    If tempY < checkYY And menuOK = 0 Then
                        autoMoveEnabled_beforeShift = autoMoveEnabled
                        cForm22.Hide()
                        autoMoveEnabled = False
                        Form17.Close()
                        ' Visibility is captured before Close because Visible reads False
                        ' afterwards.
                        continueWindowVisibleFlag = Form37.Visible
                        Form37.Close()
                        Call showMenuBar()
                        'ファイルを開いていなければメニュー無効
                        If currentFilePath = "" Then
                            ツールToolStripMenuItem.Enabled = False
                            検索ToolStripMenuItem.Enabled = False
                            表示VToolStripMenuItem.Enabled = False
                            再読込RToolStripMenuItem.Enabled = False
                        Else
                            ツールToolStripMenuItem.Enabled = True
                            検索ToolStripMenuItem.Enabled = True
                            表示VToolStripMenuItem.Enabled = True
                            再読込RToolStripMenuItem.Enabled = True
                        End If
                        ' In clipboard mode the archive and image-viewing items stay disabled even
                        ' when a file path is set.
                        If clipboardMode Then
                            書庫内ファイルAToolStripMenuItem.Enabled = False
                            画像閲覧GToolStripMenuItem.Enabled = False
                        End If
                        ' The history item is enabled only when historyCounter is non-zero.
                        If historyCounter = 0 Then
                            履歴RToolStripMenuItem.Enabled = False
                        Else
                            履歴RToolStripMenuItem.Enabled = True
                        End If
                        ' menuOK = 1 marks the menu as open. The next click in this handler then
                        ' takes the close path instead of turning a page.
                        menuOK = 1
                        ' The window buttons are placed along the top, measured from the right
                        ' edge of the form. With a form width of 1000, quit sits at 957, the dummy
                        ' button at 911 and minimize at 865.
                        If _bScreenMode Then
                            btnQuit.Top = 0
                            btnQuit.Left = Me.Width - 43
                            btnQuit.ForeColor = Color.FromArgb(251, 251, 251)
                            btnQuit.Visible = True
                            btnQuit.Enabled = True

                            btnMinimam.Top = 0
                            btnMinimam.Left = Me.Width - 135
                            btnMinimam.Visible = True
                            btnMinimam.Enabled = True
                            btnMinimam.ForeColor = Color.FromArgb(251, 251, 251)

                            btnDummyButton.Top = 0
                            btnDummyButton.Left = Me.Width - 89
                            btnDummyButton.Visible = True
                            btnDummyButton.ForeColor = Color.FromArgb(251, 251, 251)
                        End If
                        ' pageHeight is refreshed from PictureBox1 after the menu changes the
                        ' layout.
                        pageHeight = PictureBox1.Height
                        Return
                    End If
                    ' Any click outside the top strip hides the window buttons first.
                    btnQuit.Visible = False
                    btnQuit.Enabled = False
                    btnMinimam.Visible = False
                    btnMinimam.Enabled = False
                    btnDummyButton.Visible = False

                    ' With a non-zero autoMoveMode, the auto-move state saved when the menu opened
                    ' is restored. cForm22 is re-added as an owned form and shown again, and the
                    ' pause button is updated.
                    If autoMoveMode <> 0 Then  '自動スクロール
                        autoMoveEnabled = autoMoveEnabled_beforeShift
                        AddOwnedForm(cForm22)
                        cForm22.Show()
                        setAutoMovePauseButton()
                    End If
                    ツールToolStripMenuItem.Enabled = True
                    検索ToolStripMenuItem.Enabled = True
                    表示VToolStripMenuItem.Enabled = True
                    再読込RToolStripMenuItem.Enabled = True
                    履歴RToolStripMenuItem.Enabled = True
                    ' The menu items are re-enabled without checking currentFilePath; only the
                    ' archive item is held off in clipboard mode.
                    If clipboardMode Then
                        書庫内ファイルAToolStripMenuItem.Enabled = False
                    End If

                    ' If the menu was open, this click only closes it and returns, so it does not
                    ' also scroll or turn the page.
                    If menuOK = 1 Then
                        menuOK = 0
                        Call hideMenuBar()

                        btnQuit.Visible = False
                        btnQuit.Enabled = False
                        btnMinimam.Visible = False
                        btnMinimam.Enabled = False
                        btnDummyButton.Visible = False

                        TrackBar1.Visible = True
                        pageHeight = PictureBox1.Height
                        Return
                    End If

                    ' The menu was not open, so its bar and buttons are hidden again and the click
                    ' falls through to the normal handling below.
                    Call hideMenuBar()
                    btnQuit.Visible = False
                    btnQuit.Enabled = False
                    btnMinimam.Visible = False
                    btnMinimam.Enabled = False
                    btnDummyButton.Visible = False

                    TrackBar1.Visible = True
                    pageHeight = PictureBox1.Height
                End If

                ' Both the non-touch path and the touch path that did not return reach this point.
                ' The helper forms are closed, again recording Form37's visibility before Close.
                Form17.Close()
                continueWindowVisibleFlag = Form37.Visible
                Form37.Close()

                ' Setting tipMsgCC to -1 forces the touch-mode annotation tooltip to be set again,
                ' even when the same annotation is tapped next.
                tipMsgCC = -1

                Call hideMenuBar()

                btnQuit.Visible = False
                btnQuit.Enabled = False
                btnMinimam.Visible = False
                btnMinimam.Enabled = False
                btnDummyButton.Visible = False

                TrackBar1.Visible = True

                ' The cursor position is read again after the layout changes above.
                tempX = PictureBox7.PointToClient(System.Windows.Forms.Cursor.Position).X
                tempY = PictureBox7.PointToClient(System.Windows.Forms.Cursor.Position).Y

                ' If the menu is still marked open, the click only closes it and resets menuOK.
                If menuOK = 1 Then
                    Call hideMenuBar()
                    btnQuit.Visible = False
                    btnQuit.Enabled = False
                    btnMinimam.Visible = False
                    btnMinimam.Enabled = False
                    btnDummyButton.Visible = False
                    menuOK = 0
                Else
                    ' With no file open, a right click reopens through the history when it holds
                    ' entries. A left click opens lastFilePath, or else the first history entry,
                    ' or does nothing.
                    If currentFilePath = "" Then
                        If e.Button = MouseButtons.Right Then
                            '前に開いたファイルを開く
                            If historyCounter < 1 Then
                            Else  '開いたファイルがある場合
                                ' The four remembered bookmarks are restored before fileHistory
                                ' runs.
                                shiori(0) = lastShiori1
                                shiori(1) = lastShiori2
                                shiori(2) = lastShiori3
                                shiori(3) = lastShiori4

                                Call fileHistory()
                            End If
                        Else
                            If lastFilePath <> "" Then
                                Call fileLastFileOpen()
                            ElseIf historyCounter > 0 Then
                                ' History paths carry a prefix. One leading character is removed
                                ' when it appears in favouriteMarks, otherwise two. If the first
                                ' character is in favouriteMarks, "xC:\a.txt" becomes "C:\a.txt".
                                newOpenFilePath = history(0).filePath
                                If InStr(favouriteMarks, Strings.Left(newOpenFilePath, 1)) Then
                                    newOpenFilePath = Mid(newOpenFilePath, 2)
                                Else
                                    newOpenFilePath = Mid(newOpenFilePath, 3)
                                End If
                                Call filePictureBoxDropOpen(newOpenFilePath)
                            Else
                            End If
                        End If

                    Else

                        'ピクチャボックス内でマウス左ボタン(true==Left false==右)
                        If lupeMode = True Then
                            ' Lupe mode pauses auto-move and sets magnifyFlag, so the next click
                            ' restores the page through the branch near the top.
                            autoMoveEnabled = False
                            setAutoMovePauseButton()
                            magnifyFlag = True
                            If e.Button = MouseButtons.Right Then
                                Call magnifyPicture2(tempX, tempY, 3)    '3倍に拡大
                            Else
                                Call magnifyPicture2(tempX, tempY, 2)     '２倍に拡大
                            End If
                            ' The hint tooltip is shown only while lupeToolTipFlag is above zero,
                            ' counting down once per click, and is then cleared.
                            If toolTipFlag And lupeToolTipFlag > 0 Then
                                toolTipMsg.SetToolTip(PictureBox7, "左クリック：２倍に拡大" & vbCrLf & "右クリック：３倍に拡大")
                                lupeToolTipFlag -= 1
                            Else
                                toolTipMsg.SetToolTip(PictureBox7, "")
                            End If

                        Else
                            ' With Shift held, a click moves a whole page: right goes back, left
                            ' goes forward. singlePageMove is -1 only during the move call.
                            ' Picture boxes 7 to 9 are then realigned to PictureBox1's top.
                            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then    'シフトキーが押されている場合は１ページ単位で移動
                                If e.Button = MouseButtons.Right Then
                                    '1ページ後ろ
                                    singlePageMove = -1
                                    Call moveToBackPage()
                                    singlePageMove = 0
                                    PictureBox7.Top = PictureBox1.Top
                                    PictureBox8.Top = PictureBox1.Top
                                    PictureBox9.Top = PictureBox1.Top
                                Else
                                    '1ページ先
                                    singlePageMove = -1
                                    Call moveToNextPage()
                                    singlePageMove = 0
                                    PictureBox7.Top = PictureBox1.Top
                                    PictureBox8.Top = PictureBox1.Top
                                    PictureBox9.Top = PictureBox1.Top
                                End If
                            Else
                                ' The middle button toggles whether the wheel scrolls by line or
                                ' by page. The choice is mirrored into cForm2's radio buttons, and
                                ' the auto-hide radios are synced with cursorAutoHide as well.
                                If e.Button = MouseButtons.Middle Then
                                    If wheelFunctionLine Then
                                        wheelFunctionLine = False
                                        If toolTipFlag Then toolTipMsg.SetToolTip(PictureBox7, "ページスクロール")
                                    Else
                                        wheelFunctionLine = True
                                        If toolTipFlag Then toolTipMsg.SetToolTip(PictureBox7, "行スクロール")
                                    End If

                                    If wheelFunctionLine Then
                                        cForm2.rbnWheelLine.Checked = True
                                        cForm2.rbnWheelPage.Checked = False
                                    Else
                                        cForm2.rbnWheelLine.Checked = False
                                        cForm2.rbnWheelPage.Checked = True
                                    End If

                                    If cursorAutoHide Then
                                        cForm2.rbnAutoHideOn.Checked = True
                                        cForm2.rbnAutoHideOff.Checked = False
                                    Else
                                        cForm2.rbnAutoHideOn.Checked = False
                                        cForm2.rbnAutoHideOff.Checked = True
                                    End If

                                Else
                                    ' A click in the left margin (tempX ≤ leftMargin) scrolls one
                                    ' line: right goes back, left goes forward.
                                    If tempX <= leftMargin Then
                                        If e.Button = MouseButtons.Right Then
                                            '1行後ろ
                                            Call moveToBackLine()
                                        Else
                                            '1行先
                                            Call moveToNextLine()
                                        End If

                                    Else
                                        If wPageMode = 0 Then
                                            ' In wPageMode 0, clicks right of the text block
                                            ' scroll one line in the reverse sense. The block ends
                                            ' at leftMargin + lineSize*mainFontSize +
                                            ' (lineSize-1)*lineSpace; with 20, 30, 20 and 10 that
                                            ' is 20+600+290 = 910. Exit Sub keeps the page from
                                            ' turning as well.
                                            If (tempX >= leftMargin + lineSize * mainFontSize + (lineSize - 1) * lineSpace) Then
                                                If e.Button = MouseButtons.Right Then
                                                    Call moveToNextLine()
                                                Else
                                                    Call moveToBackLine()
                                                End If
                                                Exit Sub
                                            End If
                                        End If

                                        '注記がある場合の処理開始
                                        If chuukiMax2 >= 1 Then
                                            ' Each annotation is tested against a box one column
                                            ' wide. X runs from (lineSize -
                                            ' mm)*(mainFontSize+lineSpace) + leftMargin to one
                                            ' column further. Y runs from row nn-1 to row nn,
                                            ' extended upward by mainFontSize*(fontmagni-1). With
                                            ' lineSize 30, mm 5, font 20, lineSpace 10 and
                                            ' leftMargin 20, x spans 770 to 800. A hit that
                                            ' matches a handled case ends the handler; otherwise
                                            ' the click turns the page.
                                            For ii As Integer = 0 To chuukiMax2 - 1
                                                If (tempX >= ((lineSize - chuukiPosition2(ii).mm) * (mainFontSize + lineSpace) + leftMargin)) And
                                                (tempX <= ((lineSize - chuukiPosition2(ii).mm + 1) * (mainFontSize + lineSpace) + leftMargin)) And
                                                (tempY >= ((chuukiPosition2(ii).nn - 1) * (mainFontSize + characterSpace) + topMargin - mainFontSize * (chuukiPosition2(ii).fontmagni - 1))) And
                                                (tempY <= ((chuukiPosition2(ii).nn) * (mainFontSize + characterSpace) + topMargin)) Then
                                                    ' Image annotations toggle: clicking the same index
                                                    ' as cc_last closes Form10 and resets cc_last.
                                                    ' Otherwise the picture is shown at the click point
                                                    ' offset by PictureBox7's position.
                                                    If InStr(chuukiPosition2(ii).str.ToLower, ".png") <> 0 Or InStr(chuukiPosition2(ii).str.ToLower, ".jpg") <> 0 Or InStr(chuukiPosition2(ii).str.ToLower, ".gif") <> 0 Or InStr(chuukiPosition2(ii).str.ToLower, ".bmp") <> 0 Then
                                                        If cc_last = ii Then  '前回クリックした場所と同じ注記ならば、注記を消す
                                                            cc_last = -1
                                                            Form10.Close()
                                                            Exit Sub
                                                        Else
                                                            cc_last = ii
                                                        End If
                                                        writeChuukiPicture(chuukiPosition2(ii).str, PictureBox7.Left + tempX,
                                                                           PictureBox7.Top + tempY, 0)
                                                        Exit Sub
                                                    ElseIf touchPanelMode And leftClickChuuki Then
                                                        If tipMsgCC <> ii Then
                                                            toolTipMsg.SetToolTip(PictureBox7, chuukiPosition2(ii).str)
                                                            tipMsgCC = ii
                                                        End If
                                                        Exit Sub
                                                    ElseIf InStr(chuukiPosition2(ii).str.ToLower, ".csv") <> 0 Then
                                                        If cc_last = ii Then  '前回クリックした場所と同じ注記ならば、注記を消す
                                                            cc_last = -1
                                                            Form14.Close()
                                                            Exit Sub
                                                        Else
                                                            cc_last = ii
                                                        End If
                                                        writeCSV(chuukiPosition2(ii).str, (lineSize - chuukiPosition1(ii).mm) * (mainFontSize + lineSpace) + leftMargin,
                                                                 (chuukiPosition2(ii).nn - 1) * (mainFontSize + characterSpace) + topMargin
                                                                 )
                                                        Exit Sub
                                                    ElseIf InStr(chuukiPosition2(ii).str.ToLower, ".txt") <> 0 Then
                                                        If cc_last = ii Then  '前回クリックした場所と同じ注記ならば、注記を消す
                                                            cc_last = -1
                                                            Form15.Close()
                                                            Exit Sub
                                                        Else
                                                            cc_last = ii
                                                        End If
                                                        writeTXT(chuukiPosition2(ii).str, (lineSize - chuukiPosition1(ii).mm) * (mainFontSize + lineSpace) + leftMargin,
                                                                 (chuukiPosition2(ii).nn - 1) * (mainFontSize + characterSpace) + topMargin
                                                                 )
                                                        Exit Sub
                                                    End If
                                                End If
                                            Next
                                        End If
                                        '左クリックで注記の場合で処理終わり

                                        If e.Button = MouseButtons.Right Then
                                            '1ページ後ろ
                                            Call moveToBackPage()
                                        Else
                                            '1ページ先
                                            Call moveToNextPage()
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub
End Class
