' Resets the program's shared settings to their defaults and finds the folder of the running
' assembly. The reset uses module-level variables and forms that the rest of the program also
' uses. initialize always rebuilds the font list and checks for two font files first. The mode
' argument then selects which groups of defaults to apply, in a fixed order: display, text
' processing, interface and key bindings, and finally history, search, save and home-page state.
' Early exits stop at different points, so each mode keeps everything past the point where it
' stops.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Drawing

Partial Module Module2
    ''' <summary>
    ''' Wraps the assembly's Location in a FileInfo and returns its DirectoryName. That path has no
    ''' trailing backslash except at a drive root, so callers such as the wallpaper defaults below
    ''' add "\name" themselves.
    ''' </summary>
    Function GetAppPath() As String
        Dim app_path As FileInfo
        app_path = New FileInfo(Reflection.Assembly.GetExecutingAssembly.Location)
        Return app_path.DirectoryName
    End Function

    ''' <summary>
    ''' Mode 0 resets everything. Mode 2 resets only display settings, and mode 3 only
    ''' text-processing rules. Mode 1 resets interface, key and colour settings but keeps history,
    ''' searches and save options. Any other value skips the display and text groups and then runs
    ''' the rest the same way mode 0 does.
    ''' </summary>
    Sub initialize(ByVal mode As Integer)
        ' The font list is rebuilt and both font files are checked in every mode, before any early
        ' exit can happen.
        Call makeAutoAdjustFontList()

        ' A result of -1 from Exists is treated as absence. These two flags control the
        ' rotate-character choice below.
        If Exists("c:\windows\fonts\msmin04.ttc") = -1 Then
            msMin04Exist = False
        Else
            msMin04Exist = True
        End If
        If Exists("c:\windows\fonts\msgoth04.ttc") = -1 Then
            msGoth04Exist = False
        Else
            msGoth04Exist = True
        End If
        ' This group applies in modes 0 and 2. It sets layout, fonts, colours (each stored as
        ' separate R, G and B values from 0 to 255), visibility switches and paging options.
        If mode = 0 Or mode = 2 Then
            topMarginPercentage = 150
            leftMarginPercentage = 300
            endMarginPercentage = 150
            lineSpacePercentage = 80
            characterSpacePercentage = 0
            lineLength = 25
            lineSize = 18
            mainFontName = "ＭＳ 明朝"
            mainFontSize = 20
            fullMainFontSize = 20
            xchkMainAntialias = True
            xchkMainEmphasize = False
            rubyFontName = "ＭＳ ゴシック"
            rubyFontSizePercentage = 50
            xchkRubyAntialias = True
            xchkRubyEmphasize = False
            boldFontName = "ＭＳ ゴシック"    'v7.00 vista-bold-font add
            mainFontColor_R = 0
            mainFontColor_G = 0
            mainFontColor_B = 0
            rubyFontColor_R = 128
            rubyFontColor_G = 0
            rubyFontColor_B = 0
            kaeritenColor_R = 128
            kaeritenColor_G = 0
            kaeritenColor_B = 0
            chuukiColor_R = 0
            chuukiColor_G = 0
            chuukiColor_B = 128
            ruledLineColor_R = 255
            ruledLineColor_G = 218
            ruledLineColor_B = 181
            backColor_R = 255
            backColor_G = 255
            backColor_B = 255
            outerColor_R = 175
            outerColor_G = 217
            outerColor_B = 166
            xchkShowRuby = True
            xchkShowKaeriten = True
            xchkShowChuuki = True
            xchkShowRuledLine = False
            xchkShowLogicalLineNumber = False
            xchkshowTitle = True
            xchkShowPicture = True
            xchkShowTotalPageNumber = True
            xrbnFullSizeChecked = True
            xrbnHalfSizeChecked = False
            xchkWKinsokuInfFlag = False
            xchkaozoraSaveFlag = False
            xchkUrlSaveFlag = False
            showPageDirection = True
            slideSpeed = 9
            showWallPaper = False
            wallPaperPath = ""
            showOuterWallPaper = False
            outerWallPaperPath = ""
            x1Checked = False
            x2Checked = False
            x3Checked = False
            x4Checked = True
            directDispChuuki = True
            showOuterColor = True
            xchkshowPageNumber = True
            shioriNumber = 4
            showFileName = False
            showBookName = True
            alwaysYes = False
            alwaysNo = False
            useLimitWidth = True
            limitWidth = defaultLimitWidth  ' v7.17 850だと箱解像度1366用
            pictMagni = 100
            leftOrRight = False
            insertBlancPage = False
            autoLeftOrRight = True
            quoteShift = False
            rightRotateCharacters = "＜＞"
            ' The two branches differ only in whether the full-width colon "：" starts the list. It
            ' is left out when either font file exists or isVista() is true, and included
            ' otherwise. Because Or does not short-circuit, isVista() is called every time.
            If msMin04Exist Or msGoth04Exist Or isVista() Then
                ' v6.71 追加文字をフォントが存在しない場合は入れない
                leftRotateCharacters = "－°′″´¨￣＿∞〓∨∀∃⊥∂∇∩" & _
                                  "∪∴℃§√∵∫∬Å‰†‡¶ΑΒΓΔΕΖΗΘΙΚΛΜΝΞΟΠΡΣΤΥΦΧΨΩα" & _
                                  "βγδεζηθικλμνξοπρστυφχψωАБВГДЕЁЖЗИЙКЛМНОПРСТУ" & _
                                  "ФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя" & _
                                  "ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩⅰⅱⅲⅳ" & _
                                  "ⅴⅵⅶⅷⅸⅹ№℡∮∑∟⊿∠"  'v6.71 vista font support
            Else
                leftRotateCharacters = "：－°′″´¨￣＿∞〓∨∀∃⊥∂∇∩" & _
                                  "∪∴℃§√∵∫∬Å‰†‡¶ΑΒΓΔΕΖΗΘΙΚΛΜΝΞΟΠΡΣΤΥΦΧΨΩα" & _
                                  "βγδεζηθικλμνξοπρστυφχψωАБВГДЕЁЖЗИЙКЛМНОПРСТУ" & _
                                  "ФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя" & _
                                  "ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩⅰⅱⅲⅳ" & _
                                  "ⅴⅵⅶⅷⅸⅹ№℡∮∑∟⊿∠"  'v6.71 vista font support
            End If
            ' This is appended after the If block, so these characters are in the list whichever
            ' branch ran.
            leftRotateCharacters &= "ⅪⅫⅺⅻ⏎↵"   'v6.3 replace 追加
            replaceFontNormal = 0
            ReplaceGaijiFontNormal = 0
            quoteShiftBold = False
            rightRotateCharactersBold = "＜＞"
            ' This repeats the same choice for the bold list. The two lists are set separately, so
            ' an edit to one branch must be copied here to keep normal and bold text the same.
            If msMin04Exist Or msGoth04Exist Or isVista() Then
                ' v6.71 追加文字をフォントが存在しない場合は入れない
                leftRotateCharactersBold = "－°′″´¨￣＿∞〓∨∀∃⊥∂∇∩" & _
                                  "∪∴℃§√∵∫∬Å‰†‡¶ΑΒΓΔΕΖΗΘΙΚΛΜΝΞΟΠΡΣΤΥΦΧΨΩα" & _
                                  "βγδεζηθικλμνξοπρστυφχψωАБВГДЕЁЖЗИЙКЛМНОПРСТУ" & _
                                  "ФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя" & _
                                  "ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩⅰⅱⅲⅳ" & _
                                  "ⅴⅵⅶⅷⅸⅹ№℡∮∑∟⊿∠"  'v6.71 vista font support
            Else
                leftRotateCharactersBold = "：－°′″´¨￣＿∞〓∨∀∃⊥∂∇∩" & _
                                  "∪∴℃§√∵∫∬Å‰†‡¶ΑΒΓΔΕΖΗΘΙΚΛΜΝΞΟΠΡΣΤΥΦΧΨΩα" & _
                                  "βγδεζηθικλμνξοπρστυφχψωАБВГДЕЁЖЗИЙКЛМНОПРСТУ" & _
                                  "ФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя" & _
                                  "ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩⅰⅱⅲⅳ" & _
                                  "ⅴⅵⅶⅷⅸⅹ№℡∮∑∟⊿∠"
            End If
            leftRotateCharactersBold &= "ⅪⅫⅺⅻ⏎↵"   'v6.3 replace 追加
            replaceFontBold = 0
            ReplaceGaijiFontBold = 0
            userMainNormalXXOffset = 0
            userMainNormalYYOffset = 0
            userMainBoldXXOffset = 0
            userMainBoldYYOffset = 0
            userRubyXXOffset = 0
            ' The final wallpaper paths point to files in the assembly's folder. They replace the
            ' empty strings assigned earlier in this group.
            wallPaperPath = GetAppPath() & "\wallpaper5.png"        'v6.90
            outerWallPaperPath = GetAppPath() & "\wallpaper7.png"   'v6.90
            showRecomendedOnly = False  'v7.00 show all font
            mainEmphasizeLevel = 5              ' v7.26.00 uni-emphasis
            rubyEmphasizeLevel = 5              ' v7.26.00 uni-emphasis
            autoRubyShiftX = 0                  ' v8.01 auto-ruby-shift
        End If
        ' Mode 2 ends here and leaves text rules, interface settings, history and open forms
        ' unchanged.
        If mode = 2 Then Exit Sub
        ' This text-processing group applies in modes 0 and 3. It sets the kinsoku character sets,
        ' the tate-chuu-yoko rules, the replacement switches, the bracket pairs and ten user
        ' replacement slots.
        If mode = 0 Or mode = 3 Then
            xchkKinsoku = True
            xchkGyoutouKinsoku2 = True
            xchkAozora = True
            ' The second set is the first set without "！？" and without the half-width "!?". Both
            ' sets add the same two Chr codes between their full-width and half-width parts.
            gyoutouKinsokuCharacters = "　。、．，；：！？」』）〕］｝〉》】〟≫" & Chr(33128) & Chr(33126) & " ｡､.,;:!?｣)]}>"
            gyoutouKinsokuCharacters2 = "　。、．，；：」』）〕］｝〉》】〟≫" & Chr(33128) & Chr(33126) & " ｡､.,;:｣)]}>"
            gyoumatsuKinsokuCharacters = "「『（〔［｛〈《【〝≪" & Chr(33127) & Chr(33125) & "｢([{<"
            kaeritenCharacters = "レ一二三四五六七八九十上中下甲乙丙天地人"
            NoOrikaeshiCharacters = "-=.－＝―…"
            tatechuuyokoMax = 20
            replaceHanToZen = False
            xchkTateChuuYokoNum = True
            xchkTateChuuYokoQandE = True
            xchkTateChuuYokoS = True
            xchkTateChuuYokoDakuten = True
            ' Set 2 accepts "-" and "+". Set 1 does not, but gets "ℵ" appended on the next line.
            tatechuuyoko2Characters = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz-+"
            tatechuuyoko1Characters = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
            tatechuuyoko1Characters &= "ℵ"  'v6.3 replace 追加
            xchkReplace1 = False
            xchkReplace2 = False
            xchkReplace3 = False
            xchkReplace4 = False
            xchkReplace5 = True
            xchkCReplaceQandE = True
            xchkCReplaceGaijiList = True
            xchkCReplaceNum = True
            xchkCReplaceDakuten = True
            xchkCReplaceUnicode = True
            xchkCReplaceMenkuten = True
            xchkCReplaceKogaki = True
            xchkCReplaceKakko = True
            xchkKuzushiji = True
            xchkRemoveAnchorTag = False
            xchkRemoveRubySpace = False
            xchkPREflag = False
            showSpace = False
            replaceKE = False
            rubyShift = True
            doAccent = True
            kakkoShift = True
            warichuuKakkoFlag = False
            warichuuKakkoChr = "〔〕"
            ' Splits the two-character pair into an opening and a closing mark, so "〔〕" gives L =
            ' "〔" and R = "〕". If the pair is empty, the check leaves L and R unchanged.
            If warichuuKakkoChr <> "" Then
                WarichuuKakkoL = Left(warichuuKakkoChr, 1)
                WarichuuKakkoR = Right(warichuuKakkoChr, 1)
            End If
            chiisaimojiKakkoFlag = False
            chiisaimojiKakkoChr = "〔〕"
            If chiisaimojiKakkoChr <> "" Then
                ' This follows the same split as above, so chiisaimojiKakkoL becomes "〔" and
                ' chiisaimojiKakkoR becomes "〕".
                chiisaimojiKakkoL = Left(chiisaimojiKakkoChr, 1)
                chiisaimojiKakkoR = Right(chiisaimojiKakkoChr, 1)
            End If
            xchkClipJoinFlag = False
            NoJoinCharacters = "「『" & Chr(33127) & "〝"
            xchkWordWrap = True
            xchkShikirisen = True
            xchkNoFontSizeChuuki = False  'v7.18
            warichuuKakkoInfomationShowFlag = False   'v7.10
            chiisaimojiKakkoInfomationShowFlag = False   'v7.10
            gazouChuukiInfomationShowFlag = False   'v7.10
            inlinePictureInfomationShowFlag = False   'v7.10
            nonAozora = False
            ' Each of the ten user replacement slots is a flag with a before string and an after
            ' string. All ten are turned off and emptied.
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
            kakkoRuby = False
            kaiPageOnly = True
        End If
        ' Mode 3 hides the secondary forms (Form4 is closed rather than hidden), sets cc_last to
        ' -1 and stops. Interface settings, history and searches are kept.
        If mode = 3 Then
            cForm2.Hide()
            cform31.Hide()
            Form3.Hide()
            Form4.Close()
            cForm5.Hide()
            Form6.Hide()
            Form7.Hide()
            Form8.Hide()
            Form9.Hide()
            cc_last = -1
            Exit Sub
        End If
        ' Every mode except 2 and 3 reaches this point. It resets window sizes, behaviour
        ' switches, file extensions, key bindings and highlight colours.
        pictureboxOffset = 0
        wheelFunctionLine = True
        historyFormWidth = 500
        historyFormHeight = 289
        searchFormWidth = 464
        searchFormHeight = 510
        xchkFontShift = True
        xnumFontSize = 9
        helpWidth = 560
        helpHeight = 530
        helpTop = 0
        helpLeft = 0
        toolTipFlag = True
        searchViewerWidth = 550
        searchViewerHeight = 390
        textExtension = ".txt"
        htmlExtension = ".htm .html .ttx"
        lastFileInArchive = ""
        xrbnName1 = False
        xrbnName2 = True
        topMostFlag = True
        checkUpdate = True
        updateManual = False
        updateAuto = True
        touchPanelMode = False
        mousePointerInvisible = True
        rightSideBack = True
        leftClickChuuki = True
        clickMenuAndBar = True
        TopEndFunction = True
        autoContinue = False
        folderOrArchive = True
        ' keyFunctionMax matches the fifty slots, 0 to 49, filled below, so keyFunction must have
        ' at least fifty elements. Entries use Keys enumeration names with an optional "Shift+"
        ' prefix. A slot set to "(なし)" has no key.
        keyFunctionMax = 50
        keyFunction(0) = "Left"
        keyFunction(1) = "Enter"
        keyFunction(2) = "Space"
        keyFunction(3) = "Shift+Escape"
        keyFunction(4) = "Right"
        keyFunction(5) = "Back"
        keyFunction(6) = "D6"
        keyFunction(7) = "Down"
        keyFunction(8) = "Up"
        keyFunction(9) = "Home"
        keyFunction(10) = "End"
        keyFunction(11) = "Shift+Enter"
        keyFunction(12) = "Shift+Back"
        keyFunction(13) = "F3"
        keyFunction(14) = "F4"
        keyFunction(15) = "Shift+D1"
        keyFunction(16) = "Shift+D2"
        keyFunction(17) = "Shift+D3"
        keyFunction(18) = "Shift+D4"
        keyFunction(19) = "D1"
        keyFunction(20) = "D2"
        keyFunction(21) = "D3"
        keyFunction(22) = "D4"
        keyFunction(23) = "F7"
        keyFunction(24) = "Shift+F7"
        keyFunction(25) = "F8"
        keyFunction(26) = "Shift+F8"
        keyFunction(27) = "F9"
        keyFunction(28) = "Shift+F9"
        keyFunction(29) = "F1"
        keyFunction(30) = "F12"
        keyFunction(31) = "F2"
        keyFunction(32) = "F5"
        keyFunction(33) = "F10"
        keyFunction(34) = "Escape"
        keyFunction(35) = "F11"
        keyFunction(36) = "(なし)"
        keyFunction(37) = "Shift+F11"
        keyFunction(38) = "Shift+F1"
        keyFunction(39) = "D0"
        keyFunction(40) = "D7"
        keyFunction(41) = "(なし)"
        keyFunction(42) = "(なし)"
        keyFunction(43) = "(なし)"
        keyFunction(44) = "(なし)"
        keyFunction(45) = "(なし)"
        keyFunction(46) = "Shift+Space"
        keyFunction(47) = "(なし)"
        keyFunction(48) = "(なし)"
        keyFunction(49) = "(なし)"
        proofreadingMode = False
        ' textGroup1 and textGroup2 are plain character lists. Each has its own colour, set just
        ' below.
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
        ' Replaces customColors with a new sixteen-entry array. The last eight entries are all
        ' &HFFFFFF.
        customColors = {&HB5DAFF, &HA6D9AF, &H5000FF, &H37AA00, &H78D0, &HBB54F6, &HC86604, &HFF0096, &HFFFFFF, &HFFFFFF, &HFFFFFF, &HFFFFFF, &HFFFFFF, &HFFFFFF, &HFFFFFF, &HFFFFFF}
        ' Mode 1 stops here after hiding the secondary forms, setting the IME mode and resetting
        ' cc_last. History, searches, save options, home pages and window positions are kept.
        If mode = 1 Then
            cForm2.Hide()
            cform31.Hide()
            Form3.Hide()
            Form4.Close()
            cForm5.Hide()
            Form6.Hide()
            Form7.Hide()
            Form8.Hide()
            Form9.Hide()
            MyImeStatus = 4
            ' With Option Strict Off, the Integer 4 converts implicitly to the ImeMode
            ' enumeration, where 4 is Hiragana.
            Form4.ComboBox1.ImeMode = MyImeStatus
            cc_last = -1
            Exit Sub
        End If
        ' Only mode 0, or a value outside 0 to 3, reaches this full reset.
        newVersionStartCounter = 0
        showFaceCounter = 0
        autoMoveInterval = 30
        autoMoveButtonPosition = 1
        ' Timer intervals are in milliseconds, so the default of 30 gives 3000 ms. The timer does
        ' not pick up later changes to autoMoveInterval unless this multiplication is repeated.
        Form1.Timer2.Interval = autoMoveInterval * 100
        downloadDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        newOpenFilePath = ""
        Form1.Left = 0
        Form1.Top = 0
        ' Each line of the resource becomes a tab-separated entry, and a tab is added at the end
        ' if missing. This makes every entry, including the last, end in a tab: "a" CRLF "b"
        ' becomes "a", tab, "b", tab.
        gaijiList = My.Resources.gaijiReplaceList
        gaijiList = Replace(gaijiList, vbCrLf, vbTab)
        If Right(gaijiList, 1) <> vbTab Then gaijiList &= vbTab
        ' Both flags are set only after gaijiList is complete, so the list is ready by the time
        ' the initialized flag reads True.
        gaijiListAlreadyInitialized = True
        gaijiListConfirmFlag = False
        'v6.51
        saveFolder = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        saveName = ""
        saveType = "PNG"
        saveQuality = 3   ' middle
        saveConfirm = True   ' always confirm
        saveSingleOrSerial = True
        saveStartPage = 1
        ' The default page range for saving runs from 1 to 9999.
        saveEndPage = 9999
        ' Initialization is handed to cForm12 after the save defaults are set, so it runs with
        ' these values already in place.
        cForm12.initExternal()

        'v7.15
        lastFilePath = ""
        historyCounter = 0
        Dim i As Integer
        ' history and historyBackup must each hold at least historyMax entries. Every entry gets
        ' an empty path and archive name, a start line of 0, a start position of 1 and all four
        ' bookmark positions set to -1.
        For i = 0 To historyMax - 1
            history(i).filePath = ""
            history(i).orgStartLineNum = 0
            history(i).startCharactorPos = 1
            history(i).shioriCharactorPos0 = -1
            history(i).shioriCharactorPos1 = -1
            history(i).shioriCharactorPos2 = -1
            history(i).shioriCharactorPos3 = -1
            history(i).fileInArchive = ""
            historyBackup(i).filePath = ""
            historyBackup(i).orgStartLineNum = 0
            historyBackup(i).startCharactorPos = 1
            historyBackup(i).shioriCharactorPos0 = -1
            historyBackup(i).shioriCharactorPos1 = -1
            historyBackup(i).shioriCharactorPos2 = -1
            historyBackup(i).shioriCharactorPos3 = -1
            historyBackup(i).fileInArchive = ""
        Next
        selectedMark = "☆"
        searchCounter = 0
        ' The search and searchBackup lists are cleared the same way and must each hold at least
        ' searchMax entries.
        For i = 0 To searchMax - 1
            search(i) = ""
            searchBackup(i) = ""
        Next
        searchString = ""
        searchType = 1
        chkSearchPictureChecked = False
        nullLineNumber = 1
        fastMovePage = 10
        searchSetPositionMode = 0
        Form4.Width = 478
        Form4.Height = 508
        autoCloseText = False
        autoCloseWeb = True
        autoCloseMidashi = True
        searchColor_R = 0
        searchColor_G = 0
        searchColor_B = 255

        ' The combo box on cForm25 is emptied along with the four stored home-page URLs.
        cForm25.ComboBox1.Items.Clear()
        homePageUrl1 = ""
        homePageUrl2 = ""
        homePageUrl3 = ""
        homePageUrl4 = ""
        homePageOption = 1

        fontSizeCallStopEver = False
        firstRightClickFlag = False   '****ver6.82
        ' Forms are hidden only after all settings are reset. The IME mode and cc_last are then
        ' set the same way as in the mode 1 path.
        cForm2.Hide()
        cform31.Hide()
        Form3.Hide()
        Form4.Close()
        cForm5.Hide()
        Form6.Hide()
        Form7.Hide()
        Form8.Hide()
        Form9.Hide()
        MyImeStatus = 4
        Form4.ComboBox1.ImeMode = MyImeStatus
        cc_last = -1
        cursorAutoHide = True  'ver5.33
        trackBaralwaysVisible = False
        wPageMode = 0
        normalPrevWPmode = False
        fullPrevWPmode = False
    End Sub
End Module
