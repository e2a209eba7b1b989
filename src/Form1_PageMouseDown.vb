Imports System.IO.Compression
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '********************************************************************************************************************************
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        Dim xx, yy As Integer
        Dim n As Integer
        '-----------------------------------------------------------
        If hotEvent = True Then
            saveStartlineAndShioi()
            readFile()
            loadStartlineAndShiori()
            wWritePage(startLine)
            hotEvent = False
            Exit Sub
        End If
        '=================
        cursorHideFlag = False
        ' While a magnified view is showing, any click just redraws the normal page. This handler
        ' does not clear magnifyFlag.
        If magnifyFlag = True Then
            wWritePage(startLine)
            Exit Sub
        End If
        '*************************
        Dim XX1 As Integer = Me.PictureBox1.PointToClient(System.Windows.Forms.Cursor.Position).X
        Dim YY1 As Integer = Me.PictureBox1.PointToClient(System.Windows.Forms.Cursor.Position).Y
        '-----------------------------------------------------------------------
        If topMarginPercentage < 100 Then
            checkYY = CInt(mainFontSize / 2)
        Else
            checkYY = mainFontSize
        End If
        If checkYY > 30 Then checkYY = 30
        ' With touchPanelMode and clickMenuAndBar both set, clicks near the top and bottom edges
        ' work the menu and the track bar. Page turning is reached only if this block does not
        ' exit.
        If (touchPanelMode = True And clickMenuAndBar = True) Then
            ' The picture box is compared with the form's client height. When they are equal, the
            ' picture box fills the form and the track bar is treated as hidden.
            Dim clientSize As System.Drawing.Size = Me.ClientSize
            '**********************************
            If startingFlag = False Then
                ' A shorter picture box means the track bar is showing. A click above the bar
                ' strip then only hides it. This is skipped while startingFlag is set.
                If Me.PictureBox1.Height <> clientSize.Height And YY1 <= (Me.PictureBox1.Height - 4 - buttonSize) Then
                    Call hideTrackBar()
                    Exit Sub
                End If
            End If
            '*********************************
            If Me.PictureBox1.Height = clientSize.Height And YY1 > (Me.PictureBox1.Height - 4 - buttonSize) Then
                Call showTrackBar()
                Call hideMenuBar()
                '======
                btnQuit.Visible = False
                btnQuit.Enabled = False
                btnMinimam.Visible = False
                btnMinimam.Enabled = False
                btnDummyButton.Visible = False
                '======
                rewriteFlag = True
                Exit Sub
            End If
            '*******************************
            If trackBaralwaysVisible = False Then
                hideTrackBar()
                '==========================
                If rewriteFlag = True Then
                    orgSearchSetPositionMode = searchSetPositionMode
                    orgSearchSetPosition = searchSetPosition
                    orgSearchSetShift = searchSetShift
                    orgSearchTimeCounter = searchTimeCounter
                    orgSearchMode = searchMode
                    '*****************************
                    searchSetPositionMode = lastSearchSetPositionMode
                    searchSetPosition = lastSearchSetPosition
                    searchSetShift = lastSearchSetShift
                    searchTimeCounter = lastSearchTimeCounter
                    searchMode = lastSearchMode
                    Call wWritePage(startLine)
                    searchSetPositionMode = orgSearchSetPositionMode
                    searchSetPosition = orgSearchSetPosition
                    searchSetShift = orgSearchSetShift
                    searchTimeCounter = orgSearchTimeCounter
                    searchMode = orgSearchMode
                End If
                ' rewriteFlag is cleared even when no redraw happened, so the swap runs only once
                ' per showing of the bar.
                rewriteFlag = False
            End If
            '==============================
            If (YY1 < checkYY And menuOK = 0) Then
                autoMoveEnabled_beforeShift = autoMoveEnabled
                cForm22.Hide()
                autoMoveEnabled = False
                Form17.Close()
                ' Form37's visibility is recorded before it is closed.
                continueWindowVisibleFlag = Form37.Visible
                Form37.Close()
                Call showMenuBar()
                '-------------------------------------------------------------
                If currentFilePath = "" Then
                    ツールToolStripMenuItem.Enabled = False
                    検索ToolStripMenuItem.Enabled = False
                    表示VToolStripMenuItem.Enabled = False
                    '------
                    再読込RToolStripMenuItem.Enabled = False
                Else
                    ツールToolStripMenuItem.Enabled = True
                    検索ToolStripMenuItem.Enabled = True
                    表示VToolStripMenuItem.Enabled = True
                    '------
                    再読込RToolStripMenuItem.Enabled = True
                End If
                ' In clipboardMode the archive-file and image-viewing items are disabled. This
                ' block never re-enables them.
                If clipboardMode Then
                    書庫内ファイルAToolStripMenuItem.Enabled = False
                    画像閲覧GToolStripMenuItem.Enabled = False

                End If
                ' The history item is enabled only when at least one history entry exists.
                If historyCounter = 0 Then
                    履歴RToolStripMenuItem.Enabled = False
                Else
                    履歴RToolStripMenuItem.Enabled = True
                End If
                ' menuOK = 1 marks the menu as open. The close branch of the touch block and the
                ' non-touch check further down both test it.
                menuOK = 1
                ' In _bScreenMode the quit, dummy and minimise buttons are laid out at the top
                ' right, 43, 89 and 135 pixels from the right edge, 46 pixels apart.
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
                ' pageHeight is taken again because showing the menu can change the picture box
                ' height.
                pageHeight = PictureBox1.Height
                Exit Sub
            Else
                ' This branch runs for any click outside the top strip, or any click while the
                ' menu is already open.
                btnQuit.Visible = False
                btnQuit.Enabled = False
                btnMinimam.Visible = False
                btnMinimam.Enabled = False
                btnDummyButton.Visible = False
                ' Auto move and its control window come back only when autoMoveMode is not 0.
                If autoMoveMode <> 0 Then
                    autoMoveEnabled = autoMoveEnabled_beforeShift
                    Me.AddOwnedForm(cForm22)
                    cForm22.Show()
                    Call setAutoMovePauseButton()
                End If
                ツールToolStripMenuItem.Enabled = True
                検索ToolStripMenuItem.Enabled = True
                表示VToolStripMenuItem.Enabled = True
                '------
                再読込RToolStripMenuItem.Enabled = True
                履歴RToolStripMenuItem.Enabled = True
                ' Only the archive-file item is disabled again here; the image-viewing item keeps
                ' its state.
                If clipboardMode Then
                    書庫内ファイルAToolStripMenuItem.Enabled = False

                End If

                ' If the menu was open, this click only closes it. Otherwise handling goes on to
                ' page turning.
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
                    Exit Sub
                Else
                    ' With the menu closed, the bars are tidied and handling falls through to the
                    ' common code below.
                    Call hideMenuBar()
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
        '===========================
        Form17.Close()
        continueWindowVisibleFlag = Form37.Visible
        Form37.Close()
        '**********************************************
        tipMsgCC = -1
        Call hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        TrackBar1.Visible = True
        '******************************************************************************
        xx = Me.PictureBox1.PointToClient(System.Windows.Forms.Cursor.Position).X
        yy = Me.PictureBox1.PointToClient(System.Windows.Forms.Cursor.Position).Y
        ' Outside touch mode, a click with the menu open only closes the menu.
        If menuOK = 1 Then
            Call hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False
            menuOK = 0
            Exit Sub
        End If
        '***********************************
        If currentFilePath = "" Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If historyCounter < 1 Then Exit Sub
                shiori(0) = lastShiori1
                shiori(1) = lastShiori2
                shiori(2) = lastShiori3
                shiori(3) = lastShiori4
                Call fileHistory()
            Else
                If lastFilePath <> "" Then
                    Call fileLastFileOpen()
                Else
                    If historyCounter > 0 Then
                        newOpenFilePath = history(0).filePath
                        ' History paths carry a prefix. It is one character when that character is
                        ' in favouriteMarks, otherwise two characters.
                        If InStr(favouriteMarks, Strings.Left(newOpenFilePath, 1)) <> 0 Then
                            ' For example, if favouriteMarks held "*", then "*C:\a.txt" becomes
                            ' "C:\a.txt", while "abC:\a.txt" loses both leading characters.
                            newOpenFilePath = Mid(newOpenFilePath, 2)
                        Else
                            newOpenFilePath = Mid(newOpenFilePath, 3)
                        End If
                        Call filePictureBoxDropOpen(newOpenFilePath)
                    Else
                        Exit Sub
                    End If
                End If
            End If
            Exit Sub
        End If
        '***************************************
        If lupeMode = True Then
            autoMoveEnabled = False
            Call setAutoMovePauseButton()
            magnifyFlag = True
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Call magnifyPicture(xx, yy, 3)
            Else
                Call magnifyPicture(xx, yy, 2)
            End If
            ' The hint tooltip is shown only while lupeToolTipFlag is above 0. It drops by one
            ' each time, so the hint appears a limited number of times.
            If toolTipFlag = True And lupeToolTipFlag > 0 Then
                toolTipMsg.SetToolTip(Me.PictureBox1, "左クリック：２倍に拡大" & vbCrLf & "右クリック：３倍に拡大")
                lupeToolTipFlag = lupeToolTipFlag - 1
            Else
                toolTipMsg.SetToolTip(Me.PictureBox1, "")
            End If
            Exit Sub
        End If
        '************************************
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                singlePageMove = -1
                Call moveToBackPage()
                singlePageMove = 0
                PictureBox7.Top = PictureBox1.Top
                PictureBox8.Top = PictureBox1.Top
                PictureBox9.Top = PictureBox1.Top
                Exit Sub
            Else
                singlePageMove = -1
                Call moveToNextPage()
                singlePageMove = 0
                PictureBox7.Top = PictureBox1.Top
                PictureBox8.Top = PictureBox1.Top
                PictureBox9.Top = PictureBox1.Top
                Exit Sub
            End If
        End If
        '=================================================================
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            If wheelFunctionLine = True Then
                wheelFunctionLine = False
                If toolTipFlag = True Then toolTipMsg.SetToolTip(Me.PictureBox1, "ページスクロール")
            Else
                wheelFunctionLine = True
                If toolTipFlag = True Then toolTipMsg.SetToolTip(Me.PictureBox1, "行スクロール")
            End If
            '-----------------------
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
            Exit Sub
        End If
        '********************************
        If wPageMode = 0 Then
            If xx <= leftMargin Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    Call moveToBackLine()
                    Exit Sub
                Else
                    Call moveToNextLine()
                    Exit Sub
                End If
            End If
        End If
        ' The text block is lineSize columns of mainFontSize plus lineSize - 1 gaps of lineSpace.
        ' For example, 20 columns, font 24 and space 8 give 480 + 152 = 632 pixels after
        ' leftMargin. Past that edge the buttons work the other way round. This check applies in
        ' every page mode.
        If xx >= leftMargin + (lineSize * mainFontSize) + ((CInt(lineSize - 1)) * lineSpace) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Call moveToNextLine()
                Exit Sub
            Else
                Call moveToBackLine()
                Exit Sub
            End If
        End If
        '***********************
        If chuukiMax1 >= 1 Then
            For n = 0 To CInt(chuukiMax1 - 1)
                If xx >= (lineSize - chuukiPosition1(n).mm) * (mainFontSize + lineSpace) + leftMargin And _
                   xx <= (lineSize - chuukiPosition1(n).mm + 1) * (mainFontSize + lineSpace) + leftMargin And _
                   yy >= (chuukiPosition1(n).nn - 1) * (mainFontSize + characterSpace) + topMargin - (mainFontSize * (chuukiPosition1(n).fontmagni - 1)) And _
                   yy <= (chuukiPosition1(n).nn) * (mainFontSize + characterSpace) + topMargin Then
                    '----------------------
                    If InStr(chuukiPosition1(n).str.ToLower, ".png") <> 0 Or _
                       InStr(chuukiPosition1(n).str.ToLower, ".jpg") <> 0 Or _
                       InStr(chuukiPosition1(n).str.ToLower, ".gif") <> 0 Or _
                       InStr(chuukiPosition1(n).str.ToLower, ".bmp") <> 0 Then
                        If cc_last = n Then
                            cc_last = -1
                            Form10.Close()
                        Else
                            cc_last = n
                            Call writeChuukiPicture(chuukiPosition1(n).str, _
                                                    PictureBox1.Left + xx, _
                                                    PictureBox1.Top + yy, 0)
                        End If
                        Exit Sub
                    End If
                    '-----------------------------
                    If touchPanelMode = True And leftClickChuuki = True Then
                        If tipMsgCC <> n Then
                            toolTipMsg.SetToolTip(Me.PictureBox1, chuukiPosition1(n).str)
                            tipMsgCC = n
                        End If
                        Exit Sub
                    End If
                    '----------------------------
                    If InStr(chuukiPosition1(n).str.ToLower, ".csv") <> 0 Then
                        If cc_last = n Then
                            cc_last = -1
                            Form14.Close()
                        Else
                            cc_last = n
                            ' The window is placed at the top-left of the note's column.
                            Call writeCSV(chuukiPosition1(n).str, _
                                          CInt((lineSize - chuukiPosition1(n).mm) * (mainFontSize + lineSpace) + leftMargin), _
                                          CInt((chuukiPosition1(n).nn - 1) * (mainFontSize + characterSpace) + topMargin))
                        End If
                        Exit Sub
                    End If
                    '-----------------------------
                    If InStr(chuukiPosition1(n).str.ToLower, ".txt") <> 0 Then
                        If cc_last = n Then
                            cc_last = -1
                            Form15.Close()
                        Else
                            cc_last = n
                            Call writeTXT(chuukiPosition1(n).str, _
                                          CInt((lineSize - chuukiPosition1(n).mm) * (mainFontSize + lineSpace) + leftMargin), _
                                          CInt((chuukiPosition1(n).nn - 1) * (mainFontSize + characterSpace) + topMargin))
                        End If
                        Exit Sub
                    End If
                End If
            Next
        End If
        '------------
        If touchPanelMode = True And rightSideBack = True Then
            If wPageMode = -1 Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    Call moveToNextPage()
                    Exit Sub
                Else
                    Call moveToBackPage()
                    Exit Sub
                End If
            End If
            If xx <= leftMargin + (((lineSize * mainFontSize) + ((CInt(lineSize - 1)) * lineSpace)) / 2) Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    Call moveToBackPage()
                    Exit Sub
                Else
                    Call moveToNextPage()
                    Exit Sub
                End If
            Else
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    Call moveToNextPage()
                    Exit Sub
                Else
                    Call moveToBackPage()
                    Exit Sub
                End If
            End If
        Else
            ' By default a left click goes to the next page and a right click to the previous one.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Call moveToBackPage()
                Exit Sub
            Else
                Call moveToNextPage()
                Exit Sub
            End If
        End If
    End Sub
    '*****************************************************************************
    Private Sub PictureBox1_MouseEnter(sender As Object, e As System.EventArgs) Handles PictureBox1.MouseEnter
        ' On entering the page area the cursor is updated, then the open file is checked for a
        ' newer last-write time than dtOldUpdate.
        Call changeMouseCursor()
        ' A changed file is reloaded at once, or the user is asked through Form32 when
        ' updateManual is set. The HTML file used for opened URLs is not checked.
        If checkUpdate = False Then Exit Sub
        If InStr(currentFilePath, "\$openurlhtml$.html") <> 0 Then Exit Sub
        Try
            ' An exception from the time lookup, the reload or the dialog ends the check silently.
            ' In that case dtOldUpdate keeps its old value, so the check runs again on the next
            ' enter.
            dtNewUpdate = File.GetLastWriteTime(currentFilePath)
            If dtOldUpdate < dtNewUpdate Then
                If updateManual = False Then
                    Call fileReOpen()
                    dtOldUpdate = dtNewUpdate
                    Exit Sub
                End If
                '--------------------------------------
                Dim F As New Form32
                F.ShowDialog()
                If reopenYesFlag = True Then
                    Call fileReOpen()
                End If
                ' The new time is stored even if the user declines, so the question comes back
                ' only after the next change.
                dtOldUpdate = dtNewUpdate
            End If
        Catch ex As Exception
            '何もしない
        End Try
    End Sub
    '************************************************************************************************************
    Private Sub PictureBox1_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox1.MouseLeave
        ' Leaving the page area restores the default cursor and clears any note or hint tooltip.
        Me.Cursor = Cursors.Default
        toolTipMsg.SetToolTip(Me.PictureBox1, "")
    End Sub
End Class
