' Moves the view backward through the loaded text and maintains the search history of a search
' form. searchBackward branches on searchType: text search, previous page-break entry, previous
' run of blank lines, a page-aligned jump back, or previous heading entry. It sets startLine and
' redraws through wWritePage, or shows a message on Form17 centred over Form1 and keeps that text
' in previousErrorMessage. Two parallel histories, search and searchBackup, are kept
' most-recent-first. Text searches and SearchWeb move the string to slot 0, and the delete, clear
' and sort buttons edit the lists. btnEnd copies searchBackup back into search and stores settings
' when the form closes.
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each branch either redraws and exits or reports that nothing was found. A searchType outside
    ''' 1 to 5 only recomputes searchSetPosition.
    ''' </summary>
    Public Sub searchBackward()

        ' searchSetPosition is the page row where a found line is placed. In mode 0 it is row 0,
        ' otherwise the middle row: lineSize 10 gives 5 - 1 = 4, and lineSize 11 gives Int(5.5) =
        ' 5.
        If searchSetPositionMode = 0 Then
                searchSetPosition = 0
            Else
                If lineSize / 2 = Int(lineSize / 2) Then
                    searchSetPosition = Int(lineSize / 2) - 1
                Else
                    searchSetPosition = Int(lineSize / 2)
                End If
            End If

            Select Case searchType

                Case 1 '後方検索

                    ' With an empty string no search runs: OK reopens the input through
                    ' doSearchString, and Cancel just returns.
                    If searchString = "" Then
                        If MessageBox.Show("検索文字列または検索方法を指定してください　", "後方検索",
                                           MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                            doSearchString()
                        End If
                        Exit Sub
                    End If

                    ' A different string resets searchDirection, so the counting below starts
                    ' again from zero.
                    If searchString <> searchStringOld Then
                        searchDirection = 0
                    End If
                    searchStringOld = searchString

                    Form1.Focus()

                    Dim i, j As Integer
                    Dim ss, vv As String
                    ' Count before any insertion; it bounds the scan of searchBackup, which has no
                    ' counter of its own.
                    Dim searchCounterBackup As Integer = searchCounter

                    ' Move-to-front: if the string is already at index i, entries 0..i-1 shift
                    ' down one and it takes slot 0, so [a,b,c] searched for c becomes [c,a,b] with
                    ' the count unchanged.
                    If searchCounter >= 1 Then
                        For i = 0 To searchCounter - 1
                            If search(i) = searchString Then
                                For j = i To 1 Step -1
                                    search(j) = search(j - 1)
                                Next
                                search(0) = searchString
                                GoTo next505
                            End If
                        Next i
                    End If

                    ' For a new string the count grows until it reaches searchMax. The whole array
                    ' then shifts down one, dropping slot searchMax-1, and the string goes in at
                    ' slot 0.
                    If searchCounter < searchMax Then
                        searchCounter = searchCounter + 1
                    End If

                    For i = searchMax - 1 - 1 To 0 Step -1
                        search(i + 1) = search(i)
                    Next i
                    search(0) = searchString

next505:
                    ' The same move-to-front is applied to searchBackup, scanning only as many
                    ' slots as search held before this call.
                    If searchCounterBackup >= 1 Then
                        For i = 0 To searchCounterBackup - 1
                            If searchBackup(i) = searchString Then
                                For j = i To 1 Step -1
                                    searchBackup(j) = searchBackup(j - 1)
                                Next
                                searchBackup(0) = searchString
                                GoTo next511
                            End If
                        Next i
                    End If

                    searchCounterBackup = searchCounterBackup + 1
                    For i = searchMax - 1 - 1 To 0 Step -1
                        searchBackup(i + 1) = searchBackup(i)
                    Next i
                    searchBackup(0) = searchString

next511:
                    ' The combo box is rebuilt from search, so it shows the history in its new
                    ' order.
                    ComboBox1.Items.Clear()
                    For i = 0 To searchCounter - 1
                        ComboBox1.Items.Add(search(i))
                    Next i

                    ' After this step searchDirection is always negative: -1 for the first
                    ' backward search of a string, then -2, -3 on repeats.
                    If searchDirection >= 0 Then
                        searchDirection = 0
                    End If
                    searchDirection = searchDirection - 1

                    ' The scan starts one line above the line shown at the placement row. Example:
                    ' startLine 100 with searchSetPosition 4 starts at 103 in centred mode, or at
                    ' 99 in mode 0.
                    If searchSetPositionMode = 0 Then
                        If searchDirection = 1 Then
                            searchStartLine = startLine
                        Else
                            searchStartLine = startLine - 1
                        End If
                    Else
                        If searchDirection = 1 Then
                            searchStartLine = startLine + searchSetPosition
                        Else
                            searchStartLine = startLine - 1 + searchSetPosition
                        End If
                    End If

                    For i = searchStartLine To 0 Step -1

                        ' Line i is joined with the next three lines, so a match that starts on
                        ' line i and runs onto later lines is still found. Only start columns
                        ' within line i itself, up to its length without tabs, are tried.
                        vv = selectVeiwerLineString(i) + selectVeiwerLineString(i + 1) + selectVeiwerLineString(i + 2) + selectVeiwerLineString(i + 3)

                        vv = vv + "$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$"
                        ' Tabs are stripped from both the joined text and the loop bound, so j
                        ' counts tab-free characters.
                        vv = Replace(vv, vbTab, "")

                        searchNum = 0
                        For j = 1 To Len(Replace(selectVeiwerLineString(i), vbTab, ""))
                            If searchString = Mid(vv, j, Len(searchString)) Then
                                ' viewYYPosition maps the line and column to a position in
                                ' dataStr. The stored position is half of fCountStringBytes of the
                                ' text before it. The offset is jisageNum/2, or jiageOnce/2 when
                                ' that value is set and the hit lies at or after jiageOncePos.
                                Dim tmpPosition As Integer = viewYYPosition(i, j)
                                searchPosition(searchNum) = fCountStringBytes(Strings.Left(line(i).dataStr, tmpPosition)) / 2
                                jisageOffset = line(i).jisageNum / 2
                                If line(i).jiageOnce > 0 And j >= line(i).jiageOncePos Then
                                    jisageOffset = line(i).jiageOnce / 2
                                End If
                                searchOffset(searchNum) = jisageOffset
                                searchNum = searchNum + 1
                            End If
                        Next j
                        If searchNum >= 1 Then
                            searchStartLine = i
                            startLine = searchStartLine - searchSetPosition
                            Dim tmp_startLine As Integer = startLine
                            If startLine < 0 Then
                                searchSetShift = startLine
                                startLine = 0
                            Else
                                searchSetShift = 0
                            End If
                            ' searchMode is True only while wWritePage draws the page.
                            searchMode = True
                            wWritePage(startLine)
                            searchMode = False
                            ' The unclamped value is restored, so startLine can stay negative;
                            ' btnEnd resets it to 0 in mode 0.
                            startLine = tmp_startLine
                            Exit Sub
                        End If
                    Next i
                    ' Reached only when no line from searchStartLine down to 0 contained the
                    ' string.
                    Form17.Show()
                    Form17.Label1.Text = "「" & searchString & "」 が見つかりません　"
                    previousErrorMessage = Form17.Label1.Text
                    Form17.DesktopLocation = New Point((Form1.Left + Form1.Width / 2) - (Form17.Width / 2), (Form1.Top + Form1.Height / 2) - (Form17.Height / 2))


                Case 2  '前改ページ

                    Dim j As Integer
                    ' kaiPageLine entries are scanned from index kaiPagePtr-1 down, and the first
                    ' one above startLine is taken. The absolute value is the line number.
                    ' Negative entries count only when chkSearchPictureChecked is set. The line
                    ' goes to the top of the page, with no searchSetPosition placement.
                    For j = kaiPagePtr - 1 To 0 Step -1
                        If Math.Abs(kaiPageLine(j)) < startLine Then
                            Select Case kaiPageLine(j)
                                Case Is >= 0
                                    startLine = kaiPageLine(j)
                                    wWritePage(startLine)
                                    Exit Sub
                                Case Is < 0
                                    If chkSearchPictureChecked Then
                                        startLine = -1 * kaiPageLine(j)
                                        wWritePage(startLine)
                                        Exit Sub
                                    End If
                            End Select
                        End If
                    Next j

                    Form17.Show()
                    If chkSearchPictureChecked Then
                        Form17.Label1.Text = "〈改ページ〉〈画像〉が見つかりません　"
                        previousErrorMessage = Form17.Label1.Text
                        Form17.DesktopLocation = New Point((Form1.Left + Form1.Width / 2) - (Form17.Width / 2), (Form1.Top + Form1.Height / 2) - (Form17.Height / 2))
                    Else
                        Form17.Label1.Text = "〈改ページ〉が見つかりません　"
                        previousErrorMessage = Form17.Label1.Text
                        Form17.DesktopLocation = New Point((Form1.Left + Form1.Width / 2) - (Form17.Width / 2), (Form1.Top + Form1.Height / 2) - (Form17.Height / 2))
                    End If

                Case 3 'れいとち

                    If startLine <= 0 Then
                        Form17.Show()
                        Form17.Label1.Text = nullLineNumber & " 個以上連続する〈空行〉が見つかりません　"
                        previousErrorMessage = Form17.Label1.Text
                        Form17.DesktopLocation = New Point((Form1.Left + Form1.Width / 2) - (Form17.Width / 2), (Form1.Top + Form1.Height / 2) - (Form17.Height / 2))
                        Exit Sub
                    End If

                    ' Blank lines, meaning lines that Trim to empty, directly above the view are
                    ' skipped first, so the run touching the current top is not found again.
                    Dim k As Integer = startLine - 1
                    Do While Trim(line(k).dataStr) = ""
                        k = k - 1
                        If k < 0 Then
                            Form17.Show()
                            Form17.Label1.Text = nullLineNumber & " 個以上連続する〈空行〉が見つかりません　"
                            previousErrorMessage = Form17.Label1.Text
                            Form17.DesktopLocation = New Point((Form1.Left + Form1.Width / 2) - (Form17.Width / 2), (Form1.Top + Form1.Height / 2) - (Form17.Height / 2))
                            Exit Sub
                        End If
                    Loop
                    Do While countNullLineBackward(k) < nullLineNumber
                        k = k - 1
                        If k < 0 Then
                            Form17.Show()
                            Form17.Label1.Text = nullLineNumber & " 個以上連続する〈空行〉が見つかりません　"
                            previousErrorMessage = Form17.Label1.Text
                            Form17.DesktopLocation = New Point((Form1.Left + Form1.Width / 2) - (Form17.Width / 2), (Form1.Top + Form1.Height / 2) - (Form17.Height / 2))
                            Exit Sub
                        End If
                    Loop
                    If k > 0 Then
                        Do While Trim(line(k).dataStr) = ""
                            k = k - 1
                            If k < 0 Then Exit Do
                        Loop
                        startLine = k + 1
                    Else
                        startLine = 0
                    End If

                    Dim startLine_backup As Integer = startLine

                    ' The page is drawn so that line k+1 sits at row searchSetPosition, with the
                    ' same clamping into searchSetShift as a text hit. Afterwards startLine is
                    ' restored to the run's first line.
                    startLine = k - searchSetPosition + 1
                    Dim tmp_startLine As Integer = startLine
                    If startLine < 0 Then
                        searchSetShift = startLine
                        startLine = 0
                    Else
                        searchSetShift = 0
                    End If

                    searchMode = True
                    wWritePage(startLine)
                    searchMode = False

                    startLine = startLine_backup

                Case 4 '前うんトビ


                    Dim i As Integer

                    ' startLine - lineSize is rounded up to a multiple of lineSize, then down to a
                    ' multiple of fastMovePage*lineSize. With lineSize 20 and fastMovePage 5,
                    ' startLine 250 gives 240 and then 200. startLine 0 gives -20, and Int(-0.2) =
                    ' -1 gives -100, so the first-page message is shown.
                    If Int((startLine - lineSize) / lineSize) = (startLine - lineSize) / lineSize Then
                        i = Int((startLine - lineSize) / lineSize) * lineSize
                    Else
                        i = Int((startLine - lineSize) / lineSize) * lineSize + lineSize
                    End If
                    i = Int(i / (fastMovePage * lineSize)) * (fastMovePage * lineSize)
                    If i >= 0 Then
                        startLine = i
                        wWritePage(startLine)
                    Else
                        startLine = 0
                        Form17.Show()
                        Form17.Label1.Text = "先頭ページです　"
                        previousErrorMessage = Form17.Label1.Text
                        Form17.DesktopLocation = New Point((Form1.Left + Form1.Width / 2) - (Form17.Width / 2), (Form1.Top + Form1.Height / 2) - (Form17.Height / 2))
                    End If

                Case 5 '前〈見出し注記〉

                    Dim j As Integer

                    ' The midashiChuukiLine entries are scanned from index midashiChuukiPtr-1
                    ' down. The first entry above startLine is placed at row searchSetPosition,
                    ' clamped like a text hit. Afterwards startLine holds the entry's own line.
                    For j = midashiChuukiPtr - 1 To 0 Step -1
                        If midashiChuukiLine(j) < startLine Then
                            Dim startLine_backup As Integer = midashiChuukiLine(j)
                            startLine = midashiChuukiLine(j)
                            startLine = startLine - searchSetPosition
                            Dim tmp_startLine As Integer = startLine
                            If startLine < 0 Then
                                searchSetShift = startLine
                                startLine = 0
                            Else
                                searchSetShift = 0
                            End If
                            searchMode = True
                            wWritePage(startLine)
                            searchMode = False
                            startLine = startLine_backup
                            Exit Sub
                        End If
                    Next j

                    Form17.Show()
                    Form17.Label1.Text = "〈見出し注記〉が見つかりません　"
                    previousErrorMessage = Form17.Label1.Text
                    Form17.DesktopLocation = New Point((Form1.Left + Form1.Width / 2) - (Form17.Width / 2), (Form1.Top + Form1.Height / 2) - (Form17.Height / 2))

            End Select

    End Sub

    Public Function countNullLineBackward(ByVal llll As Integer) As Integer
        Dim i As Integer = 0
        Do While Trim(line(llll).dataStr) = ""
            i = i + 1
            llll = llll - 1
            If llll < 0 Then Exit Do
        Loop
        Return i
    End Function

    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click

        Form1.Focus()

        Dim i As Integer
        ' search is overwritten from searchBackup on close. Any order set by the sort button,
        ' which touches only search, is replaced by the searchBackup order.
        For i = 0 To searchMax - 1
            search(i) = searchBackup(i)
        Next i
        ' Option values and the form's size and position are copied to shared fields before the
        ' form closes.
        chkSearchPictureChecked = chkSearchPicture.Checked
        nullLineNumber = numNullLineNumber.Value
        fastMovePage = numFastMovePage.Value
        searchFormWidth = Me.Width
        searchFormHeight = Me.Height
        searchFormLeft = Me.Left
        searchFormTop = Me.Top

        MyImeStatus = ComboBox1.ImeMode

        ' Choosing mode 0 also clears any negative startLine left by centred placement.
        If rbnSetRight.Checked = True Then
            searchSetPositionMode = 0
            If startLine < 0 Then
                startLine = 0
            End If
        Else
            searchSetPositionMode = 1
        End If

        Me.Close()

        Form17.Close()

    End Sub

    Private Sub btnSearchClear_Click(sender As Object, e As EventArgs) Handles btnSearchClear.Click

        Form17.Close()
        ' The default button is Cancel, so Enter does not erase the history; only OK clears both
        ' lists, the count and searchString.
        Dim result As DialogResult = MessageBox.Show("検索履歴をすべて消去しますか？　", "DraroDor",
                                        MessageBoxButtons.OKCancel,
                                        MessageBoxIcon.Question,
                                        MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.OK Then

            ComboBox1.Items.Clear()
            searchCounter = 0
            Dim i As Integer

            For i = 0 To searchMax - 1
                search(i) = ""
                searchBackup(i) = ""
            Next i
            searchString = ""

            searchFormWidth = Me.Width
            searchFormHeight = Me.Height

            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Removes the combo text from search by shifting later entries up one and blanking the last
    ''' slot. The combo text then becomes the new first entry.
    ''' </summary>
    Private Sub btnSearchDelete_Click(sender As Object, e As EventArgs) Handles btnSearchDelete.Click

        Form17.Close()
        Dim i, k As Integer
        Dim cbuff As String = ComboBox1.Text
        For i = 0 To searchCounter - 1
            If search(i) = ComboBox1.Text Then
                Exit For
            End If
        Next i
        ' With no match, i leaves the loop as searchCounter and nothing is removed. The count drops
        ' only when search held the text.
        If i <= searchCounter - 1 Then
            For k = i To searchMax - 2
                search(k) = search(k + 1)
            Next k
            search(searchMax - 1) = ""
            ComboBox1.Text = search(0)
            searchCounter = searchCounter - 1
            ComboBox1.Items.Clear()
            For i = 0 To searchCounter - 1
                ComboBox1.Items.Add(search(i))
            Next i

        End If


        ' searchBackup has no count, so all searchMax slots are scanned, and a match is removed in
        ' the same way.
        For i = 0 To searchMax - 1
            If searchBackup(i) = cbuff Then
                Exit For
            End If
        Next i
        If i <= searchMax - 1 Then
            For k = i To searchMax - 2
                searchBackup(k) = searchBackup(k + 1)
            Next k
            searchBackup(searchMax - 1) = ""
        End If

    End Sub

    Private Sub btnSearchSort_Click(sender As Object, e As EventArgs) Handles btnSearchSort.Click

        Form17.Close()
        Dim ss As String
            Dim i, j As Integer
            ' Bubble sort over the first searchCounter entries in ascending VB string order; each
            ' outer pass carries the largest remaining entry to index i. searchBackup is left in
            ' its old order.
            For i = searchCounter - 1 To 0 Step -1
                For j = 1 To i
                    If search(j - 1) > search(j) Then
                        ss = search(j - 1)
                        search(j - 1) = search(j)
                        search(j) = ss
                    End If
                Next j
            Next i
            ComboBox1.Items.Clear()
            For i = 0 To searchCounter - 1
                ComboBox1.Items.Add(search(i))
            Next i

    End Sub

    Private Sub btnSearchWeb_Click(sender As Object, e As EventArgs) Handles btnSearchWeb.Click

        ' On tab 0 the search term is the RichTextBox1 selection with line breaks removed. It is
        ' also put on the clipboard, and searchType becomes 1. Other tabs use the combo text.
        If TabControl1.SelectedIndex = 0 Then

            Form17.Close()
            searchViewerWidth = Me.Width
            searchViewerHeight = Me.Height

            Dim myText As String = RichTextBox1.SelectedText
            myText = Replace(myText, vbCrLf, "")
            myText = Replace(myText, vbCr, "")
            myText = Replace(myText, vbLf, "")

            If Len(myText) > 0 Then
                searchViewerWidth = Me.Width
                searchViewerHeight = Me.Height
                searchViewerLeft = Me.Left
                searchViewerTop = Me.Top
                ComboBox1.Text = myText
                Clipboard.SetDataObject(myText, True)
                Me.Close()
                searchString = myText
                btnSearchBackward.Enabled = True
                btnSearchForward.Enabled = True
                btnSearchWeb.Enabled = True
                btnSearchWeb.ForeColor = Color.Black
                btnSearchWeb.BackColor = Color.White
                searchType = 1
                SearchWeb()
            Else
                MessageBox.Show("語句を選択するか、検索方法を指定してください", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Else

            Form17.Close()
            searchString = ComboBox1.Text
            If searchString = "" Then
                MessageBox.Show("検索文字列を入力してください　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                SearchWeb()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies the same move-to-front update to both histories as a text search, refreshes the
    ''' combo box, and then calls executeProgram(6). The form closes afterwards only when
    ''' autoCloseWeb is set.
    ''' </summary>
    Public Sub SearchWeb()

        Dim i, j As Integer
        Dim searchCounterBackup As Integer = searchCounter

        If searchCounter >= 1 Then
            For i = 0 To searchCounter - 1
                If search(i) = searchString Then
                    For j = i To 1 Step -1
                        search(j) = search(j - 1)
                    Next
                    search(0) = searchString
                    GoTo next424
                End If
            Next i
        End If

        If searchCounter < searchMax Then
            searchCounter = searchCounter + 1
        End If

        For i = searchMax - 1 - 1 To 0 Step -1
            search(i + 1) = search(i)
        Next i
        search(0) = searchString

next424:
        If searchCounterBackup >= 1 Then
            For i = 0 To searchCounterBackup - 1
                If searchBackup(i) = searchString Then
                    For j = i To 1 Step -1
                        searchBackup(j) = searchBackup(j - 1)
                    Next
                    searchBackup(0) = searchString
                    GoTo next426
                End If
            Next i
        End If

        searchCounterBackup = searchCounterBackup + 1
        For i = searchMax - 1 - 1 To 0 Step -1
            searchBackup(i + 1) = searchBackup(i)
        Next i
        searchBackup(0) = searchString

next426:
        ComboBox1.Items.Clear()
        For i = 0 To searchCounter - 1
            ComboBox1.Items.Add(search(i))
        Next i

        executeProgram(6)

        If autoCloseWeb = True Then
            Me.Close()
        End If

    End Sub


End Class
