''' <summary>
''' Holds the program's shared state as module-level fields: reader settings such as fonts, colours,
''' spacing, margins and feature switches, plus fixed-size working tables that keep a loaded text as
''' lines alongside separate ruby, chuuki and keigakomi tables. lineStruct carries index fields
''' typed to reach those tables: rubyTopIndex is an Integer, wide enough for ruby's 150001 slots,
''' and chuukiTopIndex is a UShort, which covers chuuki's 50001. Every member is Public on a Module,
''' so any code in the project reads and writes it directly, and nothing here synchronizes that
''' access. Initializers run once, in declaration order, when the module is first touched. Array
''' sizes are fixed at that point from the max values declared above them, and the shared forms,
''' tooltip and button bitmaps are created at the same moment.
''' </summary>
Module Module1
    ''' <summary>
    ''' Being a Structure, each line(i) is a value: copying it into a local and editing the local
    ''' leaves the array unchanged. Updates must therefore go through line(i).field, or the whole
    ''' value must be assigned back. dataStr starts as Nothing, not "", until it is written.
    ''' </summary>
    Public Structure lineStruct    ' 行情報変数の構成
        Dim dataStr As String       ' 行情報文字列
        Dim rubyNum As Short        ' その行の中のルビの行情報変数(Ruby)内での先頭位置
        ''' <summary>
        ''' rubyTopIndex is an Integer because ruby has indexes up to maxRptr (150000), far past the
        ''' 32767 ceiling of a Short such as rubyNum. Any index into ruby kept in a Short field
        ''' would overflow once it passed 32767.
        ''' </summary>
        Dim rubyTopIndex As Integer
        Dim chuukiNum As UShort       ' その行の中の中記号の行情報変数(chuuki)内での先頭位置
        ''' <summary>
        ''' Both chuuki fields are UShort, range 0 to 65535. That spans every chuuki index from 0 to
        ''' maxCptr (50000) but leaves no room for a negative marker. Under VB's default overflow
        ''' checking, storing -1 or 65536 raises OverflowException.
        ''' </summary>
        Dim chuukiTopIndex As UShort
        Dim orgLineNum As Integer         ' オリジナルファイル(テキスト/HTML)上での行番号
        ''' <summary>
        ''' These four Byte fields accept only 0 to 255. A wider value has to be checked before it
        ''' is stored here, or the conversion raises OverflowException under default overflow
        ''' checking.
        ''' </summary>
        Dim jisageNum As Byte
        Dim jiageOnce As Byte
        Dim jiageOncePos As Byte
        Dim attribute As Byte
    End Structure
    ''' <summary>
    ''' Entries live in keigakomi, indexes 0 to maxKptr (500). VB member names ignore case, so
    ''' endPOs may be written endPos at use sites and still mean this field.
    ''' </summary>
    Public Structure keigakomiStruct    ' 罫囲みの情報変数の構成
        Dim right As Integer
        Dim left As Integer
        Dim topPos As Integer
        Dim endPOs As Integer
    End Structure
    Public Structure chuukiStruct
        ''' <summary>
        ''' topPos and endPos are Short, so a position past 32767 cannot be stored here; the same
        ''' ceiling applies to rubyStruct.
        ''' </summary>
        Dim topPos As Short              ' その中記号が始まる位置
        Dim endPos As Short              ' その中記号が終わる位置
        Dim dataStr As String            ' 中記号の文字列 (Chr(12539)&~~ --> 便宜的に「・」と「~~」を表す)
        Dim mode As Integer                  ' modeは中記号の種類を表し、12の場合横中(縦中横)、それ以外の中記号はすべて2
        Dim pictureWidth As Integer      ' 画像の場合、幅を保存
        Dim pictureHeight As Integer     ' 画像の場合、高さを保存)
    End Structure
    ''' <summary>
    ''' mode here is a Byte (0 to 255), narrower than the Integer mode of chuukiStruct, while the
    ''' Short positions share the 32767 ceiling.
    ''' </summary>
    Public Structure rubyStruct
        Dim topPos As Short              ' そのルビ文字列の始点位置
        Dim endPos As Short              ' そのルビ文字列の終点位置
        Dim dataStr As String            ' ルビの文字列
        Dim mode As Byte                 ' 1は通常ルビ、3は傍線モード
    End Structure
    ''' <summary>
    ''' execute holds seven of these, at indexes 0 to 6. All three Strings are Nothing until an
    ''' entry is filled.
    ''' </summary>
    Public Structure executeStruct     ' 「実行」メニューの機能割り当て
        Dim command As String
        Dim parameter As String
        Dim key As String
    End Structure
    ''' <summary>
    ''' The four shiori positions, numbered 0 to 3, line up one-to-one with the four-slot
    ''' shioriCharacterPos(3) array and with the historyShioriCharacterPos0 to 3 fields. The Strings
    ''' start as Nothing.
    ''' </summary>
    Public Structure historyStruct     ' 履歴表示構造体の定義
        Dim filePath As String
        Dim orgStartLineNum As Integer
        Dim startCharactorPos As Integer
        Dim shioriCharactorPos0 As Integer
        Dim shioriCharactorPos1 As Integer
        Dim shioriCharactorPos2 As Integer
        Dim shioriCharactorPos3 As Integer
        Dim fileInArchive As String
    End Structure

    ''' <summary>
    ''' Coordinates and fontmagni are Decimal, so fractions are kept exactly in base ten. Graphics
    ''' drawing methods take Single or Integer coordinates, so these values need converting before
    ''' they are drawn. chuukiPosition1 and chuukiPosition2 each hold 200 of these structures.
    ''' </summary>
    Public Structure chuukiPositionStruct    ' これからの中記号の先頭座標を保存
        Dim mm As Decimal
        Dim nn As Decimal
        Dim str As String
        Dim fontmagni As Decimal    ' 文字排列方向：ノンブルの場合の拡大率
    End Structure

    ''' <summary>
    ''' No field from here down to kaiPageOnly has an initializer. Until something assigns them,
    ''' numbers are 0, Booleans are False, Strings and object references are Nothing, and DateTime
    ''' fields hold DateTime.MinValue.
    ''' </summary>
    Public mainFontPoint As Decimal
    Public normalMainFontName As String
    Public rubyFontPoint As Decimal
    ''' <summary>
    ''' Colours are kept as separate R, G and B Integers, and nothing here limits their range.
    ''' Color.FromArgb throws ArgumentException when any part falls outside 0 to 255, so stored
    ''' values need to stay within that range before they are combined.
    ''' </summary>
    Public mainFontColor_R As Integer
    Public mainFontColor_G As Integer
    Public mainFontColor_B As Integer
    Public rubyFontColor_R As Integer
    Public rubyFontColor_G As Integer
    Public rubyFontColor_B As Integer
    Public kaeritenColor_R As Integer
    Public kaeritenColor_G As Integer
    Public kaeritenColor_B As Integer
    Public chuukiColor_R As Integer
    Public chuukiColor_G As Integer
    Public chuukiColor_B As Integer
    Public ruledLineColor_R As Integer
    Public ruledLineColor_G As Integer
    Public ruledLineColor_B As Integer
    Public backColor_R As Integer
    Public backColor_G As Integer
    Public backColor_B As Integer
    Public xchkMainAntialias As Boolean
    Public xchkMainEmphasize As Boolean
    Public xchkRubyAntialias As Boolean
    Public xchkRubyEmphasize As Boolean
    Public xchkKinsoku As Boolean
    Public xchkGyoutouKinsoku2 As Boolean
    Public xchkAozora As Boolean
    Public xchkShowRuby As Boolean
    Public xchkShowKaeriten As Boolean
    Public xchkShowChuuki As Boolean
    Public xchkShowPicture As Boolean
    Public xchkShowRuledLine As Boolean
    Public xchkShowLogicalLineNumber As Boolean
    Public xchkTateChuuYokoNum As Boolean
    Public xchkTateChuuYokoQandE As Boolean
    Public xchkTateChuuYokoS As Boolean
    Public xchkReplace1 As Boolean
    Public xchkReplace2 As Boolean
    Public xchkReplace3 As Boolean
    Public xchkReplace4 As Boolean
    Public xchkReplace5 As Boolean
    Public xchkCReplaceQandE As Boolean
    Public xchkCReplaceGaijiList As Boolean
    Public xchkCReplaceNum As Boolean
    Public xchkCReplaceDakuten As Boolean
    Public xchkCReplaceUnicode As Boolean
    Public xchkRemoveAnchorTag As Boolean
    Public xchkRemoveRubySpace As Boolean
    Public xchkPREflag As Boolean
    Public xchkPREflag_last As Boolean
    Public xchkFontShift As Boolean
    Public xchkWordWrap As Boolean
    Public xnumFontSize As Integer
    Public helpWidth As Integer
    Public helpHeight As Integer
    Public helpTop As Integer
    Public helpLeft As Integer
    Public xrbnName1 As Boolean
    Public xrbnName2 As Boolean
    Public xchkshowPageNumber As Boolean
    ''' <summary>
    ''' Spacing and margins exist twice, as a percentage and as an absolute value
    ''' (lineSpacePercentage and lineSpace, topMarginPercentage and topMargin, and so on). Nothing
    ''' here links the two, so assigning one leaves its partner unchanged.
    ''' </summary>
    Public lineSize As Integer
    Public lineLength As Integer
    Public lineSpacePercentage As Integer
    Public characterSpacePercentage As Integer
    Public lineSpace As Integer
    Public characterSpace As Integer
    Public topMarginPercentage As Integer
    Public topMargin As Integer
    Public leftMarginPercentage As Integer
    Public leftMargin As Integer
    Public endMarginPercentage As Integer
    Public endMargin As Integer
    Public xxOffset As Decimal
    Public yyOffset As Decimal
    ''' <summary>
    ''' These character sets are plain Strings that start as Nothing. InStr treats Nothing as an
    ''' empty string and returns 0, whereas String.Contains or IndexOf called on Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Public gyoutouKinsokuCharacters As String
    Public gyoutouKinsokuCharacters2 As String
    Public gyoumatsuKinsokuCharacters As String
    Public kaeritenCharacters As String
    Public NoOrikaeshiCharacters As String
    Public rightRotateCharacters As String
    Public leftRotateCharacters As String
    Public tatechuuyoko2Characters As String
    Public tatechuuyoko1Characters As String
    Public startLine As Integer
    Public lastLine As Integer
    Public lPtr As Integer
    Public rPtr As Integer
    Public cPtr As Integer
    Public chrGroup As Integer
    Public previousOrgLineNum As Integer
    Public searchString As String
    Public searchStartLine As Integer
    Public screenSizeX As Integer
    Public screenSizeY As Integer
    Public userMainNormalXXOffset As Decimal
    Public userMainNormalYYOffset As Decimal
    Public userMainBoldXXOffset As Decimal
    Public userMainBoldYYOffset As Decimal
    Public userRubyXXOffset As Decimal
    Public userRubyYYOffset As Decimal
    Public userKaeritenXXOffset As Decimal
    Public userKaeritenYYOffset As Decimal
    Public userKuntenXXOffset As Decimal
    Public userKuntenYYOffset As Decimal
    Public userChuukiXXOffset As Decimal
    Public userChuukiYYOffset As Decimal
    Public hanreiLine As Integer
    Public jisageMode As Integer
    Public jisageNumber As Integer
    Public jisageNumberFirst As Integer
    Public jisageNumberNext As Integer
    Public jisageOffset As Decimal
    Public jiageMode As Integer
    Public jiageOnce As Integer
    Public showChuuki As Integer
    Public ddMinimum As Integer
    Public chuukiCounter1 As Integer
    Public chuukiMax1 As Integer
    Public tipMode As Integer
    Public _bScreenMode As Boolean
    ''' <summary>
    ''' These start at their zero values: FormWindowState.Normal, FormBorderStyle.None, an empty
    ''' Size and an empty Rectangle. Reading them before they are saved therefore restores those
    ''' defaults.
    ''' </summary>
    Public prevFormState As FormWindowState
    Public prevFormStyle As FormBorderStyle
    Public prevFormSize As Size
    Public Rect As Rectangle
    Public prevMainFontSize As Integer
    Public prevLineSize As Integer
    Public prevLineLength As Integer
    Public prevRubyFontSize As Integer
    Public prevLineSpace As Integer
    Public prevCharacterSpace As Integer
    Public prevLeftMargin As Integer
    Public prevTopMargin As Integer
    Public prevEndMargin As Integer
    Public fullMainFontSize As Integer
    Public chuukiPicturePath As String
    Public pictureboxOffset As Integer
    Public lastStartLine As Integer
    Public lastFullScreenMode As Boolean
    Public shioriFlag As Integer
    Public originalFilePath As String
    Public tempFilePath As String
    Public xchkShowPictureFlag As Integer
    Public jisageNumberFirstOnce As Integer
    Public xrbnFullSizeChecked As Boolean
    Public xrbnHalfSizeChecked As Boolean
    Public currentLine As Integer
    Public clipboardTempFilePath As String
    Public HTMLTempFilePath As String
    Public historyRestoreFlag As Boolean
    Public xchkClipJoinFlag As Boolean
    Public xchkClipJoinFlag_last As Boolean
    Public NoJoinCharacters As String
    Public NoJoinCharacters_last As String
    Public clipboardText As String
    Public orgClipboardText As String
    Public JiageNumber As Integer
    Public JisageNumberNextOnce As Integer
    Public jisageNumberOnce As Integer
    Public msMin04Exist As Boolean
    Public msGoth04Exist As Boolean
    Public tipMsgCC As Integer
    Public cMark1 As String
    Public cMark2 As String
    Public cMark3 As String
    Public cMark4 As String
    Public kokokaraChuukiFlag As Boolean
    Public kokokaraChuukiString As String
    Public kokokaraChuukiMode As String
    Public MyImeStatus As Integer
    Public fontMagni As Decimal
    Public magniFlag As Boolean
    Public searchViewerWidth As Integer
    Public searchViewerHeight As Integer
    Public xxPos_public As Integer
    Public yyPos_public As Integer
    Public widthSize_public As Integer
    Public heightSize_public As Integer
    Public currentArchiveMode As Integer
    Public newArchiveMode As Integer
    Public currentArchiveFilePath As String
    Public newArchiveFilePath As String
    Public currentExtractDir As String
    Public currentExtractFilePath As String
    Public archiveError As Integer
    Public textExtension As String
    Public htmlExtension As String
    Public lastFileInArchive As String
    Public xchkReplace6 As Boolean
    Public xchkShikirisen As Boolean
    Public isBold As Boolean
    Public gaijiList As String
    Public widthOld As Integer
    Public heightOld As Integer
    Public trackBaralwaysVisible As Boolean
    Public xchkShowTotalPageNumber As Boolean
    Public xchkshowTitle As Boolean
    Public fileNameString As String
    Public startCharacterPos As Integer
    Public searchNum As Integer
    ''' <summary>
    ''' Declared without bounds, graphicFileList is Nothing until a ReDim. graphicFileListSize is a
    ''' separate counter that does not follow the array's length by itself.
    ''' </summary>
    Public graphicFileList() As String
    Public graphicFileListSize As Integer
    Public thisNumber As Integer
    Public saveStartPage As Integer
    Public saveEndPage As Integer
    Public saveThisPage As Integer
    Public nextStopPage As Integer
    Public pageStep As Integer
    Public chuuouMode As Integer
    Public chuuouOnce As Integer
    Public wheelToolTipFlag As Integer
    Public helpToolTipFlag As Integer
    Public xchkWKinsokuInfFlag As Boolean
    Public OpenPageUrl As String
    Public realDownloadFileName As String
    Public selectedFilePath As String
    Public downloadDirectory As String
    Public newOpenFilePath As String
    Public xchkaozoraSaveFlag As Boolean
    Public xchkUrlSaveFlag As Boolean
    Public currentCommand As String
    Public previousCommand As String
    Public fontSizeMode As Integer
    Public centeringFlag As Integer
    Public centeringTopLine As Integer
    Public slideSpeed As Integer
    Public xchkNoFontSizeChuuki As Boolean
    Public startLineLupe As Integer
    Public countAll As Integer
    Public frameX As Integer
    Public frameY As Integer
    Public writeFaceMode As Boolean
    Public showOuterColor As Boolean
    Public outerColor_R As Integer
    Public outerColor_G As Integer
    Public outerColor_B As Integer
    Public lastXPos As Integer
    Public lastYPos As Integer
    Public backStartLine As Integer
    Public dispPictureToolTipFlag As Integer
    Public quoteShift As Boolean
    Public quoteShiftBold As Boolean
    Public rightRotateCharactersBold As String
    Public leftRotateCharactersBold As String
    Public aozoraList As String
    Public homeLine As String
    Public kaiPagePtr As Integer
    Public kaiPageFlag As Integer
    Public searchType As Integer
    Public chkSearchPictureChecked As Boolean
    Public nullLineNumber As Integer
    Public fastMovePage As Integer
    Public showOuterWallPaper As Boolean
    Public outerWallPaperPath As String
    Public x1Checked As Boolean
    Public x2Checked As Boolean
    Public x3Checked As Boolean
    Public x4Checked As Boolean
    Public lineProcessMode As Integer
    Public MagniIndex As Integer
    Public midashiChuukiPtr As Integer
    Public lastRubyPos As Integer
    Public lastRubyPosLeft As Integer
    Public lastChuukiPos As Integer
    Public shioriNumber As Integer
    Public jidumeNumber As Integer
    Public kutenUnicodeTable As String
    Public kinsokuBonus As Integer
    Public xchkTateChuuYokoDakuten As Boolean
    Public xchkCReplaceMenkuten As Boolean
    Public xchkCReplaceKogaki As Boolean
    Public xchkCReplaceKakko As Boolean
    Public xchkKuzushiji As Boolean
    Public InterChuukiPtr As Integer
    Public buffTopLineNumber As Integer
    Public helpFileName As String
    Public helpFileTitle As String
    Public fontMagniBefore As Decimal
    Public tatechuuyokoMax As Integer
    Public isItalic As Boolean
    Public kokokaraKokomade As Integer
    Public keigakomiTop As Decimal
    Public keigakomiEnd As Decimal
    Public keigakomiRight As Integer
    Public inKeigakomiFlag As Boolean
    Public inWarichuuFlag As Boolean
    Public prevCh As String
    Public titleNameString As String
    Public bookNameString As String
    Public XXtm1 As Integer
    Public YYtm1 As Integer
    Public XXtm2 As Integer
    Public YYtm2 As Integer
    Public limitWidth As Integer
    Public draroDorVersion As String
    Public kaiPageOrgLN As Integer
    ''' <summary>
    ''' Both DateTime fields hold DateTime.MinValue until assigned, so comparing two unset values
    ''' reports them as equal.
    ''' </summary>
    Public dtOldUpdate As DateTime
    Public dtNewUpdate As DateTime
    Public reopenYesFlag As Boolean
    Public checkUpdate As Boolean
    Public updateManual As Boolean
    Public updateAuto As Boolean
    Public warichuuKakkoFlag As Boolean
    Public warichuuKakkoChr As String
    Public warichuuKakkoInfomationShowFlag As Boolean
    Public WarichuuKakkoL As String
    Public WarichuuKakkoR As String
    Public chiisaimojiKakkoFlag As Boolean
    Public chiisaimojiKakkoChr As String
    Public chiisaimojiKakkoInfomationShowFlag As Boolean
    Public chiisaimojiKakkoL As String
    Public chiisaimojiKakkoR As String
    Public extTextOrHtml As Integer
    Public thisFileName As String
    Public processError As Boolean
    Public startingFlag As Boolean
    Public homePageUrl1 As String
    Public homePageUrl2 As String
    Public homePageUrl3 As String
    Public homePageUrl4 As String
    Public homePageOption As Integer
    Public anyFileCount As Integer
    Public pageEndMessage As String
    Public replaceHanToZen As Boolean
    Public fileNewOpenReturnMode As Integer
    Public fileSelectFilterType As Integer
    Public originalLineLength As Integer
    Public jiageJidumeFlag As Boolean
    Public autoMoveCount As Integer
    Public autoMoveEnabled As Boolean
    Public autoMoveEnabled_beforeShift As Boolean
    Public autoMoveInterval As Integer
    Public autoMoveButtonPosition As Integer
    Public checkYY As Integer
    Public form22Left As Integer
    Public form22Top As Integer
    Public clipboardFilePath As String
    Public HitCancel As Boolean
    Public selectedMark As String
    Public notUsed As Boolean
    Public DeleteSwitch As Integer
    Public extraReplaceFlag As Boolean
    Public quickButtonMode As Boolean
    Public nonAozora As Boolean
    Public historyOrgLineNum As Integer
    Public historyStartCharacterPos As Integer
    Public historyShioriCharacterPos0 As Integer
    Public historyShioriCharacterPos1 As Integer
    Public historyShioriCharacterPos2 As Integer
    Public historyShioriCharacterPos3 As Integer
    Public historyFileInArchive As String
    Public oldCurrentExtractFilePath As String
    Public newVersionStartCounter As Integer
    Public showFaceCounter As Integer
    Public autoContinue As Boolean
    Public folderOrArchive As Boolean
    Public fontSizeCall As Integer
    Public teihonFlag As Boolean
    Public outerKeigakomiLineLength As Integer
    Public innerKeigakomiLineLength As Integer
    Public trackBarAutoHide As Boolean
    ''' <summary>
    ''' The replacement rules are ten numbered trios (flag, before text, after text) rather than an
    ''' array. Code that walks them must name each trio, and an eleventh rule would need three new
    ''' fields.
    ''' </summary>
    Public replFlag1 As Boolean
    Public replStringBefore1 As String
    Public replStringAfter1 As String
    Public replFlag2 As Boolean
    Public replStringBefore2 As String
    Public replStringAfter2 As String
    Public replFlag3 As Boolean
    Public replStringBefore3 As String
    Public replStringAfter3 As String
    Public replFlag4 As Boolean
    Public replStringBefore4 As String
    Public replStringAfter4 As String
    Public replFlag5 As Boolean
    Public replStringBefore5 As String
    Public replStringAfter5 As String
    Public fileCommandLineOpenErrorFlag As Boolean
    Public pict_chuukiString As String
    Public pict_xx0 As Integer
    Public pict_yy0 As Integer
    Public fontMagniKeigakomi As Integer
    Public alreadyShowed As Boolean
    Public jisageNumThisLine As Integer
    Public lineLength000 As Integer
    Public thisStrLength As Integer
    Public bookNameSave As String
    Public taskTrayInStartLine As Integer
    Public searchSetPositionMode As Integer
    Public orgSearchSetPositionMode As Integer
    Public orgSearchMode As Boolean
    Public lastSearchSetPositionMode As Integer
    Public lastSearchMode As Boolean
    Public replFlag6 As Boolean
    Public replStringBefore6 As String
    Public replStringAfter6 As String
    Public replFlag7 As Boolean
    Public replStringBefore7 As String
    Public replStringAfter7 As String
    Public replFlag8 As Boolean
    Public replStringBefore8 As String
    Public replStringAfter8 As String
    Public replFlag9 As Boolean
    Public replStringBefore9 As String
    Public replStringAfter9 As String
    Public replFlag10 As Boolean
    Public replStringBefore10 As String
    Public replStringAfter10 As String
    Public fileFolderNext As String
    Public fileFolderBack As String
    Public fileArchiveNext As String
    Public fileArchiveBack As String
    Public brashColor_R As Integer
    Public brashColor_G As Integer
    Public brashColor_B As Integer
    Public JISchr As String
    Public proofreadingMode As Boolean
    Public textGroup1 As String
    Public textGroup2 As String
    Public textGroup3 As String
    Public hankakuColor_R As Integer
    Public hankakuColor_G As Integer
    Public hankakuColor_B As Integer
    Public dainisuijunColor_R As Integer
    Public dainisuijunColor_G As Integer
    Public dainisuijunColor_B As Integer
    Public katakanaColor_R As Integer
    Public katakanaColor_G As Integer
    Public katakanaColor_B As Integer
    Public textGroup1Color_R As Integer
    Public textGroup1Color_G As Integer
    Public textGroup1Color_B As Integer
    Public textGroup2Color_R As Integer
    Public textGroup2Color_G As Integer
    Public textGroup2Color_B As Integer
    Public kogakikanaColor_R As Integer
    Public kogakikanaColor_G As Integer
    Public kogakikanaColor_B As Integer
    Public gaijiColor_R As Integer
    Public gaijiColor_G As Integer
    Public gaijiColor_B As Integer
    Public autoCloseText As Boolean
    Public searchTextButtonClick As Boolean
    Public autoCloseWeb As Boolean
    Public fullScreenMinimize As Integer
    Public fullScreenMinimizeStartLine As Integer
    Public fullScreenMinimizeMainFontSize As Integer
    Public searchColor_R As Integer
    Public searchColor_G As Integer
    Public searchColor_B As Integer
    Public inlinePictureInfomationShowFlag As Boolean
    Public inlinePictureCounter As Integer
    Public justAfterInlinePicture As Boolean
    Public pageHeight As Integer
    Public kokokaraMidashiChuukiFlag As Integer
    Public autoCloseMidashi As Boolean
    Public publicLineCounter As Integer
    Public midashiBuff As String
    Public kokokaraMidashiChuukiPtr As Integer
    Public chuukiCounter2 As Integer
    Public chuukiMax2 As Integer
    Public rightPageNumber As Integer
    Public fullLineSize As Integer
    Public fullScreenMinimizeLinesize As Integer
    Public pictureBoxSizeX As Integer
    Public pictureBoxSizeY As Integer
    Public drugStartX As Integer
    Public drugStartY As Integer
    Public leftOrRight As Boolean
    Public insertBlancPage As Boolean
    Public blancPageExist As Boolean
    Public autoLeftOrRight As Boolean
    Public hanreiExist As Boolean
    Public taskTrayFullFlag As Boolean
    Public normalPrevWPmode As Boolean
    Public fullPrevWPmode As Boolean
    Public fileVersion As String
    Public allFontName As String
    Public thisLine As Integer
    Public yuuShiftX As Decimal
    Public yuuShiftY As Decimal
    ''' <summary>
    ''' The thirty-two font name slots are separate fields, so any loop over them has to list each
    ''' one by name.
    ''' </summary>
    Public fontNames01 As String
    Public fontNames02 As String
    Public fontNames03 As String
    Public fontNames04 As String
    Public fontNames05 As String
    Public fontNames06 As String
    Public fontNames07 As String
    Public fontNames08 As String
    Public fontNames09 As String
    Public fontNames10 As String
    Public fontNames11 As String
    Public fontNames12 As String
    Public fontNames13 As String
    Public fontNames14 As String
    Public fontNames15 As String
    Public fontNames16 As String
    Public fontNames17 As String
    Public fontNames18 As String
    Public fontNames19 As String
    Public fontNames20 As String
    Public fontNames21 As String
    Public fontNames22 As String
    Public fontNames23 As String
    Public fontNames24 As String
    Public fontNames25 As String
    Public fontNames26 As String
    Public fontNames27 As String
    Public fontNames28 As String
    Public fontNames29 As String
    Public fontNames30 As String
    Public fontNames31 As String
    Public fontNames32 As String
    Public fontNamesAll As String
    Public nonAutoAdjust As Boolean
    Public showRecomendedOnly As Boolean
    Public previousMainFontName As String
    Public previousBoldFontName As String
    Public previousRubyFontName As String
    Public mainFontNameClicked As Boolean
    Public boldFontNameClicked As Boolean
    Public rubyFontNameClicked As Boolean
    Public fontNamesRuby As String
    Public mainEmphasizeLevel As Integer
    Public rubyEmphasizeLevel As Integer
    Public autoRubyShiftX As Decimal
    Public continueWindowVisibleFlag As Boolean
    Public form29VisibleFlag As Boolean
    Public kaiPageOnly As Boolean

    ''' <summary>
    ''' Unlike the uninitialized Strings above, this starts as "". VB's = operator treats Nothing
    ''' and "" as equal, but String members such as Length throw NullReferenceException on Nothing.
    ''' </summary>
    Public currentFilePath As String = ""    ' パスつきファイル名
    Public menuOK As Integer = 0      ' ファイル表示ができる状態かどうかを表すフラグ　0ならNO,1ならOK

    ''' <summary>
    ''' With no As clause, this module field is typed Object and holds a boxed Integer. It only
    ''' compiles under Option Strict Off, and arithmetic on it goes through late binding.
    ''' searchFormWidth and searchFormHeight below work the same way.
    ''' </summary>
    Public executeButtonNum = 0 ' 実行ボタンを押した時、メニューの実行に割り当てられた番号を保存(1～9)

    Public searchCounter As Integer

    Public previousFilePath As String = ""     ' 現在開いている前のファイル (パスつき）
    Public mainFontSize As Decimal = 24
    Public fileCounter As Integer = 0

    ''' <summary>
    ''' search gets its size from searchMax when the module initializes: 100 slots, indexes 0 to 99.
    ''' It only works because searchMax is declared first; declared after it, searchMax would still
    ''' be 0 and search(-1) would produce an empty array. Changing searchMax later does not resize
    ''' search.
    ''' </summary>
    Public searchMax As Integer = 100
    Public search(searchMax - 1) As String

    ' ●メニュー操作について

    Public executeMax As Integer = 7
    ''' <summary>
    ''' Seven slots, indexes 0 to 6. The bound is a literal that equals executeMax (7) by value
    ''' only, so changing executeMax does not change this array.
    ''' </summary>
    Public execute(6) As executeStruct       ' 「実行」メニューの機能配列を定義
    ''' <summary>
    ''' Each array has 200 slots, indexes 0 to 199.
    ''' </summary>
    Public chuukiPosition1(199) As chuukiPositionStruct
    Public chuukiPosition2(199) As chuukiPositionStruct
    ''' <summary>
    ''' shiori has five slots (0 to 4), while shioriCharacterPos further down has four (0 to 3).
    ''' </summary>
    Public shiori(4) As Integer
    Public keyFunctionMax As Integer = 50              ' 50種類のキー入力操作まで定義できるようにする
    ''' <summary>
    ''' Fifty slots, indexes 0 to 49. The bound is a literal that matches keyFunctionMax only by
    ''' value.
    ''' </summary>
    Public keyFunction(49) As String    ' 50種類のキー入力の定義
    Public lastFilePath As String = ""
    ''' <summary>
    ''' The four lastShiori values start at -1, which lies below every array index, and lastFilePath
    ''' starts as "".
    ''' </summary>
    Public lastShiori1 As Integer = -1
    Public lastShiori2 As Integer = -1
    Public lastShiori3 As Integer = -1
    Public lastShiori4 As Integer = -1
    Public HANREI As String = "テキスト中に現れる記号について"

    Public mainFontName As String = "ＭＳ 明朝"
    Public boldFontName As String = "ＭＳ ゴシック"
    Public rubyFontName As String = "ＭＳ ゴシック"
    ''' <summary>
    ''' Both ruby size fields start at 12, but they are separate literals, and nothing here keeps
    ''' them in step.
    ''' </summary>
    Public rubyFontSizePercentage As Decimal = 12
    Public rubyFontSize As Decimal = 12
    ''' <summary>
    ''' Each table below is sized from the max declared just before it, and VB bounds are inclusive.
    ''' line gets 300001 entries (0 to 300000), ruby 150001, chuuki 50001 and keigakomi 501. The max
    ''' itself is therefore a valid index: line(maxLptr) works and line(maxLptr + 1) throws
    ''' IndexOutOfRangeException. The tables are allocated once at initialization, and changing a
    ''' max afterwards does not resize them.
    ''' </summary>
    Public maxLptr As Integer = 300000
    Public line(maxLptr) As lineStruct
    Public maxRptr As Integer = 150000
    Public ruby(maxRptr) As rubyStruct
    Public maxCptr As Integer = 50000
    Public chuuki(maxCptr) As chuukiStruct
    Public maxKptr As Integer = 500
    Public keigakomi(maxKptr) As keigakomiStruct
    Public historyMax As Integer = 1000
    ''' <summary>
    ''' Sized with historyMax - 1, history has 1000 entries (0 to 999), unlike the tables above.
    ''' history(historyMax) is out of range. historyCounter starts at 0.
    ''' </summary>
    Public history(historyMax - 1) As historyStruct
    Public historyCounter As Integer = 0

    Public QBNumber As Integer = 1      'QuickButtonNumber
    Public toolTipFlag As Boolean = True    ' ツールチップを表示する場合True
    ''' <summary>
    ''' -1 lies below every valid index, so it can be told apart from a real position.
    ''' </summary>
    Public cc_last As Integer = -1      ' index at lastkeydown
    Public ArchiveNum As Integer = 0        '圧縮ファイル内のファイル個数を入れる
    ''' <summary>
    ''' Apart from the full-width brackets and symbols, the last two characters are built at run
    ''' time with Chr from numeric codes rather than written literally. kakkoChList further down
    ''' ends with the second of them.
    ''' </summary>
    Public specialReplaceCharacters As String = "〝〟‘’（）「」『』【】《》〈〉［］〔〕・：―‐～…‥＋－±×÷＝≠＜＞≦≧≪≫" & Chr(33127) & Chr(33128)
    Public rewriteFlag As Boolean = False   ' ファイルの最後の位置保存情報を書き換える場合True
    Public magnifyFlag As Boolean = False   ' 写真表示画面が拡大中なら True
    Public shioriCharacterPos(3) As Integer     ' しおり（１，２，３，４）の位置情報配列定義
    Public searchMode As Boolean = False  ' 検索モード中(マーク表示中)ならＴｒｕｅ
    Public searchPosition(200) As Decimal   ' 検索モードのとき、マーク表示の位置情報を保管
    Public searchDirection As Integer = 0 ' 検索の方向（−１：後ろ向き、１：前向き）
    Public searchStringOld As String = "" ' 前回の検索文字列を保存
    Public firstGraphicFilePath As String = ""  '直前に表示された写真/画像のファイル名を（フルパスで）保存、これが今開きたい写真/画像ファイルと同じならReadしない。
    Public lastGraphicFilePath As String = ""
    Public lastTextFilePath As String = ""
    Public pageNumberString2 As String = ""     '題名コメントを表示している時のために、ページ番号文字列を保存しておく
    Public saveFolder As String = ""            'イメージ/フレームをファイルに保存する時の保存先フォルダー名称
    Public saveName As String = ""              '保存するファイルの名称のベース
    Public saveType As String = "PNG"           '保存するファイルの形式
    ''' <summary>
    ''' Declared as an Integer, so quality is kept in whole steps; the default is 3.
    ''' </summary>
    Public saveQuality As Integer = 3           'JPEGの場合、3～100まで選択[%]
    Public saveConfirm As Boolean = True        '上書きする場合、確認メッセージを表示する場合はTrue
    Public saveSingleOrSerial As Boolean = True ' 単独ファイルならTrue 連続ファイルならFalse
    Public settingFileName As String = ""       '設定情報の格納されているファイル名

    Public frameSize_xx As Integer = 6  ' フレームの横幅
    Public frameSize_yy As Integer = 32  ' フレームの縦幅
    Public browserFormWidth As Integer = 602
    Public browserFormHeight As Integer = 500
    Public urlCountLimit As Integer = 100
    ''' <summary>
    ''' Sized from urlCountLimit (100) with an inclusive bound, so urlText has 101 slots, indexes 0
    ''' to 100.
    ''' </summary>
    Public urlText(urlCountLimit) As String
    Public dakutenKana As String = "あｱいｲうｳえｴおｵアｧイｨウｩエｪオｫわﾜをｦんﾝワ｡ヰ｢ヱ｣ヲ､ン･≡" & "≡"
    Public handakutenKana As String = "かｶきｷくｸけｹこｺカｻキｼクｽケｾコｿセﾀツﾁトﾂ≡" & "≡"
    Public initialMode As Integer = 1            ' 初期モードは　１－標準読み取りモード　２－写真表示モード
    Public wheelFunctionLine As Boolean = True    ' ホイール操作をデフォルトでライン上移動にする場合True
    Public touchPanelMode As Boolean = False      ' タッチパネルで操作する場合
    Public mousePointerInvisible As Boolean = True  '　マウスポイントを隠す場合
    Public rightSideBack As Boolean = True        '　左スライドバーの右にメニューボタンを表示し、右クリックで「戻る」
    Public leftClickChuuki As Boolean = True      '　オートジャンプ無効の場合、中記号および読みの記号を左クリックで読めるようにする場合
    Public clickMenuAndBar As Boolean = True      '　メニュバーを左クリックで読む場合
    Public TopEndFunction As Boolean = True       '　先頭ボタン右クリックで最終ボタンを表示、左クリックで最終を表示
    Public clipboardMode As Boolean = False       '　クリップボードを開く場合
    Public historyFormWidth As Integer = 500
    Public historyFormHeight As Integer = 302
    Public showPageDirection As Boolean = True    ' ページ数表示を右に表示させる場合にTRUE
    Public showWallPaper As Boolean = False   ' 壁紙を表示する場合True
    Public wallPaperPath As String = ""
    Public searchFormWidth = 464  ' 検索結果一覧表示の幅
    Public searchFormHeight = 510   ' 検索結果一覧表示の高さ
    Public directDispChuuki As Boolean = False ' 中記号を中文字列の前で表示する場合、True
    Public buttonSize As Integer = 20
    ''' <summary>
    ''' The backups are sized from the same expressions as history and search, giving 1000 and 100
    ''' slots. A whole-array copy between each pair therefore matches in length.
    ''' </summary>
    Public historyBackup(historyMax - 1) As historyStruct
    Public searchBackup(searchMax - 1) As String
    ''' <summary>
    ''' One ToolTip instance is created at module initialization and shared by all callers for the
    ''' life of the process.
    ''' </summary>
    Public toolTipMsg As New ToolTip()  ' ツールヒントメッセージ
    Public fontFutojiMode As Integer = 0
    ''' <summary>
    ''' interChuukiTop holds 36 annotation words. Its final entry, "*", sits at index 35.
    ''' </summary>
    Public interChuukiTop() As String = {"傍点", "黒ゴマ傍点", "白ゴマ傍点", "丸傍点", "黒丸傍点", "白丸傍点", "三角傍点", "黒三角傍点", "白三角傍点", "二重丸傍点", "蛇の目傍点", "ばつ傍点", "傍線", "二重傍線", "鎖線", "点線", "破線", "波線", "波傍線", "アンダーライン", "下線", "左傍線", "取消線", "取消し線", "取り消し線", "太字", "ゴシック体", "ゴシック", "枠囲い", "枠囲み", "罫囲い", "罫囲み", "筺囲い", "斜体", "イタリック", "*"}
    ''' <summary>
    ''' interChuukiMode and interChuukiCharactor are parallel to interChuukiTop and hold 35 entries
    ''' each (0 to 34). For example, index 12 (傍線) gives mode 2 with "―", and index 28 (枠囲い) gives
    ''' mode 12 with "□". The "*" at index 35 has no counterpart in either of these arrays.
    ''' </summary>
    Public interChuukiMode() As Integer = {1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 2, 7, 9, 9, 11, 8, 8, 102, 102, 102, 6, 6, 6, 5, 5, 5, 12, 12, 12, 12, 12, 13, 13}
    ''' <summary>
    ''' The first 12 entries all have mode 1, and they are the only ones given distinct mark
    ''' characters. From index 12 to 24 every entry uses "―", while their modes vary: 2, 7, 9, 11,
    ''' 8, 102 and 6.
    ''' </summary>
    Public interChuukiCharactor() As String = {"ヽ", "ヽ", "﹆", "●", "●", "○", "▲", "▲", "△", "◎", "◉", "×", "―", "―", "―", "―", "―", "―", "―", "―", "―", "―", "―", "―", "―", "■", "■", "■", "□", "□", "□", "□", "□", "⊿", "⊿"}
    ''' <summary>
    ''' Both arrays have 27 slots (0 to 26) and share indexes, so a string and its stored length sit
    ''' at the same position.
    ''' </summary>
    Public storeKakkoStringLength(26) As Integer
    Public storeKakkoString(26) As String

    Public lupeMode As Boolean = False
    ''' <summary>
    ''' Both bitmaps are loaded from resources at module initialization and held in these fields for
    ''' the rest of the run, so they are not reloaded each time the lupe button changes.
    ''' </summary>
    Public imageLupeOff As Bitmap = My.Resources.button_lupe_off
    Public imageLupeOn As Bitmap = My.Resources.button_lupe_on
    Public lupeToolTipFlag As Integer = 1
    Public urlFormWidth As Integer = 744
    Public urlFormHeight As Integer = 500
    Public thisUrl As String = ""   'カレントファイルのURL
    Public lastCurrentFilePath As String = ""  ' 戻るは除いたカレントファイル名
    Public searchFormLeft As Integer = 0    ' DPI対応のため追加　2009.07.20
    Public searchFormTop As Integer = 0     ' 2009.07.20
    Public faceWidth As Integer = 372
    Public faceHeight As Integer = 128
    ''' <summary>
    ''' kaiPageLine has 501 slots (0 to 500). maxKaiPagePtr is a separate literal, 499, and is not
    ''' derived from that bound.
    ''' </summary>
    Public kaiPageLine(500) As Integer
    Public maxKaiPagePtr As Integer = 499
    Public showGraphc_left As Integer = 0
    Public showGraphc_top As Integer = 0
    Public showText_left As Integer = 0
    Public showText_top As Integer = 0
    Public wheelMode As Boolean = False
    ''' <summary>
    ''' midashiChuukiLine has 301 slots (0 to 300), as does midashiChuukiString. maxMidashiChuukiPtr
    ''' is a separate literal, 299.
    ''' </summary>
    Public midashiChuukiLine(300) As Integer
    Public maxMidashiChuukiPtr As Integer = 299


    Public showSpace As Boolean = False
    Public replaceKE As Boolean = False

    Public replaceFontNormal As Integer ' これ以降、通常文字の場合、「小」文字に 0:00190 を使用
    Public replaceFontBold As Integer   ' これ以降、太字文字の場合、「小」文字に 1:00191 を使用

    ' この行から、ルビ等の関係する各種機能で保管する変数（何文字目から十何文字保管など）

    Public doAccent As Boolean = True       ' When True, perform Accent symbol replacement
    Public rubyShift As Boolean = True      ' 右側縦棒がある場合ルビを右寄せにする場合
    Public rubyShiftFlag As Boolean = False ' 右側縦棒で始まっておりルビを右寄せにした場合 True
    Public rubyShiftFlagLeft As Boolean = False ' 左側縦棒で始まりルビを右寄せにした場合
    Public chuukiShiftFlag As Boolean = False


    '　ここから印刷プレビュー用の変数
    Public lineChrCount(100000) As Short    ' Rptr=0からcurrentRptr=1001まで格納、何文字目から何文字までが１行かを格納

    ' 中記号文字最初と最後の位置、及び、その種類を格納
    Public storeInterChuukiTopPos(200) As Integer
    ''' <summary>
    ''' storeInterChuukiTopPos and storeInterChuukiMode each have 201 slots (0 to 200) and share
    ''' indexes.
    ''' </summary>
    Public storeInterChuukiMode(200) As Integer
    ''' <summary>
    ''' Eighteen entries in ascending order, from ⅩⅢ to ⅩⅩⅩ, so index i holds the numeral for 13 +
    ''' i. For example, index 7 gives ⅩⅩ, which is 20.
    ''' </summary>
    Public romaSuujiString() As String = {"ⅩⅢ", "ⅩⅣ", "ⅩⅤ", "ⅩⅥ", "ⅩⅦ", "ⅩⅧ", "ⅩⅨ", "ⅩⅩ", "ⅩⅩⅠ", "ⅩⅩⅡ", "ⅩⅩⅢ", "ⅩⅩⅣ", "ⅩⅩⅤ", "ⅩⅩⅥ", "ⅩⅩⅦ", "ⅩⅩⅧ", "ⅩⅩⅨ", "ⅩⅩⅩ"}

    ' IBM機種依存文字/NEC選定IBM拡張文字のリストを読み込み済みのフラグ
    Public gaijiListAlreadyInitialized As Boolean = True
    Public gaijiListConfirmFlag As Boolean = False        '  外字リストを参照する場合True

    ' Unicodeファイルを読み込んでいるか
    Public unicodeFileFlag As Boolean = False
    Public ReplaceGaijiFontNormal As Integer = 0               ' これ以降、通常文字の場合、「小」文字に 0:00190 を使用
    ' フォントNOが格納されている
    Public ReplaceGaijiFontBold As Integer = 0

    Public topMostFlag As Boolean = True        ' If True then set 'Top Most'.
    ''' <summary>
    ''' Valid keigakomi indexes run from 0 to maxKptr, which is 500.
    ''' </summary>
    Public Kptr As Integer = 0    ' 罫囲みの先頭を見つけた時点の罫囲み配列位置を入れておく
    ''' <summary>
    ''' Every code is wrapped in slashes on both sides. A substring test for "/1-4-8/" therefore
    ''' finds nothing, even though "/1-4-84/" is in the list.
    ''' </summary>
    Public menkutenSkipCode As String = "/1-4-84/1-4-85/1-4-86/1-6-78/1-6-79/1-6-80/1-6-81/1-6-82/1-6-83/1-6-84/1-6-85/1-6-86/1-6-87/1-6-89/1-6-90/1-6-91/1-6-92/1-6-93/1-6-94/1-7-82/1-7-83/1-7-84/1-7-85/1-8-75/1-8-76/1-8-77/1-8-78/"
    Public initializedFlag As Boolean = False  ' 初期化を行った場合は、True
    Public kutoutenChList As String = "。、．，"
    ''' <summary>
    ''' These lists are plain Strings, and a character is matched by its presence in the String.
    ''' kakkoChList ends with the same Chr-built character that closes specialReplaceCharacters.
    ''' </summary>
    Public kakkoChList As String = "」』）〕］｝〉》】〟’" & Chr(33128)
    Public kakkoShift As Boolean = True  ' 句点記号が行末に来た時、１番目としてぶらさげる場合True, ２番目としてぶらさげるとFalse
    Public showFileName As Boolean = False      ' Write XXX.txt at 19 line in TitlePage
    Public showBookName As Boolean = True      ' Write Book Name (from 19th to 30th line in TitlePage)
    ''' <summary>
    ''' Eleven slots, indexes 0 to 10.
    ''' </summary>
    Public bookNameLine(10) As String
    Public cursorHideFlag As Boolean = False
    Public cursorAutoHide As Boolean = True
    Public useLimitWidth As Boolean = True ' Use limitWidth when True
    Public alwaysYes As Boolean = False
    Public alwaysNo As Boolean = False
    Public defaultLimitWidth As Integer = 80   ' Width 80% of screenSizeX
    Public kaimihirakiExist As Boolean = False
    Public gazouChuukiInfomationShowFlag As Boolean = False             ' To Show once
    Public openPageDesign As Boolean = False    ' True then notice message must show.
    Public reopen_top As Integer = -100 ' If -100 then read data from registry, otherwise use those.
    Public reopen_left As Integer = -100 ' If -100 then read data from registry, otherwise use those.
    Public warichuuCounter As Integer = 0       ' 0..1
    Public chiisaimojiCounter As Integer = 0    ' 0..1
    ''' <summary>
    ''' With inclusive bounds, the archive lists have 501 slots and the folder lists 5001.
    ''' archiveMax (500) and folderMax (5000) are declared after the arrays as separate literals, so
    ''' index archiveMax or folderMax is still inside the arrays.
    ''' </summary>
    Public archiveFileList(500) As String      ' 圧縮ファイルの中のファイル名を格納する配列
    Public replacedArchiveFileList(500) As String      ' 圧縮ファイルの中のファイル名を半角文字を全角文字に翻訳したものを格納する配列
    Public archiveFileCount As Integer = 0
    Public folderFileList(5000) As String
    Public replacedFolderFileList(5000) As String
    Public folderFileCount As Integer = 0
    Public archiveMax As Integer = 500
    Public folderMax As Integer = 5000
    Public autoMoveMode As Integer = 0      ' Auto move by 0=OFF, 1=StartPage, 2=1/4, 3=2/4, 4=3/4, 5=Nowpos+autoMoveCount, 6=set from registry
    Public continueMode As Integer = 0      ' フォルダー内またはアーカイブ内の複数ファイルを連続して読む場合の態様 0=読まない、1=読み終わったら止める 2= 次のファイルを読む
    Public favouriteMarks As String = "☆★○●◎◇◆□■△▲▽▼※①②③④⑤⑥⑦⑧⑨⑩"
    Public loadFileCounter As Integer = 0
    Public fontSizeCallStopOnce As Boolean = False
    Public fontSizeCallStopEver As Boolean = False
    Public firstRightClickFlag As Boolean = False
    Public pictMagni As Integer = 100  ' Magnefication ratio of 'Enlarge' by right button.
    Public pictureCounter As Integer = 0
    Public searchViewerLeft As Integer = 0
    Public searchViewerTop As Integer = 0

    ' TaskTray In機能に関する変数
    Public taskTrayInMode As Boolean = False

    ''' <summary>
    ''' Both start as Nothing. Graphics is IDisposable, so each instance assigned here has to be
    ''' disposed by whoever replaces it.
    ''' </summary>
    Public g As Graphics
    Public g1 As Graphics
    ''' <summary>
    ''' Search positioning is kept in three parallel sets of position, shift and time counter: the
    ''' current one here, an org set and a last set. Each starts at 0.
    ''' </summary>
    Public searchSetPosition As Integer = 0
    Public searchSetShift As Integer = 0
    Public searchTimeCounter As Integer = 0

    ' Prepare for for orgSearchSetPosition (Used before SearchMode, will keep since restart)
    Public orgSearchSetPosition As Integer = 0
    Public orgSearchSetShift As Integer = 0
    Public orgSearchTimeCounter As Integer = 0

    ' Prepare for for lastSearchSetPosition (Used as before, but will set by last startup)
    Public lastSearchSetPosition As Integer = 0
    Public lastSearchSetShift As Integer = 0
    Public lastSearchTimeCounter As Integer = 0
    Public searchOffset(200) As Integer
    ''' <summary>
    ''' Seventeen Integer slots, indexes 0 to 16.
    ''' </summary>
    Public customColors(16) As Integer
    Public midashiChuukiString(300) As String
    Public wPageMode As Integer = 0
    Public singlePageMove As Integer = 0        ' True when one page move(Used Page Next/Back.
    Public captionAppearFlag As Integer = 0
    Public hotEvent As Boolean = False
    Public gripFlag As Boolean = False      ' When resizing, set True
    Public kakkoRuby As Boolean = False
    Public mouseOnFlag As Boolean = True
    Public lastClickedShioriNumber As Integer = 0
    Public previousErrorMessage As String = ""

    ' Next variables are for argument from open 'Continue' file
    Public fileSelectCancelFlag As Boolean = False
    Public yesNoCancel As Integer

    ''' <summary>
    ''' These forms are constructed during module initialization, the first time any member of
    ''' Module1 is touched, so their constructors run then. A modeless form that is closed gets
    ''' disposed, and showing it again through the same reference throws ObjectDisposedException.
    ''' </summary>
    Public cForm5 As Form5 = New Form5
    Public cForm2 As Form2 = New Form2
    Public cForm12 As Form12 = New Form12
    Public cForm20 As Form20 = New Form20
    Public cForm24 As Form24 = New Form24
    Public cForm25 As Form25 = New Form25
    Public cform31 As DraroDor.Form31 = New Form31
    Public cForm22 As Form22 = New Form22
End Module
