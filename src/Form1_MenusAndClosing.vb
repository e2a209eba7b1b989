' Handles the main reading window's shutdown, its menu commands, window resizing and the track
' bar's mouse buttons, all on the shared state of the partial Form1 class. On closing, it records
' where the current file was left (start line, the four shiori slots, any history entry and
' archive member), writes the ini file and deletes temporary extraction and download files. Most
' menu handlers first reset the menu state and hide the quit, minimize and dummy buttons, then
' hand off to a worker routine. Resizing recomputes the line count and line length from the new
' window size and re-reads the file only when either value actually changed.
Imports System.IO
Imports Microsoft.Win32


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: restore full-screen values, normalize startLine, record the last-file
    ''' and history data, write the ini file, then remove temporary files. The ini file is written
    ''' only after every field it may hold has been updated.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Detaching from the static SystemEvents event stops DisplayChanged from being called
        ' during teardown, and the static event no longer keeps a reference to this form.
        RemoveHandler SystemEvents.UserPreferenceChanged, AddressOf DisplayChanged

        ' In this state the form leaves normal mode, puts back the saved font size and line size,
        ' and re-enters full screen. Those values are therefore in place before save_ini_file
        ' runs, and the menu bar and its buttons are hidden again afterwards.
        If fullScreenMinimize = 2 Then
            toNormalScreenMode(1)
            fullMainFontSize = fullScreenMinimizeMainFontSize
            fullLineSize = fullScreenMinimizeLinesize
            toFullScreenMode(0)
            hideMenuBar()
            btnQuit.Visible = False
            btnQuit.Enabled = False
            btnMinimam.Visible = False
            btnMinimam.Enabled = False
            btnDummyButton.Visible = False
        End If

        ' A negative startLine is clamped to 0 because line(startLine) is indexed in the history
        ' loop below.
        If (startLine < 0) Then
            startLine = 0
        End If
        ' Incremented once per close, before either of the two save paths below.
        newVersionStartCounter = newVersionStartCounter + 1

        ' When no command is active, only the ini file is written and the method returns at once.
        ' The history update and the temporary-file deletion below are then skipped.
        If currentCommand = "" Then
            myDir = GetAppPath()
            ' GetAppPath may return a path with or without a trailing backslash, so one is added
            ' only when it is missing.
            If (Strings.Right(myDir, 1) <> "\") Then
                myDir = myDir + "\"
            End If
            iniFile = myDir + "DraroDor.ini"
            Call save_ini_file(0, iniFile)
            Exit Sub
        End If

        ' A file opened through its temporary copy is recorded under its original path, so the
        ' history and last-file fields point to the real file.
        If (currentFilePath = tempFilePath) Then
            currentFilePath = originalFilePath
        End If

        Dim thisFileName As String

        ' In archive mode the archive itself is the file to remember; the extracted member is kept
        ' separately in historyFileInArchive.
        If (currentArchiveMode = 1) Then
            thisFileName = currentArchiveFilePath
        Else
            thisFileName = currentFilePath
        End If

        If currentCommand <> "clipboard" And currentCommand <> "aozorabunko" And currentCommand <> "url" Then
            lastFilePath = thisFileName
            lastFileInArchive = currentFilePath
            lastShiori1 = shiori(0)
            lastShiori2 = shiori(1)
            lastShiori3 = shiori(2)
            lastShiori4 = shiori(3)
            lastStartLine = startLine

            If (currentArchiveMode = 1) Then
                ' Only the member's file name is kept, not the extraction folder, because that
                ' folder is deleted further down.
                historyFileInArchive = IO.Path.GetFileName(currentExtractFilePath)
            Else
                historyFileInArchive = ""
            End If

        Else
            lastFilePath = ""
            lastFileInArchive = ""
            lastShiori1 = -1
            lastShiori2 = -1
            lastShiori3 = -1
            lastShiori4 = -1
            lastStartLine = 0
            historyFileInArchive = ""
        End If

        lastFullScreenMode = _bScreenMode

        Dim tFileNamen As String
        ' History paths carry a prefix. If the first character appears in favouriteMarks, one
        ' character is dropped; otherwise two are. For example, "xyC:\a.txt" with x not in
        ' favouriteMarks compares as "C:\a.txt".
        For i As Integer = 0 To historyCounter - 1
            If (InStr(favouriteMarks, Strings.Left(history(i).filePath, 1)) <> 0) Then
                tFileNamen = Mid(history(i).filePath, 2)
            Else
                tFileNamen = Mid(history(i).filePath, 3)
            End If


            ' Only the first history entry whose path matches is updated, because of the Exit For.
            If (tFileNamen = thisFileName) Then
                ' The original line number of the top line on screen is stored, so the position
                ' survives a different page layout when the file is reopened.
                history(i).orgStartLineNum = line(startLine).orgLineNum
                ' saveStartlineAndShioi runs before the character positions are copied, so the
                ' copies are taken after it has executed.
                saveStartlineAndShioi()
                history(i).startCharactorPos = startCharacterPos
                history(i).shioriCharactorPos0 = shioriCharacterPos(0)
                history(i).shioriCharactorPos1 = shioriCharacterPos(1)
                history(i).shioriCharactorPos2 = shioriCharacterPos(2)
                history(i).shioriCharactorPos3 = shioriCharacterPos(3)
                If (currentArchiveMode = 1) Then
                    history(i).fileInArchive = Path.GetFileName(currentExtractFilePath)
                Else
                    history(i).fileInArchive = ""
                End If
                Exit For
            End If
        Next

        ' These temporary paths are non-empty only when an HTML or clipboard temp file was created
        ' during the session.
        If (HTMLTempFilePath <> "") Then
            File.Delete(HTMLTempFilePath)
        End If

        If (clipboardTempFilePath <> "") Then
            File.Delete(clipboardTempFilePath)
        End If

        ' The ini path is rebuilt the same way as in the early-exit branch, so both paths write
        ' the same file.
        myDir = GetAppPath()
        If (Strings.Right(myDir, 1) <> "\") Then
            myDir = myDir + "\"
        End If
        iniFile = myDir + "DraroDor.ini"

        Call save_ini_file(0, iniFile)

        Dim redlDir As String

        ' The two extraction folders are removed with any error swallowed, so a locked or
        ' half-deleted folder does not stop the form from closing.
        redlDir = GetAppPath() + "\" + "$archive0$"
        If (System.IO.Directory.Exists(redlDir)) Then
            Try
                DeleteDirectory(redlDir)
            Catch

            End Try
        End If

        redlDir = GetAppPath() + "\" + "$archive1$"
        If (System.IO.Directory.Exists(redlDir)) Then
            Try
                DeleteDirectory(redlDir)
            Catch

            End Try
        End If


        ' A plain file with the same name as either extraction folder is also removed; a missing
        ' file causes no error in File.Delete.
        Try
            System.IO.File.Delete(GetAppPath() & "\" & "$archive0$")
        Catch

        End Try

        Try
            System.IO.File.Delete(GetAppPath() & "\" & "$archive1$")
        Catch

        End Try

        ' Leftover download and URL files in the application folder are removed one by one. Each
        ' delete sits in its own Try, so one failure does not skip the rest.
        Try
            System.IO.File.Delete(GetAppPath() & "\" & "$downloadtext$" & ".txt")
        Catch

        End Try

        Try
            System.IO.File.Delete(GetAppPath() & "\" & "$downloadzip$" & ".zip")
        Catch

        End Try

        Try
            System.IO.File.Delete(GetAppPath() & "\" & "$downloadhtml$" & ".html")
        Catch

        End Try

        Try
            System.IO.File.Delete(GetAppPath() & "\" & "$downloadpage$" & ".htm")
        Catch

        End Try

        Try
            System.IO.File.Delete(GetAppPath() & "\" & "$openurlhtml$" & ".html")
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Turns off lupeMode and resets the cursor before the search starts, so the search does not
    ''' begin with the magnifier cursor showing.
    ''' </summary>
    Private Sub 検索ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 検索ToolStripMenuItem.Click
        ' This opening block recurs in almost every menu handler below: clear menuOK, hide the
        ' menu bar, and hide and disable the quit and minimize buttons and hide the dummy button.
        ' Only then does the command run.
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        lupeMode = False
        resetMouseCursor()
        Call doSearchString()

    End Sub

    ''' <summary>
    ''' Each of these four handlers hides the menu and then calls the matching setShiori routine for
    ''' slots 1 to 4.
    ''' </summary>
    Private Sub しおり１の設定削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        setShiori1()
    End Sub

    Private Sub しおり２の設定消去7ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        setShiori2()
    End Sub

    Private Sub しおり３の設定消去8ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        setShiori3()
    End Sub

    Private Sub しおり４の設定消去9ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        setShiori4()
    End Sub

    ''' <summary>
    ''' These handlers hide the menu and jump to shiori slots 1 to 4 through the matching
    ''' moveToShiori routine.
    ''' </summary>
    Private Sub しおり１へ移動1ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        moveToShiori1()

    End Sub

    Private Sub しおり２へ移動2ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        moveToShiori2()
    End Sub

    Private Sub しおり３へ移動3ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        moveToShiori3()
    End Sub

    Private Sub しおり４へ移動4ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        moveToShiori4()
    End Sub

    ''' <summary>
    ''' Top-page and end-page moves are each a single call after the usual menu reset.
    ''' </summary>
    Private Sub 先頭ページへ移動TToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        moveToTopPage()
    End Sub

    Private Sub 末尾ページへ移動EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        moveToEndPage()
    End Sub

    Private Sub 指定ページへ移動PToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        ' Automatic page movement is paused and its button updated before the modal dialog opens,
        ' so pages do not turn while a number is being entered.
        autoMoveEnabled = False
        setAutoMovePauseButton()

        TrackBar1.Visible = True
        Dim cform6 As New Form6
        ' The dialog starts at the current page number, counted from 1. For example, startLine 45
        ' with lineSize 16 gives Int(2.8125) + 1 = 3.
        cform6.NumericUpDown1.Value = Int(startLine / lineSize) + 1
        cform6.ShowDialog()

    End Sub

    Private Sub 指定論理行へ移動LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        autoMoveEnabled = False
        setAutoMovePauseButton()

        TrackBar1.Visible = True
        Dim cform7 As New Form7
        ' orgLineNum counts from 0, so 1 is added to show the current logical line counted from 1.
        cform7.NumericUpDown1.Value = line(startLine).orgLineNum + 1
        cform7.ShowDialog()

    End Sub

    ''' <summary>
    ''' Magnifier mode is switched off before the page design routine runs.
    ''' </summary>
    Private Sub ページデザインPToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ページデザインPToolStripMenuItem1.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        lupeMode = False
        pageDesign()
    End Sub

    Private Sub 機能設定SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 機能設定SToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        callSetting()
    End Sub

    Private Sub 画面モード切替ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 画面モード切替ToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        ' The clicked item's check mark is updated directly from sender, so it always matches the
        ' mode just entered.
        Dim it As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)

        ' _bScreenMode being True means full screen is active, so each click switches to the other
        ' mode.
        If _bScreenMode = False Then
            toFullScreenMode(0)
            it.Checked = True
        Else
            toNormalScreenMode(0)
            it.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' helpFileName and helpFileTitle are set before Form8's default instance is closed and shown
    ''' again, so they are already in place when it opens. The wait cursor covers the time that
    ''' takes.
    ''' </summary>
    Private Sub ヘルプHToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプHToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        helpFileName = "DraroDor.txt"
        helpFileTitle = "ヘルプ(操作編)"
        Form8.Close()
        Form8.Show()
        Me.Cursor = Cursors.Default
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
    End Sub

    ''' <summary>
    ''' The same help-window sequence as above, with a different help text file and title.
    ''' </summary>
    Private Sub ヘルプテキスト処理編TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプテキスト処理編TToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        helpFileName = "DraroDor1.txt"
        helpFileTitle = "ヘルプ(テキスト処理編・改訂履歴)"
        Form8.Close()
        Form8.Show()
        Me.Cursor = Cursors.Default
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
    End Sub

    ''' <summary>
    ''' The same help-window sequence, for another help text file.
    ''' </summary>
    Private Sub フォント補正についてFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォント補正についてFToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        helpFileName = "DraroDorAboutFont.txt"
        helpFileTitle = "フォント補正について"
        Form8.Close()
        Form8.Show()
        Me.Cursor = Cursors.Default
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
    End Sub

    ''' <summary>
    ''' This method's name differs from the menu item it handles; the Handles clause decides which
    ''' click runs it.
    ''' </summary>
    Private Sub 外字置換処理についてGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 外字注記処理についてGToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        helpFileName = "DraroDorAboutGaiji.txt"
        helpFileTitle = "外字注記処理について"
        Form8.Close()
        Form8.Show()
        Me.Cursor = Cursors.Default
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
    End Sub

    ''' <summary>
    ''' The same help-window sequence again, for the last of the help text files.
    ''' </summary>
    Private Sub 入力者用ヘルプKToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入力者用ヘルプKToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        helpFileName = "DraroDor2.txt"
        helpFileTitle = "入力者用ヘルプ"
        Form8.Close()
        Form8.Show()
        Me.Cursor = Cursors.Default
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
    End Sub

    ''' <summary>
    ''' Form9 is shown before the menu is hidden; this handler does not close it first the way the
    ''' help handlers close Form8.
    ''' </summary>
    Private Sub バージョン情報VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報VToolStripMenuItem.Click
        Form9.Show()
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the most recent file without the usual menu-reset block.
    ''' </summary>
    Private Sub 最近のファイルLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fileLastFileOpen()
    End Sub

    ''' <summary>
    ''' Opening the top-level menus turns off magnifier mode and resets the cursor; the display menu
    ''' below resets only the cursor.
    ''' </summary>
    Private Sub FileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.Click
        lupeMode = False
        resetMouseCursor()
    End Sub

    ''' <summary>
    ''' When the display menu opens, its check marks are synced from the current state, so they show
    ''' the real values even if the state was changed another way.
    ''' </summary>
    Private Sub 表示VToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 表示VToolStripMenuItem.Click
        resetMouseCursor()
        If _bScreenMode Then
            画面モード切替ToolStripMenuItem.Checked = True
        Else
            画面モード切替ToolStripMenuItem.Checked = False
        End If
        If trackBaralwaysVisible Then
            常時表示ONOFF全画面モード時ToolStripMenuItem.Checked = True
        Else
            常時表示ONOFF全画面モード時ToolStripMenuItem.Checked = False
        End If
        ' The spread-view item is checked only when wPageMode is -1, the same value the resize
        ' code uses to split the width in two.
        If wPageMode = -1 Then
            見開き表示ToolStripMenuItem.Checked = True
        Else
            見開き表示ToolStripMenuItem.Checked = False
        End If
        If lupeMode Then
            拡大表示ルーペLToolStripMenuItem.Checked = True
        Else
            拡大表示ルーペLToolStripMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same magnifier and cursor reset as the file menu.
    ''' </summary>
    Private Sub ツールToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ツールToolStripMenuItem.Click
        lupeMode = False
        resetMouseCursor()
    End Sub

    ''' <summary>
    ''' Same magnifier and cursor reset when the help menu opens.
    ''' </summary>
    Private Sub ヘルプToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ヘルプToolStripMenuItem.Click
        lupeMode = False
        resetMouseCursor()
    End Sub

    ''' <summary>
    ''' Runs the text-processing settings after the usual menu reset.
    ''' </summary>
    Private Sub テキスト処理ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles テキスト処理ToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        callSettingText()
    End Sub

    ''' <summary>
    ''' Runs callExecute after the usual menu reset.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        callExecute()
    End Sub

    ''' <summary>
    ''' Moves the window to the task tray without hiding the menu bar first.
    ''' </summary>
    Private Sub タスクトレイに入れるTToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles タスクトレイに入れるTToolStripMenuItem.Click
        taskTrayIn()
    End Sub


    ''' <summary>
    ''' Toggles whether the track bar stays visible in full-screen mode, updates the check mark, and
    ''' then redraws the page so the layout reflects the change.
    ''' </summary>
    Private Sub 常時表示ONOFF全画面モード時ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 常時表示ONOFF全画面モード時ToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        lupeMode = False

        Dim sz As Size
        sz = MyBase.ClientSize
        If trackBaralwaysVisible Then
            trackBaralwaysVisible = False
            hideTrackBar()
            常時表示ONOFF全画面モード時ToolStripMenuItem.Checked = False
        Else
            trackBaralwaysVisible = True
            showTrackBar()
            常時表示ONOFF全画面モード時ToolStripMenuItem.Checked = True
        End If

        ' Redrawing can bring the menu bar back, so it is hidden again after wWritePage.
        wWritePage(startLine)
        hideMenuBar()


    End Sub

    ''' <summary>
    ''' Redraws the form with rewriteForm and nothing else.
    ''' </summary>
    Private Sub 再表示RToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        rewriteForm()
    End Sub

    ''' <summary>
    ''' Does nothing when no file is open or when the size did not change. Otherwise it recomputes
    ''' the layout, re-reads the file only if the line count or line length changed, and then
    ''' redraws from startLine.
    ''' </summary>
    Private Sub Form1_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If currentFilePath = "" Then
            Exit Sub
        End If

        If (MyBase.Width = widthOld And MyBase.Height = heightOld) Then
            Exit Sub
        End If

        ' These four settings are saved before the recalculation and written back afterwards, so
        ' whatever adjustPageSize, readFile or the Form5 calls do to them is undone.
        Dim enforce04005 As Object = mainEmphasizeLevel
        Dim enforce04006 As Object = rubyEmphasizeLevel
        Dim enforce04007 As Object = pictMagni
        Dim enforce04008 As Object = limitWidth

        Dim lsz As Integer = lineSize
        Dim llg As Integer = lineLength

        ' lineSize is recomputed only when the width changed. In spread mode the width is split
        ' between two pages. For example, width 1000, leftMargin 20, font 20 and lineSpace 10 give
        ' (960 / 30) / 2 = 16.
        If (MyBase.Width <> widthOld) Then
            If (wPageMode = -1) Then
                lineSize = Int(CDec((CDec(MyBase.Width - leftMargin * 2) / (CDec(mainFontSize) + CDec(lineSpace))) / 2))
            Else
                ' In single-page mode, adding half the font size lets a nearly complete last line
                ' still count. For example, width 1000, frameX 16, leftMargin 20, lineSpace 10 and
                ' font 20 give (954 + 10) / 30 = 32.13, so 32.
                lineSize = Int((CDec(MyBase.Width - frameX - leftMargin * 2 + lineSpace) + Int(CDec(mainFontSize / 2))) / (CDec(mainFontSize) + CDec(lineSpace)))
            End If

        End If
        If (MyBase.Height <> heightOld) Then
            ' For example, height 800, topMargin and endMargin 20, characterSpace 0 and font 20
            ' give (720 + 10) / 20 = 36.5, which Int turns into 36 characters per line.
            lineLength = Int(CDec((CDec(MyBase.Height - 40 - topMargin - endMargin + characterSpace) + Int(CDec(mainFontSize / 2))) / (CDec(mainFontSize) + CDec(characterSpace))))
        End If
        ' Lower limits of 5 lines and 10 characters keep a very small window from producing a page
        ' with no room for text.
        If (lineSize < 5) Then
            lineSize = 5
        End If
        If (lineLength < 10) Then
            lineLength = 10
        End If

        adjustPageSize()

        If (lineSize <> lsz) Then cForm5.lblLineSize.Text = lineSize
        If (lineLength <> llg) Then cForm5.lblLineLength.Text = lineLength
        ' Re-reading is needed only when the page grid changed. The start line and shiori are
        ' saved first and reloaded afterwards, so the reading position survives the re-flow.
        If (lineSize <> lsz Or lineLength <> llg) Then
            Call saveStartlineAndShioi()
            Call readFile()
            loadStartlineAndShiori()
        End If

        Form5.dispLabelNumbers()
        Form5.checkButtonEnabled()

        mainEmphasizeLevel = enforce04005
        rubyEmphasizeLevel = enforce04006
        pictMagni = enforce04007
        limitWidth = enforce04008

        ' The restored values are pushed back into the cForm5 controls so the settings form
        ' matches them.
        cForm5.numMainEmphasizeLevel.Value = mainEmphasizeLevel
        cForm5.numRubyEmphasizeLevel.Value = rubyEmphasizeLevel
        cForm5.numPictMagni.Value = pictMagni
        cForm5.numLimitWidth.Value = limitWidth

        wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' Any press on the track bar turns off magnifier mode. A middle click toggles the
    ''' always-visible flag and redraws the page.
    ''' </summary>
    Private Sub TrackBar1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseDown

        lupeMode = False

        If e.Button = MouseButtons.Middle Then
            If trackBaralwaysVisible Then
                trackBaralwaysVisible = False
            Else
                trackBaralwaysVisible = True
            End If
            wWritePage(startLine)
        Else
            ' PictureBox1's height is recorded before a possible redraw and set back afterwards.
            ' Panels 7, 8 and 9 are then given the same height so they stay aligned with it.
            pageHeight = PictureBox1.Height
            If e.Button = MouseButtons.Right Then
                ' A right click returns to backStartLine and redraws from there.
                startLine = backStartLine
                wWritePage(startLine)
            End If
            PictureBox1.Height = pageHeight
            PictureBox7.Height = PictureBox1.Height
            PictureBox8.Height = PictureBox1.Height
            PictureBox9.Height = PictureBox1.Height

        End If


    End Sub

    ''' <summary>
    ''' Opens the image viewer with magnifier mode turned off.
    ''' </summary>
    Private Sub 画像閲覧GToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 画像閲覧GToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        lupeMode = False
        fileShowGraphic()
    End Sub

    ''' <summary>
    ''' Opens the text viewer with magnifier mode turned off.
    ''' </summary>
    Private Sub テキスト参照TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles テキスト参照TToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        lupeMode = False
        fileShowText()

    End Sub

    ''' <summary>
    ''' Page output works only in single-page mode. In spread mode (wPageMode -1) it warns and
    ''' returns before the menu reset, so the menu stays open.
    ''' </summary>
    Private Sub ページ保存PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ページ保存PToolStripMenuItem.Click
        If (wPageMode = -1) Then
            MessageBox.Show("ページ出力は、単ページ表示で行って下さい　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        Call savePageEntrance()
    End Sub

    ''' <summary>
    ''' Saves the settings without the usual menu-reset block.
    ''' </summary>
    Private Sub 設定保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        saveSetting()
    End Sub

    ''' <summary>
    ''' Loads the settings without the usual menu-reset block.
    ''' </summary>
    Private Sub 設定読み込みLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadSetting()
    End Sub

    ''' <summary>
    ''' Calls aozorabunkoIndex directly, without resetting the menu or buttons.
    ''' </summary>
    Private Sub 青空文庫インデックスIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 青空文庫インデックスIToolStripMenuItem.Click
        aozorabunkoIndex()
    End Sub

    ''' <summary>
    ''' Saves the settings after the usual menu reset.
    ''' </summary>
    Private Sub 設定保存SToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定保存SToolStripMenuItem1.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        saveSetting()
    End Sub

    ''' <summary>
    ''' Loads the settings after the usual menu reset.
    ''' </summary>
    Private Sub 設定読み込みLToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定読み込みLToolStripMenuItem1.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        LoadSetting()
    End Sub

    ''' <summary>
    ''' Starts opening a URL through fileUrl after the usual menu reset.
    ''' </summary>
    Private Sub URLを開くUToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles URLを開くUToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        fileUrl()
    End Sub

End Class
