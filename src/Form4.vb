' Drives searching and paging in the text viewer. Two mouse handlers copy the dialog's options
' into shared fields, pick a direction from the mouse button and a routine from the selected tab,
' then call it. searchForward branches on searchType to find a text string, the next page-break
' entry, a run of blank lines, a multi-page jump or the next heading-annotation line, and then
' repaints through wWritePage with startLine set. Text searches also keep two most-recent-first
' word lists and reload ComboBox1 from one of them. Each failure shows a message in Form17,
' centred over Form1, and keeps that text in previousErrorMessage.
Partial Public Class Form4
    Inherits Form

    Friend WithEvents btnSearchColor As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkAutoCloseMidashi As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label

    ''' <summary>
    ''' A right click reverses this button's direction, so this handler calls the backward routines
    ''' on a right click and the forward ones otherwise. TabControl1 index 0 selects the viewer*
    ''' routines and any other tab selects the search* routines.
    ''' </summary>
    Private Sub btnSearchForward_MouseDown(sender As Object, e As MouseEventArgs) Handles btnSearchForward.MouseDown
        ' The dialog values are copied into shared fields before the search, so the routines read
        ' the fields rather than the controls. Form17 is closed first so that an earlier "not
        ' found" window does not stay over the new result.
        searchTextButtonClick = True
        chkSearchPictureChecked = chkSearchPicture.Checked
        nullLineNumber = Convert.ToInt32(numNullLineNumber.Value)
        fastMovePage = Convert.ToInt32(numFastMovePage.Value)
        Form17.Close()
        searchString = ComboBox1.Text

        '右ボタン　'90/4/18
        If e.Button = MouseButtons.Right Then


            If TabControl1.SelectedIndex = 0 Then
                viewerSearchBackward()
            Else
                searchBackward()
            End If
        Else
            If TabControl1.SelectedIndex = 0 Then
                viewerSearchForward()
            Else
                searchForward()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the forward handler: a left click searches backward and a right click searches
    ''' forward, with the same copying of options and the same choice by tab.
    ''' </summary>
    Private Sub btnSearchBackward_MouseDown(sender As Object, e As MouseEventArgs) Handles btnSearchBackward.MouseDown

        searchTextButtonClick = True
        chkSearchPictureChecked = chkSearchPicture.Checked
        nullLineNumber = Convert.ToInt32(numNullLineNumber.Value)
        fastMovePage = Convert.ToInt32(numFastMovePage.Value)

        Form17.Close()


        searchString = ComboBox1.Text

        '右ボタン' 90/4/18
        If e.Button = MouseButtons.Right Then


            If TabControl1.SelectedIndex = 0 Then
                viewerSearchForward()
            Else
                searchForward()
            End If
        Else
            If TabControl1.SelectedIndex = 0 Then
                viewerSearchBackward()
            Else
                searchBackward()
            End If
        End If
    End Sub
    Public Sub searchForward()  '███████████検索ルーチン████████████████████████

        Dim i As Integer, j As Integer, k As Integer
        Dim skip As Integer, s As String

        ' searchSetPosition is the screen row where a hit is placed: row 0 in mode 0, otherwise
        ' the middle row. For lineSize 10 the halves are equal, giving 4; for lineSize 11,
        ' Int(5.5) gives 5.
        If searchSetPositionMode = 0 Then
            searchSetPosition = 0
        Else

            If lineSize / 2 = Int(lineSize / 2) Then
                searchSetPosition = Int(lineSize / 2) - 1 '偶数の場合
            Else
                searchSetPosition = Int(lineSize / 2)
            End If
        End If
        Select Case searchType

            Case 1    '検索
                ' An empty string starts no search: OK in the prompt calls doSearchString instead,
                ' and Cancel does nothing.
                If searchString = "" Then
                    If MessageBox.Show("検索文字列または検索方法を指定してください　", "前方検索", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                        doSearchString()
                    End If
                Else
                    '*=*=*=*=*=テストモードの改変ブロック開始　'88/11/1
                    searchStringOld = searchString
                    Form1.Focus()

                    Dim skip2 As Integer      'Searchtextポインタの最大値をここに保存
                    ' skip2 keeps the word count from before this search, so the backup list below
                    ' is matched against the same number of entries.
                    skip2 = searchCounter

                    If searchCounter >= 1 Then        '1ワードでも登録されてるの?
                        ' The history is kept most-recent-first: a repeated word moves to slot 0
                        ' while the entries above it shift down one. With [a, b, c] and "c" found
                        ' at 2, the loop gives [a, a, b] and then [c, a, b]; the count does not
                        ' change.
                        For i = 0 To searchCounter - 1        '従来登録の検索ワードと同じかチェック
                            If search(i) = searchString Then        '同じなら最前面に移動
                                k = i
                                For j = k To 1 Step -1      '全ワードを一つずつずらして参照していく
                                    search(j) = search(j - 1)
                                Next
                                search(0) = searchString
                                GoTo SKIP6        'ワード登録済
                            End If
                        Next
                    End If

                    ' A new word raises the count only while it is below searchMax. The shift runs
                    ' from searchMax-2 downward, so the word in the last slot is dropped when the
                    ' list is full.
                    If searchCounter < searchMax Then searchCounter = searchCounter + 1        'バッファにあまりがあればポイントを進める

                    For i = searchMax - 1 - 1 To 0 Step -1      '従来登録と違っていればテキストポインターをすらして一つの余裕を作り最前面に追加
                        search(i + 1) = search(i)
                    Next
                    search(0) = searchString

SKIP6:
                    ' The same move-to-front or insert rule is applied to searchBackup, without
                    ' changing searchCounter.
                    If skip2 >= 1 Then
                        For i = 0 To skip2 - 1        '従来登録の検索ワードと同じかチェック
                            If searchBackup(i) = searchString Then        '同じなら最前面に移動
                                k = i
                                For j = k To 1 Step -1      '全ワードを一つずつずらして参照していく
                                    searchBackup(j) = searchBackup(j - 1)
                                Next
                                searchBackup(0) = searchString
                                GoTo SKIP5        'ワード登録済
                            End If
                        Next
                    End If
                    skip2 = skip2 + 1        'バッファにあまりがあればポイントを進める
                    For i = searchMax - 1 - 1 To 0 Step -1      '従来登録と違っていればテキストポインターをすらして一つの余裕を作り最前面に追加
                        searchBackup(i + 1) = searchBackup(i)
                    Next
                    searchBackup(0) = searchString
SKIP5:
                    '*=*=*=*=*=テストモードの改変ブロック終了　'88/11/1
                    ComboBox1.Items.Clear()
                    ' The combo box is rebuilt from search, so its order matches the new
                    ' most-recent-first order.
                    For i = 0 To searchCounter - 1
                        ComboBox1.Items.Add(search(i))
                    Next

                    ' A searchDirection of zero or below counts as a fresh search and becomes 1,
                    ' which starts at the current line itself. Any later call starts one line
                    ' further on, so the hit already shown is passed over.
                    If searchDirection <= 0 Then
                        searchDirection = 0
                    End If
                    searchDirection = searchDirection + 1

                    If searchSetPositionMode = 0 Then
                        If searchDirection = 1 Then
                            searchStartLine = startLine '  '88/3/19
                        Else
                            searchStartLine = startLine + 1
                        End If
                    Else
                        If searchDirection = 1 Then
                            searchStartLine = startLine + searchSetPosition
                        Else
                            searchStartLine = startLine + 1 + searchSetPosition
                        End If
                    End If


                    ' In centred mode with searchTimeCounter at 0, the offset is taken off again.
                    ' Example: startLine 100, searchSetPosition 4 and direction 1 give 104, then
                    ' back to 100.
                    If searchSetPositionMode = 1 Then
                        If searchTimeCounter = 0 Then
                            searchStartLine = searchStartLine - searchSetPosition
                        End If
                    End If

                    For i = searchStartLine To lastLine
                        ' Four consecutive lines are joined so that a string broken across display
                        ' lines can still be found; tabs are removed from the joined text.
                        s = selectVeiwerLineString(i) & selectVeiwerLineString(i + 1) & selectVeiwerLineString(i + 2) & selectVeiwerLineString(i + 3) '4段検索    '03/2/27

                        s = s & "$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$"
                        s = Replace(s, vbTab, "")

                        searchNum = 0
                        ' Only start positions inside line i (its length without tabs) are tried,
                        ' so a match must begin on this line but may run into the next three. Each
                        ' hit records a column, half the byte count of the line's prefix up to
                        ' viewYYPosition(i, k). It also records an indent offset of jisageNum/2,
                        ' or jiageOnce/2 when jiageOnce is above 0 and k is at or past
                        ' jiageOncePos.
                        For k = 1 To Len(Replace(selectVeiwerLineString(i), vbTab, ""))
                            If searchString = Mid(s, k, Len(searchString)) Then
                                searchPosition(searchNum) = fCountStringBytes(Strings.Left(line(i).dataStr, viewYYPosition(i, k))) / 2
                                '88/1/27
                                jisageOffset = line(i).jisageNum / 2
                                If line(i).jiageOnce > 0 And k >= line(i).jiageOncePos Then '91/12/1
                                    jisageOffset = line(i).jiageOnce / 2         '差 '91/12/1
                                End If


                                searchOffset(searchNum) = jisageOffset      '差 '91/12/1
                                searchNum = searchNum + 1


                            End If
                        Next k


                        If searchNum >= 1 Then
                            searchStartLine = i
                            startLine = i - searchSetPosition

                            skip = startLine
                            If startLine < 0 Then
                                searchSetShift = startLine
                                startLine = 0
                            Else
                                searchSetShift = 0
                            End If

                            ' searchMode is True only for the length of this draw.
                            searchMode = True
                            wWritePage(startLine)
                            searchMode = False

                            searchSetShift = 0   '追加'92/2/16
                            startLine = skip
                            Exit Sub
                        End If
                    Next

                    ' Reached when no line from searchStartLine to lastLine had a hit.
                    Form17.Show()
                    Form17.Label1.Text = "「" & searchString & "」 が見つかりません　"
                    previousErrorMessage = Form17.Label1.Text
                    '92/9/17 以上追加
                    Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
                End If

            ' Page-break entries are scanned in array order, and the first whose absolute value
            ' lies beyond startLine is taken. A non-negative entry is jumped to directly. A
            ' negative entry is used, negated, only when picture search is checked; otherwise the
            ' loop moves on to the next entry.
            Case 2    '87/12/24 △92/9/17
                For i = 0 To kaiPagePtr - 1       '09/11/21
                    If Math.Abs(kaiPageLine(i)) > startLine Then    '改正'91/9/10

                        skip = kaiPageLine(i)
                        If skip >= 0 Then
                            startLine = skip    '実ライン？
                            wWritePage(startLine)
                            Exit Sub
                        Else
                            If chkSearchPictureChecked = True Then
                                startLine = -skip    '実ライン？
                                wWritePage(startLine)
                                Exit Sub
                            End If
                        End If
                    End If
                Next

                Form17.Show()
                ' The message names both kinds only when picture entries could be chosen.
                If chkSearchPictureChecked = True Then
                    Form17.Label1.Text = "〈改ページ〉〈画像〉が見つかりません　"
                    previousErrorMessage = Form17.Label1.Text
                    '92/9/17 以上追加
                    Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
                Else
                    Form17.Label1.Text = "〈改ページ〉が見つかりません　"
                    previousErrorMessage = Form17.Label1.Text
                    '92/9/17 以上追加
                    Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
                End If


            Case 3    '空行'07/10/22
                ' Start one line below the current top, never below 0.
                skip = Math.Max(startLine + 1, 0)
                If skip > lastLine Then
                    Form17.Show()
                    Form17.Label1.Text = nullLineNumber & " 個以上連続する〈空行〉が見つかりません　"
                    previousErrorMessage = Form17.Label1.Text
                    '92/9/17 以上追加
                    Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)

                    Exit Sub
                End If

                '以下<空行出る前に行頭にスペースを含めて空行がある場合のみ対応コード>　'07/11/14
                '以下、行頭に字下スペースを入れて空行した場合と調整　'07/11/11
                While Trim(line(skip).dataStr) = ""        '行頭に字下を入れて空行をした場合の対処コード　'07/11/7 その02
                    skip = skip + 1
                    If skip > lastLine Then
                        Form17.Show()
                        Form17.Label1.Text = nullLineNumber & " 個以上連続する〈空行〉が見つかりません　"
                        previousErrorMessage = Form17.Label1.Text
                        '92/9/17 以上追加
                        Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
                        Exit Sub
                    End If
                End While

                While countNullLineForeward(skip) < nullLineNumber
                    skip = skip + 1
                    If skip > lastLine Then
                        Form17.Show()
                        Form17.Label1.Text = nullLineNumber & " 個以上連続する〈空行〉が見つかりません　"
                        previousErrorMessage = Form17.Label1.Text
                        '92/9/17 以上追加
                        Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
                        Exit Sub
                    End If

                End While
                ' Uses the same placement and negative clamp as the text search, with startLine
                ' restored from keepLine after drawing.
                startLine = skip
                Dim keepLine As Integer
                keepLine = startLine

                startLine = skip - searchSetPosition
                If startLine < 0 Then
                    searchSetShift = startLine
                    startLine = 0
                Else
                    searchSetShift = 0
                End If

                searchMode = True
                wWritePage(startLine)
                searchMode = False
                startLine = keepLine


            Case 4    '91/12/1
                Dim m As Integer, n As Integer
                ' m is first set to the first line of the next page, then rounded down to a block
                ' of fastMovePage pages and moved one block on. Example: lineSize 20, fastMovePage
                ' 3 and startLine 45 give Int(65/20)*20 = 60, then Int(60/60)*60 + 60 = 120.
                m = Int((startLine + lineSize) / lineSize) * lineSize     '取り決め'04/9/4
                m = Int(m / (fastMovePage * lineSize)) * (fastMovePage * lineSize) + fastMovePage * lineSize     '取り決め'04/9/4
                ' n is the first line of the last page; if m goes past it, the last page is shown
                ' with a message. With lastLine 110 and the numbers above, n = 100 and 120 > 100.
                n = Int(lastLine / lineSize) * lineSize
                If m > n Then
                    startLine = n

                    wWritePage(startLine)
                    Form17.Show()
                    Form17.Label1.Text = "最終ページです　"
                    previousErrorMessage = Form17.Label1.Text
                    '92/9/17 以上追加
                    Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)

                Else
                    startLine = m
                    wWritePage(startLine)
                End If

            Case 5     '見出し注記'90/5/20

                ' The first heading-annotation line after startLine, in array order, is shown with
                ' the same placement rule as a text hit. If there is none, the message below is
                ' shown.
                For i = 0 To midashiChuukiPtr - 1
                    If midashiChuukiLine(i) > startLine Then  ' 改正'91/9/11
                        skip = midashiChuukiLine(i)
                        startLine = skip
                        Dim keepLine As Integer
                        keepLine = startLine

                        startLine = skip - searchSetPosition

                        If startLine < 0 Then
                            searchSetShift = startLine
                            startLine = 0
                        Else
                            searchSetShift = 0
                        End If

                        searchMode = True
                        wWritePage(startLine)
                        searchMode = False
                        startLine = keepLine
                        Exit Sub
                    End If
                Next

                Form17.Show()
                Form17.Label1.Text = "〈見出し注記〉が見つかりません　"
                previousErrorMessage = Form17.Label1.Text
                '92/9/17 以上追加
                Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)

        End Select
    End Sub
    Public Function countNullLineForeward(llll As Integer) As Integer

        Dim i As Integer
        i = 0
        While Trim(line(llll).dataStr) = ""
            i = i + 1
            llll = llll + 1
            If llll > lastLine Then
                Exit While
            End If
        End While
        countNullLineForeward = i
    End Function
End Class
