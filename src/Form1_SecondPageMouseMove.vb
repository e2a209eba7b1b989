' Turns pointer movement and clicks over the reading page into UI changes: a bottom band shows the
' track bar, a top band opens the menu bar with its window buttons, and the rest of the page
' drives hover tooltips or line movement. PictureBox7_MouseMove and PictureBox8_MouseDown share
' form-level flags. menuOK marks whether the menu bar is open, and rewriteFlag marks that the
' track bar was shown and the page needs one redraw once it is hidden. autoMoveEnabled_beforeShift
' holds the auto-move state saved when the menu opens, so it can be restored when the menu closes.
' tipMsgCC remembers which chuukiPosition2 entry last set the tooltip, with -1 meaning none.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every pointer move over PictureBox7 and decides, from the pointer's vertical
    ''' position, whether to show the track bar, open the menu bar or close it. When the menu is
    ''' closed, it also sets a hover tooltip for the chuukiPosition2 entry under the pointer.
    ''' </summary>
    Private Sub PictureBox7_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseMove

        ' In touch mode with clickMenuAndBar set, menu and track bar handling moves to the
        ' mouse-down handler, so hovering does nothing here.
        If touchPanelMode = True And clickMenuAndBar = True Then
            Exit Sub
        End If

        ' Any movement that gets this far marks the cursor as not hidden.
        cursorHideFlag = False

        ' The continuation-file menu item is enabled only when the folder or the archive holds
        ' more than one file. With both counts at 1 or 0 it is disabled.
        If folderFileCount <= 1 And archiveFileCount <= 1 Then
            続きのファイルNToolStripMenuItem.Enabled = False
        Else
            続きのファイルNToolStripMenuItem.Enabled = True
        End If

        Dim MX As Integer
        Dim MYY As Integer

        ' In touch mode with rightSideBack set, movement is ignored while PictureBox7 is shifted
        ' away from the left edge.
        If touchPanelMode = True And rightSideBack = True Then
            If PictureBox7.Left <> 0 Then
                Exit Sub
            End If
        End If

        ' While magnified, the page layout below does not apply, so hover handling stops here.
        If magnifyFlag = True Then
            Exit Sub
        End If

        ' Both coordinates are read from the current cursor position, converted to PictureBox7
        ' client space, rather than from e.
        MX = PictureBox7.PointToClient(Cursor.Position).X
        MYY = PictureBox7.PointToClient(Cursor.Position).Y

        changeMouseCursor()

        ' checkYY is the height of the top band that opens the menu: a full font size when
        ' topMarginPercentage is 100 or more, half of it otherwise, and never more than 30. For
        ' example, mainFontSize 24 at 50 percent gives 12, while mainFontSize 80 at 100 percent
        ' gives 80, which is capped to 30.
        If topMarginPercentage >= 100 Then
            checkYY = mainFontSize
        Else
            checkYY = mainFontSize / 2
        End If
        If checkYY > 30 Then
            checkYY = 30
        End If

        ' The bottom band counts only when PictureBox7 fills the client height. With Height 800
        ' and buttonSize 32, any MYY above 764 shows the track bar. The page boxes are moved to
        ' the top, and the page and window buttons are hidden so they do not overlap the bar.
        If PictureBox7.Height = ClientSize.Height And MYY > PictureBox7.Height - 4 - buttonSize Then
            showTrackBar()
            PictureBox1.Top = 0
            PictureBox7.Top = PictureBox1.Top
            PictureBox8.Top = PictureBox1.Top
            PictureBox9.Top = PictureBox1.Top
            btnSinglePageNext.Visible = False
            btnSinglePageNext.Enabled = False
            btnSinglePageBack.Visible = False
            btnSinglePageBack.Enabled = False
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False
            ' Marks that the page must be redrawn once, after the track bar is hidden again.
            rewriteFlag = True
        Else
            ' The hide threshold sits pbxDrug.Height lower than the show threshold, which leaves a
            ' band where neither happens. With client height 800, buttonSize 32 and pbxDrug height
            ' 20, the bar hides below 744, shows above 764, and stays as it is in between.
            If MYY < ClientSize.Height - 4 - buttonSize - pbxDrug.Height Then
                If trackBaralwaysVisible = False Then
                    hideTrackBar()
                    If rewriteFlag = True Then
                        ' The current search settings are parked in the org* fields, and the last*
                        ' settings are loaded, so the redraw below uses the last search state. The
                        ' parked values are put back right after, so the redraw leaves the live
                        ' search settings unchanged.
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
                    ' Cleared even when no redraw ran, so a later hide does not repaint again.
                    rewriteFlag = False
                End If
            End If
        End If

        ' The menu opens only while the pointer is in the top band and the menu is not already
        ' open. menuOK then becomes 1, so repeated moves inside the band do not rerun this block.
        If MYY < checkYY And menuOK = 0 Then

            ' In _bScreenMode, Form43 is shown and closed again in the same step before the menu
            ' appears.
            If _bScreenMode = True Then
                Form43.Show()
                Form43.Close()
            End If

            ' Auto-move is paused only when none of the listed forms is visible. Its state is
            ' saved before it is set to False, so the restore in the Else branch gets the real
            ' value back, not False.
            If cForm12.Visible = False Then
                If Form18.Visible = False Then
                    If Form19.Visible = False Then
                        If cForm2.Visible = False Then
                            If cForm20.Visible = False Then
                                If cForm24.Visible = False Then
                                    If cForm25.Visible = False Then
                                        If Form28.Visible = False Then
                                            If Form3.Visible = False Then
                                                If cform31.Visible = False Then
                                                    If Form37.Visible = False Then
                                                        If Form4.Visible = False Then
                                                            If cForm5.Visible = False Then
                                                                If Form6.Visible = False Then
                                                                    If Form7.Visible = False Then
                                                                        If Form8.Visible = False Then
                                                                            If Form9.Visible = False Then
                                                                                autoMoveEnabled_beforeShift = autoMoveEnabled
                                                                                cForm22.Hide()
                                                                                autoMoveEnabled = False
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Form17 and Form37 are closed before the menu bar is shown.
            Form17.Close()
            Form37.Close()
            showMenuBar()
            ' File-dependent menus are enabled only when a file is open, which means
            ' currentFilePath is not empty.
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
            ' In clipboard mode, the archive-contents and image-viewing items stay disabled.
            If clipboardMode = True Then
                書庫内ファイルAToolStripMenuItem.Enabled = False
                画像閲覧GToolStripMenuItem.Enabled = False
            End If
            ' The history item is enabled only when at least one history entry exists.
            If historyCounter = 0 Then
                履歴RToolStripMenuItem.Enabled = False
            Else
                履歴RToolStripMenuItem.Enabled = True
            End If
            menuOK = 1
            ' In _bScreenMode, the window buttons are laid out in a row along the top edge, each
            ' 46 pixels apart from the right. With Width 1280, quit sits at 1237, the dummy button
            ' at 1191 and minimise at 1145.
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
            ' Leaving the top band restores auto-move only when an auto-move mode is active and
            ' none of the listed forms is visible. cForm22 is made an owned form of this one
            ' before it is shown.
            If autoMoveMode > 0 Then
                If cForm12.Visible = False Then
                    If Form18.Visible = False Then
                        If Form19.Visible = False Then
                            If cForm2.Visible = False Then
                                If cForm20.Visible = False Then
                                    If cForm24.Visible = False Then
                                        If cForm25.Visible = False Then
                                            If Form28.Visible = False Then
                                                If Form3.Visible = False Then
                                                    If cform31.Visible = False Then
                                                        If Form37.Visible = False Then
                                                            If Form4.Visible = False Then
                                                                If cForm5.Visible = False Then
                                                                    If Form6.Visible = False Then
                                                                        If Form7.Visible = False Then
                                                                            If Form8.Visible = False Then
                                                                                If Form9.Visible = False Then
                                                                                    autoMoveEnabled = autoMoveEnabled_beforeShift
                                                                                    Me.AddOwnedForm(cForm22)
                                                                                    cForm22.Show()
                                                                                    setAutoMovePauseButton()
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ツールToolStripMenuItem.Enabled = True
            検索ToolStripMenuItem.Enabled = True
            表示VToolStripMenuItem.Enabled = True
            再読込RToolStripMenuItem.Enabled = True
            履歴RToolStripMenuItem.Enabled = True
            ' The menu items above are enabled unconditionally on every move outside the top band.
            ' In clipboard mode only the archive item is disabled again here; the image item is
            ' not.
            If clipboardMode = True Then
                書庫内ファイルAToolStripMenuItem.Enabled = False
            End If
            ' Each move outside the top band closes the menu, hides the window buttons and makes
            ' the track bar visible.
            menuOK = 0
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False
            TrackBar1.Visible = True

            Dim i As Integer
            ' Each entry's hit box is one column wide, and larger mm values move it further left.
            ' With lineSize 40, mm 3, mainFontSize 20, lineSpace 10 and leftMargin 15, X must lie
            ' in 1125 to 1155. Vertically, nn 5 with characterSpace 2 and topMargin 30 spans 118
            ' to 140, and fontmagni 2 extends the top upward by 20, to 98.
            If chuukiMax2 >= 1 Then
                For i = 0 To chuukiMax2 - 1
                    If MX >= (lineSize - chuukiPosition2(i).mm) * (mainFontSize + lineSpace) + leftMargin And MX <= (lineSize - chuukiPosition2(i).mm + 1) * (mainFontSize + lineSpace) + leftMargin _
                            And MYY >= (chuukiPosition2(i).nn - 1) * (mainFontSize + characterSpace) + topMargin - (mainFontSize * (chuukiPosition2(i).fontmagni - 1)) And MYY <= (chuukiPosition2(i).nn * (mainFontSize + characterSpace) + topMargin) Then
                        ' The loop stops at the first entry that contains the pointer, so the
                        ' clearing step below is reached only when no entry matches.
                        Exit For
                    End If
                    ' When the last entry is checked without a hit, the tooltip is cleared and
                    ' tipMsgCC is reset to -1, so the next hit sets its text again.
                    If i = chuukiMax2 - 1 Then
                        toolTipMsg.SetToolTip(PictureBox7, "")
                        tipMsgCC = -1
                    End If
                Next
            End If

            ' The tooltip pass is skipped only when touch mode and leftClickChuuki are both on.
            If touchPanelMode = False Or Not leftClickChuuki Then
                If chuukiMax2 >= 1 Then
                    For i = 0 To chuukiMax2 - 1
                        If MX >= (lineSize - chuukiPosition2(i).mm) * (mainFontSize + lineSpace) + leftMargin And MX <= (lineSize - chuukiPosition2(i).mm + 1) * (mainFontSize + lineSpace) + leftMargin _
                                And MYY >= (chuukiPosition2(i).nn - 1) * (mainFontSize + characterSpace) + topMargin - (mainFontSize * (chuukiPosition2(i).fontmagni - 1)) And MYY <= (chuukiPosition2(i).nn * (mainFontSize + characterSpace) + topMargin) Then

                            ' Hovering an entry closes Form17 and Form37 before the tooltip is
                            ' set.
                            Form17.Close()
                            Form37.Close()

                            If toolTipFlag = True Then
                                ' Entries that name a .png, .jpg, .gif or .bmp file get a fixed
                                ' hint that a left click shows the image at original size times
                                ' the magnification. The tipMsgCC check keeps the tooltip from
                                ' being reset on every move over the same entry.
                                If InStr(chuukiPosition2(i).str.ToLower, ".png") <> 0 Or InStr(chuukiPosition2(i).str.ToLower, ".jpg") <> 0 _
                                        Or InStr(chuukiPosition2(i).str.ToLower, ".gif") <> 0 Or InStr(chuukiPosition2(i).str.ToLower, ".bmp") <> 0 Then
                                    If tipMsgCC <> i Then
                                        toolTipMsg.SetToolTip(PictureBox7, "<左クリックで、オリジナルサイズ × 拡大率 で画像を表示>")
                                        tipMsgCC = i
                                    End If
                                End If
                                ' Entries carrying the table marker clear the tooltip instead of
                                ' showing text.
                                If InStr(chuukiPosition2(i).str.ToLower, "<左クリックで表を表示>") <> 0 Then
                                    If tipMsgCC <> i Then
                                        toolTipMsg.SetToolTip(PictureBox7, "")
                                        tipMsgCC = i
                                    End If
                                End If
                                ' Entries carrying the text marker show their own full string as
                                ' the tooltip.
                                If InStr(chuukiPosition2(i).str.ToLower, "<左クリックでテキストを表示>") <> 0 Then
                                    If tipMsgCC <> i Then
                                        toolTipMsg.SetToolTip(PictureBox7, chuukiPosition2(i).str)
                                        tipMsgCC = i
                                    End If
                                End If
                            End If


                            ' Entries with none of the six extensions show their own string as the
                            ' tooltip even when toolTipFlag is off. If an earlier branch already
                            ' set tipMsgCC to this entry, the guard skips the repeat.
                            If InStr(chuukiPosition2(i).str.ToLower, ".png") = 0 And InStr(chuukiPosition2(i).str.ToLower, ".jpg") = 0 _
                                    And InStr(chuukiPosition2(i).str.ToLower, ".gif") = 0 And InStr(chuukiPosition2(i).str.ToLower, ".bmp") = 0 _
                                    And InStr(chuukiPosition2(i).str.ToLower, ".csv") = 0 And InStr(chuukiPosition2(i).str.ToLower, ".txt") = 0 Then

                                If tipMsgCC <> i Then
                                    toolTipMsg.SetToolTip(PictureBox7, chuukiPosition2(i).str)
                                    tipMsgCC = i
                                End If

                            End If

                            ' Only the first matching entry sets the tooltip.
                            Exit For
                        End If
                    Next
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Handles a press on PictureBox8. A pending hotEvent triggers a reload; otherwise the press
    ''' runs touch-mode menu and track bar handling, closes any open menu, and then opens a file or
    ''' steps through lines depending on the button and whether a file is loaded.
    ''' </summary>
    Private Sub PictureBox8_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseDown

        ' A pending hotEvent consumes this press. The start line and shiori are saved before
        ' readFile and loaded after it, so the page is redrawn at the same position.
        If hotEvent = True Then

            Call saveStartlineAndShioi()

            Call readFile()

            Call loadStartlineAndShiori()

            Call wWritePage(startLine)

            ' Clearing the flag makes the next press behave normally.
            hotEvent = False

            Exit Sub

        End If

        cursorHideFlag = False

        Dim MXX As Integer
        Dim MYY As Integer

        ' A press while magnified only redraws the current page.
        If magnifyFlag = True Then
            Call wWritePage(startLine)
            Exit Sub
        End If

        MXX = PictureBox8.PointToClient(Cursor.Position).X
        MYY = PictureBox8.PointToClient(Cursor.Position).Y

        ' Same top-band height rule as in the move handler: a full font size or half of it, capped
        ' at 30.
        If topMarginPercentage >= 100 Then
            checkYY = mainFontSize
        Else
            checkYY = mainFontSize / 2
        End If
        If checkYY > 30 Then
            checkYY = 30
        End If

        ' In touch mode with clickMenuAndBar, taps do the work that pointer movement does
        ' otherwise.
        If touchPanelMode = True And clickMenuAndBar Then

            ' When PictureBox1 does not fill the client height, a tap above its bottom band only
            ' hides the track bar and ends the press.
            If PictureBox1.Height <> ClientSize.Height And MYY <= PictureBox1.Height - 4 - buttonSize Then
                hideTrackBar()
                Exit Sub
            Else
                ' A tap in the bottom band of a full-height PictureBox8 shows the track bar,
                ' closes the menu and marks the page for one redraw, then ends the press.
                If PictureBox8.Height = ClientSize.Height And MYY > PictureBox8.Height - 4 - buttonSize Then
                    showTrackBar()
                    hideMenuBar()
                    btnQuit.Visible = False
                    btnQuit.Enabled = False
                    btnMinimam.Visible = False
                    btnMinimam.Enabled = False
                    btnDummyButton.Visible = False
                    rewriteFlag = True
                    Exit Sub
                Else
                    ' Outside both bands the track bar is hidden, and a pending redraw runs under
                    ' the last search settings, which are swapped in and out as in the move
                    ' handler.
                    If trackBaralwaysVisible = False Then
                        hideTrackBar()
                        If rewriteFlag = True Then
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
                        rewriteFlag = False
                    End If
                End If

                ' A tap in the top band while the menu is closed opens it. Auto-move is paused
                ' after its state is saved, and continueWindowVisibleFlag records whether Form37
                ' was open before it is closed. The press ends after pageHeight is updated.
                If MYY < checkYY And menuOK = 0 Then
                    autoMoveEnabled_beforeShift = autoMoveEnabled
                    cForm22.Hide()
                    autoMoveEnabled = False
                    Form17.Close()
                    continueWindowVisibleFlag = Form37.Visible
                    Form37.Close()
                    showMenuBar()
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
                    If clipboardMode = True Then
                        書庫内ファイルAToolStripMenuItem.Enabled = False
                        画像閲覧GToolStripMenuItem.Enabled = False
                    End If
                    If historyCounter = 0 Then
                        履歴RToolStripMenuItem.Enabled = False
                    Else
                        履歴RToolStripMenuItem.Enabled = True
                    End If
                    menuOK = 1
                    If _bScreenMode = True Then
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
                    pageHeight = PictureBox1.Height
                    Exit Sub
                Else

                    ' Any other tap hides the window buttons, restores auto-move if a mode is set,
                    ' and re-enables the menus.
                    btnQuit.Visible = False
                    btnQuit.Enabled = False
                    btnMinimam.Visible = False
                    btnMinimam.Enabled = False
                    btnDummyButton.Visible = False
                    If autoMoveMode <> 0 Then
                        autoMoveEnabled = autoMoveEnabled_beforeShift
                        Me.AddOwnedForm(cForm22)
                        cForm22.Show()
                        setAutoMovePauseButton()
                    End If
                    ツールToolStripMenuItem.Enabled = True
                    検索ToolStripMenuItem.Enabled = True
                    表示VToolStripMenuItem.Enabled = True
                    再読込RToolStripMenuItem.Enabled = True
                    履歴RToolStripMenuItem.Enabled = True
                    If clipboardMode = True Then
                        書庫内ファイルAToolStripMenuItem.Enabled = False
                    End If
                    ' If the menu was open, the tap only closes it, updates pageHeight and ends
                    ' the press without moving the page.
                    If menuOK = 1 Then
                        menuOK = 0
                        hideMenuBar()
                        btnQuit.Visible = False
                        btnQuit.Enabled = False
                        btnMinimam.Visible = False
                        btnMinimam.Enabled = False
                        btnDummyButton.Visible = False
                        TrackBar1.Visible = True
                        pageHeight = PictureBox1.Height
                        Exit Sub
                    Else
                        ' With the menu already closed, btnSinglePageBack is disabled and handling
                        ' falls through to the general click logic below.
                        hideMenuBar()
                        btnSinglePageBack.Enabled = False
                        btnQuit.Visible = False
                        btnQuit.Enabled = False
                        btnMinimam.Visible = False
                        btnMinimam.Enabled = False
                        btnDummyButton.Visible = False
                        TrackBar1.Visible = True
                        pageHeight = PictureBox1.Height
                    End If
                End If

            End If
        End If


        ' From here every press closes Form17 and Form37, records Form37's prior visibility and
        ' hides the menu bar. Resetting tipMsgCC to -1 makes the next hover set its tooltip again.
        Form17.Close()
        continueWindowVisibleFlag = Form37.Visible
        Form37.Close()
        tipMsgCC = -1
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        TrackBar1.Visible = True
        ' The coordinates are read again from the current cursor position.
        MXX = PictureBox8.PointToClient(Cursor.Position).X
        MYY = PictureBox8.PointToClient(Cursor.Position).Y

        ' A press while the menu is open only closes it.
        If menuOK = 1 Then
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False
            menuOK = 0
        Else

            ' With no file open, a right click restores shiori from the saved last values and runs
            ' fileHistory, but only if history exists.
            If currentFilePath = "" Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    If historyCounter >= 1 Then
                        shiori(0) = lastShiori1
                        shiori(1) = lastShiori2
                        shiori(2) = lastShiori3
                        shiori(3) = lastShiori4
                        fileHistory()
                    End If

                Else
                    ' Any other button reopens the last file if its path is known. Otherwise it
                    ' opens the newest history entry.
                    If lastFilePath <> "" Then
                        fileLastFileOpen()
                    Else
                        If historyCounter > 0 Then
                            newOpenFilePath = history(0).filePath
                            ' The stored history path carries a prefix: one character is dropped
                            ' when the first character is in favouriteMarks, and two otherwise.
                            ' For example, an entry "abD:\t.txt" whose first character is not a
                            ' mark opens "D:\t.txt".
                            If InStr(favouriteMarks, Strings.Left(newOpenFilePath, 1)) <> 0 Then
                                newOpenFilePath = Mid(newOpenFilePath, 2)
                            Else
                                newOpenFilePath = Mid(newOpenFilePath, 3)

                            End If
                            filePictureBoxDropOpen(newOpenFilePath)
                        End If
                    End If
                End If

            Else
                ' The middle button toggles the wheel between line and page scrolling. When
                ' tooltips are on, the tooltip is updated to name the new mode.
                If e.Button = Windows.Forms.MouseButtons.Middle Then
                    If wheelFunctionLine = True Then
                        wheelFunctionLine = False
                        If toolTipFlag = True Then
                            toolTipMsg.SetToolTip(PictureBox8, "ページスクロール")
                        End If
                    Else
                        wheelFunctionLine = True
                        If toolTipFlag = True Then
                            toolTipMsg.SetToolTip(PictureBox8, "行スクロール")
                        End If
                    End If
                    ' The wheel and auto-hide radio buttons on cForm2 are set to match the current
                    ' flags, so that form shows the state just changed.
                    If wheelFunctionLine = True Then
                        cForm2.rbnWheelLine.Checked = True
                        cForm2.rbnWheelPage.Checked = False
                    Else
                        cForm2.rbnWheelLine.Checked = False
                        cForm2.rbnWheelPage.Checked = True
                    End If
                    If cursorAutoHide = True Then
                        cForm2.rbnAutoHideOn.Checked = True
                        cForm2.rbnAutoHideOff.Checked = False
                    Else
                        cForm2.rbnAutoHideOn.Checked = False
                        cForm2.rbnAutoHideOff.Checked = True
                    End If
                Else
                    ' The right button steps back one line. Any other button, including the left,
                    ' steps forward one line.
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        moveToBackLine()
                    Else
                        moveToNextLine()
                    End If
                End If

            End If
        End If

    End Sub

End Class
