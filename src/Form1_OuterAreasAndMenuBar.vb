' Shows and hides a 30-pixel menu strip at the top and a track bar at the bottom according to
' where the mouse is over the side panels PictureBox8 and PictureBox9. The same hot zones react to
' clicks in touch-panel mode, and clicks on PictureBox9 also open files or step through lines.
' showMenuBar and hideMenuBar move PictureBox1, 7, 8 and 9 down by 30 pixels or back to 0, and
' every caller also shows or hides the quit, minimise and dummy buttons itself. State shared
' across handlers: menuOK (0 = menu hidden, 1 = shown); rewriteFlag (the track bar was shown, so
' hiding it redraws the page once); and autoMoveEnabled_beforeShift, which holds autoMoveEnabled
' while cForm22 is hidden behind the menu and must be written before the matching restore reads
' it. The single-page and page-mode buttons at the end reuse the same panel alignment.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hover logic for PictureBox8. Each move checks the cursor's Y against a bottom zone (show the
    ''' track bar) and a top zone of checkYY pixels (show the menu). Outside those zones it hides
    ''' the bar, redrawing once if needed, and always hides the menu through the Else branch further
    ''' down.
    ''' </summary>
    Private Sub PictureBox8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseMove
        ' In touch-panel mode with clickMenuAndBar, menu and bar are toggled by clicks in
        ' PictureBox9_MouseDown instead, so hovering changes nothing.
        If touchPanelMode = True And clickMenuAndBar = True Then Exit Sub
        cursorHideFlag = False
        ' The continue-file item is enabled when either the folder or the archive holds more than
        ' one file. With both counts at 0 or 1 it is disabled.
        If folderFileCount <= 1 And archiveFileCount <= 1 Then
            続きのファイルNToolStripMenuItem.Enabled = False
        Else
            続きのファイルNToolStripMenuItem.Enabled = True
        End If
        ' Only PictureBox8's Left decides this exit. At Left = 0 processing continues as normal.
        If touchPanelMode = True And rightSideBack = True Then
            If PictureBox8.Left <> 0 Then
                '背面なのでそのままreturn ?
                Exit Sub
            End If
        End If
        ' While magnifyFlag is set, hovering leaves menu, bar and cursor untouched.
        If magnifyFlag = True Then
            Exit Sub
        End If
        Dim X As Integer, Y As Integer
        ' Cursor.Position is in screen coordinates. PointToClient makes Y relative to this panel
        ' so it can be compared with the panel's Height. X is read but only Y drives the
        ' decisions.
        X = PictureBox8.PointToClient(Cursor.Position).X
        Y = PictureBox8.PointToClient(Cursor.Position).Y
        'setMouseCursorがかからないので
        changeMouseCursor()
        'ボタンのある高さ以上ならメニューバーを表示
        If topMarginPercentage < 100 Then
            ' checkYY is the height of the top hot zone: half of mainFontSize when
            ' topMarginPercentage is below 100, otherwise the full size. Example: font 48 with
            ' margin 80 gives 24; font 48 with margin 120 gives 48, which the next line caps to
            ' 30.
            checkYY = mainFontSize / 2
        Else
            checkYY = mainFontSize
        End If
        ' 30 is also the number of pixels showMenuBar shifts the panels down by.
        If checkYY > 30 Then checkYY = 30
        ' The bottom zone applies only while the panel spans the full client height. Example:
        ' Height 800 and buttonSize 40 means Y above 756 (the bottom 4 + 40 pixels) shows the bar.
        If PictureBox8.Height = Me.ClientSize.Height And Y > PictureBox8.Height - 4 - buttonSize Then
            ' Track bar and menu bar are exclusive here: showing the bar collapses the menu and
            ' its window buttons.
            showTrackBar()
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False

            ' Tells the hide path below to repaint the page once when the bar goes away.
            rewriteFlag = True
        Else
            ' The bar is hidden only when pbxDrug is not shown or the cursor is above both the
            ' bottom zone and pbxDrug's height. Moving onto pbxDrug therefore keeps the bar open.
            If pbxDrug.Visible = False Or Y < Me.ClientSize.Height - 4 - buttonSize - pbxDrug.Height Then
                ' trackBaralwaysVisible pins the bar, so neither hiding nor the one-time repaint
                ' happens.
                If trackBaralwaysVisible = False Then
                    hideTrackBar()
                    If rewriteFlag = True Then
                        ' Swap-redraw-restore: the live search settings are saved in the org*
                        ' variables, the last* settings are installed, the page is drawn, and the
                        ' live settings are put back. The repaint uses the last search's settings
                        ' while the live search state ends up unchanged.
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
                        ' Must stay between the swap and the restore. Called after the restore, it
                        ' would draw with the live settings instead.
                        wWritePage(startLine)
                        searchSetPositionMode = orgSearchSetPositionMode
                        searchSetPosition = orgSearchSetPosition
                        searchSetShift = orgSearchSetShift
                        searchTimeCounter = orgSearchTimeCounter
                        searchMode = orgSearchMode
                    End If
                    ' Cleared even when the bar is pinned, so the next repaint waits until the bar
                    ' is shown again.
                    rewriteFlag = False
                End If
            End If
        End If
        ' Opens the menu only from the hidden state. With menuOK at 1, any move over the panel,
        ' even inside the zone, takes the Else path and collapses the menu.
        If Y < checkYY And menuOK = 0 Then
            ' In _bScreenMode, Form43 is shown and closed straight away before the menu appears.
            If _bScreenMode = True Then
                Form43.Show()
                Form43.Close()
            End If
            ' Auto-move is paused only when none of these forms is visible. If any is open,
            ' cForm22 and the auto-move flags are left as they are.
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

                                                                                ' The current flag must be saved before it is
                                                                                ' cleared. The Else branch restores autoMoveEnabled
                                                                                ' from this saved value.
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
            ' Form17 and Form37 close whenever the menu opens, whatever the visibility chain above
            ' found.
            Form17.Close()
            Form37.Close()
            showMenuBar()
            ' With no file open (empty currentFilePath), the four menus that need a file are
            ' disabled.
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
            ' In clipboard mode the archive-file and image-view items are turned off.
            If clipboardMode = True Then
                書庫内ファイルAToolStripMenuItem.Enabled = False
                画像閲覧GToolStripMenuItem.Enabled = False
            End If
            ' The history menu is enabled only when at least one history entry exists.
            If historyCounter = 0 Then
                履歴RToolStripMenuItem.Enabled = False
            Else
                履歴RToolStripMenuItem.Enabled = True
            End If
            ' Marks the menu as shown. PictureBox9_MouseDown reads menuOK too.
            menuOK = 1
            ' In _bScreenMode the form places its own buttons at the top right, measured from
            ' Me.Width. Example: width 1280 puts quit at 1237, the dummy button at 1191 and
            ' minimise at 1145, 46 pixels apart.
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
            Exit Sub
        Else
            ' Reached when the cursor is outside the top zone or the menu is already open.
            ' Auto-move comes back only when autoMoveMode is positive and none of the listed forms
            ' is visible.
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
                                                                                    ' Restores the value saved when the menu opened.
                                                                                    autoMoveEnabled = autoMoveEnabled_beforeShift
                                                                                    ' AddOwnedForm makes cForm22 owned by this form, so
                                                                                    ' it stays above it and is minimised with it.
                                                                                    AddOwnedForm(cForm22)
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
            If clipboardMode = True Then
                書庫内ファイルAToolStripMenuItem.Enabled = False
            End If
            ' Collapses the menu. TrackBar1 is made visible directly, without showTrackBar and
            ' without setting rewriteFlag.
            menuOK = 0
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False

            btnMinimam.Visible = False
            btnMinimam.Enabled = False

            btnDummyButton.Visible = False
            TrackBar1.Visible = True
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Click handler with stages in a fixed order: a pending hotEvent reload, a magnify redraw,
    ''' touch-panel toggling of menu and bar, then collapsing the menu. After that comes file
    ''' opening when nothing is loaded, or a wheel-mode toggle or line step when a file is open.
    ''' </summary>
    Private Sub PictureBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseDown
        Dim intShift As Integer, X As Integer, Y As Integer
        ' A pending hotEvent makes this click reload the file and redraw, and nothing else.
        ' readFile sits between saveStartlineAndShioi and loadStartlineAndShiori, and that order
        ' has to be kept.
        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
            Exit Sub
        End If
        cursorHideFlag = False
        ' In magnify mode a click only repaints the current page.
        If magnifyFlag = True Then
            wWritePage(startLine)
            Exit Sub
        End If
        X = PictureBox9.PointToClient(Cursor.Position).X
        Y = PictureBox9.PointToClient(Cursor.Position).Y
        'ボタンのある高さ以上ならメニューバーを表示
        If topMarginPercentage < 100 Then
            ' Same top-zone height as in the hover handlers: half or full font size, capped at 30.
            checkYY = mainFontSize / 2
        Else
            checkYY = mainFontSize
        End If
        If checkYY > 30 Then checkYY = 30
        ' Touch-panel mode with clickMenuAndBar: clicks here do what hovering does in the
        ' MouseMove handlers.
        If touchPanelMode = True And clickMenuAndBar = True Then
            ' When PictureBox1 is not full height and the click is above PictureBox1's bottom
            ' zone, the bar is hidden and the click ends. This exit skips the one-time repaint
            ' below.
            If PictureBox1.Height <> Me.ClientSize.Height And Y <= PictureBox1.Height - 4 - buttonSize Then
                hideTrackBar()
                Exit Sub
            End If
            ' Click in the bottom zone shows the bar and collapses the menu. rewriteFlag makes a
            ' later click repaint once.
            If PictureBox9.Height = Me.ClientSize.Height And Y > PictureBox1.Height - 4 - buttonSize Then
                showTrackBar()
                hideMenuBar()
                btnQuit.Visible = False
                btnQuit.Enabled = False

                btnMinimam.Visible = False
                btnMinimam.Enabled = False

                btnDummyButton.Visible = False
                rewriteFlag = True
                Exit Sub
            End If
            ' Same swap-redraw-restore as in the hover handlers: repaint with the last* search
            ' settings, then restore the live ones.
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
            ' Unlike the hover handlers, auto-move is paused here without checking other forms.
            ' Form37's visibility is kept in continueWindowVisibleFlag before it is closed.
            If Y < checkYY And menuOK = 0 Then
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
                ' pageHeight follows PictureBox1's new height after the menu opens.
                pageHeight = PictureBox1.Height
                Exit Sub
            Else
                ' A touch click outside the top zone hides the window buttons. Auto-move is
                ' restored for any nonzero autoMoveMode, where the hover handlers require a
                ' positive value.
                btnQuit.Visible = False
                btnQuit.Enabled = False

                btnMinimam.Visible = False
                btnMinimam.Enabled = False

                btnDummyButton.Visible = False
                If autoMoveMode <> 0 Then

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
                If clipboardMode = True Then
                    書庫内ファイルAToolStripMenuItem.Enabled = False
                End If
                ' If the menu was open, the click only closes it and ends. Otherwise the same
                ' hiding runs and control falls through to the common code below, which can go on
                ' to open a file or step a line.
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
                End If
                hideMenuBar()
                btnQuit.Visible = False
                btnQuit.Enabled = False

                btnMinimam.Visible = False
                btnMinimam.Enabled = False

                btnDummyButton.Visible = False
                TrackBar1.Visible = True
                pageHeight = PictureBox1.Height
            End If
        End If
        ' Every click that reaches here closes Form17 and Form37, resets tipMsgCC to -1, collapses
        ' the menu and shows the track bar.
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
        ' X and Y are re-read from PictureBox8 but are not used by the code that follows.
        X = PictureBox8.PointToClient(Cursor.Position).X
        Y = PictureBox8.PointToClient(Cursor.Position).Y
        ' The menu is already collapsed above. Here a previously open menu only resets menuOK, and
        ' the click is consumed without opening or navigating.
        If menuOK = 1 Then
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False

            btnDummyButton.Visible = False
            menuOK = 0
        Else
            ' No file open: a right click opens the history list when there is history. Any other
            ' button reopens the last file or, failing that, the newest history entry.
            If currentFilePath = "" Then
                If e.Button = MouseButtons.Right Then
                    If historyCounter < 1 Then

                    Else
                        ' The four shiori slots are loaded from lastShiori1 to lastShiori4 before
                        ' fileHistory runs.
                        shiori(0) = lastShiori1
                        shiori(1) = lastShiori2
                        shiori(2) = lastShiori3
                        shiori(3) = lastShiori4

                        fileHistory()
                    End If
                Else
                    If lastFilePath <> "" Then
                        fileLastFileOpen()
                    Else
                        If historyCounter > 0 Then
                            newOpenFilePath = history(0).filePath

                            ' Stored history paths carry a prefix. If the first character is in
                            ' favouriteMarks, one character is removed, otherwise two (InStr
                            ' returns 0 when not found). Example: "ABfile" with A not a mark
                            ' becomes "file"; with A a mark it becomes "Bfile".
                            If InStr(favouriteMarks, Strings.Left(newOpenFilePath, 1)) <> 0 Then
                                newOpenFilePath = Mid(newOpenFilePath, 2)
                            Else
                                newOpenFilePath = Mid(newOpenFilePath, 3)
                            End If

                            filePictureBoxDropOpen(newOpenFilePath)
                        Else
                        End If
                    End If
                End If
                Exit Sub
            End If
            ' The middle button toggles the wheel between line and page scrolling. The tooltip is
            ' updated if enabled, and cForm2's radio buttons are synced so the options window
            ' matches.
            If e.Button = MouseButtons.Middle Then
                If wheelFunctionLine = True Then
                    wheelFunctionLine = False
                    If toolTipFlag = True Then toolTipMsg.SetToolTip(PictureBox9, "ページスクロール")
                Else
                    wheelFunctionLine = True
                    If toolTipFlag = True Then toolTipMsg.SetToolTip(PictureBox9, "行スクロール")
                End If
                If wheelFunctionLine = True Then
                    cForm2.rbnWheelLine.Checked = True
                    cForm2.rbnWheelPage.Checked = False
                Else
                    cForm2.rbnWheelLine.Checked = False
                    cForm2.rbnWheelPage.Checked = True
                End If
                ' The auto-hide radios are resynced from cursorAutoHide, even though this click
                ' does not change it.
                If cursorAutoHide = True Then
                    cForm2.rbnAutoHideOn.Checked = True
                    cForm2.rbnAutoHideOff.Checked = False
                Else
                    cForm2.rbnAutoHideOn.Checked = False
                    cForm2.rbnAutoHideOff.Checked = True
                End If

                Exit Sub
            End If
            '戻るか進むか
            If e.Button = MouseButtons.Right Then
                ' The right button steps forward a line. Left, and any other button besides
                ' middle, steps back.
                moveToNextLine()
            Else
                moveToBackLine()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Hover logic for PictureBox9, matching PictureBox8_MouseMove but using PictureBox9's
    ''' coordinates and height. The touch check still tests PictureBox8.Left. Changes to one handler
    ''' normally need the same change in the other.
    ''' </summary>
    Private Sub PictureBox9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseMove
        If touchPanelMode = True And clickMenuAndBar = True Then Exit Sub
        cursorHideFlag = False
        If folderFileCount <= 1 And archiveFileCount <= 1 Then
            続きのファイルNToolStripMenuItem.Enabled = False
        Else
            続きのファイルNToolStripMenuItem.Enabled = True
        End If
        ' The exit depends on PictureBox8's position even though this handler serves PictureBox9.
        If touchPanelMode = True And rightSideBack = True Then
            If PictureBox8.Left <> 0 Then
                '背面なのでそのままreturn ?
                Exit Sub
            End If
        End If
        If magnifyFlag = True Then
            Exit Sub
        End If
        Dim X As Integer, Y As Integer
        X = PictureBox9.PointToClient(Cursor.Position).X
        Y = PictureBox9.PointToClient(Cursor.Position).Y
        'setMouseCursorがかからないので
        changeMouseCursor()
        'ボタンのある高さ以上ならメニューバーを表示
        If topMarginPercentage < 100 Then
            checkYY = mainFontSize / 2
        Else
            checkYY = mainFontSize
        End If
        If checkYY > 30 Then checkYY = 30
        ' Bottom zone of PictureBox9. Example: Height 700 and buttonSize 32 means Y above 664
        ' shows the bar.
        If PictureBox9.Height = Me.ClientSize.Height And Y > PictureBox9.Height - 4 - buttonSize Then
            showTrackBar()
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False

            btnMinimam.Visible = False
            btnMinimam.Enabled = False

            btnDummyButton.Visible = False
            rewriteFlag = True
        Else
            ' pbxDrug keeps the bar open while the cursor is over it.
            If pbxDrug.Visible = False Or Y < Me.ClientSize.Height - 4 - buttonSize - pbxDrug.Height Then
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
                        ' The repaint has to stay between installing the last* settings and
                        ' restoring the org* ones.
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
        End If
        ' Opens the menu only when it is hidden. With menuOK at 1, a move takes the Else path and
        ' collapses it.
        If Y < checkYY And menuOK = 0 Then
            If _bScreenMode = True Then
                Form43.Show()
                Form43.Close()
            End If
            ' Auto-move is paused only when none of the listed forms is visible. The flag is saved
            ' first so the Else branch can restore it.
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
            Form17.Close()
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
            ' Window buttons are placed from Me.Width at offsets 43, 89 and 135, as in the
            ' PictureBox8 handler.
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
            Exit Sub
        Else
            ' Auto-move is restored only for a positive autoMoveMode with no listed form open.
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
                                                                                    AddOwnedForm(cForm22)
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
            If clipboardMode = True Then
                書庫内ファイルAToolStripMenuItem.Enabled = False
            End If
            ' Collapses the menu and shows TrackBar1 directly, leaving rewriteFlag unchanged.
            menuOK = 0
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False

            btnMinimam.Visible = False
            btnMinimam.Enabled = False

            btnDummyButton.Visible = False
            TrackBar1.Visible = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The page-mode button first clears lupeMode and resets the cursor. A right click opens
    ''' pageDesign only; other buttons close Form17 and Form37 and then switch the page mode.
    ''' </summary>
    Private Sub btnWpage_MouseDown(sender As Object, e As MouseEventArgs) Handles btnWpage.MouseDown
        lupeMode = False
        resetMouseCursor()
        If e.Button = MouseButtons.Right Then
            pageDesign()
            Exit Sub
        End If
        Form17.Close()
        Form37.Close()
        doChangeWpageMode()
    End Sub


    ''' <summary>
    ''' Moves the four panels back to the top and hides the single-page buttons. It does not touch
    ''' the quit, minimise and dummy buttons, which is why each caller hides those itself.
    ''' </summary>
    Public Sub hideMenuBar()
        ' PictureBox7, 8 and 9 always copy PictureBox1's Top, so all four move together.
        PictureBox1.Top = 0
        PictureBox7.Top = PictureBox1.Top
        PictureBox8.Top = PictureBox1.Top
        PictureBox9.Top = PictureBox1.Top
        btnSinglePageNext.Visible = False
        btnSinglePageNext.Enabled = False
        btnSinglePageBack.Visible = False
        btnSinglePageBack.Enabled = False

    End Sub
    ''' <summary>
    ''' Shifts the panels down 30 pixels to leave a strip for the menu. The window buttons are
    ''' hidden here outside _bScreenMode; in _bScreenMode the callers place and show them.
    ''' </summary>
    Public Sub showMenuBar()
        PictureBox1.Top = 30
        PictureBox7.Top = PictureBox1.Top
        PictureBox8.Top = PictureBox1.Top
        PictureBox9.Top = PictureBox1.Top
        If _bScreenMode = False Then
            btnQuit.Visible = False
            btnQuit.Enabled = False

            btnMinimam.Visible = False
            btnMinimam.Enabled = False

            btnDummyButton.Visible = False
        End If
        ' With writeFaceMode set, the single-page buttons are left alone.
        If writeFaceMode = True Then Exit Sub
        ' The single-page buttons appear only when wPageMode is -1. They sit in the 30-pixel
        ' strip, so Top works out to 0.
        If wPageMode = -1 Then
            btnSinglePageNext.Visible = True
            btnSinglePageNext.Enabled = True
            btnSinglePageBack.Visible = True
            btnSinglePageBack.Enabled = True

            btnSinglePageNext.Top = PictureBox1.Top - 30
            btnSinglePageBack.Top = PictureBox1.Top - 30
            ' In _bScreenMode, Back sits left of the window buttons and Next sits 8 pixels left of
            ' Back. Example: width 1280 with 40-pixel buttons puts Back at 1099 and Next at 1051.
            ' Otherwise both are aligned 8 pixels inside PictureBox1's right edge.
            If _bScreenMode = True Then
                btnSinglePageBack.Left = Me.Width - 181
                btnSinglePageNext.Left = btnSinglePageBack.Left - btnSinglePageNext.Width - 8
            Else
                btnSinglePageBack.Left = PictureBox1.Right - btnSinglePageBack.Width - 8
                btnSinglePageNext.Left = btnSinglePageBack.Left - btnSinglePageNext.Width - 8
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hovering swaps in the Dark resource image, and MouseLeave puts the normal one back.
    ''' </summary>
    Private Sub btnSinglePageNext_MouseEnter(sender As Object, e As EventArgs) Handles btnSinglePageNext.MouseEnter
        btnSinglePageNext.BackgroundImage = My.Resources.singlePageNextButtonDark
    End Sub

    Private Sub btnSinglePageNext_MouseLeave(sender As Object, e As EventArgs) Handles btnSinglePageNext.MouseLeave
        btnSinglePageNext.BackgroundImage = My.Resources.singlePageNextButton
    End Sub

    Private Sub btnSinglePageBack_MouseEnter(sender As Object, e As EventArgs) Handles btnSinglePageBack.MouseEnter
        btnSinglePageBack.BackgroundImage = My.Resources.singlePageBackButtonDark
    End Sub

    Private Sub btnSinglePageBack_MouseLeave(sender As Object, e As EventArgs) Handles btnSinglePageBack.MouseLeave
        btnSinglePageBack.BackgroundImage = My.Resources.singlePageBackButton
    End Sub

    ''' <summary>
    ''' A left click moves to the next page; any other button moves back. singlePageMove is -1 only
    ''' for the duration of the move and is reset to 0 afterwards.
    ''' </summary>
    Private Sub btnSinglePageNext_MouseDown(sender As Object, e As MouseEventArgs) Handles btnSinglePageNext.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            singlePageMove = -1
            moveToNextPage()
            singlePageMove = 0

            ' Realigns the side panels to PictureBox1's Top after the move.
            PictureBox7.Top = PictureBox1.Top
            PictureBox8.Top = PictureBox1.Top
            PictureBox9.Top = PictureBox1.Top
        Else
            singlePageMove = -1
            moveToBackPage()
            singlePageMove = 0
            PictureBox7.Top = PictureBox1.Top
            PictureBox8.Top = PictureBox1.Top
            PictureBox9.Top = PictureBox1.Top
        End If
    End Sub

End Class
