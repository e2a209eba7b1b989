' Validates the replacement list typed into txtGaijiList, copies every setting control into shared
' program-wide variables, and then reloads and redraws the text currently shown. btnOk_Click
' checks the list line by line and stops at the first bad line with a message box, before any
' setting is stored. Once validation passes it saves the settings and takes one of three reload
' paths, chosen by comparing currentFilePath with tempFilePath and by clipboardMode. A change to
' the line-joining settings triggers a full reopen or clipboard re-import; otherwise the position
' is saved, readFile runs, the position is restored and the page is redrawn. The other handlers
' restore the list from a resource, reset all processing settings, open the help form, and enable
' or disable controls that depend on a checkbox.
Partial Public Class Form31
    Inherits System.Windows.Forms.Form

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        '設定終了-保存してformを隠す
        Dim w2, w3, wB, wA As String
        Dim errNo As Integer
        Dim mojisu, wMoji As Integer
        Dim delemeta As String
        Dim kugiri As String = " 　" & vbTab
        Dim w4 As String
        Dim lineCount As String
        Dim tT As String
        Dim w As String
        Dim wkw As String
        Dim gaijiList As String

        '########################################
        '### 外字リストのチェック
        '########################################
        gaijiList = txtGaijiList.Text

        '改行コードの統一
        gaijiList = Replace(gaijiList, vbCrLf, vbCr)
        ' CRLF is turned into CR first so the LF step cannot double it, and then every CR becomes
        ' CRLF. For example, "a CRLF b LF c" becomes "a CR b CR c" and then "a CRLF b CRLF c".
        gaijiList = Replace(gaijiList, vbLf, vbCr)
        gaijiList = Replace(gaijiList, vbCr, vbCrLf)

        '半角スペース以外の空白文字を半角スペースに変換
        gaijiList = Replace(gaijiList, vbTab, " ")

        ' Only the first slash splits a line; anything after it, including further slashes, goes
        ' to the right side and then fails the hex check.
        delemeta = "/"

        '末尾に改行コードを付加
        If Microsoft.VisualBasic.Right(gaijiList, 2) <> vbCrLf Then gaijiList &= vbCrLf

        Dim i As Integer
        lineCount = 0
        Dim gaijiList3 As String
        gaijiList3 = ""
        ' The trailing CRLF added above means every line, including the last, ends in CRLF, so
        ' InStr always finds one and Left never gets a negative length.
        Do While gaijiList <> ""

            'リストの１項目を取り出す
            w2 = Microsoft.VisualBasic.Left(gaijiList, InStr(gaijiList, vbCrLf) - 1)
            ' Drops the extracted line together with its two-character CRLF, so the loop ends when
            ' the text has been consumed exactly.
            gaijiList = Mid(gaijiList, InStr(gaijiList, vbCrLf) + 2)

            ' Blank lines are counted too, so the number shown in an error message matches the
            ' line's position in the text box.
            lineCount += 1

            '全角スペースを半角スペースに変換
            w2 = Replace(w2, "　", " ")

            '前後の空白を削除
            w2 = Trim(w2)

            ' Blank lines jump straight to the loop end and leave no entry in the rebuilt list.
            If w2 = "" Then GoTo moji_loop31

            ' Every error path uses Exit Sub before the save section, so no setting is stored and
            ' the form stays visible for correction.
            If InStr(w2, delemeta) = 0 Then
                errNo = MessageBox.Show("外字リストの誤り　" & vbCrLf & "/ がありません　" & vbCrLf & vbCrLf & "[" & Str(lineCount) & " ] " & w2, "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'デリメタより前に置換文字列があるかどうか
            w3 = Microsoft.VisualBasic.Left(w2, InStr(w2, delemeta) - 1)

            '前後の空白を削除
            w3 = Trim(w3)

            ' Fails when nothing but spaces comes before the slash, as in "/4e00".
            If w3 = "" Then
                errNo = MessageBox.Show("外字リストの誤り　" & vbCrLf & "外字文字列が指定されていません　" & vbCrLf & vbCrLf & "[" & Str(lineCount) & " ] " & w2, "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                ' Runs of spaces collapse to one space, so "A   B" is checked and stored as "A B".
                Do While InStr(w3, "  ") <> 0
                    w3 = Replace(w3, "  ", " ")
                Loop
                If InStr(w3, " ") <> 0 Then
                    '置換文字列が複数か
                    Dim ww As Integer
                    ww = InStr(w3, " ")
                    ' A second space after the first means three or more strings, e.g. "A B C",
                    ' which is rejected.
                    If InStr(ww + 1, w3, " ") <> 0 Then
                        errNo = MessageBox.Show("外字リストの誤り　" & vbCrLf & "外字文字列は２つまでです　" & vbCrLf & vbCrLf & "[" & Str(lineCount) & " ] " & w2, "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If
            End If

            'デリメタより後ろに置換後文字列があるかどうか
            w4 = Mid(w2, InStr(w2, delemeta) + 1)
            ' Spaces inside the code are removed, so "4e 00" counts as the four characters "4e00".
            w4 = Replace(w4, " ", "")

            ' Only 4 or 5 characters are accepted; "4e0" or "200000" fail here before the digit
            ' check.
            If Len(w4) <> 4 And Len(w4) <> 5 Then
                errNo = MessageBox.Show("外字リストの誤り　" & vbCrLf & "unicodeが正しく指定されていません　" & vbCrLf & vbCrLf & "[" & Str(lineCount) & " ] " & w2, "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            For i = 1 To Len(w4)
                ' Each character must be a hex digit of either case; the case is kept as typed in
                ' the stored entry.
                If InStr("0123456789abcdefABCDEF", Mid(w4, i, 1)) = 0 Then
                    errNo = MessageBox.Show("外字リストの誤り　" & vbCrLf & "unicodeが正しく指定されていません　" & vbCrLf & vbCrLf & "[" & Str(lineCount) & " ] " & w2, "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next

            ' Entries are joined with tabs, each ending with its own Tab, e.g. "A/4e00" Tab "B
            ' C/20000" Tab; a list of only blank lines yields an empty string.
            gaijiList3 = gaijiList3 & w3 & delemeta & w4 & vbTab

moji_loop31:
        Loop

        '########################################
        '### 設定値の保存
        '########################################
        Module1.gaijiList = gaijiList3
        ' From here on, control values are copied into the shared variables that the text
        ' processing reads.
        replaceHanToZen = chkReplaceHanToZen.Checked
        xchkKinsoku = chkKinsoku.Checked
        xchkGyoutouKinsoku2 = chkGyoutouKinsoku2.Checked
        tatechuuyokoMax = numTatechuuyokoMax.Value
        xchkTateChuuYokoNum = chkTateChuuYokoNum.Checked
        xchkTateChuuYokoQandE = chkTateChuuYokoQandE.Checked
        xchkTateChuuYokoS = chkTateChuuYokoS.Checked
        xchkTateChuuYokoDakuten = chkTateChuuYokoDakuten.Checked
        xchkReplace1 = chkReplace1.Checked
        xchkReplace2 = chkReplace2.Checked
        xchkReplace3 = chkReplace3.Checked
        xchkReplace4 = chkReplace4.Checked
        xchkReplace5 = chkReplace5.Checked
        xchkCReplaceQandE = chkCReplaceQandE.Checked
        xchkCReplaceGaijiList = chkCReplaceGaijiList.Checked
        xchkCReplaceNum = chkCReplaceNum.Checked
        xchkCReplaceDakuten = chkCReplaceDakuten.Checked
        xchkCReplaceUnicode = chkCReplaceUnicode.Checked
        xchkCReplaceMenkuten = chkCReplaceMenkuten.Checked
        xchkCReplaceKogaki = chkCReplaceKogaki.Checked
        xchkCReplaceKakko = chkCReplaceKakko.Checked
        xchkKuzushiji = chkKuzushiji.Checked
        showSpace = chkShowSpace.Checked

        replaceKE = chkReplaceKE.Checked
        rubyShift = chkRubyShift.Checked
        doAccent = chkDoAccent.Checked
        kakkoShift = chkKakkoShift.Checked
        warichuuKakkoFlag = chkWarichuuKakkoFlag.Checked
        warichuuKakkoChr = txtWarichuuKakkoChr.Text
        ' The first and last characters of the text become the left and right bracket, so "[]"
        ' gives "[" and "]", and a single "x" gives "x" for both; empty text leaves the previous
        ' brackets unchanged.
        If warichuuKakkoChr <> "" Then
            WarichuuKakkoL = Microsoft.VisualBasic.Left(warichuuKakkoChr, 1)
            WarichuuKakkoR = Microsoft.VisualBasic.Right(warichuuKakkoChr, 1)
        End If
        chiisaimojiKakkoFlag = chkChiisaimojiKakkoFlag.Checked
        chiisaimojiKakkoChr = txtChiisaimojiKakkoChr.Text
        ' The same first/last character rule as above, applied to the second bracket pair.
        If chiisaimojiKakkoChr <> "" Then
            chiisaimojiKakkoL = Microsoft.VisualBasic.Left(chiisaimojiKakkoChr, 1)
            chiisaimojiKakkoR = Microsoft.VisualBasic.Right(chiisaimojiKakkoChr, 1)
        End If
        kaiPageOnly = chkKaiPageOnly.Checked
        xchkShikirisen = chkShikirisen.Checked
        xchkRemoveRubySpace = chkRemoveRubySpace.Checked
        xchkClipJoinFlag = chkClipJoinFlag.Checked
        ' The status labels on cForm25 mirror the new flags so that form shows the current state.
        If xchkClipJoinFlag = True Then
            cForm25.lblDeleteKaigyou.Text = "有効"
        Else
            cForm25.lblDeleteKaigyou.Text = "無効"
        End If

        nonAozora = chkNonAozora.Checked
        ' This label is inverted: it shows 有効 when chkNonAozora is unchecked.
        If nonAozora = False Then
            cForm25.lblNonAozora.Text = "有効"
        Else
            cForm25.lblNonAozora.Text = "無効"
        End If
        kakkoRuby = chkKakkoRuby.Checked
        If kakkoRuby = True Then
            cForm25.lblKakkoRuby.Text = "有効"
        Else
            cForm25.lblKakkoRuby.Text = "無効"
        End If
        replFlag1 = chkReplFlag1.Checked
        replStringBefore1 = txtReplStringBefore1.Text
        replStringAfter1 = txtReplStringAfter1.Text
        replFlag2 = chkReplFlag2.Checked
        replStringBefore2 = txtReplStringBefore2.Text
        replStringAfter2 = txtReplStringAfter2.Text
        replFlag3 = chkReplFlag3.Checked
        replStringBefore3 = txtReplStringBefore3.Text
        replStringAfter3 = txtReplStringAfter3.Text
        replFlag4 = chkReplFlag4.Checked
        replStringBefore4 = txtReplStringBefore4.Text
        replStringAfter4 = txtReplStringAfter4.Text
        replFlag5 = chkReplFlag5.Checked
        replStringBefore5 = txtReplStringBefore5.Text
        replStringAfter5 = txtReplStringAfter5.Text
        replFlag6 = chkReplFlag6.Checked
        replStringBefore6 = txtReplStringBefore6.Text
        replStringAfter6 = txtReplStringAfter6.Text
        replFlag7 = chkReplFlag7.Checked
        replStringBefore7 = txtReplStringBefore7.Text
        replStringAfter7 = txtReplStringAfter7.Text
        replFlag8 = chkReplFlag8.Checked
        replStringBefore8 = txtReplStringBefore8.Text
        replStringAfter8 = txtReplStringAfter8.Text
        replFlag9 = chkReplFlag9.Checked
        replStringBefore9 = txtReplStringBefore9.Text
        replStringAfter9 = txtReplStringAfter9.Text
        replFlag10 = chkReplFlag10.Checked
        replStringBefore10 = txtReplStringBefore10.Text
        replStringAfter10 = txtReplStringAfter10.Text
        kakkoRuby = chkKakkoRuby.Checked
        ' xchkPREflag takes the clip-join checkbox value, so one checkbox controls joining for
        ' both file and clipboard input; it is compared with its _last copy below.
        xchkPREflag = xchkClipJoinFlag
        xchkNoFontSizeChuuki = chkNoFontSizeChuuki.Checked
        xchkWordWrap = chkWordWrap.Checked
        gyoutouKinsokuCharacters = txtGyoutouKinsokuCharacters.Text
        gyoutouKinsokuCharacters2 = txtGyoutouKinsokuCharacters2.Text
        gyoumatsuKinsokuCharacters = txtGyoumatsuKinsokuCharacters.Text
        NoOrikaeshiCharacters = txtNoOrikaeshiCharacters.Text
        NoJoinCharacters = txtNoJoinCharacters.Text

        '########################################
        '### テキスト再処理
        '########################################

        If currentFilePath <> tempFilePath Then
            'ファイル入力中

            '位置情報とメニュー復元
            saveStartlineAndShioi()

            ' readFile is wrapped by saving and restoring the position, so after reprocessing the
            ' view returns to the same startLine rather than the top.
            readFile()

            '位置情報とメニュー復元
            loadStartlineAndShiori()

            wWritePage(startLine)

        End If

        ' Reached when the current path equals tempFilePath and input is not from the clipboard;
        ' the next block covers the clipboard case.
        If currentFilePath = tempFilePath And clipboardMode = False Then
            'テキストファイル入力中
            If xchkPREflag <> xchkPREflag_last Or NoJoinCharacters <> NoJoinCharacters_last Then
                ' The _last copies are updated before reopening, so the next OK compares against
                ' the settings now in effect; a change in joining needs a full reopen instead of
                ' readFile.
                xchkPREflag_last = xchkPREflag
                NoJoinCharacters_last = NoJoinCharacters
                fileReOpen()
            Else
                ' With an empty path there is nothing to re-read, so no reload or redraw happens.
                If currentFilePath <> "" Then
                    '位置情報とメニュー復元
                    saveStartlineAndShioi()

                    readFile()

                    '位置情報とメニュー復元
                    loadStartlineAndShiori()

                    wWritePage(startLine)

                End If
            End If
        End If

        If currentFilePath = tempFilePath And clipboardMode = True Then
            'クリップボード入力中
            If xchkClipJoinFlag <> xchkClipJoinFlag_last Or NoJoinCharacters <> NoJoinCharacters_last Then
                xchkClipJoinFlag_last = xchkClipJoinFlag
                NoJoinCharacters_last = NoJoinCharacters
                ' The original clipboard text is put back before fileClipboard runs, so the
                ' re-import uses that text rather than whatever the clipboard holds now.
                Clipboard.SetText(orgClipboardText)
                fileClipboard()
            Else

                If currentFilePath <> "" Then
                    '位置情報とメニュー復元
                    saveStartlineAndShioi()

                    readFile()

                    '位置情報とメニュー復元
                    loadStartlineAndShiori()

                    wWritePage(startLine)

                End If
            End If
        End If

        ' Focus returns to the main form's picture box before this form is hidden.
        Form1.PictureBox1.Focus()

        ' Hide, not Close, keeps the form instance and its control values for the next time it is
        ' shown.
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Nothing is copied to the shared settings, but edits stay in the hidden controls and are
        ' saved by a later OK.
        Me.Hide()
    End Sub

    Private Sub Form31_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Form31座標設定
        Me.Top = 0
        ' The form opens at the screen's top-left corner; IME input is switched on for the bracket
        ' box and all twenty before/after replacement boxes.
        Me.Left = 0

        txtWarichuuKakkoChr.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能

        txtReplStringBefore1.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter1.ImeMode = System.Windows.Forms.ImeMode.On
        txtReplStringBefore2.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter2.ImeMode = System.Windows.Forms.ImeMode.On
        txtReplStringBefore3.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter3.ImeMode = System.Windows.Forms.ImeMode.On
        txtReplStringBefore4.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter4.ImeMode = System.Windows.Forms.ImeMode.On
        txtReplStringBefore5.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter5.ImeMode = System.Windows.Forms.ImeMode.On
        txtReplStringBefore6.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter6.ImeMode = System.Windows.Forms.ImeMode.On
        txtReplStringBefore7.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter7.ImeMode = System.Windows.Forms.ImeMode.On
        txtReplStringBefore8.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter8.ImeMode = System.Windows.Forms.ImeMode.On
        txtReplStringBefore9.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter9.ImeMode = System.Windows.Forms.ImeMode.On
        txtReplStringBefore10.ImeMode = System.Windows.Forms.ImeMode.On                   'ひらがな入力可能
        txtReplStringAfter10.ImeMode = System.Windows.Forms.ImeMode.On

    End Sub

    Private Sub btnListClear_Click(sender As Object, e As EventArgs) Handles btnListClear.Click
        If MessageBox.Show("外字リストを初期化しますか？　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.OK Then
            ' Unlike btnOk_Click, this assigns the resource text to gaijiList directly, in
            ' tab-separated form and without validation.
            gaijiList = My.Resources.gaijiReplaceList
            gaijiList = Replace(gaijiList, vbCrLf, vbTab)
            ' A trailing Tab guarantees the last entry ends in CRLF once tabs are turned back into
            ' line breaks for display.
            If Microsoft.VisualBasic.Right(gaijiList, 1) <> vbTab Then gaijiList &= vbTab
            txtGaijiList.Text = Replace(gaijiList, vbTab, vbCrLf)
            gaijiListAlreadyInitialized = True
        End If
    End Sub

    Public Sub enabledDisabledKinsoku()
        If chkKinsoku.Checked = True Then
            chkGyoutouKinsoku2.Enabled = True
            GroupBox11.Enabled = True
        Else
            chkGyoutouKinsoku2.Enabled = False
            GroupBox11.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Click fires only on user interaction; code that sets chkKinsoku.Checked must call
    ''' enabledDisabledKinsoku itself.
    ''' </summary>
    Private Sub chkKinsoku_click(sender As Object, e As EventArgs) Handles chkKinsoku.Click
        enabledDisabledKinsoku()
    End Sub

    Private Sub btnInitialize_Click(sender As Object, e As EventArgs) Handles btnInitialize.Click
        Dim retV As Integer
        retV = MessageBox.Show("「テキスト処理」を初期化しますか？　" & vbCrLf & vbCrLf & "(外字リスト は初期化されません)　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If retV = System.Windows.Forms.DialogResult.OK Then

            'window縮小、close
            hideAndCloseWindows()

            ' Full-screen mode is left during the reset and remembered in _bScreenModeBACK so it
            ' can be restored at the end.
            Dim currentFilePathBACK As String
            Dim _bScreenModeBACK As Boolean
            If _bScreenMode = True Then
                toNormalScreenMode(1)
                _bScreenModeBACK = True
            Else
                _bScreenModeBACK = False
            End If

            If currentFilePath = tempFilePath Then          'テキストファイル入力中
                If clipboardMode = False Then               'クリップボード入力中でない場合
                    ' tempFilePath is copied before initialize(3) and written back afterward, so
                    ' its value after the reset equals its value before.
                    currentFilePathBACK = tempFilePath
                    Call initialize(3)
                    fileReOpen()
                    Call firstSetting(1)
                    tempFilePath = currentFilePathBACK
                Else                                        'クリップボード入力中の場合
                    currentFilePathBACK = tempFilePath
                    Call initialize(3)
                    Clipboard.SetText(orgClipboardText)
                    fileClipboard()
                    Call firstSetting(1)
                    tempFilePath = currentFilePathBACK
                End If
            Else                                            'テキストファイル入力中でない場合
                ' Not reading tempFilePath: settings are reset, and readFile runs between saving
                ' and restoring the position.
                Call initialize(3)
                Call firstSetting(1)

                '位置情報とメニュー復元
                saveStartlineAndShioi()

                readFile()

                '位置情報とメニュー復元
                loadStartlineAndShiori()

            End If

            '先頭頁表示
            wWritePage(startLine)

            '履歴クリア
            Form3.ComboBox1.Items.Clear()

            Dim i As Integer
            ' The history combo box is rebuilt from the first historyCounter entries of the
            ' history array.
            For i = 0 To historyCounter - 1
                Form3.ComboBox1.Items.Add(history(i).filePath)
            Next

            'スクリーンモード復元
            If _bScreenModeBACK = True Then
                ' The arguments passed to the screen-mode calls differ by case, per the existing
                ' menu comments.
                toFullScreenMode(0)         '「本」へメニュー追加
            Else
                toFullScreenMode(1)         '「本」へメニュー追加
                toNormalScreenMode(0)       '「前回」へメニュー追加
            End If

        End If

        'メニュー入力取り消し
        menuOK = 0

        'メニューバー表示
        Form1.PictureBox1.Top = 0
        ' This runs whether or not the reset was confirmed; the other picture boxes are aligned to
        ' PictureBox1, which has just been set to 0.
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top


        ' setButtons runs last, after the menu bar is repositioned.
        Call setButtons()

    End Sub

    ''' <summary>
    ''' Form8 is closed and shown again so it opens anew after helpFileName and helpFileTitle are
    ''' set.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        helpFileName = "DraroDorAboutGaiji.txt"
        helpFileTitle = "外字注記処理について"
        Form8.Close()
        Form8.Show()
        Me.Cursor = System.Windows.Forms.Cursors.Default

        'メニュー入力取り消し
        menuOK = 0

        'メニューバー表示
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
    End Sub


    ''' <summary>
    ''' Does exactly what btnHelp_Click does, opening the same help file.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        helpFileName = "DraroDorAboutGaiji.txt"
        helpFileTitle = "外字注記処理について"
        Form8.Close()
        Form8.Show()
        Me.Cursor = System.Windows.Forms.Cursors.Default

        'メニュー入力取り消し
        menuOK = 0

        'メニューバー表示
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
    End Sub

    ''' <summary>
    ''' The no-wrap character box and its labels are usable only while chkShikirisen is checked.
    ''' </summary>
    Private Sub chkShikirisen_click(sender As Object, e As EventArgs) Handles chkShikirisen.Click

        If chkShikirisen.Checked = True Then
            txtNoOrikaeshiCharacters.Enabled = True
            Label11.Enabled = True
            Label21.Enabled = True
        Else
            txtNoOrikaeshiCharacters.Enabled = False
            Label11.Enabled = False
            Label21.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The no-join character box and its labels are usable only while clip joining is checked.
    ''' </summary>
    Private Sub chkClipJoinFlag_click(sender As Object, e As EventArgs) Handles chkClipJoinFlag.Click

        If chkClipJoinFlag.Checked = True Then
            txtNoJoinCharacters.Enabled = True
            Label12.Enabled = True
            Label13.Enabled = True
        Else
            txtNoJoinCharacters.Enabled = False
            Label12.Enabled = False
            Label13.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Updates this form's own label; the label on cForm25 is updated only when OK is pressed.
    ''' </summary>
    Private Sub chkNonAozora_click(sender As Object, e As EventArgs) Handles chkNonAozora.Click

        If chkNonAozora.Checked = False Then
            lblNonAozora.Text = ""
        Else
            lblNonAozora.Text = "青空文庫形式の処理を行いません"
        End If

    End Sub

End Class
