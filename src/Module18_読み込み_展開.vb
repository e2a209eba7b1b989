''' <summary>
''' Loads the current text file into the shared line, ruby, note and frame tables, and lets users
''' save and load .pg1 settings files. readFile passes each source line through preLineProcess and
''' lineProcess, then checks table capacity, records page-break positions in kaiPageLine, builds a
''' book name from the first source lines, and sets up the form's track bar and buttons. When a
''' processed line leaves MagniIndex non-zero, jidumeNumber non-zero or jisageNumber positive, the
''' state saved before that line is restored and the line is processed again in mode 2 with a
''' narrower lineLength. LoadSetting loads a settings file and then calls readFile again, saving and
''' restoring the start line and bookmarks around that call. saveSetting proposes the bookNameSave
''' that readFile stored as the default file name.
''' </summary>
Module Module18_読み込み_展開

    Function readFile() As Integer

        Dim chuukiIdx As Integer
        Dim dataStr As String

        searchNum = 0

        ' Every midashiChuukiString slot from 0 through maxMidashiChuukiPtr is emptied, so entries
        ' from a previously loaded file do not carry over.
        For chuukiIdx = 0 To maxMidashiChuukiPtr
            midashiChuukiString(chuukiIdx) = ""
        Next

        ' When autoContinue is True, the auto-move count and enabled state carry over into the
        ' newly loaded file.
        If autoContinue = False Then
            autoMoveCount = 0 : autoMoveEnabled = False : autoMoveEnabled_beforeShift = False
            setAutoMovePauseButton()
        End If

        resetMouseCursor()

        ' Exists must return exactly 1. Any other value shows the path and returns 0 before the
        ' reader is opened or any table pointer is reset.
        If Exists(currentFilePath) <> 1 Then
            MessageBox.Show("ファイルが見つかりません　" & vbCrLf & vbCrLf & currentFilePath & "　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            readFile = 0 : Exit Function
        End If
        dtOldUpdate = System.IO.File.GetLastWriteTime(currentFilePath)
        Form1.Cursor = Cursors.WaitCursor

        Dim sdic1 As String
        ' The encoding comes only from unicodeFileFlag, UTF-8 or Shift_JIS. Nothing is detected
        ' from the file's bytes.
        If unicodeFileFlag = True Then sdic1 = "utf-8" Else sdic1 = "Shift_Jis"
        Dim file As New System.IO.StreamReader(currentFilePath, System.Text.Encoding.GetEncoding(sdic1))

        Dim orgLN As Integer       'オリジナル行番号　改行がある度に +1
        ' All write pointers and mode counters start from zero here. After each line, the checks
        ' further down compare the pointers with their max limits.
        lPtr = 0
        rPtr = 0
        cPtr = 0
        hanreiLine = 0
        jidumeNumber = 0
        jiageMode = 0 : JiageNumber = -1 : jisageMode = 0 : jisageNumber = 0 : jisageNumberFirst = 0 : jisageNumberNext = 0
        fontFutojiMode = 0 : fontSizeMode = 0 : kaiPageFlag = 0 : kaiPagePtr = 0
        midashiChuukiPtr = 0 : Kptr = 0 : inKeigakomiFlag = False : kaimihirakiExist = False : kaiPageOrgLN = 0 : blancPageExist = False
        hanreiExist = False
        ' The result defaults to 1. Every abort path inside the loop sets it to 0.
        readFile = 1

        ' These "00" copies hold the per-line state taken at the top of each iteration, so a line
        ' can be processed a second time from the same starting point.
        Dim orgLN00 As Integer, lPtr00 As Integer, rPtr00 As Integer, cPtr00 As Integer, hanreiLine00 As Integer, jisageMode00 As Integer
        Dim jiageMode00 As Integer, jisageNumber00 As Integer, jisageNumberFirst00 As Integer, jisageNumberNext00 As Integer
        Dim fontFutojiMode00 As Integer, kaiPageFlag00 As Integer, inKeigakomiFlag00 As Boolean
        Dim keigakomiTop00 As Integer, keigakomiEnd00 As Integer, keigakomiRight00 As Integer, Kptr00 As Integer

        ' The user's lineLength is kept here because the loop narrows it for some lines. It is put
        ' back after the loop.
        originalLineLength = lineLength
        jiageJidumeFlag = False : innerKeigakomiLineLength = lineLength - 1 : outerKeigakomiLineLength = lineLength
        kokokaraMidashiChuukiFlag = 0

        While file.Peek() >= 0

            searchDirection = 0

            ' The snapshot does not include fontSizeMode, jidumeNumber or midashiChuukiPtr. Their
            ' values after the first pass stay in effect during the second pass.
            orgLN00 = orgLN : lPtr00 = lPtr : rPtr00 = rPtr : cPtr00 = cPtr : hanreiLine00 = hanreiLine : jisageMode00 = jisageMode : jisageNumber00 = jisageNumber
            jiageMode00 = jiageMode : jisageNumberFirst00 = jisageNumberFirst : jisageNumberNext00 = jisageNumberNext
            fontFutojiMode00 = fontFutojiMode : kaiPageFlag00 = kaiPageFlag
            keigakomiTop00 = keigakomiTop : keigakomiEnd00 = keigakomiEnd : keigakomiRight00 = keigakomiRight : Kptr00 = Kptr : inKeigakomiFlag00 = inKeigakomiFlag

            'ページ内でサイズ変更している場合　magnify設定
            fontMagniKeigakomi = 1 : fontMagni = 1
            ' MagniIndex is cleared only while fontSizeMode is 0. Otherwise it keeps the value set
            ' after the previous line.
            If fontSizeMode = 0 Then MagniIndex = 0

            lineProcessMode = 1 : dataStr = file.ReadLine()
            ' midashiBuff receives the raw line before preLineProcess changes it.
            If kokokaraMidashiChuukiFlag > 0 Then midashiBuff = dataStr

            dataStr = preLineProcess(dataStr)
            processError = False : teihonFlag = False
            ' For a line starting with the 底本：「 marker, when nonAozora is False and at least 20
            ' output lines exist, trailing empty output lines are dropped by moving lPtr back. A
            ' page-break annotation is then processed under the previous source number, and orgLN
            ' is restored afterwards.
            If Left(dataStr, 4) = "底本：「" Then
                If nonAozora = False Then
                    If lPtr >= 20 Then
                        Do While line(lPtr - 1).dataStr = "" : lPtr = lPtr - 1 : Loop
                        orgLN = orgLN - 1
                        lineProcess("［＃改ページ］", orgLN) : orgLN = orgLN + 1
                        teihonFlag = True
                    End If
                End If
            End If

            lineProcess(dataStr, orgLN)  'メインの行処理

            ' Reads the entry at lPtr after lineProcess and halves its jisageNum. Math.Round
            ' rounds halves to even, so 3 gives 2 and 5 gives 2.
            jisageNumThisLine = Math.Round(line(lPtr).jisageNum / 2, 0)

            ' lineLength000 is the width before any per-line change. Both the cap below and the
            ' final restore use it.
            lineLength000 = lineLength
            orgLN = orgLN + 1

            ' The second pass runs only for lines whose first pass left a size index, jidumeNumber
            ' or a positive jisageNumber.
            If MagniIndex <> 0 Or jidumeNumber <> 0 Or jisageNumber > 0 Then

                If jidumeNumber <> 0 Then
                    ' The width becomes jidumeNumber plus jisageNumber, capped at the saved width.
                    ' For example, 20 + 3 with a width of 40 gives 23.
                    lineLength = jidumeNumber + jisageNumber : If lineLength > lineLength000 Then lineLength = lineLength000
                End If

                ' Only indexes 20 to 25 change the factor. Any other value keeps the fontMagni of
                ' 1 set at the top of the iteration.
                Select Case MagniIndex
                    Case 20 : fontMagni = 1.1
                    Case 21 : fontMagni = 1.25
                    Case 22 : fontMagni = 1.4
                    Case 23 : fontMagni = 1.6
                    Case 24 : fontMagni = 1.8
                    Case 25 : fontMagni = 2
                End Select

                ' Rolling every snapshotted pointer back makes the second lineProcess overwrite
                ' the entries written by the first pass instead of appending after them.
                orgLN = orgLN00
                lPtr = lPtr00 : rPtr = rPtr00 : cPtr = cPtr00 : hanreiLine = hanreiLine00
                jisageMode = jisageMode00 : jisageNumber = jisageNumber00 : jiageMode = jiageMode00 : jisageNumberFirst = jisageNumberFirst00
                jisageNumberNext = jisageNumberNext00 : fontFutojiMode = fontFutojiMode00 : kaiPageFlag = kaiPageFlag00
                keigakomiTop = keigakomiTop00 : keigakomiEnd = keigakomiEnd00 : keigakomiRight = keigakomiRight00 : Kptr = Kptr00 : inKeigakomiFlag = inKeigakomiFlag00

                lineProcessMode = 2

                If fontMagni > 1 Then
                    ' The 0.4 is added before dividing and truncating. A width of 40 gives 32 at
                    ' 1.25 (40.4/1.25 = 32.32) and 28 at 1.4.
                    lineLength = Int((lineLength + 0.4) / fontMagni)
                End If

                If fontMagni > 1 Then
                    If jisageNumThisLine > 0 Then
                        ' Gives back part of the width used by jisageNumThisLine, namely
                        ' jisageNumThisLine × (1 − 1/fontMagni). For example, 2 at a factor of 2
                        ' adds 1.
                        lineLength = lineLength + (jisageNumThisLine - jisageNumThisLine / fontMagni)
                    End If
                End If

                Dim numx0 As Integer

                If fontMagni > 1 Then

                    ' Up to two leading ［＃…］ annotations, each ending at its first ］, are split
                    ' off. The full-width spaces after them are rescaled, and the annotations are
                    ' put back in front. If no ］ is found, the line is left unchanged.
                    If Left(dataStr, 2) = "［＃" Then
                        numx0 = InStr(dataStr, "］")
                        If numx0 > 0 Then

                            Dim dataStr0 As String
                            dataStr0 = Left(dataStr, numx0)
                            dataStr = Mid(dataStr, numx0 + 1)

                            If Left(dataStr, 2) = "［＃" Then
                                numx0 = InStr(dataStr, "］")
                                If numx0 > 0 Then
                                    dataStr0 = dataStr0 & Left(dataStr, numx0)
                                    dataStr = Mid(dataStr, numx0 + 1)
                                End If
                            End If

                            Dim tsdns1 As Integer, sdn1 As Integer
                            tsdns1 = 0
                            Do While Left(dataStr, 1) = "　" : tsdns1 = tsdns1 + 1 : dataStr = Mid(dataStr, 2) : Loop

                            If tsdns1 > 0 Then
                                Dim sdn2 As Integer
                                ' The leading full-width space count n becomes Int(n / fontMagni +
                                ' 0.5). For example, 4 spaces at 1.6 give Int(3.0) = 3.
                                sdn2 = Int(tsdns1 / fontMagni + 0.5)
                                For sdn1 = 1 To sdn2
                                    dataStr = "　" & dataStr
                                Next
                            End If

                            dataStr = dataStr0 & dataStr
                        End If

                    Else
                        ' A line without a leading annotation gets the same space rescaling from
                        ' its first character.
                        Dim tsdns1 As Integer, sdn1 As Integer
                        tsdns1 = 0
                        Do While Left(dataStr, 1) = "　" : tsdns1 = tsdns1 + 1 : dataStr = Mid(dataStr, 2) : Loop

                        If tsdns1 > 0 Then
                            Dim sdn2 As Integer
                            sdn2 = Int(tsdns1 / fontMagni + 0.5)
                            For sdn1 = 1 To sdn2
                                dataStr = "　" & dataStr
                            Next
                        End If
                    End If
                End If 'fontMagni > 1 Then

                ' A non-zero fontSizeMode becomes the MagniIndex for following lines, because the
                ' reset at the top of the loop is skipped while fontSizeMode is set.
                If fontSizeMode <> 0 Then MagniIndex = fontSizeMode
                teihonFlag = False
                If Left(dataStr, 4) = "底本：「" Then
                    If nonAozora = False Then
                        If lPtr >= 20 Then
                            Do While line(lPtr - 1).dataStr = "" : lPtr = lPtr - 1 : Loop
                            orgLN = orgLN - 1
                            lineProcess("［＃改ページ］", orgLN) : orgLN = orgLN + 1
                            teihonFlag = True
                        End If
                    End If
                End If

                ' orgLN was rolled back to its snapshot, so this increment leaves the source
                ' counter one ahead, the same as after a single pass.
                lineProcess(dataStr, orgLN)
                orgLN = orgLN + 1

                lineLength = lineLength000

            End If

            ' When kaiPageFlag is 1, the current lPtr is stored. If kaiPageLine is full, nothing
            ' is stored and the flag stays set.
            If kaiPageFlag = 1 And kaiPagePtr <= maxKaiPagePtr Then
                kaiPageLine(kaiPagePtr) = lPtr
                kaiPagePtr = kaiPagePtr + 1
                kaiPageFlag = 0
            End If

            ' Stores the largest multiple of lineSize below lPtr, negated. With lineSize 10, lPtr
            ' 25 gives −20, 30 gives −20 and 31 gives −30. Flag 1 stores lPtr unsigned.
            If kaiPageFlag = 2 And kaiPagePtr <= maxKaiPagePtr Then
                Dim lc_stepR5 As Integer : lc_stepR5 = lPtr
                If Int((lc_stepR5 - lineSize) / lineSize) = (lc_stepR5 - lineSize) / lineSize Then
                    lc_stepR5 = Int((lc_stepR5 - lineSize) / lineSize) * lineSize
                Else
                    lc_stepR5 = Int((lc_stepR5 - lineSize) / lineSize) * lineSize + lineSize
                End If
                kaiPageLine(kaiPagePtr) = -lc_stepR5
                kaiPagePtr = kaiPagePtr + 1 : kaiPageFlag = 0
            End If

            ' After a page break inserted for the 底本：「 marker, the most recent kaiPageLine entry
            ' is lowered by one.
            If teihonFlag = True Then kaiPageLine(kaiPagePtr - 1) -= 1

            ' Capacity checks leave fixed margins below each maximum: 100 lines, 1000 ruby
            ' entries, 50 image or note entries and 3 frames. On overflow, the loop exits with
            ' result 0, but the file is still closed and the lines read so far are finished below.
            If lPtr >= maxLptr - 100 Then
                ' Only this overflow message is suppressed in tray mode. The other three always
                ' show.
                If taskTrayInMode = False Then MessageBox.Show("切り分けられた行の数が多くなり過ぎました　" & vbCrLf & "１行の文字数を多く設定してから読み直すか、　" & vbCrLf & "テキストを分割して読み直してください　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                readFile = 0 : resetMouseCursor() : Exit While
            End If

            If rPtr >= maxRptr - 1000 Then
                MessageBox.Show("ルビ (および傍点・傍線などの文字修飾) の数が多過ぎます　" & vbCrLf & "テキストを分割して読み直してください　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                readFile = 0 : resetMouseCursor() : Exit While
            End If

            If cPtr >= maxCptr - 50 Then
                MessageBox.Show("画像または注記の数が多過ぎます　" & vbCrLf & "テキストを分割して読み直してください　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                readFile = 0 : resetMouseCursor() : Exit While
            End If

            If Kptr >= maxKptr - 3 Then
                MessageBox.Show("罫囲みの数が多過ぎます　" & vbCrLf & "テキストを分割して読み直してください　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                readFile = 0 : resetMouseCursor() : Exit While
            End If

            ' processError is cleared before each line, so it reflects only the line just
            ' processed.
            If processError = True Then readFile = 0 : resetMouseCursor() : Exit While

        End While

        file.Close()

        lineLength = originalLineLength

        ' lastLine is the last written entry. With no output it is −1, and startLine is clamped to
        ' it.
        lastLine = lPtr - 1
        If startLine > lastLine Then startLine = lastLine

        Dim l As Integer
        For l = 1 To 5
            ' Five empty entries after the last line are written so that reads just past the end
            ' find blank text.
            line(lastLine + l).dataStr = ""
        Next

        Dim bcount As Integer, m As Integer, tmpStr As String
        bcount = 0 : m = 0
        For m = 0 To 10 : bookNameLine(m) = "" : Next m
        ' bcount rises by at most one per output line whenever orgLineNum passes it. Each
        ' bookNameLine slot therefore joins the output lines of one source line, for up to 9
        ' slots.
        For m = 0 To lastLine
            If line(m).orgLineNum > bcount Then bcount = bcount + 1
            If bcount >= 10 Then Exit For
            bookNameLine(bcount) = bookNameLine(bcount) & selectVeiwerLineString(m)
        Next m
        bookNameString = ""
        m = 0
        ' Skips blank slots. m stops at 9 when the first nine are all blank.
        Do While Trim(bookNameLine(m)) = ""
            m = m + 1 : If m > 8 Then Exit Do
        Loop

        ' Joins up to six consecutive non-empty slots, stopping at a blank one or one starting
        ' with ---. Full-width spaces become ASCII spaces, and the slots are separated by
        ' full-width spaces. Reaching a seventh slot, a line over 100 bytes or a total over 300
        ' bytes yields "<no name>". bookNameSave keeps the first slot.
        For l = m To m + 6
            If l > 8 Then Exit For
            tmpStr = Trim(bookNameLine(l)) : If l = m Then bookNameSave = tmpStr
            If tmpStr = "" Or Left(tmpStr, 3) = "---" Then Exit For
            If l = m + 6 Then bookNameString = "<no name>" : Exit For
            If fCountStringBytes(tmpStr) > 100 Then bookNameString = "<no name>" : Exit For
            If fCountStringBytes(bookNameString) > 300 Then bookNameString = "<no name>" : Exit For
            bookNameString = bookNameString & Replace(Replace(tmpStr, "　", " "), "  ", " ") & "　"
        Next

        If bookNameString = "" Then bookNameString = "<no name>"
        If bookNameString = "<no name>" Then
            ' The fallback is the first non-blank slot in angle brackets, cut to 80 characters
            ' with an ellipsis.
            If Len(Trim(bookNameLine(m))) > 80 Then bookNameString = "<" & Left(Trim(bookNameLine(m)), 80) & "…>" Else bookNameString = "<" & Trim(bookNameLine(m)) & ">"
        End If

        Form1.TrackBar1.Minimum = 0
        Form1.TrackBar1.Maximum = lastLine
        ' CInt rounds halves to even, so a lastLine of 25 gives a tick step of 2.
        Form1.TrackBar1.TickFrequency = CInt(lastLine / 10)
        Form1.TrackBar1.SmallChange = 0
        Form1.TrackBar1.LargeChange = CInt(lastLine / 10)

        Form1.btnFullScreenMode.Enabled = True
        Form1.btnMark1.Enabled = True : Form1.btnMark2.Enabled = True : Form1.btnMark3.Enabled = True : Form1.btnMark4.Enabled = True
        Form1.btnEnd.Enabled = True : Form1.btnTop.Enabled = True : Form1.btnContinueFile.Enabled = True : Form1.btnWpage.Enabled = True
        Form1.btnExternal.Enabled = True : Form1.btnLupe.Enabled = True : Form1.TrackBar1.Enabled = True
        resetMouseCursor()

        ' The remembered graphic and text paths are cleared only when a different file from the
        ' previous load is read.
        If lastCurrentFilePath <> currentFilePath Then lastGraphicFilePath = "" : lastTextFilePath = ""
        lastCurrentFilePath = currentFilePath

        ' Reaching end of file with hanreiLine still 1 shows an error but leaves the return value
        ' unchanged.
        If hanreiLine = 1 Then MessageBox.Show("「凡例」の終端が見つかりません", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Function

    Sub saveSetting()

        autoMoveEnabled = False : setAutoMovePauseButton()

        ' Spaces and characters that Windows forbids in file names are swapped for full-width
        ' look-alikes, then the result is cut to 20 characters. bookNameSave itself is changed in
        ' place.
        bookNameSave = Replace(bookNameSave, " ", "_")
        bookNameSave = Replace(bookNameSave, "　", "_")
        bookNameSave = Replace(bookNameSave, "\", "￥")
        bookNameSave = Replace(bookNameSave, "/", "／")
        bookNameSave = Replace(bookNameSave, ":", "：")
        bookNameSave = Replace(bookNameSave, "*", "＊")
        bookNameSave = Replace(bookNameSave, "?", "？")
        bookNameSave = Replace(bookNameSave, "<", "＜")
        bookNameSave = Replace(bookNameSave, ">", "＞")
        bookNameSave = Replace(bookNameSave, "|", "｜")
        bookNameSave = Replace(bookNameSave, Chr(34), "″")
        If Len(bookNameSave) > 20 Then bookNameSave = Left(bookNameSave, 20)
        ' The sanitized name stays in settingFileName even if the dialog is cancelled.
        settingFileName = bookNameSave

        hideAndCloseWindows()

        Form1.SaveFileDialog1.Filter = "設定ファイル(*.pg1)|*.pg1"
        Form1.SaveFileDialog1.InitialDirectory = GetAppPath()
        Form1.SaveFileDialog1.FileName = settingFileName
        Form1.SaveFileDialog1.Title = "設定保存 ( ページデザイン・機能設定・テキスト処理・外部プログラム・ページ出力 を保存 )"
        Dim result As DialogResult = Form1.SaveFileDialog1.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then

            Console.WriteLine(Form1.SaveFileDialog1.FileName)
            Dim FileName As String
            FileName = Form1.SaveFileDialog1.FileName

            ' Only the name part of the chosen path is kept for the next dialog. save_ini_file
            ' receives the full path.
            settingFileName = System.IO.Path.GetFileName(FileName)
            save_ini_file(1, FileName)

        End If

    End Sub

    Sub LoadSetting()

        autoMoveEnabled = False : setAutoMovePauseButton()

        hideAndCloseWindows()

        Form1.OpenFileDialog4.Filter = "設定ファイル(*.pg1)|*.pg1"
        Form1.OpenFileDialog4.InitialDirectory = GetAppPath() ' 初期フォルダを、現在のアプリケーションの階層にする
        Form1.OpenFileDialog4.FileName = settingFileName
        Form1.OpenFileDialog4.Title = "設定読み込み ( ページデザイン・機能設定・テキスト処理・外部プログラム・ページ出力 を読み込み )"
        Dim result As DialogResult = Form1.OpenFileDialog4.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            Console.WriteLine(Form1.OpenFileDialog4.FileName)
            Dim FileName As String
            FileName = Form1.OpenFileDialog4.FileName
            ' Dir returns an empty string when the chosen file does not exist.
            If Dir(FileName) = "" Then
                MessageBox.Show("設定ファイルがありません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                settingFileName = System.IO.Path.GetFileName(FileName)
                Dim saveFullScreenMode As Boolean
                ' Full-screen mode is left before loading and remembered, so it can be re-entered
                ' after the page is redrawn.
                If _bScreenMode = True Then toNormalScreenMode(1) : saveFullScreenMode = True Else saveFullScreenMode = False
                load_ini_file(1, FileName)
                ' A settings file with no fullLineSize gets one from lineSize, doubled when
                ' wPageMode is −1.
                If fullLineSize = 0 Then If wPageMode = -1 Then fullLineSize = lineSize * 2 Else fullLineSize = lineSize
                firstSetting(1) : cForm20.setAll() : cForm5.dispLabelNumbers()
                ' The text is re-read so the new settings take effect. The start line and
                ' bookmarks are saved before the re-read and restored after it. readFile's result
                ' is not checked.
                saveStartlineAndShioi() : readFile() : loadStartlineAndShiori()
                wWritePage(startLine)
                If saveFullScreenMode = True Then toFullScreenMode(0) Else toFullScreenMode(1) : toNormalScreenMode(0)
                setButtons()
                ' fileVersion is compared with draroDorVersion as strings. An empty fileVersion
                ' skips the notice.
                If fileVersion <> "" Then If fileVersion < draroDorVersion Then MessageBox.Show("この設定ファイル（" & settingFileName & " ）は" & vbCrLf & vbCrLf & "旧バージョンの DraroDor で保存されたものです。" & vbCrLf & vbCrLf & "随時、保存し直して下さい。　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub


End Module
