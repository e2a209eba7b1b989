' Builds the neighbour-file lists a reader steps through and drives the ways a document gets
' opened: open dialog, dropped path, command line, last file, archive entry and clipboard text.
' Opening funnels into loadFile, which checks the path and extension, records the file in the
' history through SetHistory, routes HTML through HTMLProcess and a temporary file, and calls
' readFile. Callers then restore the saved reading position and draw the page with wWritePage.
' Folder and archive lists are sorted by a derived key that turns kanji and Roman numerals into
' zero-padded numbers, so numbered names order by value. Module-level state (history array,
' current paths, archive mode flags, fileNewOpenReturnMode, selectedFilePath) carries results
' between these procedures, so saveHistoryTop has to run before a new file takes over history
' entry zero.
Imports System.IO

Module Module16

    ''' <summary>
    ''' Lists the files in the folder that contains thisFilePath into archiveFileList, keeping only
    ''' extensions found in textExtension or htmlExtension, then sorts them with sortArchiveOkList.
    ''' Only the folder part of thisFilePath is used. anyFileCount counts every file seen, matched
    ''' or not, and archiveSelect uses it to detect a folder with no files at its top level.
    ''' </summary>
    Sub makeArchiveFileList(ByVal thisFilePath As String) 'OK

        archiveFileCount = 0
        anyFileCount = 0

        Dim FilePath As String = Path.GetDirectoryName(thisFilePath)
        Dim Extension As String
        For Each File As String In System.IO.Directory.GetFiles(FilePath, "*.*")
            Dim f As New System.IO.FileInfo(File)
            Extension = System.IO.Path.GetExtension(File).ToLower()
            ' The match is a plain substring test against the two extension lists joined together,
            ' so an extension counts as registered when its text appears anywhere in either list.
            If InStr(textExtension & htmlExtension, Extension) <> 0 Then
                ' Entries are stored at indices 0 through archiveMax, so the arrays need
                ' archiveMax + 1 slots; later matches are still counted in anyFileCount but not
                ' stored.
                If archiveFileCount < archiveMax + 1 Then
                    archiveFileList(archiveFileCount) = File
                    ' replacedArchiveFileList starts as a copy of the path and is overwritten with
                    ' a sort key by sortArchiveOkList; the two arrays stay index-aligned.
                    replacedArchiveFileList(archiveFileCount) = File


                    archiveFileCount = archiveFileCount + 1
                End If
            End If
            anyFileCount = anyFileCount + 1
        Next

        ' An empty list, or one that reached archiveMax entries, is left unsorted and its first
        ' slot blanked, so archiveSelect's entry dialog then opens with no preselected name.
        If archiveFileCount = 0 Or archiveFileCount >= archiveMax Then
            archiveFileList(0) = ""
            GoTo L0
        End If

        '
        '                         イメージファイル名リストソート
        '
        sortArchiveOkList()
