' Keeps the page layout and the overlay controls of the text page in step with the screen and the
' mouse. DisplayChanged runs on a display change: in full-screen mode it rebuilds the full-screen
' layout when the form size differs from the stored screen size, and in normal mode it shrinks
' lineSize or lineLength to what fits the primary screen's working area, then reloads and repaints
' from the saved start line. PictureBox1_MouseMove shows the trackbar near the bottom edge and
' toggles the menu bar near the top through the menuOK flag. It also restores the cForm22 panel
' and sets tooltips for annotations under the cursor. Both methods share form-level state such as
' screenSizeX/Y, rewriteFlag, menuOK and tipMsgCC.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DisplayChanged(sender As Object, e As EventArgs)
        ' A wPageMode of -1 is handed to doChangeWpageMode before any of the size checks below
        ' run.
        If wPageMode = -1 Then doChangeWpageMode()
        '全画面モードの場合
        If _bScreenMode = True Then
            '画面サイズが変わった場合
            If screenSizeX <> Me.Width Or screenSizeY <> Me.Height Then
                screenSizeX = Me.Width
                screenSizeY = Me.Height
                '通常モードに移行後全画面モードを実行する場合、画面サイズが変わるので、実行前にスクリーンサイズを初期化
                toNormalScreenMode(1)
                toFullScreenMode(0)
                '本来のスクリーンサイズを再度取得
                Dim r As Rectangle = Screen.PrimaryScreen.WorkingArea
                ' The stored size ends up as the working area, not the form size set just above,
                ' so the next comparison is made against the working area.
                screenSizeX = r.Width
                screenSizeY = r.Height
                Dim cSize As Size = Me.ClientSize
                ' The rebuild can change the trackbar, so its visibility is set again from
                ' trackBaralwaysVisible.
                If trackBaralwaysVisible = True Then
                    Call showTrackBar()
                Else
                    Call hideTrackBar()
                End If
            End If

            '通常モードの場合
        ElseIf _bScreenMode = False Then
            '本来のスクリーンサイズを再度取得
            Dim r As Rectangle = Screen.PrimaryScreen.WorkingArea
            screenSizeX = r.Width
            screenSizeY = r.Height
            '通常モードで画面の横幅、左右マージン、枠幅を超えて文字を配置するとき、行数を最小（＝端末の画面幅最大）に設定
            Dim lL As Integer = Int((screenSizeX - frameX - leftMargin * 2 + lineSpace) / (mainFontSize + lineSpace))
            ' The count is only ever lowered here; a wider screen never raises lineSize.
            If lineSize > lL Then
                lineSize = lL
                ' The position is saved before readFile runs with the new lineSize and loaded
                ' again after it, so the page is redrawn from the same startLine instead of
                ' jumping.
                saveStartlineAndShioi()
                readFile()
                loadStartlineAndShiori()
                wWritePage(startLine)
                cForm5.dispLabelNumbers()
                cForm5.checkButtonEnabled()
                setButtons()
                Dim cSize As Size = Me.ClientSize
                If trackBaralwaysVisible = True Then
                    Call showTrackBar()
                Else
                    Call hideTrackBar()
                End If
                ' Leaving here means lineLength is not checked in the same event when lineSize was
                ' clamped; only a later DisplayChanged can clamp it.
                Exit Sub
            End If
            '通常モードの場合、枠高さ、上下マージン、フッター高さを超えて文字を配置するとき、列数を最小（＝端末の画面高さ最大）に設定
            Dim pT As Integer = Int((screenSizeY - frameY - topMargin - endMargin + characterSpace) / (mainFontSize + characterSpace))
            If lineLength > pT Then
                lineLength = pT
                saveStartlineAndShioi()
                readFile()
                loadStartlineAndShiori()
                wWritePage(startLine)
                cForm5.dispLabelNumbers()
                cForm5.checkButtonEnabled()
                setButtons()
                Dim cSize As Size = Me.ClientSize
                If trackBaralwaysVisible = True Then
                    Call showTrackBar()
                Else
                    Call hideTrackBar()
                End If
            Else
            End If

        Else
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        ' In touch panel mode with clickMenuAndBar set, all hover handling is skipped.
        If touchPanelMode = True And clickMenuAndBar = True Then
            Exit Sub
        End If
        cursorHideFlag = False
        ' The continuation-file menu is enabled only when the folder or the archive holds more
        ' than one file.
        If folderFileCount <= 1 And archiveFileCount <= 1 Then
            続きのファイルNToolStripMenuItem.Enabled = False
        Else
            続きのファイルNToolStripMenuItem.Enabled = True
        End If
        If touchPanelMode = True And rightSideBack = True Then
            ' While PictureBox1 is shifted sideways in this touch mode, mouse moves are ignored.
            If PictureBox1.Left <> 0 Then Exit Sub
        End If

        '拡大標示機能実行中は処理中止
        If magnifyFlag = True Then Exit Sub

        ' The cursor is converted to PictureBox1 client coordinates, which the zone tests and
        ' annotation hit tests below expect.
        Dim posX As Integer = Me.PictureBox1.PointToClient(Cursor.Position).X
        Dim posY As Integer = Me.PictureBox1.PointToClient(Cursor.Position).Y
        '<<<カーソル形状を設定>>>
        Call changeMouseCursor()

        ' checkYY is the height of the top zone that opens the menu: the full font size at a top
        ' margin of 100 percent or more, half of it otherwise, and at most 30; a 48-pixel font
        ' gives 24 or 30.
        If topMarginPercentage >= 100 Then
            checkYY = CInt(mainFontSize)
        Else
            checkYY = CInt(mainFontSize / 2)
        End If
        If checkYY > 30 Then checkYY = 30

        Dim i As Integer

        ' The bottom zone is buttonSize + 4 pixels high and counts only while the picture fills
        ' the client height; with height 800 and buttonSize 32 it starts at posY 765.
        If PictureBox1.Height = ClientSize.Height And posY > PictureBox1.Height - 4 - buttonSize Then
            Call showTrackBar()
            Call hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False
            ' rewriteFlag records that the bottom zone was entered, so leaving it later triggers
            ' one repaint.
            rewriteFlag = True
        Else
            ' Or evaluates both sides; either pbxDrug is hidden or the cursor is above the band
            ' formed by the bottom zone plus pbxDrug's height.
            If pbxDrug.Visible = False Or posY < ClientSize.Height - 4 - buttonSize - pbxDrug.Height Then
                If trackBaralwaysVisible = True Then
                Else
                    Call hideTrackBar()

                    'PACTUREBOX1（ピクチャーボックス）＝文字表示画面を消してしまう部分への対策　左右の説明しか表示されない場合
                    If rewriteFlag = True Then
                        '終了時の過去ログマークを退避
                        orgSearchSetPositionMode = searchSetPositionMode
                        ' The five search fields are copied to the org values, replaced by the
                        ' last values for the repaint, then put back, so the page is drawn with
                        ' the last marks while the live search state is unchanged afterwards.
                        orgSearchSetPosition = searchSetPosition
                        orgSearchSetShift = searchSetShift
                        orgSearchTimeCounter = searchTimeCounter
                        orgSearchMode = searchMode
                        '開始時の過去ログマークを復活
                        searchSetPositionMode = lastSearchSetPositionMode
                        searchSetPosition = lastSearchSetPosition
                        searchSetShift = lastSearchSetShift
                        searchTimeCounter = lastSearchTimeCounter
                        searchMode = lastSearchMode
                        '文字表示画面を書き直します。
                        wWritePage(startLine)
                        '終了時の過去ログマークを復活
                        searchSetPositionMode = orgSearchSetPositionMode
                        searchSetPosition = orgSearchSetPosition
                        searchSetShift = orgSearchSetShift
                        searchTimeCounter = orgSearchTimeCounter
                        searchMode = orgSearchMode

                    End If
                    ' The flag is cleared only here, so with trackBaralwaysVisible set it stays
                    ' True.
                    rewriteFlag = False
                End If
            End If
            ' menuOK keeps the menu from being opened again while it is already open; any move
            ' that fails this test goes to the Else branch and closes it.
            If posY < checkYY And menuOK = 0 Then

                If _bScreenMode = True Then

                    Form43.Show()
                    Form43.Close()
                End If

                If cForm12.Visible = False AndAlso Form18.Visible = False AndAlso Form19.Visible = False AndAlso cForm2.Visible = False AndAlso cForm20.Visible = False _
                AndAlso cForm24.Visible = False AndAlso cForm25.Visible = False AndAlso Form28.Visible = False AndAlso Form3.Visible = False AndAlso cform31.Visible = False AndAlso Form37.Visible = False AndAlso Form4.Visible = False AndAlso cForm5.Visible = False AndAlso Form6.Visible = False AndAlso Form7.Visible = False AndAlso Form8.Visible = False AndAlso Form9.Visible = False Then
                    ' The current autoMoveEnabled is kept in autoMoveEnabled_beforeShift only when
                    ' none of the listed forms is visible; the Else branch restores it under the
                    ' same condition.
                    autoMoveEnabled_beforeShift = autoMoveEnabled
                    cForm22.Hide()
                    autoMoveEnabled = False
                End If
                ' Form17 and Form37 are closed before the menu bar appears.
                Form17.Close()
                Form37.Close()
                Call showMenuBar()
                ' Without a current file, the tool, search, view and reload menus stay disabled.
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
                'クリップボードから表示の場合、書庫内ファイル、画像閲覧は無効のままにする。
                If clipboardMode = True Then
                    書庫内ファイルAToolStripMenuItem.Enabled = False
                    画像閲覧GToolStripMenuItem.Enabled = False
                End If

                ' The history menu is enabled only when historyCounter is not zero.
                If historyCounter = 0 Then
                    履歴RToolStripMenuItem.Enabled = False
                Else
                    履歴RToolStripMenuItem.Enabled = True
                End If
                menuOK = 1
                ' In full-screen mode the three buttons are placed 46 pixels apart along the
                ' top-right: btnQuit at width - 43, btnDummyButton at width - 89, btnMinimam at
                ' width - 135.
                If _bScreenMode = True Then
                    btnQuit.Top = 0
                    btnQuit.Left = Me.Width - 43
                    btnQuit.ForeColor = Color.FromArgb(251, 251, 251)
                    btnQuit.Visible = True
                    btnQuit.Enabled = True
                    btnMinimam.Top = 0
                    btnMinimam.Left = Me.Width - 135
                    btnMinimam.ForeColor = Color.FromArgb(251, 251, 251)
                    btnMinimam.Visible = True
                    btnMinimam.Enabled = True
                    btnDummyButton.Top = 0
                    btnDummyButton.Left = Me.Width - 89
                    btnDummyButton.Visible = True
                    btnDummyButton.ForeColor = Color.FromArgb(251, 251, 251)
                End If
            Else
                ' This branch runs on every move outside the top zone, and also inside it while
                ' the menu is open.
                If autoMoveMode > 0 Then
                    If cForm12.Visible = False AndAlso Form18.Visible = False AndAlso Form19.Visible = False AndAlso
                        cForm2.Visible = False AndAlso cForm20.Visible = False AndAlso cForm24.Visible = False AndAlso cForm25.Visible = False AndAlso
                        Form28.Visible = False AndAlso Form3.Visible = False AndAlso cform31.Visible = False AndAlso Form37.Visible = False AndAlso
                        Form4.Visible = False AndAlso cForm5.Visible = False AndAlso Form6.Visible = False AndAlso Form7.Visible = False AndAlso
                        Form8.Visible = False AndAlso
                            Form9.Visible = False Then
                        autoMoveEnabled = autoMoveEnabled_beforeShift
                        ' cForm22 is made an owned form again before Show, and
                        ' setAutoMovePauseButton updates its pause button after it is shown.
                        AddOwnedForm(cForm22)
                        cForm22.Show()
                        setAutoMovePauseButton()

                    End If
                End If

                ツールToolStripMenuItem.Enabled = True
                検索ToolStripMenuItem.Enabled = True
                表示VToolStripMenuItem.Enabled = True
                再読込RToolStripMenuItem.Enabled = True
                履歴RToolStripMenuItem.Enabled = True
                'クリップボードから表示の場合、書庫内ファイル、画像閲覧は無効のままにする。
                If clipboardMode = True Then
                    書庫内ファイルAToolStripMenuItem.Enabled = False
                End If

                ' Resetting menuOK lets the next move into the top zone open the menu again.
                menuOK = 0
                Call hideMenuBar()

                btnQuit.Visible = False
                btnQuit.Enabled = False
                btnMinimam.Visible = False
                btnMinimam.Enabled = False
                btnDummyButton.Visible = False

                TrackBar1.Visible = True
                '***'''****
                '注記はツールチップを表示する（マウスカーソルが注記の上に来た場合）
                '***'''****

                If chuukiMax1 >= 1 Then
                    ' An annotation is hit when posX lies in its column, counted from the right as
                    ' lineSize - mm, and posY lies in its row nn, with the top edge raised by
                    ' mainFontSize * (fontmagni - 1) for enlarged text; lineSize 40, mm 3, font
                    ' 24, lineSpace 8 and leftMargin 40 give x from 1224 to 1256.
                    Dim onChuuki As Boolean = False
                    For i = 0 To chuukiMax1 - 1
                        If posX >= ((lineSize - chuukiPosition1(i).mm) * (mainFontSize + lineSpace) + leftMargin) And posX <= ((lineSize - chuukiPosition1(i).mm + 1) * (mainFontSize + lineSpace) + leftMargin) _
                            And posY >= ((chuukiPosition1(i).nn - 1) * (mainFontSize + characterSpace) + topMargin - (mainFontSize * (chuukiPosition1(i).fontmagni - 1))) And posY <= ((chuukiPosition1(i).nn) * (mainFontSize + characterSpace) + topMargin) Then
                            onChuuki = True
                            Exit For
                        End If
                    Next i
                    ' Off every annotation the tooltip is cleared and tipMsgCC set to -1, so
                    ' moving back onto the same annotation sets its tooltip again.
                    If onChuuki = False Then
                        toolTipMsg.SetToolTip(PictureBox1, "")
                        tipMsgCC = -1
                    End If

                End If
                '***'''****
                '注記はツールチップを表示する（左クリックする場合と、左クリックしない場合）
                '***'''****
                If touchPanelMode = True And leftClickChuuki = True Then
                Else
                    ' This second pass is skipped in touch panel mode when leftClickChuuki is set.
                    If chuukiMax1 >= 1 Then
                        For i = 0 To chuukiMax1 - 1
                            If posX >= ((lineSize - chuukiPosition1(i).mm) * (mainFontSize + lineSpace) + leftMargin) And posX <= ((lineSize - chuukiPosition1(i).mm + 1) * (mainFontSize + lineSpace) + leftMargin) Then
                                If posY >= ((chuukiPosition1(i).nn - 1) * (mainFontSize + characterSpace) + topMargin - (mainFontSize * (chuukiPosition1(i).fontmagni - 1))) And posY <= ((chuukiPosition1(i).nn) * (mainFontSize + characterSpace) + topMargin) Then
                                    Form17.Close()
                                    Form37.Close()

                                    ' toolTipFlag gates only the image, table and text messages;
                                    ' the plain-text case below runs regardless.
                                    If toolTipFlag = True Then
                                        If InStr(chuukiPosition1(i).str.ToLower, ".png") <> 0 Or InStr(chuukiPosition1(i).str.ToLower, ".jpg") <> 0 _
                                            Or InStr(chuukiPosition1(i).str.ToLower, ".gif") <> 0 Or InStr(chuukiPosition1(i).str.ToLower, ".bmp") <> 0 Then
                                            ' tipMsgCC holds the index whose tooltip is already
                                            ' set, so repeated moves over the same annotation do
                                            ' not reset it.
                                            If tipMsgCC <> i Then
                                                toolTipMsg.SetToolTip(PictureBox1, "<左クリックで、オリジナルサイズ × 拡大率 で画像を表示>")
                                                tipMsgCC = i
                                            End If
                                        End If

                                        If InStr(chuukiPosition1(i).str.ToLower, "<左クリックで表を表示>") <> 0 Then
                                            If tipMsgCC <> i Then
                                                toolTipMsg.SetToolTip(PictureBox1, "")
                                                tipMsgCC = i
                                            End If
                                        End If
                                        If InStr(chuukiPosition1(i).str.ToLower, "<左クリックでテキストを表示>") <> 0 Then
                                            If tipMsgCC <> i Then
                                                toolTipMsg.SetToolTip(PictureBox1, chuukiPosition1(i).str)
                                                tipMsgCC = i
                                            End If
                                        End If
                                    End If
                                    ' Annotations naming none of the six file extensions show
                                    ' their own text as the tooltip; a text marker already handled
                                    ' above is skipped here because tipMsgCC already equals i.
                                    If InStr(chuukiPosition1(i).str.ToLower, ".png") = 0 And InStr(chuukiPosition1(i).str.ToLower, ".jpg") = 0 _
                                            And InStr(chuukiPosition1(i).str.ToLower, ".gif") = 0 And InStr(chuukiPosition1(i).str.ToLower, ".bmp") = 0 _
                                            And InStr(chuukiPosition1(i).str.ToLower, ".csv") = 0 And InStr(chuukiPosition1(i).str.ToLower, ".txt") = 0 Then
                                        If tipMsgCC <> i Then
                                            toolTipMsg.SetToolTip(PictureBox1, chuukiPosition1(i).str)
                                            tipMsgCC = i
                                        End If
                                    Else
                                    End If
                                    ' The first annotation that matches wins, even when later ones
                                    ' overlap it.
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If



            End If
        End If

    End Sub


End Class
