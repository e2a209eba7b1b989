''' <summary>
''' Presents the reading history and favourites list, lets the user reopen, mark, delete, sort or
''' clear entries, and keeps two parallel arrays in step: history, which the combo box shows, and
''' historyBackup. Each filePath starts with a prefix before the real path. A favourite has one
''' character from favouriteMarks; any other entry has a two-character blank prefix. Sorts change
''' only history, so Cancel, Sort-cancel and Select copy historyBackup back over it and set
''' historyRestoreFlag. Deletes, clears and mark toggles are applied to both arrays so they survive
''' that restore.
''' </summary>
Public Class Form3
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim j As Integer

        ' Strips the prefix to get the real path: one character for a favourite mark, two for the
        ' blank prefix. When the text is empty, Left gives "" and InStr returns 1, so Mid(…, 2)
        ' yields "" and the empty-path check below catches it.
        If InStr(favouriteMarks, Strings.Left(ComboBox1.Text, 1)) <> 0 Then
            newOpenFilePath = Mid(ComboBox1.Text, 2)
        Else
            newOpenFilePath = Mid(ComboBox1.Text, 3)
        End If

        Dim openFilePath As String = newOpenFilePath
        Select Case openFilePath
            Case ""
                MessageBox.Show("ファイルを選択してください　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Case Else
        End Select

        ' Hides the form before the reload so archive selection and error dialogs are not drawn
        ' over it. The form is closed only after loadFile succeeds.
        Me.Hide()

        ' Discards any sort done in this dialog before checkHistory runs, so history again matches
        ' historyBackup.
        For j = 0 To historyMax - 1
            history(j) = historyBackup(j)
        Next
        historyRestoreFlag = True

        checkHistory(openFilePath)

        ' Keeps the archive-file menu state from before the menu is disabled, so archiveSelect can
        ' use it when the user backs out.
        Dim pastMenuEnabled As Boolean
        pastMenuEnabled = Form1.書庫内ファイルAToolStripMenuItem.Enabled
        newArchiveMode = 0

        Form1.書庫内ファイルAToolStripMenuItem.Enabled = False
        ' The empty-extension test is required: InStr with an empty search string returns 1, which
        ' would treat every file without an extension as an archive.
        If System.IO.Path.GetExtension(openFilePath) <> "" AndAlso InStr(".lzh .zip .rar", System.IO.Path.GetExtension(openFilePath).ToLower) Then
            fileNewOpenReturnMode = archiveSelect(openFilePath, pastMenuEnabled)
            ' Only a return of 1 continues, with the member chosen inside the archive as the file
            ' to load. Any other result abandons the open.
            Select Case fileNewOpenReturnMode
                Case 1
                    openFilePath = selectedFilePath
                    makeArchiveFileList(currentExtractFilePath)
                Case Else
                    Exit Sub
            End Select
        End If

        ' currentCommand is "history" only while loadFile runs, and it is put back to the previous
        ' command if loading fails.
        previousCommand = currentCommand
        Dim comVar As String = "history"

        currentCommand = comVar
        ' A zero from loadFile means the load failed. The form stays hidden, and only the
        ' touch-panel track-bar cleanup runs.
        If loadFile(openFilePath) = 0 Then
            currentCommand = previousCommand
            If touchPanelMode And clickMenuAndBar Then
                If _bScreenMode And Not trackBaralwaysVisible Then
                    Form1.hideTrackBar()
                    If rewriteFlag Then wWritePage(startLine)
                    rewriteFlag = False
                End If
            End If
            Exit Sub
        End If
        makeFolderFileList(newOpenFilePath)

        ' Saves the window size so the next opening of the form can use it.
        historyFormWidth = Me.Width
        historyFormHeight = Me.Height
        Me.Close()

        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top

        Form1.TrackBar1.Visible = True


        ' A stored character position of -1 means the entry has none. The start is then derived
        ' from the original line number, and all four bookmarks are cleared to -1.
        If historyStartCharacterPos <> -1 Then
            startCharacterPos = historyStartCharacterPos
            shioriCharacterPos(0) = historyShioriCharacterPos0
            shioriCharacterPos(1) = historyShioriCharacterPos1
            shioriCharacterPos(2) = historyShioriCharacterPos2
            shioriCharacterPos(3) = historyShioriCharacterPos3
        Else
            startCharacterPos = CInt(orgLineNum2CheracteorPos(historyOrgLineNum))
            shioriCharacterPos(0) = -1
            shioriCharacterPos(1) = -1
            shioriCharacterPos(2) = -1
            shioriCharacterPos(3) = -1
        End If

        ' The lastShiori values copy the bookmarks just loaded, and oldCurrentExtractFilePath
        ' records the archive path before setShiori runs.
        loadStartlineAndShiori()
        lastShiori1 = shiori(0)
        lastShiori2 = shiori(1)
        lastShiori3 = shiori(2)
        lastShiori4 = shiori(3)

        oldCurrentExtractFilePath = currentExtractFilePath
        setShiori()


        ' Draws the page first. In touch-panel screen mode it then hides the track bar and redraws
        ' when rewriteFlag asks for it, the same cleanup used on the failure path.
        wWritePage(startLine)
        If touchPanelMode And clickMenuAndBar Then
            If _bScreenMode And Not trackBaralwaysVisible Then
                Form1.hideTrackBar()
                If rewriteFlag Then wWritePage(startLine)
                rewriteFlag = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Form36 is modal and sets DeleteSwitch. 1 keeps only favourites, 2 empties both lists, 3
    ''' removes entries carrying selectedMark, and any other value changes nothing.
    ''' </summary>
    Private Sub btnHistoryClear_Click(sender As Object, e As EventArgs) Handles btnHistoryClear.Click
        Dim Form36 As New Form36
        Form36.ShowDialog()
        Form36.Dispose()

        Dim i As Integer, j As Integer

        If DeleteSwitch = 1 Then

            ' history is copied into history2 first because the filter writes back into the same
            ' array. Kept entries are compacted to the front in their original order.
            Dim history2(0 To historyMax - 1) As historyStruct

            For i = 0 To historyCounter - 1
                history2(i) = history(i)
            Next

            j = 0
            For i = 0 To historyCounter - 1
                If InStr(favouriteMarks, Strings.Left(history2(i).filePath, 1)) <> 0 Then
                    history(j) = history2(i)
                    j = j + 1
                End If
            Next

            For i = 0 To historyCounter - 1
                history2(i) = historyBackup(i)
            Next

            j = 0
            For i = 0 To historyCounter - 1
                If InStr(favouriteMarks, Strings.Left(history2(i).filePath, 1)) <> 0 Then
                    historyBackup(j) = history2(i)
                    j = j + 1
                End If
            Next
            ' The count comes from the historyBackup pass. Slots from j upward keep their old
            ' contents but fall outside historyCounter.
            historyCounter = j
            historyRestoreFlag = True

            ComboBox1.Items.Clear()
            For i = 0 To historyCounter - 1
                ComboBox1.Items.Add(history(i).filePath)
            Next


            dispHistoryCounter()
        ElseIf DeleteSwitch = 2 Then
            ' Resets every slot to the empty-entry defaults: empty path, start position 1, and
            ' bookmarks at -1.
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
            historyCounter = 0
            historyRestoreFlag = True

            ComboBox1.Items.Clear()

            For i = 0 To historyCounter - 1
                ComboBox1.Items.Add(history(i).filePath)
            Next

            dispHistoryCounter()
        ElseIf DeleteSwitch = 3 Then

            Dim history2(0 To historyMax - 1) As historyStruct

            For i = 0 To historyCounter - 1
                history2(i) = history(i)
            Next

            j = 0

            For i = 0 To historyCounter - 1
                ' Unlike case 1, this keeps both unmarked entries and favourites with a different
                ' mark. Only the mark chosen in ComboBox2 is removed.
                If Not Strings.Left(history2(i).filePath, 1) = selectedMark Then
                    history(j) = history2(i)
                    j = j + 1
                End If
            Next
            For i = 0 To historyCounter - 1
                history2(i) = historyBackup(i)
            Next

            j = 0
            For i = 0 To historyCounter - 1
                If Not Strings.Left(history2(i).filePath, 1) = selectedMark Then
                    historyBackup(j) = history2(i)
                    j = j + 1
                End If
            Next
            historyCounter = j
            historyRestoreFlag = True

            ComboBox1.Items.Clear()

            For i = 0 To historyCounter - 1
                ComboBox1.Items.Add(history(i).filePath)
            Next
            dispHistoryCounter()
        Else

        End If

    End Sub
    ''' <summary>
    ''' Shows the current entry count in the title bar. It is called after every change to
    ''' historyCounter.
    ''' </summary>
    Sub dispHistoryCounter()
        Me.Text = "履歴・お気に入り" & "　　登録数:" & historyCounter.ToString
    End Sub

    ''' <summary>
    ''' Cancel drops any sort by reloading history from historyBackup. Deletes and mark toggles were
    ''' already copied into historyBackup, so they stay.
    ''' </summary>
    Private Sub btnHistoryCancel_Click(sender As Object, e As EventArgs) Handles btnHistoryCancel.Click
        Dim j As Integer
        For j = 0 To historyMax - 1
            history(j) = historyBackup(j)
        Next
        historyRestoreFlag = True
        historyFormWidth = Me.Width
        historyFormHeight = Me.Height

        If touchPanelMode And clickMenuAndBar Then
            If _bScreenMode And Not trackBaralwaysVisible Then
                Form1.hideTrackBar()
                If rewriteFlag Then wWritePage(startLine)
                rewriteFlag = False
            End If
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Matching is on the full combo text, prefix included. A typed path without its prefix
    ''' therefore matches nothing.
    ''' </summary>
    Private Sub btnDeleteHistory_Click(sender As Object, e As EventArgs) Handles btnDeleteHistory.Click

        Dim i As Integer, j As Integer
        Dim comVar As String = ComboBox1.Text


        ' If nothing matches, j ends at historyMax, which is past historyCounter - 1, so the
        ' history branch is skipped.
        For j = 0 To historyMax - 1
            If history(j).filePath = ComboBox1.Text Then Exit For
        Next

        If Not j > historyCounter - 1 Then
            ' Shifts later entries down one slot, then blanks the freed last slot with the
            ' empty-entry defaults.
            For i = j To historyMax - 2
                history(i) = history(i + 1)
            Next

            history(historyMax - 1).filePath = ""
            history(historyMax - 1).orgStartLineNum = 0
            history(historyMax - 1).startCharactorPos = 1
            history(historyMax - 1).shioriCharactorPos0 = -1
            history(historyMax - 1).shioriCharactorPos1 = -1
            history(historyMax - 1).shioriCharactorPos2 = -1
            history(historyMax - 1).shioriCharactorPos3 = -1
            history(historyMax - 1).fileInArchive = ""

            ComboBox1.Text = history(0).filePath

            historyCounter = historyCounter - 1

            ComboBox1.Items.Clear()

            For j = 0 To historyCounter - 1
                ComboBox1.Items.Add(history(j).filePath)
            Next

        End If

        ' historyBackup is searched separately because a sort may have put the same entry at a
        ' different index in history.
        For j = 0 To historyMax - 1
            If historyBackup(j).filePath = comVar Then Exit For
        Next

        If Not j > historyMax - 1 Then
            For i = j To historyMax - 2
                historyBackup(i) = historyBackup(i + 1)
            Next
            historyBackup(historyMax - 1).filePath = ""
            historyBackup(historyMax - 1).orgStartLineNum = 0
            historyBackup(historyMax - 1).startCharactorPos = 1
            historyBackup(historyMax - 1).shioriCharactorPos0 = -1
            historyBackup(historyMax - 1).shioriCharactorPos1 = -1
            historyBackup(historyMax - 1).shioriCharactorPos2 = -1
            historyBackup(historyMax - 1).shioriCharactorPos3 = -1
            historyBackup(historyMax - 1).fileInArchive = ""
        End If
        dispHistoryCounter()
    End Sub

    ''' <summary>
    ''' Sorts by the full filePath, mark included. Each path is encoded as code page 932 bytes and
    ''' turned by BitConverter into uppercase hex text such as "41-42". Comparing that text orders
    ''' the bytes one by one, and a prefix sorts first. For example, "AB" becomes "41-42" and "B"
    ''' becomes "42", so "AB" comes first. Only history is reordered, and only the displayed part, 0
    ''' to historyCounter - 1, is touched.
    ''' </summary>
    Private Sub btnSortHistory_Click(sender As Object, e As EventArgs) Handles btnSortHistory.Click
        Dim tempHistory As historyStruct
        Dim i As Integer, j As Integer

        Dim str0b, str1b As Byte()
        Dim str0, str1 As String

        ' With zero or one entry there is nothing to order.
        If historyCounter <= 1 Then Exit Sub

        ' Bubble sort: each outer pass pushes the largest remaining entry to position i.
        For i = historyCounter - 1 To 0 Step -1
            For j = 1 To i
                str0b = System.Text.Encoding.GetEncoding(932).GetBytes(history(j - 1).filePath)
                str1b = System.Text.Encoding.GetEncoding(932).GetBytes(history(j).filePath)

                str0 = System.BitConverter.ToString(str0b)
                str1 = System.BitConverter.ToString(str1b)
                If str0 > str1 Then
                    tempHistory = history(j - 1)
                    history(j - 1) = history(j)
                    history(j) = tempHistory

                End If
            Next
        Next

        ' Regroups the sorted list, keeping the sorted order within each group. Favourites come
        ' first, grouped by their mark's position in favouriteMarks, and unmarked entries follow.
        ' For example, with marks "XY", the X entries come first, then the Y entries, then the
        ' rest.
        Dim tempHistory2(0 To historyMax - 1) As historyStruct
        For i = 0 To historyCounter - 1
            tempHistory2(i) = history(i)
        Next

        Dim k As Integer = 0
        For j = 1 To Len(favouriteMarks)
            For i = 0 To historyCounter - 1
                If Strings.Left(tempHistory2(i).filePath, 1) = Mid(favouriteMarks, j, 1) Then
                    history(k) = tempHistory2(i)
                    k = k + 1
                End If
            Next
        Next
        For i = 0 To historyCounter - 1
            If Not InStr(favouriteMarks, Strings.Left(tempHistory2(i).filePath, 1)) <> 0 Then
                history(k) = tempHistory2(i)
                k = k + 1
            End If
        Next

        ComboBox1.Items.Clear()

        For i = 0 To historyCounter - 1
            ComboBox1.Items.Add(history(i).filePath)
        Next

    End Sub

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim xnumFontSize2 As Single
        ' Str turns the integer into text, which Single.Parse reads back as the point size for the
        ' combo font.
        xnumFontSize2 = Single.Parse(Str(xnumFontSize))
        ComboBox1.Font = New Font(ComboBox1.Font.FontFamily.Name, xnumFontSize2)
        ' Sizes ComboBox1 to fill the space down to Label6.
        ComboBox1.Height = Label6.Top - ComboBox1.Top


        Me.DesktopLocation = New Point(0, 0)

        ' The size is shown in full-width digits. The up and down buttons are disabled at the 8
        ' and 30 point limits, which btnUp and btnDown also enforce.
        Label6.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString(), vbWide) & " point"
        If xnumFontSize <= 8 Then
            btnDown.Enabled = False
        Else
            btnDown.Enabled = True
        End If
        If xnumFontSize >= 30 Then
            btnUp.Enabled = False
        Else
            btnUp.Enabled = True
        End If


        Dim i As Integer
        ' Fills ComboBox2 with one item per character of favouriteMarks, so each mark can be
        ' picked.
        ComboBox2.DataSource = Nothing
        ComboBox2.Items.Clear()
        For i = 1 To Len(favouriteMarks)
            ComboBox2.Items.Add(Mid(favouriteMarks, i, 1))
        Next
        ComboBox2.Text = selectedMark

        'テキストボックスに入力された時に全てを選択状態にする
        'formを表示する直前
        ComboBox1.SelectionStart = 0
        ComboBox1.SelectionLength = ComboBox1.Text.Length
        Me.ActiveControl = ComboBox1

        dispHistoryCounter()

        ' Sets the panel and the sort and mark buttons to fixed light tints.
        Panel1.BackColor = Color.FromArgb(215, 215, 255)
        btnOnOffMark2.BackColor = Color.FromArgb(245, 245, 255)
        btnSortHistory.BackColor = Color.FromArgb(245, 245, 255)
        btnSortSimple.BackColor = Color.FromArgb(245, 245, 255)
        btnSortCancel.BackColor = Color.FromArgb(245, 245, 255)

    End Sub

    ''' <summary>
    ''' Toggles the selected mark on the entry whose filePath equals the combo text. With selected
    ''' mark M, "&lt;blank prefix&gt;C:\a.txt" becomes "MC:\a.txt". A second click gives back the
    ''' blank form, and any other mark is replaced by M.
    ''' </summary>
    Private Sub btnOnOffMark2_Click(sender As Object, e As EventArgs) Handles btnOnOffMark2.Click
        Dim i As Integer, j As Integer

        Dim comVar As String = ComboBox1.Text
        For j = 0 To historyMax - 1
            If history(j).filePath = comVar Then Exit For
        Next
        ' Does nothing when the text matches no history entry.
        If j > historyMax - 1 Then Exit Sub

        If Not Strings.Left(comVar, 1) = selectedMark Then

            ' A path with no mark has a two-character prefix, so the path starts at character 3. A
            ' path with another mark starts at character 2.
            If InStr(favouriteMarks, Strings.Left(comVar, 1)) = 0 Then
                history(j).filePath = selectedMark & Mid(comVar, 3)
            Else
                history(j).filePath = selectedMark & Mid(comVar, 2)
            End If
        Else
            history(j).filePath = "　 " & Mid(comVar, 2)
        End If

        ComboBox1.Text = history(j).filePath

        ComboBox1.Items.Clear()

        For i = 0 To historyCounter - 1
            ComboBox1.Items.Add(history(i).filePath)
        Next


        ' The same change is applied to the matching historyBackup entry. It is found by the old
        ' text, comVar, because its index can differ after a sort.
        For j = 0 To historyMax - 1
            If historyBackup(j).filePath = comVar Then Exit For
        Next

        If Not Strings.Left(comVar, 1) = selectedMark Then

            If InStr(favouriteMarks, Strings.Left(comVar, 1)) = 0 Then
                historyBackup(j).filePath = selectedMark & Mid(comVar, 3)
            Else
                historyBackup(j).filePath = selectedMark & Mid(comVar, 2)
            End If
        Else
            historyBackup(j).filePath = "　 " & Mid(comVar, 2)
        End If


    End Sub

    ''' <summary>
    ''' Undoes any sort by copying historyBackup back into history. ComboBox1 then shows the first
    ''' entry and the list is rebuilt.
    ''' </summary>
    Private Sub btnSortCancel_Click(sender As Object, e As EventArgs) Handles btnSortCancel.Click
        Dim j As Integer, i As Integer
        For j = 0 To historyMax - 1
            history(j) = historyBackup(j)
        Next

        historyRestoreFlag = True

        ComboBox1.Text = history(0).filePath

        ComboBox1.Items.Clear()

        For i = 0 To historyCounter - 1
            ComboBox1.Items.Add(history(i).filePath)
        Next

    End Sub

    ''' <summary>
    ''' The same bubble sort as btnSortHistory, but the key is the path with its prefix stripped.
    ''' Favourites and plain entries are therefore mixed in one path order, with no grouping by
    ''' mark.
    ''' </summary>
    Private Sub btnSortSimple_Click(sender As Object, e As EventArgs) Handles btnSortSimple.Click

        Dim tempHistory As historyStruct
        Dim i As Integer, j As Integer

        Dim str0b, str1b As Byte()
        Dim str0, str1 As String
        Dim pathName0, pathName1 As String


        If historyCounter <= 1 Then Exit Sub

        For i = historyCounter - 1 To 0 Step -1
            For j = 1 To i
                If InStr(favouriteMarks, Strings.Left(history(j - 1).filePath, 1)) <> 0 Then
                    pathName0 = Mid(history(j - 1).filePath, 2)
                Else
                    pathName0 = Mid(history(j - 1).filePath, 3)
                End If
                If InStr(favouriteMarks, Strings.Left(history(j).filePath, 1)) <> 0 Then
                    pathName1 = Mid(history(j).filePath, 2)
                Else
                    pathName1 = Mid(history(j).filePath, 3)
                End If

                str0b = System.Text.Encoding.GetEncoding(932).GetBytes(pathName0)
                str1b = System.Text.Encoding.GetEncoding(932).GetBytes(pathName1)

                str0 = System.BitConverter.ToString(str0b)
                str1 = System.BitConverter.ToString(str1b)
                If str0 > str1 Then
                    tempHistory = history(j - 1)
                    history(j - 1) = history(j)
                    history(j) = tempHistory

                End If
            Next
        Next


        ComboBox1.Items.Clear()

        For i = 0 To historyCounter - 1
            ComboBox1.Items.Add(history(i).filePath)
        Next

    End Sub

    ''' <summary>
    ''' If the box is blank when clicked and the list has entries, ComboBox1 is filled with the
    ''' first entry.
    ''' </summary>
    Private Sub ComboBox1_click(sender As Object, e As EventArgs) Handles ComboBox1.Click
        If Trim(ComboBox1.Text) = "" And historyCounter >= 1 Then
            ComboBox1.Text = history(0).filePath
        End If
    End Sub

    ''' <summary>
    ''' The chosen mark is stored in selectedMark, which the mark toggle and delete option 3 use.
    ''' </summary>
    Private Sub ComboBox2_click(sender As Object, e As EventArgs) Handles ComboBox2.Click
        selectedMark = ComboBox2.Text
    End Sub

    ''' <summary>
    ''' Raises the size by one up to 30. fontSizeCall is set to 3 before Form39 is shown. The rest
    ''' repeats the layout steps from Form3_Load.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        If xnumFontSize < 30 Then
            xnumFontSize = xnumFontSize + 1
        End If
        fontSizeCall = 3
        Form39.Show()

        Dim xnumFontSize2 As Single
        xnumFontSize2 = Single.Parse(Str(xnumFontSize))
        ComboBox1.Font = New Font(ComboBox1.Font.FontFamily.Name, xnumFontSize2)
        ComboBox1.Height = Label6.Top - ComboBox1.Top
        Label6.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString(), vbWide) & " point"
        If xnumFontSize <= 8 Then
            btnDown.Enabled = False
        Else
            btnDown.Enabled = True
        End If
        If xnumFontSize >= 30 Then
            btnUp.Enabled = False
        Else
            btnUp.Enabled = True
        End If

        Dim i As Integer
        ComboBox2.DataSource = Nothing
        ComboBox2.Items.Clear()
        For i = 1 To Len(favouriteMarks)
            ComboBox2.Items.Add(Mid(favouriteMarks, i, 1))
        Next
        ComboBox2.Text = selectedMark

        ComboBox1.SelectionStart = 0
        ComboBox1.SelectionLength = ComboBox1.Text.Length
        Me.ActiveControl = ComboBox1

        dispHistoryCounter()
    End Sub

    ''' <summary>
    ''' Lowers the size by one down to 8. It then sets fontSizeCall, shows Form39 and redoes the
    ''' layout steps, just as btnUp_Click does.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click

        If xnumFontSize > 8 Then
            xnumFontSize = xnumFontSize - 1
        End If
        fontSizeCall = 3
        Form39.Show()

        Dim xnumFontSize2 As Single
        xnumFontSize2 = Single.Parse(Str(xnumFontSize))
        ComboBox1.Font = New Font(ComboBox1.Font.FontFamily.Name, xnumFontSize2)
        ComboBox1.Height = Label6.Top - ComboBox1.Top
        Label6.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString(), vbWide) & " point"
        If xnumFontSize <= 8 Then
            btnDown.Enabled = False
        Else
            btnDown.Enabled = True
        End If
        If xnumFontSize >= 30 Then
            btnUp.Enabled = False
        Else
            btnUp.Enabled = True
        End If

        Dim i As Integer
        ComboBox2.DataSource = Nothing
        ComboBox2.Items.Clear()
        For i = 1 To Len(favouriteMarks)
            ComboBox2.Items.Add(Mid(favouriteMarks, i, 1))
        Next
        ComboBox2.Text = selectedMark

        'テキストボックスに入力された時に全てを選択状態にする
        'formを表示する直前
        ComboBox1.SelectionStart = 0
        ComboBox1.SelectionLength = ComboBox1.Text.Length
        Me.ActiveControl = ComboBox1

        dispHistoryCounter()

    End Sub
End Class