L0:
    End Sub
    ''' <summary>
    ''' Turns each name in replacedArchiveFileList into a comparison key and bubble-sorts the keys,
    ''' swapping archiveFileList in step so the real paths end up in key order. Afterwards the key
    ''' array holds keys, not paths. Only the first archiveFileCount entries are touched.
    ''' </summary>
    Sub sortArchiveOkList() 'OK

        Dim i As Integer
        Dim tmp As String
        Dim l As Integer
        Dim baseFileName As String
        For i = 0 To archiveFileCount - 1
            ' 基本ファイル名を取得します。
            baseFileName = System.IO.Path.GetFileName(replacedArchiveFileList(i))


            ' Ordering words become ▼letter▼ markers. Multi-character forms are replaced before
            ' any single character they contain (the three-character repeat forms before the two-
            ' and one-character ones, the grade words before the single characters 上 and 中);
            ' otherwise the shorter replacement would split them first.
            baseFileName = Replace(baseFileName, "初級", "▼Ｕ▼")
            baseFileName = Replace(baseFileName, "中級", "▼Ｖ▼")
            baseFileName = Replace(baseFileName, "上級", "▼Ｗ▼")
            baseFileName = Replace(baseFileName, "前", "▼Ａ▼")
            baseFileName = Replace(baseFileName, "上", "▼Ｂ▼")
            baseFileName = Replace(baseFileName, "中", "▼Ｃ▼")
            baseFileName = Replace(baseFileName, "下", "▼Ｄ▼")
            baseFileName = Replace(baseFileName, "後", "▼Ｅ▼")
            baseFileName = Replace(baseFileName, "正", "▼Ｆ▼")
            baseFileName = Replace(baseFileName, "続々々", "▼Ｉ▼")
            baseFileName = Replace(baseFileName, "続々", "▼Ｈ▼")
            baseFileName = Replace(baseFileName, "続", "▼Ｇ▼")
            baseFileName = Replace(baseFileName, "又々々", "▼Ｌ▼")
            baseFileName = Replace(baseFileName, "又々", "▼Ｋ▼")
            baseFileName = Replace(baseFileName, "又", "▼Ｊ▼")
            baseFileName = Replace(baseFileName, "新", "▼Ｍ▼")
            baseFileName = Replace(baseFileName, "春", "▼Ｎ▼")
            baseFileName = Replace(baseFileName, "夏", "▼Ｏ▼")
            baseFileName = Replace(baseFileName, "秋", "▼Ｐ▼")
            baseFileName = Replace(baseFileName, "冬", "▼Ｑ▼")
            baseFileName = Replace(baseFileName, "終", "▼Ｘ▼")
            baseFileName = Replace(baseFileName, "完", "▼Ｙ▼")
            baseFileName = Replace(baseFileName, "大尾", "▼Ｚ▼")

            ' Kanji numerals become ●n● groups, tens first. Example: 二十一 becomes ●20●一, then
            ' ●20●●1●, and the removal of "0●●" below merges it to ●21●. 十五 becomes ●10●●5● and
            ' then ●15●. A bare 二十 stays ●20●.
            baseFileName = Replace(baseFileName, "二十", "●20●")
            baseFileName = Replace(baseFileName, "三十", "●30●")
            baseFileName = Replace(baseFileName, "四十", "●40●")
            baseFileName = Replace(baseFileName, "五十", "●50●")
            baseFileName = Replace(baseFileName, "六十", "●60●")
            baseFileName = Replace(baseFileName, "七十", "●70●")
            baseFileName = Replace(baseFileName, "八十", "●80●")
            baseFileName = Replace(baseFileName, "九十", "●90●")
            '==
            baseFileName = Replace(baseFileName, "十", "●10●")
            baseFileName = Replace(baseFileName, "一", "●1●")
            baseFileName = Replace(baseFileName, "二", "●2●")
            baseFileName = Replace(baseFileName, "三", "●3●")
            baseFileName = Replace(baseFileName, "四", "●4●")
            baseFileName = Replace(baseFileName, "五", "●5●")
            baseFileName = Replace(baseFileName, "六", "●6●")
            baseFileName = Replace(baseFileName, "七", "●7●")
            baseFileName = Replace(baseFileName, "八", "●8●")
            baseFileName = Replace(baseFileName, "九", "●9●")
            ' Removing "0●●" drops a trailing tens zero when a units digit follows, so ●10●●2●
            ' becomes ●12●. It runs before 〇 is replaced so that ●0●●1● from 〇一 is not collapsed
            ' to ●1●.
            baseFileName = Replace(baseFileName, "0●●", "")
            baseFileName = Replace(baseFileName, "〇", "●0●")
            ' Adjacent groups left over are joined: 一〇 gives ●1●●0● and then ●10●, and 三四 gives
            ' ●34●.
            baseFileName = Replace(baseFileName, "●●", "")

            ' Roman numeral characters become two-digit ▲nn▲ groups. The two-character 11 and 12
            ' forms are handled before their single parts, which would otherwise give ▲10▲▲01▲.
            baseFileName = Replace(baseFileName, "ⅩⅠ", "▲11▲")
            baseFileName = Replace(baseFileName, "ⅩⅡ", "▲12▲")
            baseFileName = Replace(baseFileName, "Ⅰ", "▲01▲")
            baseFileName = Replace(baseFileName, "Ⅱ", "▲02▲")
            baseFileName = Replace(baseFileName, "Ⅲ", "▲03▲")
            baseFileName = Replace(baseFileName, "Ⅳ", "▲04▲")
            baseFileName = Replace(baseFileName, "Ⅴ", "▲05▲")
            baseFileName = Replace(baseFileName, "Ⅵ", "▲06▲")
            baseFileName = Replace(baseFileName, "Ⅶ", "▲07▲")
            baseFileName = Replace(baseFileName, "Ⅷ", "▲08▲")
            baseFileName = Replace(baseFileName, "Ⅸ", "▲09▲")
            baseFileName = Replace(baseFileName, "Ⅹ", "▲10▲")

            baseFileName = Replace(baseFileName, "ⅹⅰ", "▲11▲")
            baseFileName = Replace(baseFileName, "ⅹⅱ", "▲12▲")
            baseFileName = Replace(baseFileName, "ⅰ", "▲01▲")
            baseFileName = Replace(baseFileName, "ⅱ", "▲02▲")
            baseFileName = Replace(baseFileName, "ⅲ", "▲03▲")
            baseFileName = Replace(baseFileName, "ⅳ", "▲04▲")
            baseFileName = Replace(baseFileName, "ⅴ", "▲05▲")
            baseFileName = Replace(baseFileName, "ⅵ", "▲06▲")
            baseFileName = Replace(baseFileName, "ⅶ", "▲07▲")
            baseFileName = Replace(baseFileName, "ⅷ", "▲08▲")
            baseFileName = Replace(baseFileName, "ⅸ", "▲09▲")
            baseFileName = Replace(baseFileName, "ⅹ", "▲10▲")

            ' Full-width digits are converted so the padding step below recognises them as digits.
            baseFileName = Replace(baseFileName, "０", "0")
            baseFileName = Replace(baseFileName, "１", "1")
            baseFileName = Replace(baseFileName, "２", "2")
            baseFileName = Replace(baseFileName, "３", "3")
            baseFileName = Replace(baseFileName, "４", "4")
            baseFileName = Replace(baseFileName, "５", "5")
            baseFileName = Replace(baseFileName, "６", "6")
            baseFileName = Replace(baseFileName, "７", "7")
            baseFileName = Replace(baseFileName, "８", "8")
            baseFileName = Replace(baseFileName, "９", "9")

            ' Each run of digits is padded or cut to exactly four characters while other
            ' characters are copied unchanged, so numbers compare by value within 0 to 9999.
            ' Example: vol7-12 becomes vol0007-0012, and 12345 becomes 2345 because Right keeps
            ' the last four digits. Marker digits are padded too, so ●21● becomes ●0021●.
            Dim bookData As String
            Dim addString As String
            Dim currentNumber As Boolean
            Dim bookData2 As String
            bookData = ""
            currentNumber = False
            addString = ""
            ' A digit extends addString; the first non-digit after a run writes out the padded run
            ' followed by that character.
            For l = 1 To Len(baseFileName)
                bookData2 = Mid(baseFileName, l, 1)
                If bookData2 >= "0" And bookData2 <= "9" Then
                    addString = addString & bookData2
                    currentNumber = True
                Else
                    If currentNumber Then
                        If Len(addString) <= 3 Then
                            ' "000" plus one to three digits gives four characters after Right,
                            ' e.g. 7 gives 0007.
                            addString = Right("000" & addString, 4)
                        End If
                        ' Runs longer than four digits keep only their last four characters.
                        addString = Right(addString, 4)
                        bookData = bookData & addString & bookData2
                        addString = ""
                        currentNumber = False
                    Else
                        bookData = bookData & bookData2
                    End If
                End If
            Next
            ' A run that ends the name has no non-digit after it, so it is written out here after
            ' the loop.
            If currentNumber Then
                If Len(addString) <= 3 Then
                    addString = Right("000" & addString, 4)
                End If
                addString = Right(addString, 4)
                bookData = bookData & addString
            End If

            baseFileName = bookData

            ' Each digit is prefixed with 龠, a marker that later becomes "~"; using a distinct
            ' marker first lets the step below tell these inserted prefixes apart from a tilde
            ' already in the name.
            baseFileName = Replace(baseFileName, "0", "龠0")
            baseFileName = Replace(baseFileName, "1", "龠1")
            baseFileName = Replace(baseFileName, "2", "龠2")
            baseFileName = Replace(baseFileName, "3", "龠3")
            baseFileName = Replace(baseFileName, "4", "龠4")
            baseFileName = Replace(baseFileName, "5", "龠5")
            baseFileName = Replace(baseFileName, "6", "龠6")
            baseFileName = Replace(baseFileName, "7", "龠7")
            baseFileName = Replace(baseFileName, "8", "龠8")
            baseFileName = Replace(baseFileName, "9", "龠9")


            ' Spaces are normalised: full-width to ASCII, then long runs shortened. Each dot and
            ' opening bracket (ASCII, full-width and corner brackets) then becomes two spaces, so
            ' these separators all compare the same.
            baseFileName = Replace(baseFileName, "　", " ")
            baseFileName = Replace(baseFileName, "   ", " ")
            baseFileName = Replace(baseFileName, "  ", " ")
            baseFileName = Replace(baseFileName, ".", "  ")
            baseFileName = Replace(baseFileName, "(", "  ")
            baseFileName = Replace(baseFileName, "（", "  ")
            baseFileName = Replace(baseFileName, "「", "  ")
            baseFileName = Replace(baseFileName, "『", "  ")
            ' A digit marker directly after a backslash gets a space inserted before it.
            baseFileName = Replace(baseFileName, "\龠", "\ 龠")

            ' The marker becomes "~", so 0007 ends as ~0~0~0~7 in the stored key.
            baseFileName = Replace(baseFileName, "龠", "~")
            ' The key replaces the path in replacedArchiveFileList; archiveFileList keeps the
            ' path.
            replacedArchiveFileList(i) = baseFileName

        Next

        ' Bubble sort: each outer pass carries the largest remaining key up to index i. StrComp
        ' with CompareMethod.Text compares without regard to case and returns 1 when the left key
        ' sorts after the right one. Every swap is mirrored in archiveFileList. Equal keys are
        ' never swapped, so their order from GetFiles is kept.
        For i = archiveFileCount - 1 To 0 Step -1
            For l = 1 To i
                If StrComp(replacedArchiveFileList(l - 1), replacedArchiveFileList(l), CompareMethod.Text) = 1 Then
                    tmp = replacedArchiveFileList(l - 1)
                    replacedArchiveFileList(l - 1) = replacedArchiveFileList(l)
                    replacedArchiveFileList(l) = tmp

                    tmp = archiveFileList(l - 1)
                    archiveFileList(l - 1) = archiveFileList(l)
                    archiveFileList(l) = tmp
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Lists the folder of thisFilePath into folderFileList, keeping text, HTML and archive (.lzh,
    ''' .zip, .rar) files, and orders them with QuickSortUnicode by the same key rules as
    ''' sortArchiveOkList. The key steps are written out again here rather than shared, so a change
    ''' to one copy does not reach the other.
    ''' </summary>
    Sub makeFolderFileList(ByVal thisFilePath As String) 'OK
        '                         指定フォルダ内書庫リストファイル作成
        Dim newArray() As String
        Dim i As Integer
        Dim l As Integer
        Dim filePath As String
        filePath = Path.GetDirectoryName(thisFilePath)
        Dim ArrayFileCount As Integer
        ' The file count and the name array come from two separate GetFiles calls on the same
        ' top-level folder.
        ArrayFileCount = Directory.GetFiles(filePath).Length
        newArray = System.IO.Directory.GetFiles(filePath, "*", System.IO.SearchOption.TopDirectoryOnly)

        folderFileCount = 0
        For i = 0 To ArrayFileCount - 1

            ' As in makeArchiveFileList, up to folderMax + 1 entries are stored; the loop keeps
            ' going over the remaining names without storing them.
            If folderFileCount < folderMax + 1 Then
                If InStr(textExtension & htmlExtension & " .lzh .zip .rar", Path.GetExtension(newArray(i)).ToLower()) <> 0 Then
                    folderFileList(folderFileCount) = newArray(i)
                    replacedFolderFileList(folderFileCount) = newArray(i)
                    folderFileCount = folderFileCount + 1
                End If
            End If
        Next

        ' An empty or full list is left unsorted with its first slot blanked, the same rule as
        ' makeArchiveFileList.
        If folderFileCount = 0 Or folderFileCount >= folderMax Then
            folderFileList(0) = ""
            GoTo L0
        End If

        '                     イメージファイル名リスト置換テーブルROM
        For i = 0 To folderFileCount - 1

            ' Key building below matches sortArchiveOkList step for step: ordering words to
            ' ▼letter▼ markers, kanji and Roman numerals to marked numbers, full-width digits to
            ' ASCII, four-digit padding, "~" digit prefixes and separator spaces.
            Dim baseFileName As String
            ' 基本ファイル名を取得します。
            baseFileName = System.IO.Path.GetFileName(replacedFolderFileList(i))

            baseFileName = Replace(baseFileName, "初級", "▼Ｕ▼")
            baseFileName = Replace(baseFileName, "中級", "▼Ｖ▼")
            baseFileName = Replace(baseFileName, "上級", "▼Ｗ▼")
            baseFileName = Replace(baseFileName, "前", "▼Ａ▼")
            baseFileName = Replace(baseFileName, "上", "▼Ｂ▼")
            baseFileName = Replace(baseFileName, "中", "▼Ｃ▼")
            baseFileName = Replace(baseFileName, "下", "▼Ｄ▼")
            baseFileName = Replace(baseFileName, "後", "▼Ｅ▼")
            baseFileName = Replace(baseFileName, "正", "▼Ｆ▼")
            baseFileName = Replace(baseFileName, "続々々", "▼Ｉ▼")
            baseFileName = Replace(baseFileName, "続々", "▼Ｈ▼")
            baseFileName = Replace(baseFileName, "続", "▼Ｇ▼")
            baseFileName = Replace(baseFileName, "又々々", "▼Ｌ▼")
            baseFileName = Replace(baseFileName, "又々", "▼Ｋ▼")
            baseFileName = Replace(baseFileName, "又", "▼Ｊ▼")
            baseFileName = Replace(baseFileName, "新", "▼Ｍ▼")
            baseFileName = Replace(baseFileName, "春", "▼Ｎ▼")
            baseFileName = Replace(baseFileName, "夏", "▼Ｏ▼")
            baseFileName = Replace(baseFileName, "秋", "▼Ｐ▼")
            baseFileName = Replace(baseFileName, "冬", "▼Ｑ▼")
            baseFileName = Replace(baseFileName, "終", "▼Ｘ▼")
            baseFileName = Replace(baseFileName, "完", "▼Ｙ▼")
            baseFileName = Replace(baseFileName, "大尾", "▼Ｚ▼")

            baseFileName = Replace(baseFileName, "二十", "●20●")
            baseFileName = Replace(baseFileName, "三十", "●30●")
            baseFileName = Replace(baseFileName, "四十", "●40●")
            baseFileName = Replace(baseFileName, "五十", "●50●")
            baseFileName = Replace(baseFileName, "六十", "●60●")
            baseFileName = Replace(baseFileName, "七十", "●70●")
            baseFileName = Replace(baseFileName, "八十", "●80●")
            baseFileName = Replace(baseFileName, "九十", "●90●")
            baseFileName = Replace(baseFileName, "十", "●10●")
            baseFileName = Replace(baseFileName, "一", "●1●")
            baseFileName = Replace(baseFileName, "二", "●2●")
            baseFileName = Replace(baseFileName, "三", "●3●")
            baseFileName = Replace(baseFileName, "四", "●4●")
            baseFileName = Replace(baseFileName, "五", "●5●")
            baseFileName = Replace(baseFileName, "六", "●6●")
            baseFileName = Replace(baseFileName, "七", "●7●")
            baseFileName = Replace(baseFileName, "八", "●8●")
            baseFileName = Replace(baseFileName, "九", "●9●")
            ' Same merge as in sortArchiveOkList: ●20●●1● becomes ●21●, and ●10●●2● becomes ●12●.
            baseFileName = Replace(baseFileName, "0●●", "")
            baseFileName = Replace(baseFileName, "〇", "●0●")
            baseFileName = Replace(baseFileName, "●●", "")

            baseFileName = Replace(baseFileName, "ⅩⅠ", "▲11▲")
            baseFileName = Replace(baseFileName, "ⅩⅡ", "▲12▲")
            baseFileName = Replace(baseFileName, "Ⅰ", "▲01▲")
            baseFileName = Replace(baseFileName, "Ⅱ", "▲02▲")
            baseFileName = Replace(baseFileName, "Ⅲ", "▲03▲")
            baseFileName = Replace(baseFileName, "Ⅳ", "▲04▲")
            baseFileName = Replace(baseFileName, "Ⅴ", "▲05▲")
            baseFileName = Replace(baseFileName, "Ⅵ", "▲06▲")
            baseFileName = Replace(baseFileName, "Ⅶ", "▲07▲")
            baseFileName = Replace(baseFileName, "Ⅷ", "▲08▲")
            baseFileName = Replace(baseFileName, "Ⅸ", "▲09▲")
            baseFileName = Replace(baseFileName, "Ⅹ", "▲10▲")

            baseFileName = Replace(baseFileName, "ⅹⅰ", "▲11▲")
            baseFileName = Replace(baseFileName, "ⅹⅱ", "▲12▲")
            baseFileName = Replace(baseFileName, "ⅰ", "▲01▲")
            baseFileName = Replace(baseFileName, "ⅱ", "▲02▲")
            baseFileName = Replace(baseFileName, "ⅲ", "▲03▲")
            baseFileName = Replace(baseFileName, "ⅳ", "▲04▲")
            baseFileName = Replace(baseFileName, "ⅴ", "▲05▲")
            baseFileName = Replace(baseFileName, "ⅵ", "▲06▲")
            baseFileName = Replace(baseFileName, "ⅶ", "▲07▲")
            baseFileName = Replace(baseFileName, "ⅷ", "▲08▲")
            baseFileName = Replace(baseFileName, "ⅸ", "▲09▲")
            baseFileName = Replace(baseFileName, "ⅹ", "▲10▲")

            baseFileName = Replace(baseFileName, "０", "0")
            baseFileName = Replace(baseFileName, "１", "1")
            baseFileName = Replace(baseFileName, "２", "2")
            baseFileName = Replace(baseFileName, "３", "3")
            baseFileName = Replace(baseFileName, "４", "4")
            baseFileName = Replace(baseFileName, "５", "5")
            baseFileName = Replace(baseFileName, "６", "6")
            baseFileName = Replace(baseFileName, "７", "7")
            baseFileName = Replace(baseFileName, "８", "8")
            baseFileName = Replace(baseFileName, "９", "9")

            Dim bookData As String
            Dim addString As String
            Dim currentNumber As Boolean
            Dim bookData2 As String
            bookData = ""
            currentNumber = False
            addString = ""
            For l = 1 To Len(baseFileName)
                bookData2 = Mid(baseFileName, l, 1)
                If bookData2 >= "0" And bookData2 <= "9" Then
                    addString = addString & bookData2
                    currentNumber = True
                Else
                    If currentNumber Then
                        If Len(addString) <= 3 Then
                            addString = Right("000" & addString, 4)
                        End If
                        addString = Right(addString, 4)
                        bookData = bookData & addString & bookData2
                        addString = ""
                        currentNumber = False
                    Else
                        bookData = bookData & bookData2
                    End If
                End If
            Next
            If currentNumber Then
                If Len(addString) <= 3 Then
                    addString = Right("000" & addString, 4)
                End If
                addString = Right(addString, 4)
                bookData = bookData & addString
            End If

            baseFileName = bookData

            baseFileName = Replace(baseFileName, "0", "龠0")
            baseFileName = Replace(baseFileName, "1", "龠1")
            baseFileName = Replace(baseFileName, "2", "龠2")
            baseFileName = Replace(baseFileName, "3", "龠3")
            baseFileName = Replace(baseFileName, "4", "龠4")
            baseFileName = Replace(baseFileName, "5", "龠5")
            baseFileName = Replace(baseFileName, "6", "龠6")
            baseFileName = Replace(baseFileName, "7", "龠7")
            baseFileName = Replace(baseFileName, "8", "龠8")
            baseFileName = Replace(baseFileName, "9", "龠9")


            baseFileName = Replace(baseFileName, "　", " ")
            baseFileName = Replace(baseFileName, "   ", " ")
            baseFileName = Replace(baseFileName, "  ", " ")
            baseFileName = Replace(baseFileName, ".", "  ")
            baseFileName = Replace(baseFileName, "(", "  ")
            baseFileName = Replace(baseFileName, "（", "  ")
            baseFileName = Replace(baseFileName, "「", "  ")
            baseFileName = Replace(baseFileName, "『", "  ")
            baseFileName = Replace(baseFileName, "\龠", "\ 龠")

            baseFileName = Replace(baseFileName, "龠", "~")

            ' The key is stored in place of the path; folderFileList still holds the path at the
            ' same index.
            replacedFolderFileList(i) = baseFileName

        Next
        ' direct = 1 sorts ascending and mode = 1 passes CompareMethod.Text to StrComp.
        ' QuickSortUnicode moves folderFileList along with the keys, so it only fits an array
        ' index-aligned with folderFileList.
        QuickSortUnicode(replacedFolderFileList, 0, folderFileCount - 1, 1, 1)

L0:
    End Sub
    ''' <summary>
    ''' Recursive quicksort over lngArray(lngStart..lngEnd) that applies every move to
    ''' folderFileList at the same indices, so it can only be used on an array aligned with
    ''' folderFileList. direct = 1 orders ascending and any other value descending; mode is handed
    ''' to StrComp as the compare method (0 binary, 1 text).
    ''' </summary>
    Sub QuickSortUnicode(ByRef lngArray() As String, ByVal lngStart As Integer, _
                       ByVal lngEnd As Integer, ByVal direct As Short, ByVal mode As Short) 'OK
        Dim i As Integer
        Dim lngMid As Integer
        Dim strMid As String
        Dim strDammy As String
        Dim bookDataRoma As String
        Dim bookDataStartNum As String

        ' Ranges of zero or one element end the recursion, which also covers the empty calls made
        ' with i - 1 or i + 1 outside the range.
        If lngStart >= lngEnd Then Exit Sub '条件式
        ' The middle element is the pivot: its value is held in strMid and its path in
        ' bookDataStartNum, its old slot receives the start element, and the start slot stands for
        ' the pivot until the final swap.
        lngMid = (lngStart + lngEnd) \ 2
        strMid = lngArray(lngMid) '⊿分
        lngArray(lngMid) = lngArray(lngStart)

        bookDataStartNum = folderFileList(lngMid)
        folderFileList(lngMid) = folderFileList(lngStart)

        i = lngStart
        If direct = 1 Then
            ' lngMid is reused as the scan index. Each item that sorts before the pivot (StrComp
            ' returns -1) is swapped to i + 1, growing the front region; items equal to the pivot
            ' stay behind it.
            For lngMid = lngStart + 1 To lngEnd '昇順
                If StrComp(lngArray(lngMid), strMid, mode) = -1 Then
                    i = i + 1
                    strDammy = lngArray(i)
                    lngArray(i) = lngArray(lngMid)
                    lngArray(lngMid) = strDammy

                    bookDataRoma = folderFileList(i)
                    folderFileList(i) = folderFileList(lngMid)
                    folderFileList(lngMid) = bookDataRoma

                End If
            Next lngMid
        Else
            ' Descending order: items that sort after the pivot (StrComp returns 1) are gathered
            ' at the front instead.
            For lngMid = lngStart + 1 To lngEnd '降順
                If StrComp(lngArray(lngMid), strMid, mode) = 1 Then
                    i = i + 1
                    strDammy = lngArray(i)
                    lngArray(i) = lngArray(lngMid)
                    lngArray(lngMid) = strDammy
                    bookDataRoma = folderFileList(i)
                    folderFileList(i) = folderFileList(lngMid)
                    folderFileList(lngMid) = bookDataRoma
                End If
            Next lngMid
        End If
        ' The last front-region item moves to the start slot and the pivot is written at i, its
        ' final place. Example with keys c, a, b: the pivot is a, nothing sorts before it, so i
        ' stays 0 and the result is a, c, b; the right part c, b then sorts to b, c.
        lngArray(lngStart) = lngArray(i)
        lngArray(i) = strMid

        folderFileList(lngStart) = folderFileList(i)
        folderFileList(i) = bookDataStartNum

        ' Recursion depth grows with the number of uneven splits.
        Call QuickSortUnicode(lngArray, lngStart, i - 1, direct, mode)
        Call QuickSortUnicode(lngArray, i + 1, lngEnd, direct, mode)
    End Sub
    ''' <summary>
    ''' Sets continueMode to 1 and shows one Form37 instance modally again and again until HitCancel
    ''' becomes True, which this procedure never sets itself; afterwards the picture boxes are
    ''' realigned to the top of Form1.
    ''' </summary>
    Sub fileContinueFile() 'OK

        '                         ファイル表示の 次のファイルへ移動
        HitCancel = False
        continueMode = 1
        pageEndMessage = ""
        Dim film As New Form37


        ' Each ShowDialog returns when the dialog closes, and the same form object is shown again
        ' on the next pass.
        Do Until HitCancel
            film.ShowDialog()
        Loop
        ' Resetting menuOK and moving PictureBox1 and boxes 7 to 9 to the same top edge is the
        ' layout reset the open procedures below repeat after new content.
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
    End Sub
    ''' <summary>
    ''' Opens a dropped path. Exists is treated as three-way: -1 reports the path as missing, 0
    ''' treats it as a folder and lets the user pick a file inside it, and any other value opens the
    ''' path directly. The open goes through callFileNewOpen, which puts the earlier state back if
    ''' it fails.
    ''' </summary>
    Sub filePictureBoxDropOpen(ByVal newFilePath As String) 'OK

        '                         ドロップボックス起動

        If Exists(newFilePath) = -1 Then
            MessageBox.Show("前回のファイルが見つかりません" & "　" & vbCrLf & vbCrLf & newFilePath & "　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Else
            ' For a folder, the dialog starts inside it and preselects the previously opened file
            ' when that file lies directly in this folder, by exact string comparison.
            If Exists(newFilePath) = 0 Then
                Form1.OpenFileDialog1.FileName = ""
                If newOpenFilePath <> "" Then
                    If Path.GetDirectoryName(newOpenFilePath) = newFilePath Then
                        Form1.OpenFileDialog1.FileName = Path.GetFileName(newOpenFilePath)
                    End If
                End If

                Form1.OpenFileDialog1.Title = newFilePath
                Form1.OpenFileDialog1.InitialDirectory = newFilePath
                Form1.OpenFileDialog1.Filter = "すべてのファイル(*.*)|*.*"
                Dim newResult As DialogResult

                newResult = Form1.OpenFileDialog1.ShowDialog()
                If newResult = System.Windows.Forms.DialogResult.OK Then
                    newFilePath = Form1.OpenFileDialog1.FileName

                Else
                    ' Cancelling the folder dialog leaves everything as it was.
                    Exit Sub
                End If
            End If
            ' Filter type 1 (all files) is set before opening, the same value the other open paths
            ' restore after each dialog.
            fileSelectFilterType = 1

            callFileNewOpen(newFilePath)
        End If
    End Sub
    ''' <summary>
    ''' Opens the file given on the command line, handling a folder argument with a dialog and an
    ''' archive argument with archiveSelect, then restores the saved reading position and draws the
    ''' first page. A lineoption of 1 or more overrides the start line through setStartLine.
    ''' Exceptions are caught and reported only through fileCommandLineOpenErrorFlag.
    ''' </summary>
    Sub fileCommandLineOpen(ByVal commandline As String, ByVal lineoption As Integer) 'OK

        '                         コマンドライン起動ファイルオープン
        fileCommandLineOpenErrorFlag = False
        Try

            ' An empty command line only calls writeFace.
            If commandline <> "" Then
                ' ファイル選択
                Dim newResult As Integer
                Dim newFilePath As String
                Dim archiveMenuEnabled As Boolean

                newFilePath = commandline
                ' A result of 0 is handled as a folder, as in filePictureBoxDropOpen.
                If Exists(newFilePath) = 0 Then
                    Form1.OpenFileDialog1.FileName = ""
                    If newOpenFilePath <> "" Then
                        If Path.GetDirectoryName(newOpenFilePath) = newFilePath Then
                            Form1.OpenFileDialog1.FileName = Path.GetFileName(newOpenFilePath)
                        End If
                    End If
                    Form1.OpenFileDialog1.Title = "DraroDor  " & newFilePath
                    Form1.OpenFileDialog1.InitialDirectory = newFilePath
                    Form1.OpenFileDialog1.Filter = "すべてのファイル(*.*)|*.*"
                    newResult = Form1.OpenFileDialog1.ShowDialog()
                    If newResult = System.Windows.Forms.DialogResult.OK Then
                        newFilePath = Form1.OpenFileDialog1.FileName
                    Else
                        writeFace()
                        Exit Sub
                    End If
                End If

                ' The folder list is built from the argument here and rebuilt after a successful
                ' load from the path kept in extension.
                makeFolderFileList(newFilePath)


                newOpenFilePath = newFilePath
                ' saveHistoryTop writes the position of the file still shown into history(0)
                ' before checkHistory looks up the new path; that lookup also sets
                ' historyFileInArchive, which archiveSelect reads to reopen the entry read last.
                saveHistoryTop()
                checkHistory(newFilePath)
                ' The archive-entry menu state is captured so archiveSelect can restore it when
                ' the user cancels.
                archiveMenuEnabled = Form1.書庫内ファイルAToolStripMenuItem.Enabled
                newArchiveMode = 0
                Form1.書庫内ファイルAToolStripMenuItem.Enabled = False
                ' 拡張子が書庫ファイルならば、書庫内のファイルを選択する。
                Dim extension As String
                ' The empty-extension guard is needed because InStr returns 1 for an empty search
                ' string, which would make every path without an extension look like an archive.
                If Path.GetExtension(newFilePath) <> "" AndAlso InStr(".lzh .zip .rar", Path.GetExtension(newFilePath).ToLower()) <> 0 Then
                    ' 書庫内ファイル選択
                    fileNewOpenReturnMode = archiveSelect(newFilePath, archiveMenuEnabled)
                    ' archiveSelect returns 1 when an entry was chosen; 0 (extraction failed) and
                    ' 2 (cancelled) both end the open here.
                    If fileNewOpenReturnMode <> 1 Then
                        newArchiveMode = 0
                        commandline = ""
                        writeFace()
                        Exit Sub

                    End If
                    ' selectedFilePath is the extracted entry chosen by archiveSelect, and the
                    ' archive list is built from its folder.
                    newFilePath = selectedFilePath
                    makeArchiveFileList(currentExtractFilePath)
                    ' extension holds a path, not an extension: the archive file for archive
                    ' input, otherwise the opened file; it feeds the folder list after loading.
                    extension = newOpenFilePath

                Else
                    extension = newFilePath
                End If

                previousCommand = currentCommand
                ' loadFile calls SetHistory, which reads currentCommand, so the command is set
                ' before the call and put back if loading fails.
                currentCommand = "dropstart"
                If loadFile(newFilePath) = 0 Then
                    currentCommand = previousCommand
                    writeFace()
                    Exit Sub

                End If
                makeFolderFileList(extension)
                ' A stored start position other than -1 is used as is with its four bookmarks; -1
                ' means the entry only has an original line number, which is converted to a
                ' character position with the bookmarks cleared. checkHistory gives unknown files
                ' 1, so the conversion runs only for stored entries.
                If historyStartCharacterPos <> -1 Then
                    startCharacterPos = historyStartCharacterPos
                    shioriCharacterPos(0) = historyShioriCharacterPos0
                    shioriCharacterPos(1) = historyShioriCharacterPos1
                    shioriCharacterPos(2) = historyShioriCharacterPos2
                    shioriCharacterPos(3) = historyShioriCharacterPos3
                Else

                    ' orgLineNum2CheracteorPos returns 1 when no displayed line carries that
                    ' original line number.
                    startCharacterPos = orgLineNum2CheracteorPos(historyOrgLineNum)
                    shioriCharacterPos(0) = -1
                    shioriCharacterPos(1) = -1
                    shioriCharacterPos(2) = -1
                    shioriCharacterPos(3) = -1
                End If
                ' The shiori values present after loadStartlineAndShiori are copied to lastShiori1
                ' to lastShiori4, which fileLastFileOpen later writes back.
                loadStartlineAndShiori()
                lastShiori1 = shiori(0)
                lastShiori2 = shiori(1)
                lastShiori3 = shiori(2)
                lastShiori4 = shiori(3)


                ' Only values of 1 or more override the restored start line.
                If lineoption >= 1 Then
                    setStartLine(lineoption)
                End If

                menuOK = 0
                Form1.PictureBox1.Top = 0
                Form1.PictureBox7.Top = Form1.PictureBox1.Top
                Form1.PictureBox8.Top = Form1.PictureBox1.Top
                Form1.PictureBox9.Top = Form1.PictureBox1.Top
                Form1.PictureBox2.Width = 33

                oldCurrentExtractFilePath = currentExtractFilePath
                setShiori()
                wWritePage(startLine)
                setButtons()

            Else
                writeFace()
            End If

        Catch ex As Exception
            ' Errors are not shown here; the flag is the only sign of failure the caller gets.
            fileCommandLineOpenErrorFlag = True

        End Try

    End Sub
    ''' <summary>
    ''' Wraps fileNewOpen: resets the per-document counters, keeps copies of newOpenFilePath and the
    ''' archive list, and when fileNewOpenReturnMode is not 1 puts them back and rebuilds the folder
    ''' list, so a failed or cancelled open keeps the neighbour lists of the file still on screen.
    ''' Mode 0 also shows an error message; mode 2 (cancel or image file) is silent.
    ''' </summary>
    Sub callFileNewOpen(ByVal openPath As String) 'OK

        '                         ファイルオープン（メインメニュー）
        alreadyShowed = False
        pictureCounter = 0
        warichuuCounter = 0
        chiisaimojiCounter = 0
        inlinePictureCounter = 0

        ' 起動したファイル
        Dim oldNewOpenFilePath As String
        oldNewOpenFilePath = newOpenFilePath

        ' The backup holds indices 0 to 500. It is only taken and restored when at least one
        ' entry exists.
        Dim bkupArchiveFileList(500) As String
        Dim bkupArchiveFileCount As Integer
        Dim i As Integer
        bkupArchiveFileCount = archiveFileCount
        If archiveFileCount >= 1 Then
            For i = 0 To archiveFileCount - 1
                bkupArchiveFileList(i) = archiveFileList(i)
            Next
        End If

        fileNewOpen(openPath)

        If fileNewOpenReturnMode = 1 Then
            Exit Sub
        Else

            If fileNewOpenReturnMode = 0 Then
                MessageBox.Show("選択したファイルを表示できませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
            End If
            ' The folder list is rebuilt from the restored path.
            newOpenFilePath = oldNewOpenFilePath
            makeFolderFileList(newOpenFilePath)
            archiveFileCount = bkupArchiveFileCount
            If archiveFileCount >= 1 Then
                For i = 0 To archiveFileCount - 1
                    archiveFileList(i) = bkupArchiveFileList(i)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Chooses a file (from OpenPath or a dialog), resolves archives through archiveSelect, loads
    ''' it with loadFile and restores its saved position. The outcome goes into
    ''' fileNewOpenReturnMode: 1 loaded, 0 load error or exception, 2 cancelled or an image picked;
    ''' archiveSelect's own 0 or 2 is passed through unchanged.
    ''' </summary>
    Sub fileNewOpen(ByVal OpenPath As String) 'OK

        Try

            '                         ファイルオープン（メインメニュー）その２

            Dim newFilePath As String
            Dim archiveMenuEnabled As Boolean

            autoMoveEnabled = False
            setAutoMovePauseButton()
            hideAndCloseWindows()

            ' history(0) still belongs to the displayed file here, so its position is saved before
            ' the open replaces it.
            saveHistoryTop()
            ' The archive list is emptied; callFileNewOpen holds a copy for restoring on failure.
            archiveFileCount = 0
            If OpenPath = "" Then
                ' With no previous file the dialog starts on the desktop; otherwise in the
                ' previous file's folder with that file preselected.
                If newOpenFilePath = "" Then
                    Form1.OpenFileDialog1.FileName = ""

                    Form1.OpenFileDialog1.Title = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                    Form1.OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                Else
                    Form1.OpenFileDialog1.FileName = newOpenFilePath
                    Form1.OpenFileDialog1.Title = System.IO.Path.GetDirectoryName(newOpenFilePath)
                    Form1.OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(newOpenFilePath)
                End If
                Dim newResult As DialogResult

                ' Filter type 2 builds a readable-files filter from the extension lists. Example:
                ' textExtension " .txt " trims to ".txt" and gains a leading "*"; htmlExtension
                ' ".htm .html" becomes "*.htm;*.html" with ";*" in place of the inner space, so
                ' the filter reads *.zip;*.rar;*.lzh;*.txt;*.htm;*.html.
                If fileSelectFilterType = 2 Then
                    Dim filter As String
                    Dim filterText As String
                    Dim filterHTML As String
                    filterText = "*" & Replace(Trim(textExtension), " ", ";*")
                    filterHTML = "*" & Replace(Trim(htmlExtension), " ", ";*")
                    filter = "*.zip;*.rar;*.lzh;" & filterText & ";" & filterHTML
                    Form1.OpenFileDialog1.Filter = "可読ファイル(" & filter & ")|" & filter & "|すべてのファイル(*.*)|*.*"

                Else
                    Form1.OpenFileDialog1.Filter = "すべてのファイル(*.*)|*.*"
                End If
                newResult = Form1.OpenFileDialog1.ShowDialog()
                If newResult = System.Windows.Forms.DialogResult.OK Then

                    ' newOpenFilePath is set before the checks below, so even an image pick leaves
                    ' it on the image; callFileNewOpen restores it whenever the mode is not 1.
                    newOpenFilePath = Form1.OpenFileDialog1.FileName

                    ' Image files are turned away with a hint and mode 2.
                    Select Case Path.GetExtension(newOpenFilePath).ToLower()
                        Case ".jpg", ".png", ".gif", ".bmp"
                            MessageBox.Show("これは画像ファイルです。　" & vbCrLf & vbCrLf &
                                "メニュー 「表示」-「画像参照」 で画像を表示することができます。",
                                        "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            fileSelectFilterType = 1
                            fileNewOpenReturnMode = 2
                            Exit Sub

                    End Select

                    newFilePath = Form1.OpenFileDialog1.FileName
                    ' checkHistory has to run before archiveSelect, which reads
                    ' historyFileInArchive to reopen the entry last read in this archive.
                    checkHistory(newFilePath)
                    Dim dimDummy As Integer
                    dimDummy = historyStartCharacterPos
                    Dim dimDummy2 As String
                    dimDummy2 = historyFileInArchive
                    archiveMenuEnabled = Form1.書庫内ファイルAToolStripMenuItem.Enabled
                    newArchiveMode = 0
                    Form1.書庫内ファイルAToolStripMenuItem.Enabled = False
                    ' 拡張子が書庫ファイルならば、書庫内のファイルを選択する。
                    If Path.GetExtension(newFilePath) <> "" AndAlso InStr(".lzh .zip .rar", Path.GetExtension(newFilePath).ToLower()) <> 0 Then
                        ' 書庫内ファイル選択

                        fileNewOpenReturnMode = archiveSelect(newFilePath, archiveMenuEnabled)
                        ' Any result other than 1 from archiveSelect becomes this procedure's
                        ' result.
                        If fileNewOpenReturnMode <> 1 Then
                            fileSelectFilterType = 1
                            Exit Sub
                        End If

                        newFilePath = selectedFilePath
                        makeArchiveFileList(currentExtractFilePath)

                    Else
                    End If
                Else
                    fileSelectFilterType = 1
                    fileNewOpenReturnMode = 2
                    Exit Sub
                End If
            Else
                ' A given path skips the dialog and the image check and follows the same history
                ' and archive steps.
                newOpenFilePath = OpenPath
                newFilePath = OpenPath
                checkHistory(newFilePath)
                Dim dimDummy As Integer
                dimDummy = historyStartCharacterPos
                Dim dimDummy2 As String
                dimDummy2 = historyFileInArchive
                archiveMenuEnabled = Form1.書庫内ファイルAToolStripMenuItem.Enabled
                newArchiveMode = 0
                Form1.書庫内ファイルAToolStripMenuItem.Enabled = False
                ' 拡張子が書庫ファイルならば、書庫内のファイルを選択する。
                If Path.GetExtension(newFilePath) <> "" AndAlso InStr(".lzh .zip .rar", Path.GetExtension(newFilePath).ToLower()) <> 0 Then
                    ' 書庫内ファイル選択
                    fileNewOpenReturnMode = archiveSelect(newFilePath, archiveMenuEnabled)
                    If fileNewOpenReturnMode <> 1 Then

                        fileSelectFilterType = 1

                        Exit Sub
                    End If
                    newFilePath = selectedFilePath
                    makeArchiveFileList(currentExtractFilePath)
                End If
            End If
            previousCommand = currentCommand
            currentCommand = "newopen"
            ' On failure, the previous command is restored, the filter reset, and
            ' fileNewOpenReturnMode set to 0.
            If loadFile(newFilePath) = 0 Then
                currentCommand = previousCommand
                fileSelectFilterType = 1
                fileNewOpenReturnMode = 0
                Exit Sub
            End If
            fileSelectFilterType = 1

            ' The folder list is built from newOpenFilePath, the archive itself for archive input,
            ' so it holds the files beside the archive rather than the extracted entries.
            makeFolderFileList(newOpenFilePath)
            fileNewOpenReturnMode = 1
            menuOK = 0
            Form1.PictureBox1.Top = 0
            Form1.PictureBox7.Top = Form1.PictureBox1.Top
            Form1.PictureBox8.Top = Form1.PictureBox1.Top
            Form1.PictureBox9.Top = Form1.PictureBox1.Top
            Form1.TrackBar1.Visible = True

            ' Same position restore as in fileCommandLineOpen.
            If historyStartCharacterPos <> -1 Then
                startCharacterPos = historyStartCharacterPos
                shioriCharacterPos(0) = historyShioriCharacterPos0
                shioriCharacterPos(1) = historyShioriCharacterPos1
                shioriCharacterPos(2) = historyShioriCharacterPos2
                shioriCharacterPos(3) = historyShioriCharacterPos3
            Else

                startCharacterPos = orgLineNum2CheracteorPos(historyOrgLineNum)
                shioriCharacterPos(0) = -1
                shioriCharacterPos(1) = -1
                shioriCharacterPos(2) = -1
                shioriCharacterPos(3) = -1
            End If

            loadStartlineAndShiori()
            lastShiori1 = shiori(0)
            lastShiori2 = shiori(1)
            lastShiori3 = shiori(2)
            lastShiori4 = shiori(3)
            oldCurrentExtractFilePath = currentExtractFilePath
            setShiori()
            wWritePage(startLine)

        Catch ex As Exception
            ' Any exception reports failure as mode 0, which callFileNewOpen turns into an error
            ' message and a state restore.
            fileNewOpenReturnMode = 0

        End Try
    End Sub
    ''' <summary>
    ''' Re-reads the current file without changing startLine, so the page is redrawn at the same
    ''' line. For HTML input the displayed file is a temporary conversion, which is regenerated from
    ''' originalFilePath first unless clipboard mode is on.
    ''' </summary>
    Sub fileReOpen() 'OK

        '                         再表示
        autoMoveEnabled = False
        setAutoMovePauseButton()
        hideAndCloseWindows()

        saveHistoryTop()
        Try
            If currentFilePath <> "" Then
                '                             HTMLファイルの場合の 再表示処理
                If currentFilePath = tempFilePath Then
                    If clipboardMode = False Then
                        currentFilePath = originalFilePath
                        Form1.Cursor = Cursors.WaitCursor
                        If HTMLProcess() = 0 Then
                            currentFilePath = tempFilePath
                            resetMouseCursor()
                            Exit Sub
                        End If
                        resetMouseCursor()
                        currentFilePath = tempFilePath
                    Else
                    End If
                End If

                ' A failed read ends quietly; only exceptions produce the message below.
                If readFile() = 0 Then Exit Sub
                menuOK = 0
                Form1.PictureBox1.Top = 0
                Form1.PictureBox7.Top = Form1.PictureBox1.Top
                Form1.PictureBox8.Top = Form1.PictureBox1.Top
                Form1.PictureBox9.Top = Form1.PictureBox1.Top
                Form1.TrackBar1.Visible = True
                wWritePage(startLine)

            End If
        Catch ex As Exception
            MessageBox.Show("ファイルが読み込めませんでした　" & vbCrLf & vbCrLf & "再度、施行して下さい" & "　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Opens another entry of the archive already being read, from openPath or a dialog on the
    ''' extracted folder. Nested archives and extensions outside the text and HTML lists are
    ''' refused. The archive's stored position is reused only when the same entry is reopened;
    ''' another entry starts at character 1 with no bookmarks. Nothing happens while
    ''' currentArchiveMode is 0.
    ''' </summary>
    Sub fileArchive(ByVal openPath As String) ' OK? ' Errope

        '                         同一書庫内のファイルオープン
        If currentArchiveMode = 0 Then GoTo LL
        ' This local declaration shadows the selectedFilePath that archiveSelect assigns, so this
        ' procedure leaves that value untouched.
        Dim selectedFilePath As String
        autoMoveEnabled = False
        setAutoMovePauseButton()
        hideAndCloseWindows()

        saveHistoryTop()
        If openPath = "" Then
            ' The dialog is titled with the archive name and opens in the folder of the entry now
            ' shown.
            Form1.OpenFileDialog3.Title = System.IO.Path.GetFileName(currentArchiveFilePath)
            Form1.OpenFileDialog3.InitialDirectory = System.IO.Path.GetDirectoryName(currentExtractFilePath)
            Form1.OpenFileDialog3.FileName = currentExtractFilePath
            Dim newResult As DialogResult
            If fileSelectFilterType = 2 Then
                Dim filterText As String
                Dim filterHTML As String
                Dim filter As String
                filterText = "*" & Replace(Trim(textExtension), " ", ";*")
                filterHTML = "*" & Replace(Trim(htmlExtension), " ", ";*")
                ' Unlike fileNewOpen, this readable filter lists no archive types, matching the
                ' refusal of nested archives below.
                filter = filterText & ";" & filterHTML
                Form1.OpenFileDialog3.Filter = "可読ファイル(" & filter & ")|" & filter & "|すべてのファイル(*.*)|*.*"
            Else
                Form1.OpenFileDialog3.Filter = "すべてのファイル(*.*)|*.*"
            End If
            newResult = Form1.OpenFileDialog3.ShowDialog()
            If newResult = System.Windows.Forms.DialogResult.OK Then
                Select Case Path.GetExtension(Form1.OpenFileDialog3.FileName).ToLower()
                    ' Image files get the same hint as in fileNewOpen.
                    Case ".jpg", ".png", ".gif", ".bmp"
                        MessageBox.Show("これは画像ファイルです　" & vbCrLf & vbCrLf &
                            "メニュー 「表示」-「画像参照」 で画像を表示することができます",
                                "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        fileSelectFilterType = 1
                        fileNewOpenReturnMode = 2
                        Exit Sub

                End Select
                selectedFilePath = Form1.OpenFileDialog3.FileName
                Dim okExt As String
                okExt = ".zip .lzh .rar"
                ' The empty-extension guard keeps InStr from matching on an empty search string.
                If Path.GetExtension(selectedFilePath) <> "" AndAlso InStr(okExt, Path.GetExtension(selectedFilePath).ToLower()) <> 0 Then
                    MessageBox.Show("書庫ファイル内の書庫ファイルは読み込めません　" & vbCrLf & vbCrLf &
                            "あらかじめ解凍して読み直してください", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    fileSelectFilterType = 1
                    Exit Sub
                End If
                If InStr(textExtension & htmlExtension, Path.GetExtension(selectedFilePath).ToLower()) = 0 Then
                    MessageBox.Show("テキスト または HTMLファイル または 書庫ファイル を指定してください　" & vbCrLf & vbCrLf &
                              "拡張子が .txt 以外のテキストファイル、または" & vbCrLf &
                              ".htm .html .ttx 以外のHTMLファイルを読み込む場合は、" & vbCrLf &
                              "メニュー「ツール」-「機能設定」-「拡張子」 で拡張子を追加してください　",
                                "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    fileSelectFilterType = 1
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Else
            selectedFilePath = openPath
        End If
        ' History entries for archives are keyed by the archive path, so the lookup uses
        ' currentArchiveFilePath rather than the entry path.
        checkHistory(currentArchiveFilePath)
        ' Only reopening the entry already shown reuses the stored position; picking another entry
        ' starts at character 1 with bookmarks cleared and reset through resetShiori.
        If selectedFilePath <> currentExtractFilePath Then
            startCharacterPos = 1
            shioriCharacterPos(0) = -1
            shioriCharacterPos(1) = -1
            shioriCharacterPos(2) = -1
            shioriCharacterPos(3) = -1
            resetShiori()
        Else
            If historyStartCharacterPos <> -1 Then
                startCharacterPos = historyStartCharacterPos
                shioriCharacterPos(0) = historyShioriCharacterPos0
                shioriCharacterPos(1) = historyShioriCharacterPos1
                shioriCharacterPos(2) = historyShioriCharacterPos2
                shioriCharacterPos(3) = historyShioriCharacterPos3
            Else

                startCharacterPos = orgLineNum2CheracteorPos(historyOrgLineNum)
                shioriCharacterPos(0) = -1
                shioriCharacterPos(1) = -1
                shioriCharacterPos(2) = -1
                shioriCharacterPos(3) = -1
            End If
        End If
        ' The position is applied before loadFile here, the reverse of the order in fileNewOpen.
        loadStartlineAndShiori()
        lastShiori1 = shiori(0)
        lastShiori2 = shiori(1)
        lastShiori3 = shiori(2)
        lastShiori4 = shiori(3)
        previousCommand = currentCommand
        currentCommand = "archive"
        ' On failure the command and filter are reset and nothing is drawn.
        If loadFile(selectedFilePath) = 0 Then
            currentCommand = previousCommand
            fileSelectFilterType = 1
            GoTo LL
        End If
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
        Form1.TrackBar1.Visible = True
        fileSelectFilterType = 1

        ' currentExtractFilePath changes only after a successful load, and the archive list is
        ' rebuilt from the new entry's folder.
        currentExtractFilePath = selectedFilePath
        makeArchiveFileList(currentExtractFilePath)

        oldCurrentExtractFilePath = currentExtractFilePath
        setShiori()
        wWritePage(startLine)
        GoTo LL

LL:
    End Sub
    ''' <summary>
    ''' Saves the current position, copies the whole history into historyBackup with
    ''' historyRestoreFlag cleared, fills Form3's list with the historyCounter used entries (each
    ''' still carrying its prefix) and shows Form3 modally at the stored size.
    ''' </summary>
    Sub fileHistory() 'OK

        '                         履歴表示
        Dim i As Integer

        '                         履歴
        ' 履歴リフレッシュ

        autoMoveEnabled = False
        setAutoMovePauseButton()
        hideAndCloseWindows()


        saveHistoryTop()

        ' All historyMax slots are copied, used or not.
        For i = 0 To historyMax - 1
            historyBackup(i) = history(i)
        Next
        historyRestoreFlag = False

        Form3.ComboBox1.Items.Clear()
        For i = 0 To historyCounter - 1
            Form3.ComboBox1.Items.Add(history(i).filePath)
        Next

        ' The combo text starts on history(0), the file now shown, prefix included.
        Form3.ComboBox1.Text = history(0).filePath

        Form3.Size = New Size(historyFormWidth, historyFormHeight)
        Form3.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reopens lastFilePath. For an archive it extracts it, looks for lastFileInArchive and, if
    ''' that entry is missing, asks for another entry until one loads or the user cancels. It then
    ''' loads the file and writes back lastShiori1 to lastShiori4 and lastStartLine. Any exception
    ''' is reported as the last file not being found.
    ''' </summary>
    Sub fileLastFileOpen() 'OK? ' Errope

        '                         前回のファイルオープン
        Try

            Dim newFilePath As String
            newFilePath = lastFilePath
            Dim archiveMenuEnabled As Boolean
            ' The menu state is kept so it can be restored if the entry dialog is cancelled.
            archiveMenuEnabled = Form1.書庫内ファイルAToolStripMenuItem.Enabled
            newArchiveMode = 0
            Form1.書庫内ファイルAToolStripMenuItem.Enabled = False

            ' 拡張子が書庫ファイルならば、書庫内のファイルを選択する。
            If Path.GetExtension(newFilePath) <> "" AndAlso InStr(".lzh .zip .rar", Path.GetExtension(newFilePath).ToLower()) <> 0 Then
                ' 書庫内ファイル選択
                newArchiveMode = 1
                Form1.書庫内ファイルAToolStripMenuItem.Enabled = True

                Dim extractDir As String
                extractDir = extractArchiveFolder(newFilePath)
                ' An empty result from extractArchiveFolder ends the procedure without loading.
                If extractDir = "" Then Exit Sub

                newArchiveFilePath = newFilePath
                currentExtractDir = extractDir


                ' The stored entry path has its $archive1$ segment rewritten to $archive0$;
                ' loadFile recognises both tokens when naming a missing entry.
                newFilePath = lastFileInArchive.Replace("$archive1$", "$archive0$")
                currentExtractFilePath = newFilePath
                makeArchiveFileList(currentExtractFilePath)


                ' Exists has to return exactly 1 for the entry to count as present.
                If Exists(newFilePath) <> 1 Then
                    MessageBox.Show("書庫内に前回のファイルが見つかりません　" & vbCrLf & vbCrLf &
                                                Path.GetFileName(newFilePath) & "　",
                                                                        "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ' Dialog loop: a successful load leaves through Exit Do; a failed load jumps
                    ' to Skip1 just before Loop and shows the dialog again; cancel restores the
                    ' menu state, calls writeFace and leaves the procedure.
                    Do
                        Form1.OpenFileDialog2.Title = Path.GetFileName(newArchiveFilePath)
                        ' The dialog preselects the first entry of the sorted archive list.
                        Form1.OpenFileDialog2.FileName = archiveFileList(0)
                        Form1.OpenFileDialog2.InitialDirectory = extractDir

                        If fileSelectFilterType = 2 Then
                            Dim filterText As String
                            Dim filterHTML As String
                            Dim filter As String
                            filterText = "*" & Replace(Trim(textExtension), " ", ";*")
                            filterHTML = "*" & Replace(Trim(htmlExtension), " ", ";*")
                            filter = "*.zip;*.rar;*.lzh;" & filterText & ";" & filterHTML
                            Form1.OpenFileDialog2.Filter = "可読ファイル(" & filter & ")|" & filter & "|すべてのファイル(*.*)|*.*"
                        Else
                            Form1.OpenFileDialog2.Filter = "すべてのファイル(*.*)|*.*"
                        End If
                        Dim newResult As Integer
                        newResult = CType(Form1.OpenFileDialog2.ShowDialog(), Integer)
                        If newResult = System.Windows.Forms.DialogResult.OK Then

                            newFilePath = Form1.OpenFileDialog2.FileName
                            If loadFile(newFilePath) = 0 Then
                                GoTo Skip1
                            End If
                        Else
                            newArchiveMode = 0
                            Form1.書庫内ファイルAToolStripMenuItem.Enabled = archiveMenuEnabled
                            writeFace()
                            fileSelectFilterType = 1
                            Exit Sub

                        End If
                        Exit Do
Skip1:
                    Loop
                    currentExtractDir = extractDir
                    currentExtractFilePath = newFilePath
                    lastStartLine = 0

                Else
                End If
            Else
            End If

            ' The folder list is built from the archive path before lastFilePath is replaced by
            ' the entry path.
            makeFolderFileList(lastFilePath)
            ' From here lastFilePath names the entry for archive input, and it is loaded again
            ' even when the dialog loop already loaded it.
            lastFilePath = newFilePath
            previousCommand = currentCommand
            currentCommand = "lastfileopen"
            If loadFile(lastFilePath) = 0 Then
                currentCommand = previousCommand
                writeFace()
                fileSelectFilterType = 1
                Exit Sub

            End If
            menuOK = 0
            Form1.PictureBox1.Top = 0
            Form1.PictureBox7.Top = Form1.PictureBox1.Top
            Form1.PictureBox8.Top = Form1.PictureBox1.Top
            Form1.PictureBox9.Top = Form1.PictureBox1.Top
            Form1.TrackBar1.Visible = True
            ' The bookmarks held in lastShiori1 to lastShiori4 are written back before setShiori.
            shiori(0) = lastShiori1
            shiori(1) = lastShiori2
            shiori(2) = lastShiori3
            shiori(3) = lastShiori4


            setShiori()
            fileSelectFilterType = 1
            menuOK = 0
            Form1.PictureBox1.Top = 0
            Form1.PictureBox7.Top = Form1.PictureBox1.Top
            Form1.PictureBox8.Top = Form1.PictureBox1.Top
            Form1.PictureBox9.Top = Form1.PictureBox1.Top
            Form1.TrackBar1.Visible = True
            ' startLine comes from lastStartLine, which is 0 after a replacement entry was picked.
            startLine = lastStartLine
            wWritePage(startLine)

        Catch
            MessageBox.Show("前回のファイルが見つかりません　" & vbCrLf & vbCrLf &
                            lastFilePath & "　",
                    "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' Shows the clipboard text: optionally joins wrapped lines, writes the text to a fixed
    ''' temporary file in the application folder in code page 932 and loads it under the command
    ''' "clipboard", which SetHistory and saveHistoryTop skip, so the text stays out of the history.
    ''' The user may then save it as a numbered file in downloadDirectory, which is reloaded as a
    ''' normal file at the same line and bookmarks.
    ''' </summary>
    Sub fileClipboard() ' Delicate.

        '                         クリップボード内文字列表示
        Dim i As Integer

        autoMoveEnabled = False
        setAutoMovePauseButton()

        ' Clipboard text has no neighbour files, so both lists are emptied.
        folderFileCount = 0
        archiveFileCount = 0

        hideAndCloseWindows()


        saveHistoryTop()

        Dim tempFolderPath As String
        tempFolderPath = GetAppPath()
        If Right(tempFolderPath, 1) <> "\" Then
            tempFolderPath = tempFolderPath & "\"
        End If
        clipboardFilePath = tempFolderPath & "$$$PageClipboardFile$$$.txt"
        clipboardText = Clipboard.GetText()

        ' The unjoined text is kept in orgClipboardText.
        orgClipboardText = clipboardText

        ' Line joining: each CRLF is dropped unless the next character is in NoJoinCharacters or
        ' is a space or full-width space, another CRLF follows, or a CRLF directly precedes it.
        ' Example: ab CRLF cd becomes abcd, while ab CRLF CRLF cd keeps both breaks, the first
        ' because a CRLF follows it and the second because one precedes it.
        If xchkClipJoinFlag = True Then

            Dim newClipboardText As String
            newClipboardText = ""
            Dim nextLetter As String
            For i = 1 To Len(clipboardText)
                If Mid(clipboardText, i, 2) = vbCrLf Then
                    nextLetter = Mid(clipboardText, i + 2, 1)
                    ' The guard keeps nextLetter from being empty, for which InStr would return 1;
                    ' a CRLF that ends the text is dropped unless another CRLF precedes it.
                    If i <= Len(clipboardText) - 2 Then
                        If InStr(NoJoinCharacters & " 　", nextLetter) <> 0 Or Mid(clipboardText, i + 2, 2) = vbCrLf Then
                            newClipboardText = newClipboardText & vbCrLf
                            GoTo L20
                        End If
                    End If
                    If i >= 3 Then
                        If Mid(clipboardText, i - 2, 2) = vbCrLf Then
                            newClipboardText = newClipboardText & vbCrLf
                        End If
                    End If
L20:

                    ' Adding 1 here plus the loop's own step skips both characters of the CRLF.
                    i = i + 1
                    GoTo L22
                Else
                    newClipboardText = newClipboardText & Mid(clipboardText, i, 1)
                End If
L22:
            Next
            clipboardText = newClipboardText
        End If
        Dim sw As System.IO.StreamWriter
        ' Shift_JIS, the ANSI code page (Encoding.Default) of Japanese Windows; Mono's Default differs.
        sw = New System.IO.StreamWriter(clipboardFilePath, False, System.Text.Encoding.GetEncoding(932))
        ' WriteLine adds a line break after the text.
        sw.WriteLine(clipboardText)
        sw.Close()

        ' previousCommand keeps whatever an earlier procedure stored, and that is what a failed
        ' load restores.
        currentCommand = "clipboard"

        If loadFile(clipboardFilePath) = 0 Then
            currentCommand = previousCommand
            GoTo LL

        End If
        currentArchiveFilePath = clipboardFilePath
        currentFilePath = clipboardFilePath
        clipboardTempFilePath = clipboardFilePath

        fileNameString = "<clipboard text>"
        resetShiori()

        ' Before any file has been shown, the remembered full-screen setting is applied.
        If fileCounter = 0 Then
            If lastFullScreenMode = True Then
                toFullScreenMode(0)
            End If
        End If
        fileCounter = fileCounter + 1
        ' loadFile leaves clipboardMode False, so it is set True afterwards and readFile runs
        ' again in clipboard mode; fileReOpen checks this flag to skip HTML regeneration.
        clipboardMode = True
        readFile()
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
        Form1.TrackBar1.Visible = True
        Form1.書庫内ファイルAToolStripMenuItem.Enabled = False  ' クリップボードモードでは書庫内ファイルAは使用不可

        startLine = 0
        wWritePage(startLine)


        ' The save prompt defaults to Cancel.
        If MessageBox.Show("このテキストをファイル化して保存しますか？" & vbCrLf & vbCrLf & "保存すると履歴に追加され、次回起動時に再現表示できるようになります　" & vbCrLf & vbCrLf & "メニュー「ツール」「テキスト処理」で、「改行除去」を有効にすると、不要な改行を、段落を考慮して除去することができます。" & vbCrLf & "(クリップボードからの読み込みを行う前に、設定して下さい。)", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            Dim newClipboardTextFileName As String
            ' Picks the first free numbered name: i = 1 gives clipboardtext01.txt and i = 10 gives
            ' clipboardtext10.txt; the loop runs until Exists returns -1. A doubled backslash from
            ' a downloadDirectory ending in one is collapsed.
            i = 0
            Do
                i = i + 1
                newClipboardTextFileName = i.ToString
                If i <= 9 Then
                    newClipboardTextFileName = "0" & newClipboardTextFileName
                End If
                newClipboardTextFileName = downloadDirectory & "\" & "clipboardtext" & newClipboardTextFileName & ".txt"
                newClipboardTextFileName = Replace(newClipboardTextFileName, "\\", "\")
            Loop Until Exists(newClipboardTextFileName) = -1
            Form1.SaveFileDialog1.Filter = "テキストファイル(*.txt)|*.txt"
            Form1.SaveFileDialog1.InitialDirectory = downloadDirectory
            Form1.SaveFileDialog1.FileName = newClipboardTextFileName
            Form1.SaveFileDialog1.Title = "ファイル名の入力"
            Dim dialogResult As DialogResult

            dialogResult = Form1.SaveFileDialog1.ShowDialog()
            If dialogResult = Windows.Forms.DialogResult.OK Then

                ' The target is deleted first because File.Copy without the overwrite argument
                ' throws when the target exists.
                System.IO.File.Delete(Form1.SaveFileDialog1.FileName)
                System.IO.File.Copy(GetAppPath() & "\" & "$$$PageClipboardFile$$$.txt", Form1.SaveFileDialog1.FileName)
                ' downloadDirectory follows the folder the user saved to.
                downloadDirectory = Path.GetDirectoryName(Form1.SaveFileDialog1.FileName)
                hideAndCloseWindows()

                ' Bookmarks and start line are captured so the saved file reopens where the
                ' clipboard view was.
                lastShiori1 = shiori(0)
                lastShiori2 = shiori(1)
                lastShiori3 = shiori(2)
                lastShiori4 = shiori(3)
                lastStartLine = startLine
                newOpenFilePath = Form1.SaveFileDialog1.FileName
                Dim newFilePath As String
                newFilePath = newOpenFilePath
                previousCommand = currentCommand
                ' This command is not in SetHistory's skip list, so the saved file enters the
                ' history.
                currentCommand = "clipboard-newopen"
                If loadFile(newFilePath) = 0 Then
                    currentCommand = previousCommand
                    Exit Sub
                End If
                currentFilePath = newOpenFilePath
                currentArchiveMode = 0
                ' SetHistory runs again once currentFilePath and currentArchiveMode describe the
                ' saved file.
                SetHistory()

                makeFolderFileList(newOpenFilePath)

                shiori(0) = lastShiori1
                shiori(1) = lastShiori2
                shiori(2) = lastShiori3
                shiori(3) = lastShiori4
                setShiori()


                menuOK = 0
                Form1.PictureBox1.Top = 0
                Form1.PictureBox7.Top = Form1.PictureBox1.Top
                Form1.PictureBox8.Top = Form1.PictureBox1.Top
                Form1.PictureBox9.Top = Form1.PictureBox1.Top
                Form1.TrackBar1.Visible = True
                startLine = lastStartLine
                wWritePage(startLine)
            End If
        End If

LL:
    End Sub
    ''' <summary>
    ''' Extracts an archive and picks the entry to read. Returns 0 when extraction fails, 1 when an
    ''' entry was chosen (selectedFilePath, currentExtractDir and currentExtractFilePath are then
    ''' set), 2 when the user cancelled the entry dialog. A single readable entry is chosen without
    ''' loading; otherwise the entry from history or from the dialog has already passed loadFile
    ''' when 1 is returned.
    ''' </summary>
    Function archiveSelect(ByVal newFilePath As String, ByVal lastMenuEnabled As Boolean) As Integer 'OK

        '                         書庫内ファイル選択
        Dim result As Integer

        ' newArchiveMode is set first; loadFile reads it and newArchiveFilePath to treat the load
        ' as an archive entry.
        newArchiveMode = 1
        Form1.書庫内ファイルAToolStripMenuItem.Enabled = True

        Dim extractDir As String
        extractDir = extractArchiveFolder(newFilePath)
        If extractDir = "" Then
            result = 0
            GoTo LL

        End If
        newArchiveFilePath = newFilePath

        '                         前回のファイルを検索
        Dim dummyFilePath As String
        ' makeArchiveFileList takes a file path and lists its folder, so a made-up file name makes
        ' it list extractDir itself.
        dummyFilePath = "abc.txt"
        makeArchiveFileList(extractDir & "/" & dummyFilePath)
        ' When the top level holds no files at all and exactly one subfolder exists, that
        ' subfolder is listed and used as the extraction folder instead.
        If anyFileCount = 0 Then
            Dim dir As String
            Dim counter As Integer
            Dim tempSelectedFolderPath As String
            tempSelectedFolderPath = ""

            counter = 0
            ' 検索対象のディレクトリパスを取得
            For Each dir In System.IO.Directory.GetDirectories(extractDir)
                tempSelectedFolderPath = dir
                counter = counter + 1
            Next
            If counter = 1 Then
                Dim selectedFolderPath As String
                selectedFolderPath = tempSelectedFolderPath
                makeArchiveFileList(tempSelectedFolderPath & "/" & dummyFilePath)
                extractDir = tempSelectedFolderPath

            End If
        End If
        ' 前回のファイルを検索　ここまで


        ' 書庫ファイルが１ならば、ファイル選択を行わない。

        If archiveFileCount = 1 Then
            ' A single readable entry is taken without a dialog and is not loaded here; callers
            ' load selectedFilePath.
            selectedFilePath = archiveFileList(0)
            currentExtractDir = extractDir
            currentExtractFilePath = selectedFilePath
            result = 1
            GoTo LL
        End If

        ' 書庫ファイルが複数ならば、ファイル選択を行う。

        ' 前回のファイルがあれば表示する。

        If historyFileInArchive <> "" Then
            ' The entry last read in this archive, found by checkHistory, is tried first.
            selectedFilePath = extractDir & "\" & historyFileInArchive

            ' If it cannot be loaded, the looked-up position is reset to the defaults, so the
            ' entry picked in the dialog starts at character 1 with no bookmarks.
            If loadFile(selectedFilePath) = 0 Then
                fileSelectFilterType = 1
                historyStartCharacterPos = 1
                historyShioriCharacterPos0 = -1
                historyShioriCharacterPos1 = -1
                historyShioriCharacterPos2 = -1
                historyShioriCharacterPos3 = -1
            Else
                currentExtractDir = extractDir
                currentExtractFilePath = selectedFilePath
                result = 1
                fileSelectFilterType = 1
                GoTo LL
            End If
        End If

        Dim newResult As Integer
        Do

            ' 前回のファイルが読み込めなかった場合
            ' ファイル選択ダイアログを表示します。
            Form1.OpenFileDialog2.Title = System.IO.Path.GetFileName(newArchiveFilePath)
            ' The dialog preselects the first sorted entry; the name is empty when
            ' makeArchiveFileList blanked the list.
            Form1.OpenFileDialog2.FileName = archiveFileList(0)
            Form1.OpenFileDialog2.InitialDirectory = extractDir
            If fileSelectFilterType = 2 Then
                Dim filterText As String
                Dim filterHTML As String
                Dim filter As String
                filterText = "*" & Replace(Trim(textExtension), " ", ";*")
                filterHTML = "*" & Replace(Trim(htmlExtension), " ", ";*")
                filter = filterText & ";" & filterHTML
                Form1.OpenFileDialog2.Filter = "可読ファイル(" & filter & ")|" & filter & "|すべてのファイル(*.*)|*.*"
            Else
                Form1.OpenFileDialog2.Filter = "すべてのファイル(*.*)|*.*"
            End If
            ' Form1 is hidden while the entry dialog is open and shown again after it closes.
            Form1.Visible = False
            newResult = CType(Form1.OpenFileDialog2.ShowDialog(), Integer)
            Form1.Visible = True


            If newResult = System.Windows.Forms.DialogResult.OK Then
                selectedFilePath = Form1.OpenFileDialog2.FileName

                ' A failed load resets the filter and shows the dialog again.
                If loadFile(selectedFilePath) <> 0 Then

                    Exit Do
                End If
                fileSelectFilterType = 1
            Else
                GoTo Skip1
            End If


        Loop

        GoTo Skip2
Skip1:

        ' Cancel: archive mode is switched off, the menu restored to its state before the call,
        ' and writeFace called only when no file has been shown yet.
        newArchiveMode = 0
        Form1.書庫内ファイルAToolStripMenuItem.Enabled = lastMenuEnabled
        If fileCounter = 0 Then
            writeFace()
        End If
        result = 2
        fileSelectFilterType = 1
        GoTo LL

Skip2:
        currentExtractDir = extractDir
        currentExtractFilePath = selectedFilePath
        result = 1
        fileSelectFilterType = 1

        ' 書庫ファイルが複数ならば、ファイル選択を行う。　ここまで

LL:     Return result

    End Function
    ''' <summary>
    ''' Records the file just opened at history(0) with its position and, for archives, the entry
    ''' name. The key is the archive path in archive mode and the file path otherwise. Each filePath
    ''' starts with either one favourite-mark character or a two-character prefix of a full-width
    ''' and an ASCII space, stripped for comparison. Clipboard, aozorabunko and url commands are not
    ''' recorded. Ends by refilling Form3's list.
    ''' </summary>
    Sub SetHistory() 'OK

        '                         履歴設定・更新
        Dim i As Integer
        Dim j As Integer
        Dim Temp As String
        Dim orgStartlineNum As Integer
        Dim aDimmy As Integer

        If currentCommand = "clipboard" Or currentCommand = "aozorabunko" Or currentCommand = "url" Then
            GoTo LL
        End If

        Dim newFilePath As String
        If currentArchiveMode = 1 Then
            newFilePath = currentArchiveFilePath
        Else
            newFilePath = currentFilePath
        End If

        If historyCounter >= 1 Then
            For i = 0 To historyCounter - 1
                Dim fileName As String
                Dim favouriteMark As String
                ' An entry whose first character is in favouriteMarks compares from its second
                ' character; an ordinary entry with the two-space prefix compares from its third.
                If InStr(favouriteMarks, Left(history(i).filePath, 1)) <> 0 Then
                    fileName = Mid(history(i).filePath, 2)
                    favouriteMark = Left(history(i).filePath, 1)
                Else
                    fileName = Mid(history(i).filePath, 3)
                    favouriteMark = "　" & " "
                End If
                ' A known file is moved to the top: entries 0 to i - 1 shift down one, and the
                ' entry keeps its favourite mark and original line number while its positions are
                ' refreshed.
                If fileName = newFilePath Then
                    Temp = fileName
                    orgStartlineNum = history(i).orgStartLineNum
                    aDimmy = i

                    For j = aDimmy To 1 Step -1
                        history(j) = history(j - 1)
                    Next j

                    history(0).filePath = favouriteMark & Temp
                    history(0).orgStartLineNum = orgStartlineNum
                    saveStartlineAndShioi()
                    history(0).startCharactorPos = startCharacterPos
                    history(0).shioriCharactorPos0 = shioriCharacterPos(0)
                    history(0).shioriCharactorPos1 = shioriCharacterPos(1)
                    history(0).shioriCharactorPos2 = shioriCharacterPos(2)
                    history(0).shioriCharactorPos3 = shioriCharacterPos(3)

                    If currentArchiveMode = 1 Then
                        history(0).fileInArchive = Path.GetFileName(currentExtractFilePath)
                    Else
                        history(0).fileInArchive = ""
                    End If


                    GoTo L0
                End If
            Next
        End If

        ' A new file with room left: the count grows and every entry moves down one; the loop
        ' starts at historyMax - 2, so the last slot is the one overwritten.
        If historyCounter < historyMax Then
            historyCounter = historyCounter + 1
            For i = historyMax - 1 - 1 To 0 Step -1
                history(i + 1) = history(i)
            Next i
        Else

            ' Full history: scanning from the end, i stops at the last entry without a favourite
            ' mark and only entries above it shift down, so that entry is dropped and the trailing
            ' favourites keep their slots. Example with historyMax 5 and marks plain, plain,
            ' plain, fav, fav: i stops at 2, entries 0 and 1 move to 1 and 2, and the new file
            ' goes to 0.
            Dim lastFavouriteNum As Integer
            For i = historyMax - 1 To 0 Step -1
                If InStr(favouriteMarks, Left(history(i).filePath, 1)) = 0 Then
                    Exit For
                End If
                lastFavouriteNum = i
            Next
            ' lastFavouriteNum stays 0 both when the last entry is not a favourite and when every
            ' entry is one (the scan then ended at historyMax - 1 or at -1); i is set to
            ' historyMax - 1 so the last entry is dropped.
            If lastFavouriteNum = 0 Then
                i = historyMax - 1
            End If

            For j = i - 1 To 0 Step -1
                history(j + 1) = history(j)
            Next j
        End If
        history(0).filePath = "　" & " " & newFilePath
        history(0).orgStartLineNum = 0
        saveStartlineAndShioi()
        history(0).startCharactorPos = startCharacterPos
        history(0).shioriCharactorPos0 = shioriCharacterPos(0)
        history(0).shioriCharactorPos1 = shioriCharacterPos(1)
        history(0).shioriCharactorPos2 = shioriCharacterPos(2)
        history(0).shioriCharactorPos3 = shioriCharacterPos(3)
        If currentArchiveMode = 1 Then
            history(0).fileInArchive = Path.GetFileName(currentExtractFilePath)
        Else
            history(0).fileInArchive = ""
        End If
L0:
        '                         履歴登録 ここまで


        '                         履歴リフレッシュ
        Form3.ComboBox1.Items.Clear()
        For i = 0 To historyCounter - 1
            Form3.ComboBox1.Items.Add(history(i).filePath)
        Next
        '                         履歴リフレッシュ ここまで

LL:
    End Sub
    ''' <summary>
    ''' Checks and loads one file and returns 1 on success or 0 otherwise; every early exit jumps to
    ''' LL or L7 without assigning, leaving the default 0. It may register a new extension through
    ''' Form34, records the file through SetHistory, builds the title in fileNameString, converts
    ''' HTML to a temporary file and calls readFile. Callers set newArchiveMode and currentCommand
    ''' first, since both steer the history key and the title.
    ''' </summary>
    Function loadFile(ByVal path As String) As Integer 'OK

        '                         ファイル読み込み
        Form33.Close()
        form41.Close()      ' その他
        Form42.Close()

        loadFileCounter = loadFileCounter + 1
        warichuuCounter = 0
        inlinePictureCounter = 0    ' インラインピクチャー数の初期化
        unicodeFileFlag = isUnicode(path)
        hideAndCloseWindows2()

        '                          セーブページを 1-99999に初期化
        saveStartPage = 1
        ' The saved page range is reset to 1 through 99999 on every load.
        saveEndPage = 99999

        clipboardText = ""
        orgClipboardText = ""

        ' The temporary file of the previous HTML load is deleted first.
        If HTMLTempFilePath <> "" Then
            File.Delete(HTMLTempFilePath)
        End If

        ' Paths containing $archive0$ or $archive1$ get the missing-entry wording.
        If Exists(path) <> 1 Then
            If InStr(path, "$archive0$") > 0 Or InStr(path, "$archive1$") > 0 Then
                MessageBox.Show("書庫内に前回のファイルが見つかりません　" & vbCrLf & vbCrLf &
                                            System.IO.Path.GetFileName(path) & "　",
                                                    "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else
                MessageBox.Show("ファイルが見つかりません　" & vbCrLf & vbCrLf & path & "　",
                                                "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            loadFile = 0
            GoTo LL

        End If

        Dim extension As String
        extension = System.IO.Path.GetExtension(path).ToLower()

        Dim compressExtension As String
        compressExtension = ".zip .lzh .rar"
        ' Archives reaching this point are refused, and L7 returns 0.
        If extension <> "" AndAlso InStr(compressExtension, extension) <> 0 Then
            MessageBox.Show("書庫ファイル内の書庫ファイルは読み込めません　" & vbCrLf & vbCrLf &
                            "あらかじめ解凍して読み直してください", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GoTo L7
        End If

        '                         テキストファイル専用
        '                                     登録されていない拡張子のファイルを拒絶

        If InStr(textExtension & htmlExtension, extension) = 0 Then        ' 拡張子が登録されていない場合
            ' Unregistered extension: Form34 is shown modally and extTextOrHtml decides; 1 and 2
            ' add the extension to the text or HTML list, any other value rejects the file.
            ' Example: textExtension ".txt" with extension .log becomes ".txt .log ". A file with
            ' no extension passes this check, since InStr returns 1 for an empty search string.
            thisFileName = System.IO.Path.GetFileName(path)
            Dim newForm As Form
            newForm = New Form34
            newForm.ShowDialog()
            Form34.Label5.Text = System.IO.Path.GetFileName(path).ToLower()
            Select Case extTextOrHtml
                Case 1

                    textExtension = Trim(textExtension) & " " & extension & " "
                Case 2

                    htmlExtension = Trim(htmlExtension) & " " & extension & " "
                Case Else
                    loadFile = 0
                    GoTo LL
            End Select
        End If


        '                         ファイルサイズが、ゼロ バイトならば、読み込みを中止する。

        Dim newFileInfo As New FileInfo(path)
        ' Empty files are rejected before any state below is changed.
        If newFileInfo.Length = 0 Then
            MessageBox.Show("ファイルが空です　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            loadFile = 0
            GoTo LL
        End If

        '
        '                         一時ファイル削除

        If tempFilePath <> "" Then
            ' Any earlier temporary file is deleted and tempFilePath cleared, so it is set again
            ' only for HTML input below.
            File.Delete(tempFilePath)
            tempFilePath = ""
        End If

        '                             直前のファイルを取り出す
        Dim beforePath As String
        ' beforePath is first set to the previous file, but both branches below overwrite it: it
        ' ends as the archive path for archive entries and as the new path otherwise.
        If currentArchiveMode = 1 Then

            beforePath = currentArchiveFilePath

        Else

            beforePath = currentFilePath
        End If
        currentFilePath = path

        '                             今回開いたファイルが書庫内ファイルであるときはそのパス
        '                             書庫内ファイルでない　この時点でのオープンは初回のみ
        '                             それ以降の書庫内ファイルオープンは別のプロシジャ(fileNewOpen)で行われる

        If newArchiveMode = 1 Then
            ' newArchiveMode decides whether this load counts as an archive entry and switches
            ' currentArchiveMode, which SetHistory and saveHistoryTop read.
            beforePath = newArchiveFilePath
            currentArchiveMode = 1
            currentArchiveFilePath = newArchiveFilePath
        Else
            beforePath = currentFilePath
            currentArchiveMode = 0
        End If

        '                         ファイル名を表示  Form1のTITLEと同一の筈
        '                         ここまで

        If currentCommand = "url" Then
            fileNameString = "(" & realDownloadFileName & ")"
        Else
            If currentCommand = "aozorabunko" Then
                If newArchiveMode = 1 Then
                    fileNameString = "[zip] " & System.IO.Path.GetFileName(currentFilePath)
                Else
                    If System.IO.Path.GetExtension(realDownloadFileName).ToLower() = ".txt" Then
                        fileNameString = System.IO.Path.GetFileName(realDownloadFileName)
                    Else
                        fileNameString = "(" & realDownloadFileName & ")"
                    End If
                End If
            Else
                Dim bookDataIsZipFileOrLzhFile As String
                ' The last four characters of beforePath pick the title form. Example: entry a.txt
                ' from book.rar gives "[rar] a.txt"; a plain file gives its own name.
                bookDataIsZipFileOrLzhFile = Right(beforePath, 4)
                bookDataIsZipFileOrLzhFile = bookDataIsZipFileOrLzhFile.ToLower()
                If bookDataIsZipFileOrLzhFile = ".zip" Or bookDataIsZipFileOrLzhFile = ".rar" Or bookDataIsZipFileOrLzhFile = ".lzh" Then
                    fileNameString = "[" & Right(bookDataIsZipFileOrLzhFile, 3) & "] " & System.IO.Path.GetFileName(path)
                Else
                    fileNameString = System.IO.Path.GetFileName(beforePath)
                End If
            End If
        End If


        ' 履歴設定・更新
        SetHistory()
        ' SetHistory ran after the archive mode fields were set, so archive entries are recorded
        ' under the archive path.
        Form1.Show()
        Form1.Cursor = Cursors.WaitCursor

        '                         HTMLファイルの場合の処理
        If extension <> "" AndAlso InStr(htmlExtension, extension) <> 0 Then
            ' HTML input: the converted text goes to a fixed temporary .txt name in the HTML
            ' file's folder. On success currentFilePath moves to that file, originalFilePath keeps
            ' the HTML path, and HTMLTempFilePath marks the file for deletion by the next load.
            tempFilePath = System.IO.Path.GetDirectoryName(currentFilePath) & "\$$$DraroDorTemporaryFile$$$.txt"
            If HTMLProcess() = 0 Then
                loadFile = 0
                resetMouseCursor()
                GoTo LL

            End If
            originalFilePath = currentFilePath
            currentFilePath = tempFilePath


            HTMLTempFilePath = tempFilePath
        End If

        ' For the first file with full screen remembered, toFullScreenMode(0) is called instead of
        ' readFile here.
        If fileCounter = 0 And lastFullScreenMode = True Then
            toFullScreenMode(0)
        Else

            If readFile() = 0 Then
                ' A read failure during startup ends the process after a message.
                If startingFlag = True Then
                    MessageBox.Show("DraroDor を終了します", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Environment.Exit(0)
                End If
                loadFile = 0
                resetMouseCursor()
                GoTo LL

            End If
        End If


        ' Together these two steps leave currentFilePath on the temporary file for HTML input.
        If extension <> "" AndAlso InStr(htmlExtension, extension) <> 0 Then
            currentFilePath = originalFilePath
        End If
        If extension <> "" AndAlso InStr(htmlExtension, extension) <> 0 Then
            currentFilePath = tempFilePath
        End If

        clearShioriButton()
        ' fileCounter counts successful loads; several procedures test it for zero to tell that
        ' nothing has been shown yet.
        fileCounter = fileCounter + 1           ' ファイルカウンター インクリメント
        loadFile = 1
        clipboardMode = False
        resetMouseCursor()

        ' The window border follows _bScreenMode: sizeable when False, none when True.
        If _bScreenMode = False Then

            Form1.FormBorderStyle = FormBorderStyle.Sizable
        Else

            Form1.FormBorderStyle = FormBorderStyle.None
        End If
        Form1.PictureBox2.Hide()
        Exit Function
L7:
LL:
    End Function
    Sub checkHistory(ByVal newPath As String) ' Deli

        '                         履歴にあるときは前回の行位置を記録
        Dim filmsWork As Integer
        Dim fileNameWork As String
        For filmsWork = 0 To historyCounter - 1
            If InStr(favouriteMarks, Left(history(filmsWork).filePath, 1)) <> 0 Then
                fileNameWork = Mid(history(filmsWork).filePath, 2)
            Else

                fileNameWork = Mid(history(filmsWork).filePath, 3)
            End If

            If fileNameWork = newPath Then

                historyOrgLineNum = history(filmsWork).orgStartLineNum
                historyStartCharacterPos = history(filmsWork).startCharactorPos
                historyShioriCharacterPos0 = history(filmsWork).shioriCharactorPos0
                historyShioriCharacterPos1 = history(filmsWork).shioriCharactorPos1
                historyShioriCharacterPos2 = history(filmsWork).shioriCharactorPos2
                historyShioriCharacterPos3 = history(filmsWork).shioriCharactorPos3
                historyFileInArchive = history(filmsWork).fileInArchive
                Exit Sub
            End If
        Next

        '                         履歴にないときは初期値を設定
        historyOrgLineNum = 0
        historyStartCharacterPos = 1
        historyShioriCharacterPos0 = -1
        historyShioriCharacterPos1 = -1
        historyShioriCharacterPos2 = -1
        historyShioriCharacterPos3 = -1
        historyFileInArchive = ""
    End Sub
    ''' <summary>
    ''' Scans line(0) to line(lastLine) for the first line whose original line number equals
    ''' newOrgLine and returns toCharacter for that index; when none matches it returns 1.
    ''' </summary>
    Function orgLineNum2CheracteorPos(ByVal newOrgLine As Integer) 'OK

        '                         オリジナル行番号から行文字位置を返す
        Dim i As Integer
        For i = 0 To lastLine
            If line(i).orgLineNum = newOrgLine Then GoTo L0
        Next
        Return 1
L0:
        Return toCharacter(i)
    End Function
    ''' <summary>
    ''' Writes the position of the file now shown into history(0), which SetHistory keeps as the
    ''' current file. Skipped for clipboard, aozorabunko and url content and while startingFlag is
    ''' set. A negative startLine is clamped to 0 before line(startLine) is read.
    ''' </summary>
    Sub saveHistoryTop() 'OK

        '                         履歴保存
        If currentCommand = "clipboard" Or currentCommand = "aozorabunko" Or currentCommand = "url" Then Exit Sub
        If startingFlag = False Then
            If startLine < 0 Then startLine = 0
            history(0).orgStartLineNum = line(startLine).orgLineNum
            saveStartlineAndShioi()
            history(0).startCharactorPos = startCharacterPos
            history(0).shioriCharactorPos0 = shioriCharacterPos(0)
            history(0).shioriCharactorPos1 = shioriCharacterPos(1)
            history(0).shioriCharactorPos2 = shioriCharacterPos(2)
            history(0).shioriCharactorPos3 = shioriCharacterPos(3)
            If currentArchiveMode = 1 Then
                history(0).fileInArchive = Path.GetFileName(currentExtractFilePath)
            Else
                history(0).fileInArchive = ""

            End If

        End If

    End Sub

    ''' <summary>
    ''' Hides the secondary windows, then hides and shows Form1 again.
    ''' </summary>
    Sub rewriteForm()
        hideAndCloseWindows()
        Form1.Hide()
        Form1.Show()

    End Sub
    ''' <summary>
    ''' Lets the user pick an image, builds a sorted list of the images in its folder in
    ''' graphicFileList with graphicFileListSize, stores the picked image's index in thisNumber and
    ''' shows it in Form18 without blocking. The dialog starts in the folder of the last image or
    ''' otherwise of the current document, using the original HTML path when a temporary conversion
    ''' is displayed.
    ''' </summary>
    Sub fileShowGraphic() 'Delicate.

        '                         画像表示
        autoMoveEnabled = False
        setAutoMovePauseButton()

        hideAndCloseWindows()

        Dim newFilePath As String
        Dim newResult As DialogResult
        newFilePath = currentFilePath
        If tempFilePath <> "" And currentFilePath = tempFilePath Then
            newFilePath = originalFilePath
        End If

        Form1.OpenFileDialog1.FileName = lastGraphicFilePath
        Form1.OpenFileDialog1.Title = "画像参照"

        If lastGraphicFilePath = "" Then
            Form1.OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(newFilePath)
        Else
            Form1.OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(lastGraphicFilePath)
        End If
        Form1.OpenFileDialog1.Filter = "画像ファイル(*.jpg;*.png;*.gif;*.bmp)|*.jpg;*.png;*.gif;*.bmp|すべてのファイル(*.*)|*.*"

        newResult = Form1.OpenFileDialog1.ShowDialog()

        If newResult = System.Windows.Forms.DialogResult.OK Then
            Dim newGraphicFilePath As String
            newGraphicFilePath = Form1.OpenFileDialog1.FileName

            If Exists(newGraphicFilePath) <> 1 Then
                MessageBox.Show("画像ファイル" & newGraphicFilePath & "が読み込めません　",
                                "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo L7
            End If

            '                         同一フォルダ内の全ての一覧を出力し
            '                         配列に登録する
            '                         フルパス名で登録する
            firstGraphicFilePath = newGraphicFilePath      ' フルパスを保存
            Dim graphicDirectoy As String
            Dim fileList() As String
            graphicDirectoy = Path.GetDirectoryName(firstGraphicFilePath)

            ' 以下、ソース参照：http://www.atmarkit.co.jp/fdotnet/dotnettips/510getfiles/getfiles.html
            ' 以下に記述され、拡張子を指定して、フォルダー内のファイル一覧を返すようにする。

            fileList = System.IO.Directory.GetFiles(graphicDirectoy, "*.*")
            countAll = fileList.Length
            ' graphicFileList is sized for every file in the folder; only the first
            ' graphicFileListSize slots are filled.
            ReDim graphicFileList((countAll - 1))
            Dim i As Integer
            Dim j As Integer
            Dim counter As Integer
            counter = 0
            Dim bookdatamain As String
            Dim bookdatamain2 As String
            For i = 0 To countAll - 1
                ' Only names whose last four characters are .jpg, .png, .bmp or .gif in any case
                ' are kept, so longer forms such as .jpeg are not listed.
                bookdatamain = Right(fileList(i), 4).ToLower()
                If bookdatamain = ".jpg" Or bookdatamain = ".png" Or bookdatamain = ".bmp" Or bookdatamain = ".gif" Then
                    graphicFileList(counter) = fileList(i)
                    counter = counter + 1
                End If
            Next
            graphicFileListSize = counter

            ' Bubble sort with the > operator; its ordering follows the module's Option Compare
            ' setting.
            For i = graphicFileListSize - 1 To 0 Step -1
                For j = 1 To i
                    If graphicFileList(j - 1) > graphicFileList(j) Then
                        bookdatamain2 = graphicFileList(j - 1)
                        graphicFileList(j - 1) = graphicFileList(j)
                        graphicFileList(j) = bookdatamain2
                    End If
                Next
            Next
            ' The picked path is found by exact string comparison.
            For i = 0 To graphicFileListSize - 1
                If graphicFileList(i) = firstGraphicFilePath Then
                    thisNumber = i
                End If
            Next
            Form18.dispPicture(firstGraphicFilePath)
            Form18.Show()


        End If
L7:
    End Sub
    ''' <summary>
    ''' Lets the user pick a text file, reads it as code page 932 and shows it in Form19 with the
    ''' configured font size, window size and position, without blocking. lastTextFilePath remembers
    ''' the file and sets the next dialog's folder.
    ''' </summary>
    Sub fileShowText() ' Delicate.

        '                         テキスト表示
        Dim newFilePath As String
        Dim newResult As DialogResult

        autoMoveEnabled = False
        setAutoMovePauseButton()

        hideAndCloseWindows()


        newFilePath = currentFilePath
        If tempFilePath <> "" And currentFilePath = tempFilePath Then
            newFilePath = originalFilePath
        End If

        Form1.OpenFileDialog1.FileName = lastTextFilePath

        Form1.OpenFileDialog1.Title = "テキスト参照"

        If lastTextFilePath = "" Then
            Form1.OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(newFilePath)
        Else
            Form1.OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(lastTextFilePath)
        End If

        Form1.OpenFileDialog1.Filter = "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*"
        newResult = Form1.OpenFileDialog1.ShowDialog()

        If newResult = System.Windows.Forms.DialogResult.OK Then

            Dim newTextFilePath As String
            newTextFilePath = Form1.OpenFileDialog1.FileName

            If Exists(newTextFilePath) <> 1 Then
                MessageBox.Show("テキストファイル" & newTextFilePath & "が読み込めません　",
                                "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo L7
            End If


            Dim sr As New StreamReader(newTextFilePath, System.Text.Encoding.GetEncoding(932))


            Dim bookData13 As String
            bookData13 = ""
            ' Every line is prefixed with CRLF, so the text shown starts with an empty line: lines
            ' a and b give CRLF a CRLF b.
            Do While Not sr.EndOfStream
                Dim readLine As String
                readLine = sr.ReadLine()
                bookData13 = bookData13 & vbCrLf & readLine
            Loop

            sr.Close()

            ' テキスト代入の前に以下の記述でフォントを再セットする
            Form19.Top = 0
            Form19.Left = 0
            Dim fontString As Single
            ' Str formats the size with a leading space for positive values, which Single.Parse
            ' accepts.
            fontString = Single.Parse(Str(xnumFontSize))
            Form19.TextBox1.Font = New Font(Form19.TextBox1.Font.FontFamily.Name, fontString)
            Form19.Size = New Size(helpWidth, helpHeight)
            Form19.Top = helpTop
            Form19.Left = helpLeft
            Form19.TextBox1.Text = bookData13

            ' The caret is placed at the start with nothing selected.
            Form19.TextBox1.SelectionStart = 0
            Form19.TextBox1.SelectionLength = 0

            Form19.Show()

            Form19.Text = Path.GetFileName(newTextFilePath)
            lastTextFilePath = newTextFilePath

        Else

        End If
L7:

    End Sub
End Module
