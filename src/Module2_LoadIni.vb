' Loads the program's settings from a text file with one value per line into module-level globals,
' either as the startup load (mode 0) or as an import of a settings file (any other mode). The
' file's bytes are first checked to pick an encoding. A header line then gives a version string,
' and that string decides, block by block, whether each group of values is read from the file or
' filled with defaults, so values are matched only by their order. Import mode reads the same
' lines but discards session data such as the last file, bookmarks, history and search lists.
' After reading, fonts that are not installed are reverted along with their dependent settings, a
' few values are clamped or reset, and UI state on Form1 and cForm25 is updated; a runtime error
' after the reader opens goes to a handler that either resets to defaults or aborts.
Imports System.IO

Partial Module Module2


    ''' <summary>
    ''' In mode 0 a missing, foreign, too old or broken file resets everything through initialize(0)
    ''' and sets initializedFlag. In any other mode session lines are skipped, and a wrong header
    ''' leaves the current settings untouched.
    ''' </summary>
    Public Sub load_ini_file(ByVal mode As Integer, ByVal loadFilePath As String)
        Dim fileVersion2d As String
        Dim i As Integer
        Dim buffer3d As String

        ' Snapshot of the font-dependent settings as they were before loading. It is used only
        ' near the end, to put back a main, bold or ruby font group whose font is not installed,
        ' so that rotation lists and offsets stay matched to the font that is kept.
        Dim orgMainFontName As String = mainFontName
        Dim orgRightRotate As String = rightRotateCharacters
        Dim orgLeftRotate As String = leftRotateCharacters
        ' quoteShift is held here as an Integer. CInt of True gives -1, and CBool at the restore
        ' turns any nonzero value back into True, so the flag survives the round trip.
        Dim orgQuoteShift As Integer = CInt(quoteShift)
        Dim orgReplaceFont As Integer = replaceFontNormal
        Dim orgReplaceGaijiFont As Integer = ReplaceGaijiFontNormal

        Dim orgXoffsetNormal As Integer = CInt(userMainNormalXXOffset)
        Dim orgYoffsetNormal As Integer = CInt(userMainNormalYYOffset)

        Dim orgBoldFontName As String = boldFontName
        Dim orgRightRotateCharactersBold As String = rightRotateCharactersBold
        Dim orgLeftRotateCharactersBold As String = leftRotateCharactersBold
        Dim orgQuoteShiftBold As Integer = CInt(quoteShiftBold)
        Dim orgReplaceFontBold As Integer = replaceFontBold
        Dim orgReplaceGaijiFontBold As Integer = ReplaceGaijiFontBold

        Dim orgXoffsetBold As Integer = CInt(userMainBoldXXOffset)
        Dim orgYoffsetBold As Integer = CInt(userMainBoldYYOffset)


        Dim orgRubyFontName As String = rubyFontName
        Dim orgRubyXoffset As Integer = CInt(userRubyXXOffset)
        Dim orgRubyYoffset As Integer = CInt(userRubyYYOffset)
        Dim orgKaeritenXoffset As Integer = CInt(userKaeritenXXOffset)
        Dim orgKaeritenYoffset As Integer = CInt(userKaeritenYYOffset)
        Dim orgKuntenXoffset As Integer = CInt(userKuntenXXOffset)
        Dim orgKuntenYoffset As Integer = CInt(userKuntenYYOffset)
        Dim orgChuukiXoffset As Integer = CInt(userChuukiXXOffset)
        Dim orgChuukiYoffset As Integer = CInt(userChuukiYYOffset)


        ' Dir returns an empty string when the path does not exist, so a missing file at startup
        ' is treated as a first run: defaults are applied and nothing is opened. Other modes have
        ' no such check, and opening a missing file below raises an error.
        If mode = 0 Then
            ' ->通常の起動時設定ロードの場合
            If Dir(loadFilePath) = "" Then
                ' 新規起動とする（初回起動時）
                initialize(0)
                initializedFlag = True
                Exit Sub
            End If
        End If

        '=================================================

        Dim fs As New FileStream(loadFilePath, FileMode.Open, FileAccess.Read)
        ' The whole file is read into memory as bytes so GetCode can inspect the raw content
        ' before any text decoding. An empty file gives a length of 0 and therefore an empty
        ' array.
        Dim data As Byte() = New Byte(fs.Length - 1) {}
        fs.Read(data, 0, data.Length)
        fs.Close()

        ' Only the CodePage of the returned Encoding is used below; the reader is then built from
        ' a name rather than from this object.
        Dim tmpEncoding1 As System.Text.Encoding = GetCode(data)

        Dim loadEncode As String

        '読み込み前に変換コードの指定を行う
        Dim encString As String = tmpEncoding1.CodePage

        ' The code page of the returned Encoding is mapped to a name that GetEncoding accepts. Any
        ' other code page falls back to Shift_Jis.
        Select Case encString
            Case 51932
                loadEncode = "euc-jp"
            Case 50220
                loadEncode = "iso-2022-jp"
            Case 65001
                loadEncode = "utf-8"
            Case Else
                loadEncode = "Shift_Jis"
        End Select

        ' *.pfnをすべて開く
        Dim tfile As StreamReader

        ' From here on, any runtime error jumps to Err10. That includes a line that cannot be
        ' converted to the type of its global, and a ReadLine past the end of the file, where
        ' calling ToString on the Nothing it returns fails.
        On Error GoTo Err10
        tfile = New StreamReader(loadFilePath, System.Text.Encoding.GetEncoding(loadEncode))

        ' The first line is the header; a file with no lines at all already ends in Err10 at this
        ' point.
        buffer3d = tfile.ReadLine.ToString

        ' The header is "for DraroDor Ver" (16 characters) followed by the version, so the version
        ' starts at character 17. For example, "for DraroDor Ver3.90j" gives "3.90j".
        fileVersion2d = Mid(buffer3d, 17)
        ' The global fileVersion is assigned before the header is validated, so it is already
        ' changed even when the header check below fails.
        fileVersion = fileVersion2d

        If mode = 0 Then
            ' In startup mode a wrong header is handled like a missing file: the reader is closed,
            ' a notice is shown and defaults are applied.
            If Not Left(buffer3d, 16) = "for DraroDor Ver" Then
                tfile.Close()
                MessageBox.Show("初期設定ファイルではありません。設定を初期化します　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                initialize(0)
                ' 新規起動とする（初回起動時）
                initializedFlag = True
                Exit Sub
            End If
        Else
            ' In import mode a wrong header only shows a notice and returns, leaving every current
            ' setting as it was.
            If Not Left(buffer3d, 16) = "for DraroDor Ver" Then
                tfile.Close()
                MessageBox.Show("設定ファイルではありません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If


        ' Versions are compared as strings, one character at a time, so 1.95 is less than 2.00 and
        ' is rejected. Unlike the header check, this rejection closes the reader and resets to
        ' defaults in both modes.
        If fileVersion2d < "2.00" Then
            tfile.Close()
            MessageBox.Show("初期設定ファイルのバージョンが異なります。設定を初期化します　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Information)
            initialize(0)
            ' 新規起動とする（初回起動時）
            initializedFlag = True
            Exit Sub
        End If

        ' 設定情報を読み取る
        topMarginPercentage = tfile.ReadLine.ToString
        leftMarginPercentage = tfile.ReadLine.ToString
        endMarginPercentage = tfile.ReadLine.ToString
        lineSpacePercentage = tfile.ReadLine.ToString
        characterSpacePercentage = tfile.ReadLine.ToString
        lineLength = tfile.ReadLine.ToString
        lineSize = tfile.ReadLine.ToString

        ' mainFontName, and rubyFontName and boldFontName further down, may be replaced later by
        ' their pre-load values if the named font is not installed.
        mainFontName = tfile.ReadLine.ToString
        mainFontSize = tfile.ReadLine.ToString
        xchkMainAntialias = tfile.ReadLine.ToString
        xchkMainEmphasize = tfile.ReadLine.ToString

        rubyFontName = tfile.ReadLine.ToString
        rubyFontSizePercentage = tfile.ReadLine.ToString
        xchkRubyAntialias = tfile.ReadLine.ToString
        xchkRubyEmphasize = tfile.ReadLine.ToString

        mainFontColor_R = tfile.ReadLine.ToString
        mainFontColor_G = tfile.ReadLine.ToString
        mainFontColor_B = tfile.ReadLine.ToString

        rubyFontColor_R = tfile.ReadLine.ToString
        rubyFontColor_G = tfile.ReadLine.ToString
        rubyFontColor_B = tfile.ReadLine.ToString

        kaeritenColor_R = tfile.ReadLine.ToString
        kaeritenColor_G = tfile.ReadLine.ToString
        kaeritenColor_B = tfile.ReadLine.ToString

        chuukiColor_R = tfile.ReadLine.ToString
        chuukiColor_G = tfile.ReadLine.ToString
        chuukiColor_B = tfile.ReadLine.ToString

        ruledLineColor_R = tfile.ReadLine.ToString
        ruledLineColor_G = tfile.ReadLine.ToString
        ruledLineColor_B = tfile.ReadLine.ToString

        backColor_R = tfile.ReadLine.ToString
        backColor_G = tfile.ReadLine.ToString
        backColor_B = tfile.ReadLine.ToString

        xchkKinsoku = tfile.ReadLine.ToString
        xchkGyoutouKinsoku2 = tfile.ReadLine.ToString
        xchkAozora = tfile.ReadLine.ToString
        xchkShowRuby = tfile.ReadLine.ToString
        xchkShowKaeriten = tfile.ReadLine.ToString
        xchkShowChuuki = tfile.ReadLine.ToString
        xchkShowRuledLine = tfile.ReadLine.ToString
        xchkShowLogicalLineNumber = tfile.ReadLine.ToString
        xchkShowPicture = tfile.ReadLine.ToString

        gyoutouKinsokuCharacters = tfile.ReadLine.ToString
        gyoutouKinsokuCharacters2 = tfile.ReadLine.ToString
        gyoumatsuKinsokuCharacters = tfile.ReadLine.ToString
        NoOrikaeshiCharacters = tfile.ReadLine.ToString

        rightRotateCharacters = tfile.ReadLine.ToString
        leftRotateCharacters = tfile.ReadLine.ToString
        xchkTateChuuYokoNum = tfile.ReadLine.ToString
        xchkTateChuuYokoQandE = tfile.ReadLine.ToString
        xchkTateChuuYokoS = tfile.ReadLine.ToString

        xchkReplace1 = tfile.ReadLine.ToString
        xchkReplace2 = tfile.ReadLine.ToString
        xchkReplace3 = tfile.ReadLine.ToString
        xchkReplace4 = tfile.ReadLine.ToString
        xchkReplace5 = tfile.ReadLine.ToString
        xchkCReplaceQandE = tfile.ReadLine.ToString
        xchkCReplaceGaijiList = tfile.ReadLine.ToString
        xchkCReplaceNum = tfile.ReadLine.ToString
        xchkCReplaceDakuten = tfile.ReadLine.ToString
        xchkRemoveAnchorTag = tfile.ReadLine.ToString

        userMainNormalXXOffset = tfile.ReadLine.ToString
        userMainNormalYYOffset = tfile.ReadLine.ToString
        ' Of the ruby, kaeriten, kunten and chuuki offsets read here, all except userRubyXXOffset
        ' are set to zero after the file is closed. userRubyXXOffset keeps its file value unless
        ' the file predates 3.80e.
        userRubyXXOffset = tfile.ReadLine.ToString
        userRubyYYOffset = tfile.ReadLine.ToString

        userKaeritenXXOffset = tfile.ReadLine.ToString
        userKaeritenYYOffset = tfile.ReadLine.ToString
        userKuntenXXOffset = tfile.ReadLine.ToString
        userKuntenYYOffset = tfile.ReadLine.ToString
        userChuukiXXOffset = tfile.ReadLine.ToString
        userChuukiYYOffset = tfile.ReadLine.ToString

        fullMainFontSize = tfile.ReadLine.ToString
        pictureboxOffset = tfile.ReadLine.ToString

        ' Startup mode stores seven session lines: last file path, four bookmark positions, start
        ' line and full screen state. Import mode reads the same seven lines into buffer3d so the
        ' lines after them stay aligned.
        If mode = 0 Then
            '通常の場合
            lastFilePath = tfile.ReadLine.ToString

            lastShiori1 = tfile.ReadLine.ToString
            lastShiori2 = tfile.ReadLine.ToString
            lastShiori3 = tfile.ReadLine.ToString
            lastShiori4 = tfile.ReadLine.ToString

            lastStartLine = tfile.ReadLine.ToString
            lastFullScreenMode = tfile.ReadLine.ToString
        Else
            '設定読込の場合
            'ファイルパスはスルー
            buffer3d = tfile.ReadLine.ToString
            'しおり情報もスルー
            buffer3d = tfile.ReadLine.ToString
            buffer3d = tfile.ReadLine.ToString
            buffer3d = tfile.ReadLine.ToString
            buffer3d = tfile.ReadLine.ToString
            'スタート行情報もスルー
            buffer3d = tfile.ReadLine.ToString
            'フルスクリーン状態もスルー
            buffer3d = tfile.ReadLine.ToString
        End If

        xchkRemoveRubySpace = tfile.ReadLine.ToString
        xchkPREflag = tfile.ReadLine.ToString

        xrbnFullSizeChecked = tfile.ReadLine.ToString
        xrbnHalfSizeChecked = tfile.ReadLine.ToString

        wheelFunctionLine = tfile.ReadLine.ToString

        historyFormWidth = tfile.ReadLine.ToString
        historyFormHeight = tfile.ReadLine.ToString
        searchFormWidth = tfile.ReadLine.ToString
        searchFormHeight = tfile.ReadLine.ToString

        xchkClipJoinFlag = tfile.ReadLine.ToString
        NoJoinCharacters = tfile.ReadLine.ToString

        boldFontName = tfile.ReadLine.ToString
        xchkCReplaceUnicode = tfile.ReadLine.ToString
        xchkFontShift = tfile.ReadLine.ToString
        xchkWordWrap = tfile.ReadLine.ToString
        xnumFontSize = tfile.ReadLine.ToString
        helpWidth = tfile.ReadLine.ToString
        helpHeight = tfile.ReadLine.ToString
        QBNumber = tfile.ReadLine.ToString
        toolTipFlag = tfile.ReadLine.ToString

        searchViewerWidth = tfile.ReadLine.ToString
        searchViewerHeight = tfile.ReadLine.ToString

        ' This line is read and not kept, but it still has to be consumed to keep the following
        ' values in place.
        buffer3d = tfile.ReadLine.ToString
        textExtension = tfile.ReadLine.ToString
        htmlExtension = tfile.ReadLine.ToString
        lastFileInArchive = tfile.ReadLine.ToString

        xchkReplace6 = tfile.ReadLine.ToString
        xchkShikirisen = tfile.ReadLine.ToString

        gaijiList = tfile.ReadLine.ToString

        userMainBoldXXOffset = tfile.ReadLine.ToString
        userMainBoldYYOffset = tfile.ReadLine.ToString

        replaceFontNormal = tfile.ReadLine.ToString
        replaceFontBold = tfile.ReadLine.ToString

        xchkShowTotalPageNumber = tfile.ReadLine.ToString
        xchkshowTitle = tfile.ReadLine.ToString
        saveFolder = tfile.ReadLine.ToString
        saveType = tfile.ReadLine.ToString
        saveQuality = tfile.ReadLine.ToString
        saveConfirm = tfile.ReadLine.ToString
        saveSingleOrSerial = tfile.ReadLine.ToString
        saveName = tfile.ReadLine.ToString


        ' From 2.10 on, the file holds two more radio states followed by four download-related
        ' lines. Startup mode stores those four lines, while import mode only consumes them.
        If Not fileVersion2d < "2.10" Then
            xrbnName1 = tfile.ReadLine.ToString
            xrbnName2 = tfile.ReadLine.ToString

            If mode = 0 Then
                downloadDirectory = tfile.ReadLine.ToString
                newOpenFilePath = tfile.ReadLine.ToString
                xchkaozoraSaveFlag = tfile.ReadLine.ToString
                xchkUrlSaveFlag = tfile.ReadLine.ToString
            Else
                '設定読込の場合
                buffer3d = tfile.ReadLine.ToString
                buffer3d = tfile.ReadLine.ToString
                buffer3d = tfile.ReadLine.ToString
                buffer3d = tfile.ReadLine.ToString

            End If
        Else
            xrbnName1 = False
            xrbnName2 = True

            ' For an older file, only startup mode defaults the download folder to the desktop; in
            ' import mode these four values keep their current state.
            If mode = 0 Then
                downloadDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                newOpenFilePath = ""
                xchkaozoraSaveFlag = False
                xchkUrlSaveFlag = False
            End If

        End If

        ' Files from 2.20 on hold fourteen more values here, including the main window position,
        ' which is written directly into Form1.Left and Form1.Top. Older files get defaults that
        ' place the window at 0,0.
        If Not fileVersion2d < "2.20" Then
            touchPanelMode = tfile.ReadLine.ToString
            mousePointerInvisible = tfile.ReadLine.ToString
            rightSideBack = tfile.ReadLine.ToString
            leftClickChuuki = tfile.ReadLine.ToString
            clickMenuAndBar = tfile.ReadLine.ToString
            showPageDirection = tfile.ReadLine.ToString
            slideSpeed = tfile.ReadLine.ToString
            showWallPaper = tfile.ReadLine.ToString
            wallPaperPath = tfile.ReadLine.ToString
            x1Checked = tfile.ReadLine.ToString
            Form1.Left = tfile.ReadLine.ToString
            Form1.Top = tfile.ReadLine.ToString
            xchkNoFontSizeChuuki = tfile.ReadLine.ToString
            directDispChuuki = tfile.ReadLine.ToString

        Else
            touchPanelMode = False
            mousePointerInvisible = True
            rightSideBack = True
            leftClickChuuki = True
            clickMenuAndBar = True
            showPageDirection = True
            slideSpeed = 9
            showWallPaper = False
            wallPaperPath = ""
            x1Checked = True
            Form1.Left = 0
            Form1.Top = 0
            xchkNoFontSizeChuuki = False
            directDispChuuki = False

        End If


        ' From 2.30 on, one extra line sits here; it is consumed but not stored in any setting.
        If Not fileVersion2d < "2.30" Then
            buffer3d = tfile.ReadLine.ToString
        Else
            buffer3d = leftMarginPercentage
        End If

        If fileVersion2d < "2.00" Then
            buffer3d = tfile.ReadLine.ToString
        End If

        ' Files of certain versions carry leftover lines at this point, which are skipped by count
        ' so the next block starts on the right line: 21 lines for the string range 2.00 to 2.02,
        ' 15 lines for 2.10 and 1 line for 2.20.
        If (fileVersion2d >= "2.00") And (fileVersion2d <= "2.02") Then
            For i = 1 To 21
                buffer3d = tfile.ReadLine.ToString()
            Next
        End If

        If fileVersion2d = "2.10" Then
            For i = 1 To 15
                buffer3d = tfile.ReadLine.ToString()
            Next
        End If

        If fileVersion2d = "2.20" Then
            For i = 1 To 1
                buffer3d = tfile.ReadLine.ToString()
            Next
        End If

        ' Pre-2.30 files default the bold rotation lists to copies of the normal lists just read,
        ' so bold text starts out rotating the same characters as normal text.
        If Not fileVersion2d < "2.30" Then
            showOuterColor = tfile.ReadLine.ToString
            outerColor_R = tfile.ReadLine.ToString
            outerColor_G = tfile.ReadLine.ToString
            outerColor_B = tfile.ReadLine.ToString
            xchkshowPageNumber = tfile.ReadLine.ToString
            quoteShift = tfile.ReadLine.ToString
            quoteShiftBold = tfile.ReadLine.ToString
            rightRotateCharactersBold = tfile.ReadLine.ToString
            leftRotateCharactersBold = tfile.ReadLine.ToString
        Else
            showOuterColor = True
            outerColor_R = 128   'Gray
            outerColor_G = 128
            outerColor_B = 128
            xchkshowPageNumber = True
            quoteShift = False   '<-New
            quoteShiftBold = False   '<-New
            rightRotateCharactersBold = rightRotateCharacters
            leftRotateCharactersBold = leftRotateCharacters
        End If

        ' Each later block follows the same pattern. A file at or past the named version supplies
        ' the values in order, and an older file gets the defaults in the Else branch.
        If Not fileVersion2d < "2.40" Then
            searchType = tfile.ReadLine.ToString
            searchString = tfile.ReadLine.ToString
            chkSearchPictureChecked = tfile.ReadLine.ToString
            nullLineNumber = tfile.ReadLine.ToString
            fastMovePage = tfile.ReadLine.ToString
            showOuterWallPaper = tfile.ReadLine.ToString
            outerWallPaperPath = tfile.ReadLine.ToString
            x2Checked = tfile.ReadLine.ToString
            x3Checked = tfile.ReadLine.ToString
            TopEndFunction = tfile.ReadLine.ToString
        Else
            searchType = 1
            searchString = ""
            chkSearchPictureChecked = False
            nullLineNumber = 1
            fastMovePage = 10
            showOuterWallPaper = False
            outerWallPaperPath = ""
            x2Checked = True
            x3Checked = False
            TopEndFunction = True
        End If

        If Not fileVersion2d < "2.50" Then
            showSpace = tfile.ReadLine.ToString
            replaceKE = tfile.ReadLine.ToString
            rubyShift = tfile.ReadLine.ToString
            doAccent = tfile.ReadLine.ToString
            shioriNumber = tfile.ReadLine.ToString
            xchkTateChuuYokoDakuten = tfile.ReadLine.ToString
            xchkCReplaceMenkuten = tfile.ReadLine.ToString
            xchkCReplaceKogaki = tfile.ReadLine.ToString
            xchkCReplaceKakko = tfile.ReadLine.ToString
            xchkKuzushiji = tfile.ReadLine.ToString
            helpTop = tfile.ReadLine.ToString
            helpLeft = tfile.ReadLine.ToString
            gaijiListAlreadyInitialized = tfile.ReadLine.ToString
            gaijiListConfirmFlag = tfile.ReadLine.ToString
            ReplaceGaijiFontNormal = tfile.ReadLine.ToString
            ReplaceGaijiFontBold = tfile.ReadLine.ToString
            topMostFlag = tfile.ReadLine.ToString
            tatechuuyokoMax = tfile.ReadLine.ToString
        Else
            ' For files older than 2.50, this branch also overrides values already taken from the
            ' file, namely directDispChuuki and xchkRemoveRubySpace.
            directDispChuuki = True
            showSpace = False
            replaceKE = False
            rubyShift = True
            doAccent = True
            shioriNumber = 4
            xchkTateChuuYokoDakuten = True
            xchkCReplaceMenkuten = True
            xchkCReplaceKogaki = True
            xchkCReplaceKakko = True
            xchkKuzushiji = True
            helpTop = 0
            helpLeft = 0
            gaijiListAlreadyInitialized = False
            gaijiListConfirmFlag = False
            ReplaceGaijiFontNormal = 0
            ReplaceGaijiFontBold = 0
            topMostFlag = True
            tatechuuyokoMax = 20

            ' A file that still has the plain grey outer colour gets the new default. Example: a
            ' 2.20 file receives 128,128,128 in the 2.30 block above and ends here as 175,217,166.
            If (outerColor_R = 128) And (outerColor_G = 128) And (outerColor_B = 128) Then
                outerColor_R = 175   'やさしい
                outerColor_G = 217
                outerColor_B = 166
            End If
            directDispChuuki = True
            '旧バージョンハンドコードでの変換は反映しない
            xchkRemoveRubySpace = False
        End If


        ' The Then branch is empty, so only files older than 2.60 get these corrections. The gaiji
        ' list flags and xchkReplace5 are turned off, and x2/x3 follow x1: x1 True clears both,
        ' otherwise x2 is set and x3 is cleared.
        If Not fileVersion2d < "2.60" Then
        Else
            gaijiListAlreadyInitialized = False
            gaijiListConfirmFlag = False
            xchkReplace5 = False     '特殊記号は常時OFF
            If x1Checked = True Then
                x2Checked = False
                x3Checked = False
            Else
                x2Checked = True
                x3Checked = False
            End If

        End If

        If Not fileVersion2d < "2.70" Then
            kakkoShift = tfile.ReadLine.ToString
            warichuuKakkoFlag = tfile.ReadLine.ToString
            warichuuKakkoChr = tfile.ReadLine.ToString
            showFileName = tfile.ReadLine.ToString
            showBookName = tfile.ReadLine.ToString
            alwaysYes = tfile.ReadLine.ToString
            alwaysNo = tfile.ReadLine.ToString
            useLimitWidth = tfile.ReadLine.ToString
            limitWidth = tfile.ReadLine.ToString
            cursorAutoHide = tfile.ReadLine.ToString
            checkUpdate = tfile.ReadLine.ToString
            updateManual = tfile.ReadLine.ToString
            updateAuto = tfile.ReadLine.ToString
            warichuuKakkoInfomationShowFlag = tfile.ReadLine.ToString
        Else
            kakkoShift = True
            warichuuKakkoFlag = False
            warichuuKakkoChr = "〔〕"
            showFileName = False
            showBookName = True
            alwaysYes = False
            alwaysNo = False
            useLimitWidth = True
            limitWidth = defaultLimitWidth  '文字数
            cursorAutoHide = True
            checkUpdate = True
            updateManual = False
            updateAuto = True
            warichuuKakkoInfomationShowFlag = False
            xchkshowTitle = True
            tatechuuyokoMax = 20
            ' Older slide speeds are raised by 3. For a file from before 2.20, the default of 9
            ' set above becomes 12.
            slideSpeed = slideSpeed + 3

        End If

        If Not fileVersion2d < "2.80" Then
            homePageUrl1 = tfile.ReadLine.ToString
            homePageUrl2 = tfile.ReadLine.ToString
            homePageOption = tfile.ReadLine.ToString
            replaceHanToZen = tfile.ReadLine.ToString
            autoMoveInterval = tfile.ReadLine.ToString
            autoMoveButtonPosition = tfile.ReadLine.ToString
        Else
            homePageUrl1 = ""
            homePageUrl2 = ""
            homePageOption = 1
            replaceHanToZen = False
            autoMoveInterval = 30
            autoMoveButtonPosition = 2
            ' A file older than 2.60 is also older than 2.80. It therefore ends with xchkReplace5
            ' True, because this branch runs after the 2.60 correction set it to False.
            xchkReplace5 = True

        End If

        If Not fileVersion2d < "2.90" Then
            selectedMark = tfile.ReadLine.ToString
            ' From 2.90 on, the line after selectedMark is consumed and dropped.
            buffer3d = tfile.ReadLine.ToString
        Else
            selectedMark = "☆"
        End If


        If Not fileVersion2d < "3.00" Then
            x4Checked = tfile.ReadLine.ToString
            nonAozora = tfile.ReadLine.ToString
            newVersionStartCounter = tfile.ReadLine.ToString
            showFaceCounter = tfile.ReadLine.ToString
            homePageUrl3 = tfile.ReadLine.ToString
            homePageUrl4 = tfile.ReadLine.ToString
            autoContinue = tfile.ReadLine.ToString
            folderOrArchive = tfile.ReadLine.ToString

            ' When the running version compares greater than the file's version string, both
            ' counters start again from zero.
            If draroDorVersion > fileVersion2d Then
                newVersionStartCounter = 0
                showFaceCounter = 0

            End If


        Else
            x4Checked = False
            nonAozora = False
            newVersionStartCounter = 0
            showFaceCounter = 0
            homePageUrl3 = ""
            homePageUrl4 = ""
            autoContinue = False
            folderOrArchive = True

        End If

        ' A suffixed version sorts after the bare number, because a longer string with the same
        ' prefix is greater. A 3.00 file is therefore less than 3.00a and gets the default here.
        If Not fileVersion2d < "3.00a" Then
            fontSizeCallStopEver = tfile.ReadLine.ToString
        Else
            fontSizeCallStopEver = False
        End If

        If Not fileVersion2d < "3.00b" Then
            firstRightClickFlag = tfile.ReadLine.ToString
        Else
            firstRightClickFlag = False
        End If

        If Not fileVersion2d < "3.00c" Then
            trackBarAutoHide = tfile.ReadLine.ToString
        Else
            trackBarAutoHide = True
        End If

        ' After the shared prefix, letters are compared one by one, so 3.00zh is less than 3.00zj
        ' and greater than 3.00c.
        If Not fileVersion2d < "3.00zh" Then
            chiisaimojiKakkoFlag = tfile.ReadLine.ToString
            chiisaimojiKakkoChr = tfile.ReadLine.ToString
            chiisaimojiKakkoInfomationShowFlag = tfile.ReadLine.ToString

        Else
            chiisaimojiKakkoFlag = False
            chiisaimojiKakkoChr = "〔〕"
            chiisaimojiKakkoInfomationShowFlag = False
        End If

        ' Rules 1 to 5 each take three lines: a flag, a before text and an after text.
        If Not fileVersion2d < "3.00zj" Then
            replFlag1 = tfile.ReadLine.ToString
            replStringBefore1 = tfile.ReadLine.ToString
            replStringAfter1 = tfile.ReadLine.ToString
            replFlag2 = tfile.ReadLine.ToString
            replStringBefore2 = tfile.ReadLine.ToString
            replStringAfter2 = tfile.ReadLine.ToString
            replFlag3 = tfile.ReadLine.ToString
            replStringBefore3 = tfile.ReadLine.ToString
            replStringAfter3 = tfile.ReadLine.ToString
            replFlag4 = tfile.ReadLine.ToString
            replStringBefore4 = tfile.ReadLine.ToString
            replStringAfter4 = tfile.ReadLine.ToString
            replFlag5 = tfile.ReadLine.ToString
            replStringBefore5 = tfile.ReadLine.ToString
            replStringAfter5 = tfile.ReadLine.ToString
        Else
            replFlag1 = False
            replStringBefore1 = ""
            replStringAfter1 = ""
            replFlag2 = False
            replStringBefore2 = ""
            replStringAfter2 = ""
            replFlag3 = False
            replStringBefore3 = ""
            replStringAfter3 = ""
            replFlag4 = False
            replStringBefore4 = ""
            replStringAfter4 = ""
            replFlag5 = False
            replStringBefore5 = ""
            replStringAfter5 = ""

        End If

        If Not fileVersion2d < "3.10f" Then
            pictMagni = tfile.ReadLine.ToString

        Else
            pictMagni = 100
        End If


        If Not fileVersion2d < "3.10zh" Then
            gazouChuukiInfomationShowFlag = tfile.ReadLine.ToString
        Else
            gazouChuukiInfomationShowFlag = False
        End If

        If Not fileVersion2d < "3.30" Then
            ' searchSetPositionMode comes first, then rules 6 to 10 in the same flag, before,
            ' after layout.
            searchSetPositionMode = tfile.ReadLine.ToString
            replFlag6 = tfile.ReadLine.ToString
            replStringBefore6 = tfile.ReadLine.ToString
            replStringAfter6 = tfile.ReadLine.ToString
            replFlag7 = tfile.ReadLine.ToString
            replStringBefore7 = tfile.ReadLine.ToString
            replStringAfter7 = tfile.ReadLine.ToString
            replFlag8 = tfile.ReadLine.ToString
            replStringBefore8 = tfile.ReadLine.ToString
            replStringAfter8 = tfile.ReadLine.ToString
            replFlag9 = tfile.ReadLine.ToString
            replStringBefore9 = tfile.ReadLine.ToString
            replStringAfter9 = tfile.ReadLine.ToString
            replFlag10 = tfile.ReadLine.ToString
            replStringBefore10 = tfile.ReadLine.ToString
            replStringAfter10 = tfile.ReadLine.ToString

        Else
            searchSetPositionMode = 0
            replFlag6 = False
            replStringBefore6 = ""
            replStringAfter6 = ""
            replFlag7 = False
            replStringBefore7 = ""
            replStringAfter7 = ""
            replFlag8 = False
            replStringBefore8 = ""
            replStringAfter8 = ""
            replFlag9 = False
            replStringBefore9 = ""
            replStringAfter9 = ""
            replFlag10 = False
            replStringBefore10 = ""
            replStringAfter10 = ""
        End If

        ' Only files older than 3.30j are rewritten. Nineteen symbols are removed from the normal
        ' and bold left-rotation lists, and the first sixteen are put back at the front. Those
        ' sixteen then appear once each at the start, while ∽, ∝ and ± end up removed.
        If Not fileVersion2d < "3.30j" Then
        Else
            leftRotateCharacters = Replace(leftRotateCharacters, "´", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "¨", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "￣", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "＿", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "°", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "′", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "″", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "∨", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "∃", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "⊥", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "∂", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "∇", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "－", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "∞", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "∩", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "∪", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "∽", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "∝", "")
            leftRotateCharacters = Replace(leftRotateCharacters, "±", "")
            leftRotateCharacters = "´¨￣＿°′″∨∃⊥∂∇－∞∩∪" & leftRotateCharacters
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "´", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "¨", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "￣", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "＿", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "°", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "′", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "″", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "∨", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "∃", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "⊥", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "∂", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "∇", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "－", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "∞", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "∩", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "∪", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "∽", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "∝", "")
            leftRotateCharactersBold = Replace(leftRotateCharactersBold, "±", "")
            leftRotateCharactersBold = "´¨￣＿°′″∨∃⊥∂∇－∞∩∪" & leftRotateCharactersBold
        End If

        If Not fileVersion2d < "3.30v" Then
            proofreadingMode = tfile.ReadLine.ToString()
            textGroup1 = tfile.ReadLine.ToString()
            textGroup2 = tfile.ReadLine.ToString()
            textGroup3 = tfile.ReadLine.ToString()
            hankakuColor_R = tfile.ReadLine.ToString()
            hankakuColor_G = tfile.ReadLine.ToString()
            hankakuColor_B = tfile.ReadLine.ToString()
            dainisuijunColor_R = tfile.ReadLine.ToString()
            dainisuijunColor_G = tfile.ReadLine.ToString()
            dainisuijunColor_B = tfile.ReadLine.ToString()
            katakanaColor_R = tfile.ReadLine.ToString()
            katakanaColor_G = tfile.ReadLine.ToString()
            katakanaColor_B = tfile.ReadLine.ToString()
            textGroup1Color_R = tfile.ReadLine.ToString()
            textGroup1Color_G = tfile.ReadLine.ToString()
            textGroup1Color_B = tfile.ReadLine.ToString()
            textGroup2Color_R = tfile.ReadLine.ToString()
            textGroup2Color_G = tfile.ReadLine.ToString()
            textGroup2Color_B = tfile.ReadLine.ToString()
            kogakikanaColor_R = tfile.ReadLine.ToString()
            kogakikanaColor_G = tfile.ReadLine.ToString()
            kogakikanaColor_B = tfile.ReadLine.ToString()
        Else
            proofreadingMode = False
            textGroup1 = "ぱぴぷぺぽがだで"
            textGroup2 = "パピプペポ"
            hankakuColor_R = 0
            hankakuColor_G = 0
            hankakuColor_B = 255
            katakanaColor_R = 255
            katakanaColor_G = 0
            katakanaColor_B = 80
            kogakikanaColor_R = 0
            kogakikanaColor_G = 170
            kogakikanaColor_B = 55
            dainisuijunColor_R = 208
            dainisuijunColor_G = 120
            dainisuijunColor_B = 0
            gaijiColor_R = 246
            gaijiColor_G = 84
            gaijiColor_B = 187
            textGroup1Color_R = 4
            textGroup1Color_G = 102
            textGroup1Color_B = 200
            textGroup2Color_R = 150
            textGroup2Color_G = 0
            textGroup2Color_B = 255
        End If

        ' Any file older than 3.30v is also older than 3.30x, so for such files the gaiji colour
        ' ends as 130,70,0.
        If Not fileVersion2d < "3.30x" Then
            gaijiColor_R = tfile.ReadLine.ToString()
            gaijiColor_G = tfile.ReadLine.ToString()
            gaijiColor_B = tfile.ReadLine.ToString()
        Else
            gaijiColor_R = 130
            gaijiColor_G = 70
            gaijiColor_B = 0
        End If

        If Not fileVersion2d < "3.30zg" Then
            autoCloseText = tfile.ReadLine.ToString()
        Else
            autoCloseText = False
        End If

        If Not fileVersion2d < "3.30zr" Then
            autoCloseWeb = tfile.ReadLine.ToString()
        Else
            autoCloseWeb = True
        End If


        If Not fileVersion2d < "3.30zzb" Then
            ' The read branch writes into the existing customColors array, which must already have
            ' at least 16 elements. The Else branch replaces it with a new 16-element array.
            For i = 0 To 15
                customColors(i) = tfile.ReadLine.ToString()
            Next
        Else
            customColors = New Integer() {11918079, 10934703, 5243135, 3648000, 30928, 12276982, 13133316, 16711830, 16777215, 16777215, 16777215, 16777215, 16777215, 16777215, 16777215, 16777215}
        End If

        If Not fileVersion2d < "3.30zzc" Then
            searchColor_R = tfile.ReadLine.ToString()
            searchColor_G = tfile.ReadLine.ToString()
            searchColor_B = tfile.ReadLine.ToString()
        Else
            searchColor_R = 0
            searchColor_G = 0
            searchColor_B = 255
        End If

        If Not fileVersion2d < "3.40b" Then
        Else
            ' For files older than 3.40b, a set x4Checked moves that choice over to x3Checked.
            If x4Checked Then
                x3Checked = True
                x4Checked = False
            End If
        End If

        If Not fileVersion2d < "3.40m" Then
            inlinePictureInfomationShowFlag = tfile.ReadLine.ToString()
        Else
            inlinePictureInfomationShowFlag = False
        End If

        If Not fileVersion2d < "3.40zc" Then
            trackBaralwaysVisible = tfile.ReadLine.ToString()
        Else
            trackBaralwaysVisible = False
        End If

        If Not fileVersion2d < "3.40zk" Then
            autoCloseMidashi = tfile.ReadLine.ToString()
        Else
            autoCloseMidashi = True
        End If


        If Not fileVersion2d < "3.40zx" Then
            wPageMode = tfile.ReadLine.ToString()
        Else
            wPageMode = 0
        End If

        If Not fileVersion2d < "3.40zzq" Then
            fullLineSize = tfile.ReadLine.ToString()
            ' A stored value below 5 falls back to lineSize; for example, a 3 becomes whatever
            ' lineSize was read earlier.
            If fullLineSize < 5 Then fullLineSize = lineSize
        Else
            fullLineSize = lineSize
        End If

        ' A 3.40zzq file is older than 3.40zzzzi, because q sorts before z at the third letter
        ' after 3.40, so it gets these resets.
        If Not fileVersion2d < "3.40zzzzi" Then
        Else
            autoMoveButtonPosition = 1
            xrbnFullSizeChecked = True
            xrbnHalfSizeChecked = False

        End If

        If Not fileVersion2d < "3.50s" Then
            leftOrRight = tfile.ReadLine.ToString()
        Else
            leftOrRight = False
        End If

        If Not fileVersion2d < "3.50za" Then
            insertBlancPage = tfile.ReadLine.ToString()
        Else
            insertBlancPage = False
        End If

        If Not fileVersion2d < "3.50zf" Then
            autoLeftOrRight = tfile.ReadLine.ToString()
        Else
            autoLeftOrRight = True
        End If

        If Not fileVersion2d < "3.50zs" Then
            prevLineSize = tfile.ReadLine.ToString()
            normalPrevWPmode = tfile.ReadLine.ToString()
            fullPrevWPmode = tfile.ReadLine.ToString()

            ' As with fullLineSize, a previous line size below 5 falls back to the current
            ' lineSize.
            If prevLineSize < 5 Then prevLineSize = lineSize
        Else
            prevLineSize = lineSize
            normalPrevWPmode = False
            fullPrevWPmode = False
        End If

        If Not fileVersion2d < "3.60w" Then
            kakkoRuby = tfile.ReadLine.ToString()
        Else
            kakkoRuby = False
        End If

        If Not fileVersion2d < "3.70j" Then
            showRecomendedOnly = tfile.ReadLine.ToString()
        Else
            showRecomendedOnly = False
        End If

        If Not fileVersion2d < "3.70z" Then
            mainEmphasizeLevel = tfile.ReadLine.ToString()
            rubyEmphasizeLevel = tfile.ReadLine.ToString()
        Else
            mainEmphasizeLevel = 5
            rubyEmphasizeLevel = 5
        End If

        If Not fileVersion2d < "3.80e" Then
            autoRubyShiftX = tfile.ReadLine.ToString()
        Else
            autoRubyShiftX = 0
            ' Files before 3.80e also lose the userRubyXXOffset read earlier.
            userRubyXXOffset = 0
        End If

        If Not fileVersion2d < "3.90j" Then
            kaiPageOnly = tfile.ReadLine.ToString()
        Else
            kaiPageOnly = True
        End If

        '-----------------------------------------

        Dim myInstalledFontCollection As New Drawing.Text.InstalledFontCollection()
        Dim fontFamilies As Drawing.FontFamily() = myInstalledFontCollection.Families
        allFontName = ""

        For Each installedFamily As Drawing.FontFamily In fontFamilies
            allFontName &= "#" & installedFamily.Name & "#"
        Next

        ' If the main font from the file is not installed, the main font and the settings tied to
        ' it return to the snapshot taken on entry. These are the rotation lists, quote shift,
        ' replacement fonts and normal offsets; all other loaded values stay.
        If InStr(allFontName, "#" & mainFontName & "#") = 0 Then
            MessageBox.Show("主フォントとして、" & vbCrLf & "インストールされていないフォント　「" _
               & mainFontName & "」　が指定されています　　　　　　" & vbCrLf & "主フォントの変更を行いません", "DraroDor", _
               MessageBoxButtons.OK, MessageBoxIcon.Information)
            mainFontName = orgMainFontName   'ロード前の情報に戻しておく
            rightRotateCharacters = orgRightRotate
            leftRotateCharacters = orgLeftRotate
            quoteShift = CBool(orgQuoteShift)
            replaceFontNormal = orgReplaceFont
            ReplaceGaijiFontNormal = orgReplaceGaijiFont

            userMainNormalXXOffset = orgXoffsetNormal
            userMainNormalYYOffset = orgYoffsetNormal

        End If

        ' The same fallback applies to the bold font, restoring the bold rotation lists, quote
        ' shift, replacement fonts and bold offsets.
        If InStr(allFontName, "#" & boldFontName & "#") = 0 Then
            MessageBox.Show("主フォント（太字）として、" & vbCrLf & "インストールされていないフォント　「" _
               & boldFontName & "」　が指定されています　　　　　　" & vbCrLf & "主フォント（太字）の変更を行いません", "DraroDor", _
               MessageBoxButtons.OK, MessageBoxIcon.Information)

            boldFontName = orgBoldFontName   'ロード前の情報に戻しておく
            rightRotateCharactersBold = orgRightRotateCharactersBold
            leftRotateCharactersBold = orgLeftRotateCharactersBold
            quoteShiftBold = CBool(orgQuoteShiftBold)
            replaceFontBold = orgReplaceFontBold
            ReplaceGaijiFontBold = orgReplaceGaijiFontBold

            userMainBoldXXOffset = orgXoffsetBold
            userMainBoldYYOffset = orgYoffsetBold

        End If

        ' The ruby font fallback restores the ruby, kaeriten, kunten and chuuki offsets as well;
        ' most of these are zeroed again after the file is closed.
        If InStr(allFontName, "#" & rubyFontName & "#") = 0 Then
            MessageBox.Show("副フォントとして、" & vbCrLf & "インストールされていないフォント　「" _
               & rubyFontName & "」　が指定されています　　　　　　" & vbCrLf & "副フォントの変更を行いません", "DraroDor", _
               MessageBoxButtons.OK, MessageBoxIcon.Information)

            rubyFontName = orgRubyFontName
            userRubyXXOffset = orgRubyXoffset
            userRubyYYOffset = orgRubyYoffset
            userKaeritenXXOffset = orgKaeritenXoffset
            userKaeritenYYOffset = orgKaeritenYoffset
            userKuntenXXOffset = orgKuntenXoffset
            userKuntenYYOffset = orgKuntenYoffset
            userChuukiXXOffset = orgChuukiXoffset
            userChuukiYYOffset = orgChuukiYoffset

        End If

        ' useLimitWidth is forced to True whatever the file said. The timer interval is
        ' autoMoveInterval times 100 milliseconds, so the default of 30 gives 3000.
        useLimitWidth = True
        Form1.Timer2.Interval = autoMoveInterval * 100

        If Not fileVersion2d < "3.40zzv" Then

        Else
            limitWidth = defaultLimitWidth
        End If

        '-----------------------------------------

        For i = 0 To executeMax - 1
            execute(i).command = tfile.ReadLine.ToString
            execute(i).parameter = tfile.ReadLine.ToString
            execute(i).key = tfile.ReadLine.ToString
        Next

        ' The stored count line is consumed to keep the lines aligned, then replaced by the fixed
        ' 50 that covers key entries 0 to 49.
        keyFunctionMax = tfile.ReadLine.ToString
        keyFunctionMax = 50

        ' Entries 0 to 44 are always read. Any Return in the text becomes Enter (shift+Return
        ' becomes shift+Enter), and an empty line becomes the placeholder text.
        For i = 0 To 44
            keyFunction(i) = Replace(tfile.ReadLine.ToString, "Return", "Enter")
            If keyFunction(i) = "" Then
                keyFunction(i) = "(なし)"
            End If

        Next

        If fileVersion2d < "1.90" Then
            keyFunction(39) = "D0"
            keyFunction(40) = "D9"
        End If

        ' Entries 45 to 49 exist only from 2.10 on. Older files get the placeholder for all five,
        ' and then entry 45 is bound to shift+Space.
        If fileVersion2d < "2.10" Then
            For i = 45 To 49
                keyFunction(i) = "(なし)"
            Next
        Else
            For i = 45 To 49
                keyFunction(i) = tfile.ReadLine.ToString
            Next
        End If
        If fileVersion2d < "2.10" Then keyFunction(45) = "shift+Space"

        ' Only startup mode reads the history and search lists, so in import mode nothing after
        ' the key entries is read.
        If mode = 0 Then
            '通常の場合
            historyCounter = tfile.ReadLine.ToString

            ' A count of zero or less reads no entries. A count beyond the history array raises an
            ' error, which Err10 catches.
            If historyCounter >= 1 Then
                Dim ln As String
                For i = 0 To historyCounter - 1
                    ln = tfile.ReadLine.ToString

                    If Left(ln, 2) = "　 " Then
                        history(i).filePath = ln
                    Else
                        If InStr(favouriteMarks, Left(ln, 1)) <> 0 Then
                            history(i).filePath = ln
                        Else
                            history(i).filePath = "　 " & ln
                        End If
                    End If

                    history(i).orgStartLineNum = tfile.ReadLine.ToString
                    ' Pre-3.00 entries hold only the path and start line, so the position fields
                    ' get -1 and the archive name an empty string.
                    If Not fileVersion2d < "3.00" Then
                        history(i).startCharactorPos = tfile.ReadLine.ToString
                        history(i).shioriCharactorPos0 = tfile.ReadLine.ToString
                        history(i).shioriCharactorPos1 = tfile.ReadLine.ToString
                        history(i).shioriCharactorPos2 = tfile.ReadLine.ToString
                        history(i).shioriCharactorPos3 = tfile.ReadLine.ToString
                        history(i).fileInArchive = tfile.ReadLine.ToString

                    Else
                        history(i).startCharactorPos = -1
                        history(i).shioriCharactorPos0 = -1
                        history(i).shioriCharactorPos1 = -1
                        history(i).shioriCharactorPos2 = -1
                        history(i).shioriCharactorPos3 = -1
                        history(i).fileInArchive = ""

                    End If

                Next
            End If

            searchCounter = tfile.ReadLine.ToString

            If searchCounter >= 1 Then
                For i = 0 To searchCounter - 1
                    search(i) = tfile.ReadLine.ToString
                Next
            End If

        End If

        'コンボボックスアイテム読み込み

        If mode = 0 Then
            ' The combo box on cForm25 is cleared and refilled only for startup loads of 2.10 or
            ' later files; a count line gives how many item lines follow.
            If Not fileVersion2d < "2.10" Then
                cForm25.ComboBox1.Items.Clear()

                Dim lineCount As Integer = tfile.ReadLine.ToString

                For i = 0 To lineCount - 1
                    cForm25.ComboBox1.Items.Add(tfile.ReadLine.ToString)
                Next i
            End If

        End If

        tfile.Close()

        ' These offsets are forced to zero regardless of the file or the font fallback above.
        ' userRubyXXOffset and the normal and bold main offsets keep their loaded values.
        userRubyYYOffset = 0
        userKaeritenXXOffset = 0
        userKaeritenYYOffset = 0
        userKuntenXXOffset = 0
        userKuntenYYOffset = 0
        userChuukiXXOffset = 0
        userChuukiYYOffset = 0

        '変換前のフォント名保存
        previousMainFontName = mainFontName
        previousBoldFontName = boldFontName
        previousRubyFontName = rubyFontName

        ' A lineLength under 10 is set to 25, not to 10, so 8 becomes 25. A lineSize or
        ' fullLineSize under 5 becomes 5.
        If lineLength < 10 Then
            lineLength = 25
        End If
        If lineSize < 5 Then
            lineSize = 5
        End If
        If fullLineSize < 5 Then
            fullLineSize = 5
        End If
        If Not fileVersion2d < "3.60s" Then

        Else
            ' Files older than 3.60s get six more characters appended to both left-rotation lists.
            leftRotateCharacters = leftRotateCharacters & "ⅪⅫⅺⅻ⏎↵"
            leftRotateCharactersBold = leftRotateCharactersBold & "ⅪⅫⅺⅻ⏎↵"
        End If

        ' The backups copy the whole arrays up to searchMax and historyMax, not only the entries
        ' just read.
        If mode = 0 Then

            '設定画面の履歴をオリジナルへコピー
            For i = 0 To searchMax - 1
                searchBackup(i) = search(i)
            Next

            '文中のしおりの履歴をバックアップへコピー
            For i = 0 To historyMax - 1
                historyBackup(i) = history(i)
            Next
        End If

        ' In import mode lastStartLine was not read, so backStartLine takes its current value.
        backStartLine = lastStartLine

        ' The first and last characters of warichuuKakkoChr become the left and right brackets, so
        ' 〔〕 gives 〔 and 〕. An empty value leaves both as they were.
        If Not warichuuKakkoChr = "" Then
            WarichuuKakkoL = Left(warichuuKakkoChr, 1)
            WarichuuKakkoR = Right(warichuuKakkoChr, 1)

        End If

        Form1.画面モード切替ToolStripMenuItem.Checked = lastFullScreenMode
        Form1.常時表示ONOFF全画面モード時ToolStripMenuItem.Checked = trackBaralwaysVisible

        ' Empty wallpaper paths fall back to image files in the folder returned by GetAppPath.
        If wallPaperPath = "" Then
            wallPaperPath = GetAppPath() & "\wallpaper5.png"
        End If

        If outerWallPaperPath = "" Then
            outerWallPaperPath = GetAppPath() & "\wallpaper7.png"
        End If

        ' setButtons runs only on the successful path, after every value has been loaded and
        ' adjusted.
        setButtons()

        ' This Exit Sub keeps the success path from running on into the error handler below.
        Exit Sub

Err10:

        '読み込みファイルエラーの処理 2009/9/30
        tfile.Close()
        ' In startup mode a broken file resets everything to defaults and marks a first run.
        If mode = 0 Then
            MessageBox.Show("初期設定ファイルに異常があります。設定を初期化します　", "DraroDor", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            initialize(0)
            ' 新規起動とする（初回起動時）
            initializedFlag = True
        Else
            ' In import mode only a notice is shown and fileVersion is cleared. Globals assigned
            ' from lines read before the error keep their new values.
            MessageBox.Show("設定ファイルに異常があります。読み込みを中止します　", "DraroDor", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            fileVersion = ""

        End If
        Exit Sub

    End Sub

End Module
