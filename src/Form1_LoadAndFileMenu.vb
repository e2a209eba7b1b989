' Starts the viewer's main window and handles its scrollbar, mouse wheel, file drops and File
' menu. On load it asks any other running copy with the same process name to close its main
' window, then recounts up to seven times over about six seconds. If one copy is still running it
' shows a message and ends. Otherwise it resets state, deletes leftover temporary files and reads
' the ini file. It then parses the command line, draws the start face and opens the file given on
' the command line. The scroll and wheel handlers change the shared startLine and redraw through
' wWritePage, while the drop and menu handlers hand off to the file-open routines.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The constant is copied into draroDorVersion, which the title bar then shows, so both
        ' come from this one value.
        Const versionNo = "4.00"

        draroDorVersion = versionNo

        Me.Text = "DraroDor ver" & draroDorVersion

        'タスクマネージャ表示されたプロセス名にマッチした名前のプロセスが起動している場合Visualbasicの外で終了させる
        Dim processNamee As String
        ' The process name is the assembly file name without its last four characters, the
        ' extension. For example, "DraroDor.exe" becomes "DraroDor".
        processNamee = System.IO.Path.GetFileName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        processNamee = Microsoft.VisualBasic.Left(processNamee, Len(processNamee) - 4)

        Dim loopCnt As Integer
        loopCnt = 0

        'プロセスの数を数える
        Dim ps As System.Diagnostics.Process

        ' GetProcessesByName also returns this process, so it is counted too, while only the other
        ' instances are asked to close their main windows. A count of 1 therefore means only this
        ' instance is running.
        For Each ps In System.Diagnostics.Process.GetProcessesByName(processNamee)
            'プロセスを終了させる
            If ps.Id <> System.Diagnostics.Process.GetCurrentProcess().Id Then ps.CloseMainWindow()

            ' The count includes the current process, so two or more means another copy is still
            ' running.
            loopCnt = loopCnt + 1
        Next

        'プロセスの数が１の場合は起動してもよい
        If loopCnt < 2 Then
            ' With no other copy found, all the waiting and recounting below is skipped.
            GoTo startOne
        End If

        ' From here on the other copies are only recounted, not asked again to close. There are
        ' seven waits in all (500, 500, then 1000 ms five times), about 6 seconds in total before
        ' the code gives up.
        System.Threading.Thread.Sleep(500)

        Dim ps0 As System.Diagnostics.Process()

        ps0 = System.Diagnostics.Process.GetProcessesByName(processNamee)
        loopCnt = 0
        For Each ps1 In ps0
            loopCnt = loopCnt + 1
        Next

        If loopCnt < 2 Then
            GoTo startOne
        End If

        System.Threading.Thread.Sleep(500)

        Dim ps2 As System.Diagnostics.Process()
        ps2 = System.Diagnostics.Process.GetProcessesByName(processNamee)
        loopCnt = 0
        For Each ps3 In ps2
            loopCnt = loopCnt + 1
        Next

        If loopCnt < 2 Then
            GoTo startOne
        End If

        System.Threading.Thread.Sleep(1000)

        Dim ps4 As System.Diagnostics.Process()

        ps4 = System.Diagnostics.Process.GetProcessesByName(processNamee)
        loopCnt = 0
        For Each ps5 In ps4
            loopCnt = loopCnt + 1
        Next

        If loopCnt < 2 Then
            GoTo startOne
        End If

        System.Threading.Thread.Sleep(1000)

        Dim ps6 As System.Diagnostics.Process()

        ps6 = System.Diagnostics.Process.GetProcessesByName(processNamee)
        loopCnt = 0
        For Each ps7 In ps6
            loopCnt = loopCnt + 1
        Next

        If loopCnt < 2 Then
            GoTo startOne
        End If

        System.Threading.Thread.Sleep(1000)

        Dim ps8 As System.Diagnostics.Process()

        ps8 = System.Diagnostics.Process.GetProcessesByName(processNamee)
        loopCnt = 0
        For Each ps9 In ps8
            loopCnt = loopCnt + 1
        Next

        If loopCnt < 2 Then
            GoTo startOne
        End If

        System.Threading.Thread.Sleep(1000)

        Dim ps10 As System.Diagnostics.Process()

        ps10 = System.Diagnostics.Process.GetProcessesByName(processNamee)
        loopCnt = 0
        For Each ps11 In ps10
            loopCnt = loopCnt + 1
        Next

        If loopCnt < 2 Then
            GoTo startOne
        End If

        System.Threading.Thread.Sleep(1000)

        Dim ps12 As System.Diagnostics.Process()

        ps12 = System.Diagnostics.Process.GetProcessesByName(processNamee)
        loopCnt = 0
        For Each ps13 In ps12
            loopCnt = loopCnt + 1
        Next

        If loopCnt < 2 Then
            GoTo startOne
        End If

        ' Reached only if every recount still found at least two processes; End stops the whole
        ' application after the message.
        System.Windows.Forms.MessageBox.Show("  すでに実行中の DraroDor を自動終了できませんでした。" & vbCrLf & _
                                             "  終了させた後、再度起動してください。" & vbCrLf & _
                                             vbCrLf & _
                                             "( DraroDor をごく短い間隔で連続起動したり、DraroDor の" & vbCrLf & _
                                             "  サブウインドウが開いていると、自動終了できないことが" & vbCrLf & _
                                             "  あります)", _
                                             "DraroDor", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End

' All single-instance paths join here, and the rest of the setup runs once.
startOne:

        setJISCode()

        fullScreenMinimize = 0
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False
        pbxDrug.Visible = False

        '初期データ設定

        Form4.Height = 538
        ' These fixed sizes are set on the other forms before any of them is shown.
        Form4.ComboBox1.Height = 100

        Form25.Height = 398
        Form25.WebBrowser1.Height = 240

        Form35.Height = 329
        Form35.Panel1.Height = 247

        fontSizeCallStopOnce = False

        'タイマー１
        Timer1.Enabled = True
        ' Timer1 ticks once per second.
        Timer1.Interval = 1000

        Timer1.Start()

        'タイマー２
        Timer2.Enabled = True
        Timer2.Start()

        Dim mem0 As String
        mem0 = My.Resources.kuntenUnicodeTable
        ' Each line of the resource becomes a segment led by "/" once the CRLFs are replaced and
        ' the spaces removed. For example "a b" CRLF "c" CRLF becomes "/ab/c/".
        kutenUnicodeTable = "/" & mem0

        kutenUnicodeTable = Replace(kutenUnicodeTable, vbCrLf, "/")
        kutenUnicodeTable = Replace(kutenUnicodeTable, " ", "")

        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        quickButtonMode = False

        startingFlag = True

        fileSelectFilterType = 1

        wheelMode = False
        ' Each of these counters starts at 2. The wheel handler lowers wheelToolTipFlag by one per
        ' wheel event, so its hint appears for the first two wheel events and is then cleared.
        wheelToolTipFlag = 2

        helpToolTipFlag = 2

        dispPictureToolTipFlag = 2

        lupeToolTipFlag = 2

        ' Temporary archive folders left in the application folder by an earlier run are removed
        ' before any new archive work.
        If System.IO.Directory.Exists(GetAppPath() & "\" & "$archive0$") = True Then
            DeleteDirectory(GetAppPath() & "\" & "$archive0$")
        End If

        If System.IO.Directory.Exists(GetAppPath() & "\" & "$archive1$") = True Then
            DeleteDirectory(GetAppPath() & "\" & "$archive1$")
        End If

        '### 再ダウンロード時にダウンロードテキストファイルが存在した場合エラーが発生するので追加
        Try
            ' The empty Catch lets startup go on even if the file can't be deleted.
            System.IO.File.Delete(GetAppPath() & "\" & "$downloadtext$" & ".txt")
        Catch
        End Try

        '### 再ダウンロード時にダウンロードzipファイルが存在した場合エラーが発生するので追加
        Try
            System.IO.File.Delete(GetAppPath() & "\" & "$downloadzip$" & ".zip")
        Catch
        End Try

        '### 再オープン、再々オープンのためにダウンロードhtmlファイルが存在した場合エラーが発生するので追加
        Try
            System.IO.File.Delete(GetAppPath() & "\" & "$openurlhtml$" & ".html")
        Catch
        End Try

        書庫内ファイルAToolStripMenuItem.Enabled = False
        続きのファイルNToolStripMenuItem.Enabled = False
        ' Archive state and the current and previous command are reset so that no file counts as
        ' open at start.
        currentArchiveMode = 0
        newArchiveMode = 0
        ArchiveNum = 0
        currentCommand = ""
        previousCommand = ""

        KeyPreview = True
        NotifyIcon1.Visible = False

        ' The form stays hidden while it is laid out and the start face is drawn; Me.Show further
        ' down reveals it.
        Me.Hide()

        'デスクトップの左上の隅にフォームの位置を設定する
        DesktopLocation = New Point(0, 0)

        'キープレビューの指定が必要らしい
        KeyPreview = True

        ' The working area of the primary screen excludes the taskbar, so these sizes are the
        ' usable space.
        screenSizeX = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
        screenSizeY = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height

        '各ウインドウのリサイズを禁止 ＊VB.NET 新たな最大化
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' The main form and these other forms get a fixed border so the user can't resize them.
        cForm2.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        cForm5.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Form6.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Form7.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Form9.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle

        PictureBox1.AllowDrop = True
        PictureBox7.AllowDrop = True

        Call hideMenuBar()
        PictureBox1.Left = 0
        PictureBox7.Left = 0

        '最大化ボタンを無効にする
        Me.MaximizeBox = False

        btnSinglePageNext.Visible = False
        btnSinglePageNext.Enabled = False
        btnSinglePageBack.Visible = False
        btnSinglePageBack.Enabled = False

        ToolTip1.IsBalloon = True
        ToolTip1.InitialDelay = 0
        ToolTip1.ReshowDelay = 0

        Me.Cursor = Cursors.WaitCursor

        lupeMode = False

        initialize(0)

        ' The handler is attached to a static system event, so DisplayChanged runs on every
        ' display-settings change while the application lives.
        AddHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf DisplayChanged

        myDir = GetAppPath()
        ' GetAppPath returns no trailing backslash, so one is added; for example C:\App gives
        ' C:\App\DraroDor.ini.
        If Microsoft.VisualBasic.Right(myDir, 1) <> "\" Then
            myDir = myDir & "\"
        End If
        iniFile = myDir & "DraroDor.ini"

        ' Settings are read from the ini file before firstSetting and resetMouseCursor run.
        load_ini_file(0, iniFile)

        firstSetting(0)

        resetMouseCursor()

        fileCounter = 0
        '履歴復元状態
        historyRestoreFlag = True

        tipMsgCC = -1

        'コマンド ライン文字列を取得
        Dim param As String

        Dim argCount As Integer
        argCount = 0

        ' The count includes the executable path at index 0, so argCount 2 means one user
        ' argument.
        For Each parg As String In Environment.GetCommandLineArgs()
            argCount = argCount + 1
        Next

        Dim lineNo As Integer
        lineNo = -1

        If argCount >= 2 Then
            If argCount >= 3 Then
                ' A trailing "/l" option is checked only when at least two user arguments exist.
                ' For exe, file.txt, /L25, lineNo becomes 24 (zero-based), and argCount drops to 2
                ' so the option is left out of the file name.
                If LCase(Microsoft.VisualBasic.Left(Environment.GetCommandLineArgs(argCount - 1), 2)) = "/l" Then
                    lineNo = Val(Microsoft.VisualBasic.Mid(Environment.GetCommandLineArgs(argCount - 1), 3)) - 1
                    argCount = argCount - 1
                End If
            End If

            '１個目のファイル名を有無にかからわず登録
            param = Environment.GetCommandLineArgs(1)

            '２個目以降をチェック
            If argCount >= 3 Then
                ' The remaining arguments are joined with single spaces, rebuilding a path that
                ' was split at its spaces. For example C:\My and Docs\a.txt give C:\My Docs\a.txt.
                For lp = 2 To argCount - 1
                    param = param + " " + Environment.GetCommandLineArgs(lp)

                Next lp
            End If

            '１文字目がダブルコーテーションならはずす
            If Microsoft.VisualBasic.Left(param, 1) = """" Then
                ' When the first character is a quote, the first and last characters are both
                ' removed.
                param = Microsoft.VisualBasic.Mid(param, 2)
                param = Microsoft.VisualBasic.Left(param, Len(param) - 1)
            End If
        End If

        ' With no arguments param stays Nothing, which VB compares as equal to "", so this check
        ' is skipped.
        If param <> "" Then
            '存在していないファイル等が指定されたとき，エラーが出ないようにする
            Dim mem1 As String
            Dim mem2 As Integer
            ' Listing the files of the parameter's folder is used only as a test; mem2 is not
            ' read. A bad folder or path sends control to the message, then writeFace, then an
            ' exit that skips the rest of Load.
            Try
                mem1 = Path.GetDirectoryName(param)
                mem2 = Directory.GetFiles(mem1).Length
            Catch
                MessageBox.Show("ファイルまたは起動時オプションの指定に誤りがあります" & "　" & vbCrLf & _
                                "複数のファイルは受け付けられません" & "　", _
                                "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                writeFace()
                Exit Sub
            End Try
        End If


        ' When initializedFlag is set, Form30 is shown modally and the flag is cleared, so this
        ' dialog appears once.
        If initializedFlag = True Then
            Dim frm5 As New Form30
            frm5.ShowDialog()
            initializedFlag = False
        End If

        ' The navigation controls and the trackbar start disabled while the start face is shown.
        btnFullScreenMode.Enabled = False
        btnMark1.Enabled = False
        btnMark2.Enabled = False
        btnMark3.Enabled = False
        btnMark4.Enabled = False
        btnEnd.Enabled = False
        btnTop.Enabled = False
        btnContinueFile.Enabled = False
        btnWpage.Enabled = False
        btnExternal.Enabled = False
        btnLupe.Enabled = False
        TrackBar1.Enabled = False

        '背景は白
        BackColor = Color.White
        TrackBar1.BackColor = Color.White

        '全体の配色
        PictureBox1.BackColor = Color.FromArgb(255, 0, 0, 64)

        'メニュー非表示
        menuOK = 0

        'ピクチャーボックスをフォームのトップレフトに設定
        PictureBox1.Top = 0
        PictureBox1.Left = 0

        btnSinglePageNext.Visible = False
        btnSinglePageNext.Enabled = False
        btnSinglePageBack.Visible = False
        btnSinglePageBack.Enabled = False

        '第１表示項目　フェイス
        PictureBox1.Width = faceWidth
        PictureBox1.Height = faceHeight

        ' The client height is the picture box height plus the trackbar height, less 21 and less
        ' pictureboxOffset.
        ClientSize = New Size(PictureBox1.Size.Width, PictureBox1.Size.Height + TrackBar1.Height - 21 - pictureboxOffset)

        With PictureBox1
            ' A new bitmap the size of the box is drawn through g, and it lies on top of the
            ' faceTall background image.
            .Image = New Bitmap(.Width, .Height)
            g = Graphics.FromImage(.Image)
        End With

        PictureBox1.BackgroundImage = My.Resources.faceTall

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        Dim wx As Integer
        Dim wy As Integer
        Dim wz As Integer
        Dim wA As Integer

        wx = 30
        wy = 4
        wz = 8
        wA = 0

        Dim font1 As New System.Drawing.Font("ＭＳ 明朝", 40)

        g.PageUnit = GraphicsUnit.Pixel
        ' "Page" is drawn twice, at x 110 and 109 (y 31), one pixel apart, which thickens the
        ' strokes. Each ResetTransform keeps the offsets from adding up.
        g.TranslateTransform(80 + wx, 35 - wy)
        g.ScaleTransform(1.0, 1.0)

        g.DrawString("Page", font1, Brushes.Silver, 0, 0)
        g.ResetTransform()

        g.TranslateTransform(79 + wx, 35 - wy)
        g.ScaleTransform(1.0, 1.0)

        g.DrawString("Page", font1, Brushes.Silver, 0, 0)
        g.ResetTransform()

        font1.Dispose()

        Dim font2 As New System.Drawing.Font("ＭＳ 明朝", 60)
        g.PageUnit = GraphicsUnit.Pixel
        g.TranslateTransform(171 + wx, 15 - wy)
        ' The "1" is stretched 1.3 times across and placed at (201, 11).
        g.ScaleTransform(1.3, 1.0)

        g.DrawString("1", font2, Brushes.White, 0, 0)
        g.ResetTransform()
        font2.Dispose()

        Dim font3 As New System.Drawing.Font("ＭＳ ゴシック", 8)

        g.PageUnit = GraphicsUnit.Pixel
        g.TranslateTransform(5, 8 - wy)

        g.ScaleTransform(1.3, 1.0)

        ' An alpha of 80 makes this small text faint white.
        Dim mybrush As New SolidBrush(Color.FromArgb(80, 255, 255, 255))

        g.DrawString("2007-2019", font3, mybrush, 0, 0)
        g.ResetTransform()
        font3.Dispose()
        mybrush.Dispose()

        ' The form is shown only after the face bitmap is complete.
        Me.Show()
        PictureBox2.Width = 33

        setButtons()

        '起動時オプション
        fileCommandLineOpen(param, lineNo)

        ' fileCommandLineOpen reports failure through this flag; End then closes the application.
        If fileCommandLineOpenErrorFlag = True Then    '該当ファイルなし
            MessageBox.Show("選択したファイルを表示できませんでした" & "　", _
                            "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

    End Sub

    ''' <summary>
    ''' The trackbar's own value is not used; the new position comes from the mouse x position over
    ''' the bar.
    ''' </summary>
    Private Sub trackbar1_scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' Each scroll turns lupeMode off, resets the cursor and closes Form17 and Form37.
        cursorHideFlag = False
        lupeMode = False
        resetMouseCursor()
        Form17.Close()
        Form37.Close()
        PictureBox1.Focus()

        Dim cursorPos As Point = System.Windows.Forms.Cursor.Position
        Dim clientPos As Point = Me.PointToClient(cursorPos)
        Dim mouseX As Integer = clientPos.X
        Dim clientSz As Size = ClientSize
        ' The buttons before and after the bar are subtracted from the mouse x and from the width.
        ' With buttonSize 1, lastLine 100, mouseX 216 and width 444, this gives 100*200/400 = 50.
        Dim newValue As Integer = CInt(lastLine * (mouseX - (buttonSize - 1) * 5 - 16) / (clientSz.Width - (buttonSize - 1) * (7 + shioriNumber) - 44))

        PictureBox1.Focus()

        ' The value is clamped to 0..lastLine, since the mouse can be past either end.
        If newValue < 0 Then
            newValue = 0
        End If
        If newValue > lastLine Then
            newValue = lastLine
        End If

        TrackBar1.Value = newValue

        pageHeight = PictureBox1.Height
        backStartLine = startLine
        ' The bar runs backwards: value 0 gives startLine = lastLine, and value lastLine gives
        ' startLine 0.
        startLine = lastLine - TrackBar1.Value
        wWritePage(startLine)

        ' The height saved before wWritePage is restored, and PictureBox7, 8 and 9 are matched to
        ' it.
        PictureBox1.Height = pageHeight
        PictureBox7.Height = PictureBox1.Height
        PictureBox8.Height = PictureBox1.Height
        PictureBox9.Height = PictureBox1.Height
    End Sub

    Private Sub Form1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        cursorHideFlag = False

        ' Wheel input is ignored while lupeMode is on.
        If lupeMode = True Then
            Exit Sub
        End If

        Form17.Close()
        Form37.Close()

        ' While the counter is positive the hint is set and the counter lowered; when it reaches 0
        ' the hint text is cleared.
        If toolTipFlag And wheelToolTipFlag > 0 And Not lupeMode Then
            toolTipMsg.SetToolTip(PictureBox1, "ホイールのクリックで 行スクロール／ページスクロール の切り替え")
            wheelToolTipFlag = wheelToolTipFlag - 1
            If Not (wheelToolTipFlag > 0) Then
                toolTipMsg.SetToolTip(PictureBox1, "")
            End If
        End If

        ' In line mode each wheel event moves one line whatever the Delta size: up gives startLine
        ' - 1 and down gives + 1. A move outside 0..lastLine is dropped with no redraw.
        If wheelFunctionLine = True Then
            Dim newLine As Integer = startLine
            If e.Delta > 0 Then
                newLine = startLine - 1
            End If
            If e.Delta < 0 Then
                newLine = startLine + 1
            End If
            If newLine >= 0 And newLine <= lastLine Then
                startLine = newLine
                wWritePage(startLine)
            End If
        Else
            ' In page mode wheelMode is set before the page moves, with upward scrolling going to
            ' the previous page.
            If e.Delta > 0 Then
                wheelMode = True
                moveToBackPage()
            End If
            If e.Delta < 0 Then
                wheelMode = True
                moveToNextPage()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared, so it works without a form instance. It returns the folder of the running assembly
    ''' with no trailing backslash.
    ''' </summary>
    Public Shared Function GetAppPath() As String
        Dim appFile As New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
        Return appFile.DirectoryName
    End Function

    ''' <summary>
    ''' Only file drops get the Copy effect; anything else gets None, so no drop takes place.
    ''' </summary>
    Private Sub picturetBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub pictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop
        ' Only the first dropped file is opened; any other dropped files are ignored.
        Dim dropFileName As String = e.Data.GetData(DataFormats.FileDrop)(0)
        filePictureBoxDropOpen(dropFileName)
    End Sub

    ''' <summary>
    ''' PictureBox7 accepts drops the same way as PictureBox1, and both lead to
    ''' filePictureBoxDropOpen.
    ''' </summary>
    Private Sub picturetBox7_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox7.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub pictureBox7_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox7.DragDrop
        Dim dropFileName As String = e.Data.GetData(DataFormats.FileDrop)(0)
        filePictureBoxDropOpen(dropFileName)
    End Sub

    ''' <summary>
    ''' Each File menu handler first sets menuOK to 0, hides the menu bar and hides the quit,
    ''' minimize and dummy buttons before doing its own work.
    ''' </summary>
    Private Sub 新規OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規OToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        ' fileSelectFilterType is set back to 1, its startup value, before the file dialog runs.
        fileSelectFilterType = 1
        callFileNewOpen("")
    End Sub

    Private Sub 再読込RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 再読込RToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        fileReOpen()
    End Sub

    Private Sub 書庫内ファイルAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 書庫内ファイルAToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        ' The archive item uses the same filter type as a plain open, then passes an empty name to
        ' fileArchive.
        fileSelectFilterType = 1
        fileArchive("")
    End Sub

    Private Sub 履歴RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 履歴RToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        Dim clientSz As Size = ClientSize
        ' A client area of exactly 372 by 152 sets writeFaceMode; any other size clears it.
        If clientSz.Width = 372 And clientSz.Height = 152 Then
            writeFaceMode = True
        Else
            writeFaceMode = False
        End If

        ' Form40 is shown modally only when writeFaceMode is on and firstRightClickFlag is False.
        ' It is disposed before fileHistory runs.
        If writeFaceMode = True Then
            If firstRightClickFlag = False Then
                Form40.chkFirstRightClickFlag.Checked = firstRightClickFlag
                Dim frm40 As New Form40
                frm40.ShowDialog()
                frm40.Dispose()
            End If
        End If

        fileHistory()
    End Sub

    Private Sub クリップボード読み込みCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クリップボード読み込みCToolStripMenuItem.Click
        menuOK = 0
        hideMenuBar()
        btnQuit.Visible = False
        btnQuit.Enabled = False
        btnMinimam.Visible = False
        btnMinimam.Enabled = False
        btnDummyButton.Visible = False

        ' The clipboard item does its work only through fileClipboard, after the same menu and
        ' button reset.
        fileClipboard()
    End Sub

    Private Sub 終了EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了EToolStripMenuItem.Click
        ' Close goes through the form's normal closing events, unlike the End statements in Load.
        Close()
    End Sub

End Class
