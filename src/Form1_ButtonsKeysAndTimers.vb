' Partial class of the main reading form that turns clicks on the menu items and quick buttons,
' key presses, the tray icon and two timers into calls on the shared modules. The modules do the
' page moves, bookmarks, searches, screen-mode changes and file actions. Handlers pass state
' through shared variables such as startLine, currentLine, lupeMode and singlePageMove. Most
' button handlers first leave loupe mode, reset the cursor and close Form17 and Form37, then
' branch on which mouse button was pressed. Timer2 drives automatic page or line advance and
' follows window size changes while _bScreenMode is set. Timer1 watches the cursor to hide Form29
' and to set the cursor-hide flag, and the minimize button and SizeChanged together restore full
' screen after a minimize.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '--------------------メニュー--------------------
    Private Sub 拡大表示ルーペLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 拡大表示ルーペLToolStripMenuItem.Click
        ' Before running the action, the menu is closed: menuOK is cleared, the menu bar is
        ' hidden, and the quit, minimize and dummy buttons are hidden and disabled, the same steps
        ' other menu paths use.
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        ' Entering loupe mode needs an OK in the confirmation box, and Cancel leaves the mode
        ' unchanged; leaving loupe mode switches back at once with no prompt.
        If Not lupeMode Then
            If MessageBox.Show("ルーペ・モードにします" & vbCrLf & vbCrLf & "　左クリック ： ２倍に拡大" & vbCrLf & "　右クリック ： ３倍に拡大" & vbCrLf & vbCrLf & "クイックボタンやトラックバーのクリック、メニューの選択を行うと通常モードに戻ります", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Asterisk) = DialogResult.OK Then Module20_諸機能実行.changeLupeMode()
        Else
            Module20_諸機能実行.changeLupeMode()
        End If
    End Sub

    Private Sub 続きのファイルNToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 続きのファイルNToolStripMenuItem.Click
        ' Same menu-closing steps as the loupe item, done before the continue-file action so the
        ' menu is gone while it runs.
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        Module16.fileContinueFile()
    End Sub

    Private Sub 自動ページ行送りAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自動ページ行送りAToolStripMenuItem.Click
        Module20_諸機能実行.doAutoMoveSetting()
    End Sub

    Private Sub 見開き表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 見開き表示ToolStripMenuItem.Click
        Module19_移動_サイズ変更.doChangeWpageMode()
    End Sub

    Private Sub 見開き時１ページ進むAToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' singlePageMove is -1 only for the length of the page-move call and is reset to 0
        ' straight after, so later ordinary page moves see 0.
        singlePageMove = -1
        Module19_移動_サイズ変更.moveToNextPage()
        singlePageMove = 0
        ' After the one-page move, PictureBox7, 8 and 9 get PictureBox1's Top, so all four boxes
        ' line up vertically again.
        PictureBox7.Top = PictureBox1.Top
        PictureBox8.Top = PictureBox1.Top
        PictureBox9.Top = PictureBox1.Top
    End Sub

    Private Sub 見開き時１ページ戻るBToolStripMenuItem_Click(sender As Object, e As EventArgs)
        singlePageMove = -1
        Module19_移動_サイズ変更.moveToBackPage()
        singlePageMove = 0
        PictureBox7.Top = PictureBox1.Top
        PictureBox8.Top = PictureBox1.Top
        PictureBox9.Top = PictureBox1.Top
    End Sub

    '--------------------全画面ボタン--------------------
    Private Sub btnFullScreenMode_MouseDown(sender As Object, e As MouseEventArgs) Handles btnFullScreenMode.MouseDown
        ' Loupe mode is cleared and the cursor reset before anything else, so any press on this
        ' button leaves loupe mode even when it only opens the dialog.
        lupeMode = False
        Module7_その他.resetMouseCursor()

        ' A right click opens Form30 modally and disposes it when it closes; any other button
        ' closes Form17 and Form37 and then switches the screen mode.
        If e.Button = MouseButtons.Right Then
            Dim settingDialog As New Form30
            settingDialog.ShowDialog()
            settingDialog.Dispose()
        Else
            My.Forms.Form17.Close()
            My.Forms.Form37.Close()
            Module19_移動_サイズ変更.changeFullScreenMode()
        End If
    End Sub

    '--------------------目印ボタン--------------------
    Private Sub btnmark1_MouseDown(sender As Object, e As MouseEventArgs) Handles btnMark1.MouseDown
        lupeMode = False
        Module7_その他.resetMouseCursor()
        My.Forms.Form17.Close()
        My.Forms.Form37.Close()

        ' Each bookmark button works the same way: a right click stores the bookmark with
        ' setShioriN, and any other button jumps to it with moveToShioriN. Only the number differs
        ' across the four handlers.
        If e.Button = MouseButtons.Right Then
            Module19_移動_サイズ変更.setShiori1()
        Else
            Module19_移動_サイズ変更.moveToShiori1()
        End If
        ' Focus goes back to PictureBox1 so that later key presses reach the form's key handling
        ' and not the button.
        PictureBox1.Focus()

        ' The track bar is shown or hidden to match trackBaralwaysVisible after every bookmark
        ' action.
        If Not trackBaralwaysVisible Then
            hideTrackBar()
        Else
            showTrackBar()
        End If
    End Sub

    Private Sub btnmark2_MouseDown(sender As Object, e As MouseEventArgs) Handles btnMark2.MouseDown
        lupeMode = False
        Module7_その他.resetMouseCursor()
        My.Forms.Form17.Close()
        My.Forms.Form37.Close()

        If e.Button = MouseButtons.Right Then
            Module19_移動_サイズ変更.setShiori2()
        Else
            Module19_移動_サイズ変更.moveToShiori2()
        End If
        PictureBox1.Focus()

        If Not trackBaralwaysVisible Then
            hideTrackBar()
        Else
            showTrackBar()
        End If
    End Sub

    Private Sub btnmark3_MouseDown(sender As Object, e As MouseEventArgs) Handles btnMark3.MouseDown
        lupeMode = False
        Module7_その他.resetMouseCursor()
        My.Forms.Form17.Close()
        My.Forms.Form37.Close()

        If e.Button = MouseButtons.Right Then
            Module19_移動_サイズ変更.setShiori3()
        Else
            Module19_移動_サイズ変更.moveToShiori3()
        End If
        PictureBox1.Focus()

        If Not trackBaralwaysVisible Then
            hideTrackBar()
        Else
            showTrackBar()
        End If
    End Sub

    Private Sub btnmark4_MouseDown(sender As Object, e As MouseEventArgs) Handles btnMark4.MouseDown
        lupeMode = False
        Module7_その他.resetMouseCursor()
        My.Forms.Form17.Close()
        My.Forms.Form37.Close()

        If e.Button = MouseButtons.Right Then
            Module19_移動_サイズ変更.setShiori4()
        Else
            Module19_移動_サイズ変更.moveToShiori4()
        End If
        PictureBox1.Focus()

        If Not trackBaralwaysVisible Then
            hideTrackBar()
        Else
            showTrackBar()
        End If
    End Sub

    '--------------------先頭ボタン--------------------
    Private Sub btnTop_MouseDown(sender As Object, e As MouseEventArgs) Handles btnTop.MouseDown
        ' The current PictureBox1 height is saved here and put back after the page is redrawn or
        ' searched, with PictureBox7 to 9 set to the same height.
        pageHeight = PictureBox1.Height

        ' While Form4 is open, its picture-search check box and two numeric values are copied into
        ' the shared variables first, so the search below uses what is on screen now.
        If My.Forms.Form4.Visible Then
            chkSearchPictureChecked = My.Forms.Form4.chkSearchPicture.Checked
            nullLineNumber = CInt(My.Forms.Form4.numNullLineNumber.Value)
            fastMovePage = CInt(My.Forms.Form4.numFastMovePage.Value)
        End If

        lupeMode = False
        Module7_その他.resetMouseCursor()
        My.Forms.Form17.Close()
        My.Forms.Form37.Close()

        If e.Button = MouseButtons.Middle Then
            '最終ページの先頭行
            Dim lastPageLine As Integer = lastLine
            ' Steps down to the largest multiple of lineSize not above lastLine, which is the
            ' first line of the last page. Example: lastLine 103 and lineSize 20 give 102, 101,
            ' then stop at 100.
            Do Until lastPageLine = Int(lastPageLine / lineSize) * lineSize
                lastPageLine = lastPageLine - 1
            Loop

            If startLine <> 0 And Not startLine = lastPageLine Then currentLine = startLine
            If startLine = 0 Then
                startLine = currentLine
            Else
                startLine = 0
            End If
            Module17.wWritePage(startLine)
            PictureBox1.Focus()

            ' Restores the height saved at entry and makes PictureBox7, 8 and 9 match it, because
            ' the redraw can change PictureBox1's height.
            PictureBox1.Height = pageHeight
            PictureBox7.Height = PictureBox1.Height
            PictureBox8.Height = PictureBox1.Height
            PictureBox9.Height = PictureBox1.Height
        Else
            If e.Button = MouseButtons.Right Then
                ' With touchPanelMode and TopEndFunction both set, a right click does the same top
                ' toggle as a middle click and returns early, skipping the search and the shared
                ' height restore at the end.
                If touchPanelMode And TopEndFunction Then
                    Dim lastPageLine As Integer = lastLine
                    Do Until lastPageLine = Int(lastPageLine / lineSize) * lineSize
                        lastPageLine = lastPageLine - 1
                    Loop

                    If startLine <> 0 And Not startLine = lastPageLine Then currentLine = startLine
                    If startLine = 0 Then
                        startLine = currentLine
                    Else
                        startLine = 0
                    End If
                    Module17.wWritePage(startLine)
                    PictureBox1.Focus()

                    PictureBox1.Height = pageHeight
                    PictureBox7.Height = PictureBox1.Height
                    PictureBox8.Height = PictureBox1.Height
                    PictureBox9.Height = PictureBox1.Height
                    Exit Sub
                End If
                ' Otherwise the top button searches: right click forward, left click backward, the
                ' reverse of the end button.
                My.Forms.Form4.searchForward()
            Else
                My.Forms.Form4.searchBackward()
            End If

            PictureBox1.Height = pageHeight
            PictureBox7.Height = PictureBox1.Height
            PictureBox8.Height = PictureBox1.Height
            PictureBox9.Height = PictureBox1.Height
        End If
    End Sub

    '--------------------最終ボタン--------------------
    Private Sub btnEnd_MouseDown(sender As Object, e As MouseEventArgs) Handles btnEnd.MouseDown
        ' Mirror of the top button. A middle click toggles between the last page and a remembered
        ' line, and right and left clicks search in the opposite directions.
        pageHeight = PictureBox1.Height

        If My.Forms.Form4.Visible Then
            chkSearchPictureChecked = My.Forms.Form4.chkSearchPicture.Checked
            nullLineNumber = CInt(My.Forms.Form4.numNullLineNumber.Value)
            fastMovePage = CInt(My.Forms.Form4.numFastMovePage.Value)
        End If

        lupeMode = False
        Module7_その他.resetMouseCursor()
        My.Forms.Form17.Close()
        My.Forms.Form37.Close()

        If e.Button = MouseButtons.Middle Then
            '最終ページの先頭行
            Dim lastPageLine As Integer = lastLine
            Do Until lastPageLine = Int(lastPageLine / lineSize) * lineSize
                lastPageLine = lastPageLine - 1
            Loop

            If startLine <> 0 And Not startLine = lastPageLine Then currentLine = startLine
            If startLine = lastPageLine Then
                startLine = currentLine
            Else
                startLine = lastPageLine
            End If
            Module17.wWritePage(startLine)
            PictureBox1.Focus()

            PictureBox1.Height = pageHeight
            PictureBox7.Height = PictureBox1.Height
            PictureBox8.Height = PictureBox1.Height
            PictureBox9.Height = PictureBox1.Height
        Else
            If e.Button = MouseButtons.Right Then
                If touchPanelMode And TopEndFunction Then
                    Dim lastPageLine As Integer = lastLine
                    Do Until lastPageLine = Int(lastPageLine / lineSize) * lineSize
                        lastPageLine = lastPageLine - 1
                    Loop

                    If startLine <> 0 And Not startLine = lastPageLine Then currentLine = startLine
                    If startLine = lastPageLine Then
                        startLine = currentLine
                    Else
                        startLine = lastPageLine
                    End If
                    Module17.wWritePage(startLine)
                    PictureBox1.Focus()

                    PictureBox1.Height = pageHeight
                    PictureBox7.Height = PictureBox1.Height
                    PictureBox8.Height = PictureBox1.Height
                    PictureBox9.Height = PictureBox1.Height
                    Exit Sub
                End If
                ' On the end button a right click searches backward and a left click forward.
                My.Forms.Form4.searchBackward()
            Else
                My.Forms.Form4.searchForward()
            End If

            PictureBox1.Height = pageHeight
            PictureBox7.Height = PictureBox1.Height
            PictureBox8.Height = PictureBox1.Height
            PictureBox9.Height = PictureBox1.Height
        End If
    End Sub

    '--------------------外部プログラムボタン--------------------
    Private Sub btnExternal_MouseDown(sender As Object, e As MouseEventArgs) Handles btnExternal.MouseDown
        lupeMode = False
        Module7_その他.resetMouseCursor()
        My.Forms.Form17.Close()
        My.Forms.Form37.Close()

        ' A right click calls callExecute and then closes the menu bar and hides the quit,
        ' minimize and dummy buttons, as the menu handlers do.
        If e.Button = MouseButtons.Right Then
            Module20_諸機能実行.callExecute()
            menuOK = 0
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False
        Else
            ' The track bar is hidden here only when auto-hide, touch-panel mode and
            ' clickMenuAndBar are all set and it is not pinned visible. A pending rewriteFlag then
            ' redraws the current page once and is cleared.
            If trackBarAutoHide Then
                If touchPanelMode And clickMenuAndBar Then
                    If Not trackBaralwaysVisible Then
                        hideTrackBar()
                        If rewriteFlag Then Module17.wWritePage(startLine)
                        rewriteFlag = False
                    End If
                End If
            End If
            cForm12.setExecuteItem()
            PictureBox1.Focus()
            ' QBNumber minus one is passed as the index into the external program entries, the
            ' same zero-based index the key handler passes to executeProgram.
            Module20_諸機能実行.executeProgram(QBNumber - 1)
        End If
    End Sub

    Private Sub btnLupe_Click(sender As Object, e As EventArgs) Handles btnLupe.Click
        Module20_諸機能実行.changeLupeMode()
    End Sub

    '--------------------続きのファイルボタン--------------------
    Private Sub btnContinueFile_MouseDown(sender As Object, e As MouseEventArgs) Handles btnContinueFile.MouseDown
        lupeMode = False
        Module7_その他.resetMouseCursor()
        My.Forms.Form17.Close()
        My.Forms.Form37.Close()

        ' A right click calls fileHistory and then closes the menu and hides the window buttons,
        ' as the menu handlers do.
        If e.Button = MouseButtons.Right Then
            Module16.fileHistory()
            menuOK = 0
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False
        Else
            ' HitCancel is cleared before the loop, so an earlier cancel cannot end it at once.
            ' The same Form37 instance is shown modally again and again, with continueMode set
            ' back to 2 each time, until HitCancel is True. The form is disposed only after the
            ' loop ends.
            pageEndMessage = ""
            quickButtonMode = True
            HitCancel = False
            Dim continueForm As New Form37
            Do Until HitCancel
                continueMode = 2
                continueForm.ShowDialog()
            Loop
            continueForm.Dispose()
            menuOK = 0
            PictureBox1.Focus()
        End If
    End Sub

    '--------------------終了・最小化ボタン--------------------
    Private Sub btnQuit_Click(sender As Object, e As EventArgs) Handles btnQuit.Click
        Close()
    End Sub

    Private Sub btnMinimam_Click(sender As Object, e As EventArgs) Handles btnMinimam.Click
        ' The full-screen start line, font size and line size are saved before leaving full
        ' screen, so Form1_SizeChanged can rebuild the same view when the window is restored.
        fullScreenMinimizeStartLine = startLine
        fullScreenMinimizeMainFontSize = fullMainFontSize
        fullScreenMinimizeLinesize = fullLineSize
        Module19_移動_サイズ変更.toNormalScreenMode(1)
        ' fullScreenMinimize is set to 1 only after toNormalScreenMode has finished. Size changes
        ' made during that call therefore don't move the SizeChanged state machine, and only the
        ' minimize below does.
        fullScreenMinimize = 1
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnQuit_MouseEnter(sender As Object, e As EventArgs) Handles btnQuit.MouseEnter
        ' Hover styling only: the dark background image and a red text colour on enter, the normal
        ' image and near-white text on leave.
        btnQuit.BackgroundImage = My.Resources.QuitButtonDark
        btnQuit.ForeColor = Color.FromArgb(232, 17, 35)
    End Sub

    Private Sub btnQuit_MouseLeave(sender As Object, e As EventArgs) Handles btnQuit.MouseLeave
        btnQuit.BackgroundImage = My.Resources.QuitButton
        btnQuit.ForeColor = Color.FromArgb(251, 251, 251)
    End Sub

    Private Sub btnMinimam_MouseEnter(sender As Object, e As EventArgs) Handles btnMinimam.MouseEnter
        btnMinimam.BackgroundImage = My.Resources.MinimamButtonDark
        btnMinimam.ForeColor = Color.FromArgb(229, 229, 229)
    End Sub

    Private Sub btnMinimam_MouseLeave(sender As Object, e As EventArgs) Handles btnMinimam.MouseLeave
        btnMinimam.BackgroundImage = My.Resources.MinimamButton
        btnMinimam.ForeColor = Color.FromArgb(251, 251, 251)
    End Sub

    '--------------------ショートカット・キー--------------------
    Private Sub Form1_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        My.Forms.Form17.Close()
        My.Forms.Form37.Close()

        Dim i As Integer
        ' Only one modifier prefix is added, with Shift ahead of Ctrl and Ctrl ahead of Alt, so
        ' Ctrl+Shift+A becomes "Shift+A".
        Dim keyName As String = e.KeyCode.ToString()
        If e.Shift Then
            keyName = "Shift+" & keyName
        ElseIf e.Control Then
            keyName = "Ctrl+" & keyName
        ElseIf e.Alt Then
            keyName = "Alt+" & keyName
        End If

        ' keyText renames Return, PageUp and Next to the forms used in keyFunction. keyName keeps
        ' the raw names and is what the external-program loop compares, so those entries must
        ' store the unrenamed form.
        Dim keyText As String = Replace(keyName, "Return", "Enter")
        keyText = Replace(keyText, "PageUp", "PgUp")
        keyText = Replace(keyText, "Next", "PgDw")

        ' The position of the first keyFunction entry that matches decides the action. For
        ' example, a match at index 9 calls moveToTopPage, and indices 0 to 2 all go to the next
        ' page.
        For i = 0 To keyFunctionMax - 1
            If keyFunction(i) = keyText Then
                PictureBox1.Focus()
                Select Case i
                    Case 0 To 2
                        Module19_移動_サイズ変更.moveToNextPage()
                    Case 3
                        Module19_移動_サイズ変更.doChangeWpageMode()
                    Case 4 To 5
                        Module19_移動_サイズ変更.moveToBackPage()
                    Case 6
                        Module20_諸機能実行.doChangeAutoMovePage()
                    Case 7
                        Module19_移動_サイズ変更.moveToNextLine()
                    Case 8
                        Module19_移動_サイズ変更.moveToBackLine()
                    Case 9
                        Module19_移動_サイズ変更.moveToTopPage()
                    Case 10
                        Module19_移動_サイズ変更.moveToEndPage()
                    Case 11
                        ' Same one-page move as the menu handlers: singlePageMove is -1 only
                        ' during the call, and the side picture boxes are then lined up with
                        ' PictureBox1.
                        singlePageMove = -1
                        Module19_移動_サイズ変更.moveToNextPage()
                        singlePageMove = 0
                        PictureBox7.Top = PictureBox1.Top
                        PictureBox8.Top = PictureBox1.Top
                        PictureBox9.Top = PictureBox1.Top
                    Case 12
                        singlePageMove = -1
                        Module19_移動_サイズ変更.moveToBackPage()
                        singlePageMove = 0
                        PictureBox7.Top = PictureBox1.Top
                        PictureBox8.Top = PictureBox1.Top
                        PictureBox9.Top = PictureBox1.Top
                    Case 13
                        ' The key-driven search always uses search(0) as the search string,
                        ' whatever was set before.
                        searchString = search(0)
                        My.Forms.Form4.searchForward()
                    Case 14
                        searchString = search(0)
                        My.Forms.Form4.searchBackward()
                    Case 15
                        Module19_移動_サイズ変更.setShiori1()
                    Case 16
                        Module19_移動_サイズ変更.setShiori2()
                    Case 17
                        Module19_移動_サイズ変更.setShiori3()
                    Case 18
                        Module19_移動_サイズ変更.setShiori4()
                    Case 19
                        Module19_移動_サイズ変更.moveToShiori1()
                    Case 20
                        Module19_移動_サイズ変更.moveToShiori2()
                    Case 21
                        Module19_移動_サイズ変更.moveToShiori3()
                    Case 22
                        Module19_移動_サイズ変更.moveToShiori4()
                    Case 23
                        ' Each size change runs only while the matching control on cForm5 is
                        ' enabled, so a key cannot push past a limit the form has already reached.
                        If cForm5.pbxFontSizeUp.Enabled Then cForm5.doFontSizeUp()
                    Case 24
                        If cForm5.pbxFontSizeDown.Enabled Then cForm5.doFontSizeDown()
                    Case 25
                        If cForm5.btnWide.Enabled Then cForm5.doLineSizeUp()
                    Case 26
                        If cForm5.btnNarrow.Enabled Then cForm5.doLineSizeDown()
                    Case 27
                        ' The line-length changes are skipped while _bScreenMode is set.
                        If Not _bScreenMode Then
                            If cForm5.btnTall.Enabled Then cForm5.doLineLengthUp()
                        End If
                    Case 28
                        If Not _bScreenMode Then
                            If cForm5.btnSmall.Enabled Then cForm5.doLineLengthDown()
                        End If
                    Case 29
                        fileSelectFilterType = 1
                        Module16.callFileNewOpen("")
                    Case 30
                        Module16.fileReOpen()
                    Case 31
                        Module16.fileHistory()
                    Case 32
                        Module20_諸機能実行.doSearchString()
                    Case 33
                        Module20_諸機能実行.pageDesign()
                    Case 34
                        Module19_移動_サイズ変更.changeFullScreenMode()
                    Case 35
                        Module2.callSetting()
                    Case 36
                        Module16.fileClipboard()
                    Case 37
                        Module20_諸機能実行.callExecute()
                    Case 38
                        fileSelectFilterType = 1
                        Module16.fileArchive("")
                    Case 39
                        Module20_諸機能実行.taskTrayIn()
                    Case 40
                        Module20_諸機能実行.doChangeAutoMoveLine()
                    Case 41
                        Module16.fileContinueFile()
                    Case 42
                        Module18_読み込み_展開.saveSetting()
                    Case 43
                        Module18_読み込み_展開.LoadSetting()
                    Case 44
                        Module20_諸機能実行.aozorabunkoIndex()
                    Case 45
                        Module20_諸機能実行.fileUrl()
                    Case 46
                        Module19_移動_サイズ変更.moveToBackPage()
                    Case 47
                        Module2.callSettingText()
                End Select
                ' After the first match the handler returns, so external-program keys are checked
                ' only when no keyFunction entry matches.
                Exit Sub
            End If
        Next

        '外部プログラムのキー
        For i = 0 To executeMax - 1
            ' This loop does not stop at the first match, so every execute entry with this key
            ' runs, in index order.
            If execute(i).key = keyName Then Module20_諸機能実行.executeProgram(i)
        Next
    End Sub

    '--------------------タスクトレイから戻る--------------------
    Private Sub NotifyIcon1_Click(sender As Object, e As EventArgs) Handles NotifyIcon1.Click
        ' Restores the window from the tray: taskbar entry back, tray icon hidden, form shown, and
        ' the start line saved at tray entry redrawn. Full screen is re-entered only if it was
        ' active before.
        ShowInTaskbar = True
        NotifyIcon1.Visible = False
        MyBase.Show()
        startLine = taskTrayInStartLine
        Module17.wWritePage(startLine)
        If taskTrayFullFlag Then Module19_移動_サイズ変更.toFullScreenMode(0)
        taskTrayInMode = False
    End Sub

    '--------------------自動送りのタイマー--------------------
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' While _bScreenMode is set, a change in window size against the stored screenSizeX/Y is
        ' recorded, and the layout is rebuilt by going to normal mode and back to full screen.
        ' That tick then returns without advancing.
        If _bScreenMode Then
            If Not screenSizeX = Me.Width Or Not screenSizeY = Me.Height Then
                screenSizeX = Me.Width
                screenSizeY = Me.Height
                Module19_移動_サイズ変更.toNormalScreenMode(1)
                Module19_移動_サイズ変更.toFullScreenMode(0)
                Exit Sub
            End If
        End If

        ' The tick returns early unless an auto-move mode is chosen and auto-move is enabled.
        If autoMoveMode = 0 Then Exit Sub
        If Not autoMoveEnabled Then Exit Sub

        Module20_諸機能実行.setAutoMovePauseButton()

        Dim pageLines As Integer
        ' With wPageMode at -1 a page holds two pages of lines, so a page advance takes twice as
        ' many ticks.
        If wPageMode = -1 Then
            pageLines = lineSize * 2
        Else
            pageLines = lineSize
        End If

        Select Case autoMoveMode
            Case 1
                ' Picks one of the bar images from how much of the page time has passed, scaled to
                ' 0 to 11 with Math.Round (ties go to the even value). Example: pageLines 40 and
                ' autoMoveCount 20 give Round(5.5) = 6, so bar6 is shown.
                Select Case CInt(Math.Round(autoMoveCount / pageLines * 11))
                    Case 0
                        cForm22.btnPause.BackgroundImage = My.Resources.bar0
                    Case 1
                        cForm22.btnPause.BackgroundImage = My.Resources.bar1
                    Case 2
                        cForm22.btnPause.BackgroundImage = My.Resources.bar2
                    Case 3
                        cForm22.btnPause.BackgroundImage = My.Resources.bar3
                    Case 4
                        cForm22.btnPause.BackgroundImage = My.Resources.bar4
                    Case 5
                        cForm22.btnPause.BackgroundImage = My.Resources.bar5
                    Case 6
                        cForm22.btnPause.BackgroundImage = My.Resources.bar6
                    Case 7
                        cForm22.btnPause.BackgroundImage = My.Resources.bar7
                    Case 8
                        cForm22.btnPause.BackgroundImage = My.Resources.bar8
                    Case 9
                        cForm22.btnPause.BackgroundImage = My.Resources.bar9
                    Case 10
                        cForm22.btnPause.BackgroundImage = My.Resources.bar10
                End Select

                ' Mode 1 moves a page once the counter reaches pageLines, then resets the counter
                ' and the bar. Example: pageLines 20 turns the page on every 20th tick. Mode 2
                ' moves one line on every tick.
                autoMoveCount = autoMoveCount + 1
                If Not autoMoveCount < pageLines Then
                    Module19_移動_サイズ変更.moveToNextPage()
                    autoMoveCount = 0
                    cForm22.btnPause.BackgroundImage = My.Resources.bar0
                End If
            Case 2
                Module19_移動_サイズ変更.moveToNextLine()
        End Select
    End Sub

    '--------------------マウスカーソルの監視--------------------
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        XXtm1 = Cursor.Position.X
        YYtm1 = Cursor.Position.Y

        ' This is true only when the cursor is outside both Form1 and Form29.
        If (XXtm1 < Me.Left Or XXtm1 > Me.Right Or YYtm1 < Me.Top Or YYtm1 > Me.Bottom) And
           (XXtm1 < My.Forms.Form29.Left Or XXtm1 > My.Forms.Form29.Right Or YYtm1 < My.Forms.Form29.Top Or YYtm1 > My.Forms.Form29.Bottom) Then
            If My.Forms.Form29.Visible Then
                ' Form29 is hidden only on the second tick in a row that the cursor is outside
                ' while it is visible. The first such tick only sets form29VisibleFlag, and any
                ' other tick clears it.
                If form29VisibleFlag Then
                    My.Forms.Form29.Hide()
                    form29VisibleFlag = False
                Else
                    form29VisibleFlag = True
                End If
            Else
                form29VisibleFlag = False
            End If
        Else
            form29VisibleFlag = False
        End If

        Dim clientArea As Size = ClientSize
        Dim clientPos As Point = PointToClient(Cursor.Position)
        If clientPos.X >= 0 And clientPos.X <= clientArea.Width Then
            If clientPos.Y >= 0 And clientPos.Y <= clientArea.Height Then
                ' cursorHideFlag is True only when the cursor is inside the client area and at the
                ' same screen position as on the previous tick. It is set before changeMouseCursor
                ' is called.
                If XXtm2 = XXtm1 And YYtm2 = YYtm1 Then
                    cursorHideFlag = True
                Else
                    cursorHideFlag = False
                End If
            Else
                cursorHideFlag = False
            End If
        Else
            cursorHideFlag = False
        End If

        Module7_その他.changeMouseCursor()
        ' The position is saved only after the comparison above, so the next tick compares against
        ' this one.
        XXtm2 = XXtm1
        YYtm2 = YYtm1
    End Sub

    '--------------------全画面から最小化して戻った時--------------------
    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' State machine started by btnMinimam_Click. The minimize itself moves 1 to 2, and the
        ' next size change, the restore, moves 2 to 0. That restore rebuilds full screen with the
        ' saved font and line sizes, hides the menu and window buttons, and redraws the saved
        ' start line.
        If fullScreenMinimize = 1 Then
            fullScreenMinimize = 2
        ElseIf fullScreenMinimize = 2 Then
            fullScreenMinimize = 0
            Module19_移動_サイズ変更.toNormalScreenMode(1)
            fullMainFontSize = fullScreenMinimizeMainFontSize
            fullLineSize = fullScreenMinimizeLinesize
            Module19_移動_サイズ変更.toFullScreenMode(0)
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False
            Module17.wWritePage(fullScreenMinimizeStartLine)
        End If
    End Sub

End Class
