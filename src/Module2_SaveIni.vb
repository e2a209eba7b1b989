' Writes the program's settings to a UTF-8 text file, one value per line with no keys, so a value
' is identified only by its position in the sequence. save_ini_file first copies nine layout sizes
' into locals. When _bScreenMode is set, it substitutes sizes based on prevMainFontSize and
' prevLineLength. It also resets the search and history arrays from their backups. It then writes
' a version header, the settings in a fixed order and an end marker chosen by mode. Mode 0 adds
' session data and trailing lists, while other modes write placeholders in the same slots, and
' both exit paths restore the nine sizes.
Imports System.IO
Imports System.Text
Imports System.Drawing.Text
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TreeView
Imports System.IO.Compression
Imports System.Reflection
Partial Module Module2

    ''' <summary>
    ''' mode 0 writes the full set: last file, history, search strings and list items. Any other
    ''' value puts a fixed placeholder string in the session slots, drops the trailing lists and
    ''' ends with a different marker. The file at saveFilePath is replaced, never extended.
    ''' </summary>
    Public Sub save_ini_file(ByVal mode As Integer, ByVal saveFilePath As String)

        ' Never assigned, so it stays Nothing; it is written once below only to occupy a slot.
        Dim voidPosition As Object
        Dim i As Integer
        Dim writer As StreamWriter
        ' These nine locals hold the layout sizes on entry. Both the normal and error paths copy
        ' them back after the screen-mode block below has overwritten the globals.
        Dim saveMainFontSize As Integer
        Dim saveLineSize As Integer
        Dim saveLineLength As Integer
        Dim saveRubyFontSize As Integer
        Dim saveLineSpace As Integer
        Dim saveCharacterSpace As Integer
        Dim saveEndMargin As Integer
        Dim saveLeftMargin As Integer
        Dim saveTopMargin As Integer


        saveMainFontSize = mainFontSize
        saveLineSize = lineSize
        saveLineLength = lineLength
        saveRubyFontSize = rubyFontSize
        saveLineSpace = lineSpace
        saveCharacterSpace = characterSpace
        saveEndMargin = endMargin
        saveLeftMargin = leftMargin
        saveTopMargin = topMargin

        ' In screen mode, mainFontSize and lineLength are replaced by their previous values and
        ' six dependent sizes are recomputed from their percentages. For example, prevMainFontSize
        ' 20 with rubyFontSizePercentage 50 gives rubyFontSize 20 * 50 / 100 = 10. Of the changed
        ' values, only mainFontSize and lineLength are written below.
        If _bScreenMode = True Then
            mainFontSize = prevMainFontSize
            lineLength = prevLineLength
            rubyFontSize = mainFontSize * rubyFontSizePercentage / 100
            lineSpace = mainFontSize * lineSpacePercentage / 100
            characterSpace = mainFontSize * characterSpacePercentage / 100
            endMargin = mainFontSize * endMarginPercentage / 100
            leftMargin = mainFontSize * leftMarginPercentage / 100
            topMargin = mainFontSize * topMarginPercentage / 100
        End If

        ' From here any runtime error jumps to Err1, which closes the writer, reports failure and
        ' restores the sizes instead of letting the exception leave the method.
        On Error GoTo Err1
        ' searchMax entries are copied back from searchBackup, so the search strings written later
        ' come from the backup copy rather than the array's current contents.
        For i = 0 To searchMax - 1
            search(i) = searchBackup(i)
        Next

        ' When historyRestoreFlag is False, history is reset from historyBackup and entry 0 is
        ' then overwritten with the current reading position.
        If historyRestoreFlag = False Then
            For i = 0 To historyMax - 1
                history(i) = historyBackup(i)
            Next
            ' The start line is recorded by its orgLineNum rather than by the index startLine.
            history(0).orgStartLineNum = line(startLine).orgLineNum
            ' This call runs before the character positions are copied, so history(0) receives
            ' whatever values it leaves in startCharacterPos and shioriCharacterPos.
            saveStartlineAndShioi()
            history(0).startCharactorPos = startCharacterPos
            history(0).shioriCharactorPos0 = shioriCharacterPos(0)
            history(0).shioriCharactorPos1 = shioriCharacterPos(1)
            history(0).shioriCharactorPos2 = shioriCharacterPos(2)
            history(0).shioriCharactorPos3 = shioriCharacterPos(3)
            ' Only in archive mode 1 is the name of the extracted file kept; otherwise the field
            ' is set to an empty string so no earlier entry name remains.
            If currentArchiveMode = 1 Then
                history(0).fileInArchive = Path.GetFileName(currentExtractFilePath)
            Else
                history(0).fileInArchive = ""
            End If
        End If
        ' File.Delete does not throw when the file is absent. Deleting first means the append-mode
        ' writer below starts on an empty file instead of adding to old content.
        File.Delete(saveFilePath)

        ' The writer uses Encoding.UTF8, so the file begins with a byte order mark before the
        ' version header.
        writer = New StreamWriter(saveFilePath, True, Encoding.UTF8)
        'DraroDor Version
        writer.WriteLine("for DraroDor Ver" & draroDorVersion)
        'フォント
        writer.WriteLine(topMarginPercentage)
        writer.WriteLine(leftMarginPercentage)
        writer.WriteLine(endMarginPercentage)
        writer.WriteLine(lineSpacePercentage)
        writer.WriteLine(characterSpacePercentage)
        ' When _bScreenMode is set, lineLength and mainFontSize here hold the substituted values.
        ' The margin and spacing settings are saved as percentages, not as derived pixel sizes.
        writer.WriteLine(lineLength)
        writer.WriteLine(lineSize)
        writer.WriteLine(mainFontName)
        writer.WriteLine(mainFontSize)
        writer.WriteLine(xchkMainAntialias)
        writer.WriteLine(xchkMainEmphasize)
        writer.WriteLine(rubyFontName)
        writer.WriteLine(rubyFontSizePercentage)
        writer.WriteLine(xchkRubyAntialias)
        writer.WriteLine(xchkRubyEmphasize)
        'カラー
        writer.WriteLine(mainFontColor_R)
        writer.WriteLine(mainFontColor_G)
        writer.WriteLine(mainFontColor_B)
        writer.WriteLine(rubyFontColor_R)
        writer.WriteLine(rubyFontColor_G)
        writer.WriteLine(rubyFontColor_B)
        writer.WriteLine(kaeritenColor_R)
        writer.WriteLine(kaeritenColor_G)
        writer.WriteLine(kaeritenColor_B)
        writer.WriteLine(chuukiColor_R)
        writer.WriteLine(chuukiColor_G)
        writer.WriteLine(chuukiColor_B)
        writer.WriteLine(ruledLineColor_R)
        writer.WriteLine(ruledLineColor_G)
        writer.WriteLine(ruledLineColor_B)
        writer.WriteLine(backColor_R)
        writer.WriteLine(backColor_G)
        writer.WriteLine(backColor_B)
        'オプション
        writer.WriteLine(xchkKinsoku)
        writer.WriteLine(xchkGyoutouKinsoku2)
        writer.WriteLine(xchkAozora)
        writer.WriteLine(xchkShowRuby)
        writer.WriteLine(xchkShowKaeriten)
        writer.WriteLine(xchkShowChuuki)
        writer.WriteLine(xchkShowRuledLine)
        writer.WriteLine(xchkShowLogicalLineNumber)
        writer.WriteLine(xchkShowPicture)
        ' These character lists are written as single lines; a line break inside one would push
        ' every later value down by one slot.
        writer.WriteLine(gyoutouKinsokuCharacters)
        writer.WriteLine(gyoutouKinsokuCharacters2)
        writer.WriteLine(gyoumatsuKinsokuCharacters)
        writer.WriteLine(NoOrikaeshiCharacters)
        writer.WriteLine(rightRotateCharacters)
        writer.WriteLine(leftRotateCharacters)
        writer.WriteLine(xchkTateChuuYokoNum)
        writer.WriteLine(xchkTateChuuYokoQandE)
        writer.WriteLine(xchkTateChuuYokoS)
        writer.WriteLine(xchkReplace1)
        writer.WriteLine(xchkReplace2)
        writer.WriteLine(xchkReplace3)
        writer.WriteLine(xchkReplace4)
        writer.WriteLine(xchkReplace5)
        writer.WriteLine(xchkCReplaceQandE)
        writer.WriteLine(xchkCReplaceGaijiList)
        writer.WriteLine(xchkCReplaceNum)
        writer.WriteLine(xchkCReplaceDakuten)
        writer.WriteLine(xchkRemoveAnchorTag)
        'ユーザーオフセット
        writer.WriteLine(userMainNormalXXOffset)
        writer.WriteLine(userMainNormalYYOffset)
        writer.WriteLine(userRubyXXOffset)
        writer.WriteLine(userRubyYYOffset)
        writer.WriteLine(userKaeritenXXOffset)
        writer.WriteLine(userKaeritenYYOffset)
        writer.WriteLine(userKuntenXXOffset)
        writer.WriteLine(userKuntenYYOffset)
        writer.WriteLine(userChuukiXXOffset)
        writer.WriteLine(userChuukiYYOffset)
        ' fullMainFontSize and pictureboxOffset close the offset group; the ten lines before them
        ' are X and Y offsets in pairs.
        writer.WriteLine(fullMainFontSize)
        writer.WriteLine(pictureboxOffset)

        ' Both branches write seven lines, so every value after this block sits at the same
        ' position whichever mode is used.
        If mode = 0 Then
            writer.WriteLine(lastFilePath)
            writer.WriteLine(lastShiori1)
            writer.WriteLine(lastShiori2)
            writer.WriteLine(lastShiori3)
            writer.WriteLine(lastShiori4)
            writer.WriteLine(lastStartLine)
            writer.WriteLine(lastFullScreenMode)
        Else
            writer.WriteLine("不使用")
            writer.WriteLine("不使用")
            writer.WriteLine("不使用")
            writer.WriteLine("不使用")
            writer.WriteLine("不使用")
            writer.WriteLine("不使用")
            writer.WriteLine("不使用")
        End If
        ' From here the common settings continue identically in both modes.
        writer.WriteLine(xchkRemoveRubySpace)
        writer.WriteLine(xchkPREflag)
        writer.WriteLine(xrbnFullSizeChecked)
        writer.WriteLine(xrbnHalfSizeChecked)
        writer.WriteLine(wheelFunctionLine)
        writer.WriteLine(historyFormWidth)
        writer.WriteLine(historyFormHeight)
        writer.WriteLine(searchFormWidth)
        writer.WriteLine(searchFormHeight)
        writer.WriteLine(xchkClipJoinFlag)
        writer.WriteLine(NoJoinCharacters)
        writer.WriteLine(boldFontName)
        writer.WriteLine(xchkCReplaceUnicode)
        writer.WriteLine(xchkFontShift)
        writer.WriteLine(xchkWordWrap)
        writer.WriteLine(xnumFontSize)
        writer.WriteLine(helpWidth)
        writer.WriteLine(helpHeight)
        writer.WriteLine(QBNumber)
        writer.WriteLine(toolTipFlag)
        writer.WriteLine(searchViewerWidth)
        writer.WriteLine(searchViewerHeight)
        ' A constant zero occupies this slot so later values keep their positions.
        writer.WriteLine(0)
        writer.WriteLine(textExtension)
        writer.WriteLine(htmlExtension)
        writer.WriteLine(lastFileInArchive)
        writer.WriteLine(xchkReplace6)
        writer.WriteLine(xchkShikirisen)
        writer.WriteLine(gaijiList)
        writer.WriteLine(userMainBoldXXOffset)
        writer.WriteLine(userMainBoldYYOffset)
        writer.WriteLine(replaceFontNormal)
        writer.WriteLine(replaceFontBold)
        writer.WriteLine(xchkShowTotalPageNumber)
        writer.WriteLine(xchkshowTitle)
        writer.WriteLine(saveFolder)
        writer.WriteLine(saveType)
        writer.WriteLine(saveQuality)
        writer.WriteLine(saveConfirm)
        writer.WriteLine(xchkWKinsokuInfFlag)
        writer.WriteLine(saveName)
        writer.WriteLine(xrbnName1)
        writer.WriteLine(xrbnName2)
        ' As above, both branches write four lines, keeping later positions aligned;
        ' downloadDirectory, newOpenFilePath and the two flags appear only in mode 0.
        If mode = 0 Then
            writer.WriteLine(downloadDirectory)
            writer.WriteLine(newOpenFilePath)
            writer.WriteLine(xchkaozoraSaveFlag)
            writer.WriteLine(xchkUrlSaveFlag)
        Else
            writer.WriteLine("不使用")
            writer.WriteLine("不使用")
            writer.WriteLine("不使用")
            writer.WriteLine("不使用")
        End If
        writer.WriteLine(touchPanelMode)
        writer.WriteLine(mousePointerInvisible)
        writer.WriteLine(rightSideBack)
        writer.WriteLine(leftClickChuuki)
        writer.WriteLine(clickMenuAndBar)
        writer.WriteLine(showPageDirection)
        writer.WriteLine(slideSpeed)
        writer.WriteLine(showWallPaper)
        writer.WriteLine(wallPaperPath)
        writer.WriteLine(x1Checked)
        ' The saved X position is clamped to no less than -faceWidth + 10. With faceWidth 800 the
        ' limit is -790, so a lastXPos of -1000 is written as -790, while -500 is written
        ' unchanged.
        If lastXPos <= 0 - faceWidth + 10 Then
            writer.WriteLine(0 - faceWidth + 10)
        Else
            writer.WriteLine(lastXPos)
        End If
        ' The test reads the form's current Top, not lastYPos. If the form sits above the screen
        ' top, 0 is written; otherwise lastYPos is written as stored, even if it is negative.
        If Form1.Top < 0 Then
            writer.WriteLine(0)
        Else
            writer.WriteLine(lastYPos)
        End If
        writer.WriteLine(xchkNoFontSizeChuuki)
        writer.WriteLine(directDispChuuki)
        ' voidPosition is Nothing here, and WriteLine of a null object writes only the line
        ' terminator, leaving an empty line in this slot.
        writer.WriteLine(voidPosition)
        writer.WriteLine(showOuterColor)
        writer.WriteLine(outerColor_R)
        writer.WriteLine(outerColor_G)
        writer.WriteLine(outerColor_B)
        writer.WriteLine(xchkshowPageNumber)
        writer.WriteLine(quoteShift)
        writer.WriteLine(quoteShiftBold)
        writer.WriteLine(rightRotateCharactersBold)
        writer.WriteLine(leftRotateCharactersBold)
        writer.WriteLine(searchType)
        writer.WriteLine(searchString)
        writer.WriteLine(chkSearchPictureChecked)
        writer.WriteLine(nullLineNumber)
        writer.WriteLine(fastMovePage)
        writer.WriteLine(showOuterWallPaper)
        writer.WriteLine(outerWallPaperPath)
        writer.WriteLine(x2Checked)
        writer.WriteLine(x3Checked)
        writer.WriteLine(TopEndFunction)
        writer.WriteLine(showSpace)
        writer.WriteLine(replaceKE)
        writer.WriteLine(rubyShift)
        writer.WriteLine(doAccent)
        writer.WriteLine(shioriNumber)
        writer.WriteLine(xchkTateChuuYokoDakuten)
        writer.WriteLine(xchkCReplaceMenkuten)
        writer.WriteLine(xchkCReplaceKogaki)
        writer.WriteLine(xchkCReplaceKakko)
        writer.WriteLine(xchkKuzushiji)
        writer.WriteLine(helpTop)
        writer.WriteLine(helpLeft)
        writer.WriteLine(gaijiListAlreadyInitialized)
        writer.WriteLine(gaijiListConfirmFlag)
        writer.WriteLine(ReplaceGaijiFontNormal)
        writer.WriteLine(ReplaceGaijiFontBold)
        writer.WriteLine(topMostFlag)
        writer.WriteLine(tatechuuyokoMax)
        writer.WriteLine(kakkoShift)
        writer.WriteLine(warichuuKakkoFlag)
        writer.WriteLine(warichuuKakkoChr)
        writer.WriteLine(showFileName)
        writer.WriteLine(showBookName)
        writer.WriteLine(alwaysYes)
        writer.WriteLine(alwaysNo)
        writer.WriteLine(useLimitWidth)
        writer.WriteLine(limitWidth)
        writer.WriteLine(cursorAutoHide)
        writer.WriteLine(checkUpdate)
        writer.WriteLine(updateManual)
        writer.WriteLine(updateAuto)
        writer.WriteLine(warichuuKakkoInfomationShowFlag)
        writer.WriteLine(homePageUrl1)
        writer.WriteLine(homePageUrl2)
        writer.WriteLine(homePageOption)
        writer.WriteLine(replaceHanToZen)
        writer.WriteLine(autoMoveInterval)
        writer.WriteLine(autoMoveButtonPosition)
        writer.WriteLine(selectedMark)
        ' A literal False fills this slot on every save.
        writer.WriteLine(False)
        writer.WriteLine(x4Checked)
        writer.WriteLine(nonAozora)
        writer.WriteLine(newVersionStartCounter)
        writer.WriteLine(showFaceCounter)
        writer.WriteLine(homePageUrl3)
        writer.WriteLine(homePageUrl4)
        writer.WriteLine(autoContinue)
        writer.WriteLine(folderOrArchive)
        writer.WriteLine(fontSizeCallStopEver)
        writer.WriteLine(firstRightClickFlag)
        writer.WriteLine(trackBarAutoHide)
        writer.WriteLine(chiisaimojiKakkoFlag)
        writer.WriteLine(chiisaimojiKakkoChr)
        writer.WriteLine(chiisaimojiKakkoInfomationShowFlag)
        writer.WriteLine(replFlag1)
        writer.WriteLine(replStringBefore1)
        writer.WriteLine(replStringAfter1)
        writer.WriteLine(replFlag2)
        writer.WriteLine(replStringBefore2)
        writer.WriteLine(replStringAfter2)
        writer.WriteLine(replFlag3)
        writer.WriteLine(replStringBefore3)
        writer.WriteLine(replStringAfter3)
        writer.WriteLine(replFlag4)
        writer.WriteLine(replStringBefore4)
        writer.WriteLine(replStringAfter4)
        writer.WriteLine(replFlag5)
        writer.WriteLine(replStringBefore5)
        writer.WriteLine(replStringAfter5)
        writer.WriteLine(pictMagni)
        writer.WriteLine(gazouChuukiInfomationShowFlag)
        writer.WriteLine(searchSetPositionMode)
        writer.WriteLine(replFlag6)
        writer.WriteLine(replStringBefore6)
        writer.WriteLine(replStringAfter6)
        writer.WriteLine(replFlag7)
        writer.WriteLine(replStringBefore7)
        writer.WriteLine(replStringAfter7)
        writer.WriteLine(replFlag8)
        writer.WriteLine(replStringBefore8)
        writer.WriteLine(replStringAfter8)
        writer.WriteLine(replFlag9)
        writer.WriteLine(replStringBefore9)
        writer.WriteLine(replStringAfter9)
        writer.WriteLine(replFlag10)
        writer.WriteLine(replStringBefore10)
        writer.WriteLine(replStringAfter10)
        writer.WriteLine(proofreadingMode)
        writer.WriteLine(textGroup1)
        writer.WriteLine(textGroup2)
        writer.WriteLine(textGroup3)
        writer.WriteLine(hankakuColor_R)
        writer.WriteLine(hankakuColor_G)
        writer.WriteLine(hankakuColor_B)
        writer.WriteLine(dainisuijunColor_R)
        writer.WriteLine(dainisuijunColor_G)
        writer.WriteLine(dainisuijunColor_B)
        writer.WriteLine(katakanaColor_R)
        writer.WriteLine(katakanaColor_G)
        writer.WriteLine(katakanaColor_B)
        writer.WriteLine(textGroup1Color_R)
        writer.WriteLine(textGroup1Color_G)
        writer.WriteLine(textGroup1Color_B)
        writer.WriteLine(textGroup2Color_R)
        writer.WriteLine(textGroup2Color_G)
        writer.WriteLine(textGroup2Color_B)
        writer.WriteLine(kogakikanaColor_R)
        writer.WriteLine(kogakikanaColor_G)
        writer.WriteLine(kogakikanaColor_B)
        writer.WriteLine(gaijiColor_R)
        writer.WriteLine(gaijiColor_G)
        writer.WriteLine(gaijiColor_B)
        writer.WriteLine(autoCloseText)
        writer.WriteLine(autoCloseWeb)
        ' Exactly sixteen custom colors are written, indexes 0 to 15.
        For i = 0 To 15
            writer.WriteLine(customColors(i))
        Next
        writer.WriteLine(searchColor_R)
        writer.WriteLine(searchColor_G)
        writer.WriteLine(searchColor_B)
        writer.WriteLine(inlinePictureInfomationShowFlag)
        writer.WriteLine(trackBaralwaysVisible)
        writer.WriteLine(autoCloseMidashi)
        writer.WriteLine(wPageMode)
        writer.WriteLine(fullLineSize)
        writer.WriteLine(leftOrRight)
        writer.WriteLine(insertBlancPage)
        writer.WriteLine(autoLeftOrRight)
        writer.WriteLine(prevLineSize)
        writer.WriteLine(normalPrevWPmode)
        writer.WriteLine(fullPrevWPmode)
        writer.WriteLine(kakkoRuby)
        writer.WriteLine(showRecomendedOnly)
        writer.WriteLine(mainEmphasizeLevel)
        writer.WriteLine(rubyEmphasizeLevel)
        writer.WriteLine(autoRubyShiftX)
        writer.WriteLine(kaiPageOnly)
        'ここからexecuteとkeyFunctionと検索履歴と検索文字リスト
        For i = 0 To executeMax - 1
            writer.WriteLine(execute(i).command)
            writer.WriteLine(execute(i).parameter)
            writer.WriteLine(execute(i).key)
        Next
        ' keyFunctionMax is saved as a value, but the loop below writes a fixed 50 entries,
        ' indexes 0 to 49, whatever its value.
        writer.WriteLine(keyFunctionMax)

        For i = 0 To 49
            writer.WriteLine(keyFunction(i))
        Next

        ' Only mode 0 writes the history and search lists, each as a count followed by that many
        ' records; a count of zero writes just the count line.
        If mode = 0 Then
            writer.WriteLine(historyCounter)

            If historyCounter >= 1 Then
                ' Each history record takes eight lines in this order, so historyCounter 3
                ' produces the count line plus 24 record lines.
                For i = 0 To historyCounter - 1
                    writer.WriteLine(history(i).filePath)
                    writer.WriteLine(history(i).orgStartLineNum)
                    writer.WriteLine(history(i).startCharactorPos)
                    writer.WriteLine(history(i).shioriCharactorPos0)
                    writer.WriteLine(history(i).shioriCharactorPos1)
                    writer.WriteLine(history(i).shioriCharactorPos2)
                    writer.WriteLine(history(i).shioriCharactorPos3)
                    writer.WriteLine(history(i).fileInArchive)
                Next
            End If

            ' Search strings follow one per line, taken from the array that was reset from
            ' searchBackup at the start.
            writer.WriteLine(searchCounter)
            If searchCounter >= 1 Then
                For i = 0 To searchCounter - 1
                    writer.WriteLine(search(i))
                Next
            End If
        End If
        If mode = 0 Then
            Dim mx As Integer
            ' The list items of ComboBox1 on cForm25 are saved as display text through
            ' GetItemText, preceded by their count. If cForm25 is Nothing, this access raises an
            ' error and control goes to Err1.
            mx = cForm25.ComboBox1.Items.Count
            writer.WriteLine(mx)
            For i = 0 To mx - 1
                writer.WriteLine(cForm25.ComboBox1.GetItemText(cForm25.ComboBox1.Items.Item(i)))
            Next
        End If
        ' The closing marker differs by mode, so the last line shows whether the full or the
        ' reduced set was written.
        If mode = 0 Then
            writer.WriteLine("End of DraroDor.ini")
        Else
            writer.WriteLine("End of DraroDor.pg1")
        End If

        ' Closing flushes the buffered lines to disk. The nine sizes are then put back, so the
        ' screen-mode substitution does not outlast the save.
        writer.Close()
        mainFontSize = saveMainFontSize
        lineSize = saveLineSize
        lineLength = saveLineLength
        rubyFontSize = saveRubyFontSize
        lineSpace = saveLineSpace
        characterSpace = saveCharacterSpace
        endMargin = saveEndMargin
        leftMargin = saveLeftMargin
        topMargin = saveTopMargin
        Exit Sub
Err1:
        ' writer is still Nothing if the failure happened before the file was opened, for example
        ' in File.Delete, hence the check before Close.
        If writer IsNot Nothing Then writer.Close()
        ' The message names DraroDor.ini even when an export failed.
        MessageBox.Show("設定ファイル DraroDor.ini を保存できませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' This is the same restore as on the normal path, so a failed save also leaves the layout
        ' sizes as they were on entry.
        mainFontSize = saveMainFontSize
        lineSize = saveLineSize
        lineLength = saveLineLength
        rubyFontSize = saveRubyFontSize
        lineSpace = saveLineSpace
        characterSpace = saveCharacterSpace
        endMargin = saveEndMargin
        leftMargin = saveLeftMargin
        topMargin = saveTopMargin


    End Sub
End Module
