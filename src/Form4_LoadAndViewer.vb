' Runs a search and viewer window for the text shown in Form1. On load it restores its size,
' position, search history, search mode and font from shared variables, fills a heading list with
' page numbers, and sets the page and line counters from startLine. Its buttons and tab clicks
' then write back to those shared variables (startLine, searchType, searchString, xnumFontSize and
' others) and call routines such as wWritePage, searchForward and searchBackward. Word mode
' (searchType 1) decides which tab opens, whether the copy and web buttons can be used, the label
' colours and the tool-tip texts. Selected text in RichTextBox1, with its line breaks removed,
' feeds the word searches and the copy button.
Partial Public Class Form4
    Inherits Form

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Size = New Size(searchFormWidth, searchFormHeight)
        ComboBox1.ImeMode = MyImeStatus
        Me.DesktopLocation = New Point(searchFormLeft, searchFormTop)

        ' An owned form stays in front of its owner and is minimized with it, so the window is
        ' tied to Form1 in screen mode or when topMostFlag is set; otherwise it is detached and
        ' can fall behind Form1.
        If _bScreenMode Then
            Form1.AddOwnedForm(Me)
        Else
            If topMostFlag Then
                Form1.AddOwnedForm(Me)
            Else
                Form1.RemoveOwnedForm(Me)
            End If
        End If

        ' The bitmap is sized to the picture box and gets a small light gray rectangle outline at
        ' its top left corner. The pen and Graphics are disposed at once, but the bitmap is not,
        ' because it stays in use as the picture box image.
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g2d As Graphics = Graphics.FromImage(bmp)
        Dim p As New Pen(Color.LightGray, 1)
        g2d.DrawRectangle(p, 0, 0, 3, 36)
        p.Dispose()
        g2d.Dispose()
        PictureBox1.Image = bmp

        ' searchType values 1 to 5 each check one mode radio button; any other value leaves every
        ' mode button as the designer set it.
        Select Case searchType
            Case 1
                rbnWordMode.Checked = True
            Case 2
                rbnKaiPageMode.Checked = True
            Case 3
                rbnNullLineMode.Checked = True
            Case 4
                rbnFastMoveMode.Checked = True
            Case 5
                rbnMidashiChuukiMode.Checked = True
        End Select

        chkSearchPicture.Checked = chkSearchPictureChecked
        numNullLineNumber.Value = nullLineNumber
        numFastMovePage.Value = fastMovePage
        Dim i As Integer

        ComboBox1.Items.Clear()
        ' The history combo is rebuilt from the first searchCounter entries of search. search(0)
        ' is read into the text box even when searchCounter is 0 and the list stays empty.
        For i = 0 To searchCounter - 1
            ComboBox1.Items.Add(search(i))
        Next

        ComboBox1.Text = search(0)
        ' In word mode the whole search text is selected and the combo box gets focus, so typing
        ' at once replaces the previous word.
        If searchType = 1 Then
            ComboBox1.SelectionStart = 0
            ComboBox1.SelectionLength = ComboBox1.Text.Length
            Me.ActiveControl = ComboBox1
        End If
        ' Only 0 means right alignment; any other value of searchSetPositionMode checks the center
        ' button.
        If searchSetPositionMode = 0 Then
            rbnSetRight.Checked = True
            rbnSetCenter.Checked = False
        Else
            rbnSetRight.Checked = False
            rbnSetCenter.Checked = True
        End If

        btnSearchWeb.BackColor = Color.White
        btnSearchForward.BackColor = Color.FromArgb(215, 215, 255)
        btnSearchBackward.BackColor = Color.FromArgb(215, 215, 255)
        chkAutoCloseText.Checked = autoCloseText
        chkAutoCloseWeb.Checked = autoCloseWeb
        chkAutoCloseMidashi.Checked = autoCloseMidashi

        ' Back and fore colours are both set to the stored search colour, so the label shows as a
        ' plain colour swatch with no readable text.
        lblSearchColor.BackColor = Color.FromArgb(255, searchColor_R, searchColor_G, searchColor_B)
        lblSearchColor.ForeColor = Color.FromArgb(255, searchColor_R, searchColor_G, searchColor_B)
        setToolTip()
        ' StrConv with Wide turns the number into full-width digits to match the Japanese label
        ' text.
        Label9.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString, VbStrConv.Wide) & " point"
        ' The font size is kept in the range 8 to 30: each button is disabled once its limit is
        ' reached. For example, at 30 only btnDown stays enabled.
        If xnumFontSize > 8 Then
            btnDown.Enabled = True
        Else
            btnDown.Enabled = False
        End If
        If xnumFontSize < 30 Then
            btnUp.Enabled = True
        Else
            btnUp.Enabled = False
        End If

        ' Str gives a leading space for a non-negative number (12 becomes " 12"), which
        ' Single.Parse accepts, so fontSize2 holds the same value as a Single.
        Dim fontSize2 As Single = Single.Parse(Str(xnumFontSize))
        RichTextBox1.Font = New Font(RichTextBox1.Font.FontFamily.Name, fontSize2)

        ' The caret goes to the start with nothing selected before the page is written, so no
        ' earlier selection carries over.
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
        RichTextBox1.AutoWordSelection = False

        wWritePage(startLine)

        ' All three tool tips are cleared first, so when toolTipFlag is false no tool tip from an
        ' earlier layout remains.
        ToolTip1.SetToolTip(btnSearchWeb, "")
        ToolTip1.SetToolTip(btnSearchForward, "")
        ToolTip1.SetToolTip(btnSearchBackward, "")

        ' Word mode opens the first tab with navy labels, shows the copy button and enables web
        ' search. Any other mode opens the second tab with faded labels, hides the copy button and
        ' greys out the web button, while forward and backward search stay enabled in both cases.
        If searchType = 1 Then

            Label10.ForeColor = Color.Navy
            Label11.ForeColor = Color.Navy
            Label12.ForeColor = Color.Navy
            Label13.ForeColor = Color.Navy
            Label14.ForeColor = Color.Navy
            Label15.ForeColor = Color.Navy
            Label16.ForeColor = Color.Navy

            TabControl1.SelectedTab = TabPage1
            btnCopy.Show()
            btnCopy.Enabled = True
            btnHome.Enabled = True
            btnTop.Enabled = True
            btnTail.Enabled = True

            btnSearchWeb.Enabled = True
            btnSearchWeb.ForeColor = Color.Black
            btnSearchWeb.BackColor = Color.White
            btnSearchForward.Enabled = True
            btnSearchBackward.Enabled = True

            btnEnd.Enabled = True

            If toolTipFlag Then
                ToolTip1.SetToolTip(btnSearchWeb, "選択した語句を、WEBで検索")
                ToolTip1.SetToolTip(btnSearchForward, "選択した語句を、テキストの前方に向かって検索")
                ToolTip1.SetToolTip(btnSearchBackward, "選択した語句を、テキストの後方に向かって検索")
            End If

        Else

            Label10.ForeColor = Color.WhiteSmoke
            Label11.ForeColor = Color.WhiteSmoke
            Label12.ForeColor = Color.WhiteSmoke
            Label13.ForeColor = Color.WhiteSmoke
            Label14.ForeColor = Color.WhiteSmoke
            Label15.ForeColor = Color.WhiteSmoke
            Label16.ForeColor = Color.WhiteSmoke

            TabControl1.SelectedTab = TabPage2
            btnCopy.Hide()
            btnHome.Enabled = True
            btnTop.Enabled = True
            btnTail.Enabled = True

            btnSearchWeb.Enabled = False
            btnSearchWeb.ForeColor = Color.Gainsboro
            btnSearchWeb.BackColor = SystemColors.Control
            btnSearchForward.Enabled = True
            btnSearchBackward.Enabled = True

            btnEnd.Enabled = True

            If toolTipFlag Then
                ToolTip1.SetToolTip(btnSearchWeb, "選択した語句を、WEBで検索")
                ToolTip1.SetToolTip(btnSearchForward, "右クリックで逆方向に検索")
                ToolTip1.SetToolTip(btnSearchBackward, "右クリックで逆方向に検索")
            End If

        End If

        ' The heading column is padded with leading spaces and is 340 pixels wide, next to a 45
        ' pixel right-aligned page column.
        With ListView1
            .View = View.Details
            .Columns.Add("　　　　　　　　  　　　　　　　　    見出し", 340, HorizontalAlignment.Left)
            .Columns.Add("ページ", 45, HorizontalAlignment.Right)
            Dim linePos As Integer
            Dim lineKaipage As Integer
            ' Entries are read up to maxMidashiChuukiPtr inclusive, but the first empty string
            ' ends the list, so later entries are never shown.
            For i = 0 To maxMidashiChuukiPtr
                If midashiChuukiString(i) = "" Then
                    Exit For
                End If

                linePos = midashiChuukiLine(i)

                '**** ルビタグがある場合、削除する。ルビタグではないかっこがある場合、半角かっこに
                '**** 変換しておく。
                Dim onaji As Object = ""
                Dim tempString2 As String
                Dim cnt2 As Object = 1
                Dim rubiFlag As Object = 0
                Dim tempString As Object = midashiChuukiString(i)

                ' First pass: every character from an opening 《 through the matching 》 is dropped,
                ' and so is each ｜. An opening mark with no closing mark drops everything after
                ' it. For example, "A｜B《c》D" becomes "ABD".
                Do While cnt2 <= Len(tempString)
                    tempString2 = Mid(tempString, cnt2, 1)
                    cnt2 += 1
                    If tempString2 = "《" Then
                        rubiFlag = 1
                        tempString2 = ""
                    End If
                    If tempString2 = "》" Then
                        rubiFlag = 0
                        tempString2 = ""
                    End If
                    If rubiFlag = 1 Then
                        tempString2 = ""
                    End If
                    If tempString2 = "｜" Then
                        tempString2 = ""
                    End If
                    onaji = onaji & tempString2
                Loop
                tempString = onaji
                ' Annotation brackets are rewritten as 《 》 so the second pass strips them the same
                ' way. For example, "A［＃b］C" becomes "A《b》C" and then "AC". A lone ］ also becomes
                ' 》, and that mark is simply removed.
                tempString = Replace(tempString, "［＃", "《")
                tempString = Replace(tempString, "］", "》")
                onaji = ""
                cnt2 = 1
                rubiFlag = 0
                Do While cnt2 <= Len(tempString)
                    tempString2 = Mid(tempString, cnt2, 1)
                    cnt2 += 1
                    If tempString2 = "《" Then
                        rubiFlag = 1
                        tempString2 = ""
                    End If
                    If tempString2 = "》" Then
                        rubiFlag = 0
                        tempString2 = ""
                    End If
                    If rubiFlag = 1 Then
                        tempString2 = ""
                    End If
                    If tempString2 = "｜" Then
                        tempString2 = ""
                    End If
                    onaji = onaji & tempString2
                Loop
                ' The second argument is the image index, set to the row number i, so row i uses
                ' image i of the list's image list, if one is set.
                .Items.Add(onaji, i)
                lineKaipage = linePos
                lineKaipage = CInt(Int(lineKaipage / lineSize) + 1)
                .Items(i).SubItems.Add(lineKaipage)
            Next
            ' i is still 0 here only when no heading row was added: either the first entry was
            ' empty, or maxMidashiChuukiPtr was below 0 and the loop body never ran. Two
            ' placeholder rows then show the notice that the text has no headings.
            If i = 0 Then
                .Items.Add("　", 0)
                .Items.Add("　　　    　　　 〈このテキストには、見出し注記がありません〉", 1)
            End If
        End With

        ' When the text is laid out left or right, has a blank page, or has an automatic layout
        ' with a front notes page, page 0 is also allowed. Otherwise the minimum stays 1. The page
        ' number uses the same formula as the heading list.
        If leftOrRight = True Or blancPageExist = True Or (autoLeftOrRight And hanreiExist) Then
            NumericUpDown1.Value = Int(startLine / lineSize) + 1
            NumericUpDown1.Minimum = 0
        Else
            NumericUpDown1.Value = Int(startLine / lineSize) + 1
            NumericUpDown1.Minimum = 1
        End If
        ' orgLineNum is zero-based, so 1 is added to show a one-based original line number for the
        ' line at startLine.
        NumericUpDown2.Value = line(startLine).orgLineNum + 1

    End Sub

    Private Sub btnHome_Click(sender As Object, e As EventArgs) Handles btnHome.Click
        ' The option values are copied back to the shared variables before the page is redrawn, so
        ' edits made on the option tabs are kept.
        chkSearchPictureChecked = chkSearchPicture.Checked
        nullLineNumber = numNullLineNumber.Value
        fastMovePage = numFastMovePage.Value
        startLine = homeLine
        wWritePage(startLine)
    End Sub

    Private Sub btnShowGraphics_Click(sender As Object, e As EventArgs)

        ' Form1's picture boxes 7, 8 and 9 are aligned to PictureBox1 after it is moved to the
        ' top, so they stay in line before fileShowGraphic runs.
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
        fileShowGraphic()
    End Sub

    Private Sub ComboBox1_TextChanged(sender As Object, e As EventArgs) Handles ComboBox1.TextChanged
        ' searchString follows every edit in the combo box, so the search routines always see the
        ' current text without reading the control.
        searchString = ComboBox1.Text
    End Sub

    Private Sub btnTop_Click(sender As Object, e As EventArgs) Handles btnTop.Click
        moveToTopPage()
        ' After the move, menuOK is reset and the picture box scroll position returns to 0.
        ' btnTail below does the same after moving to the end page.
        menuOK = 0
        PictureBox1.Top = 0
    End Sub

    Private Sub btnTail_Click(sender As Object, e As EventArgs) Handles btnTail.Click
        moveToEndPage()
        menuOK = 0
        PictureBox1.Top = 0
    End Sub

    Private Sub ComboBox1_Click(sender As Object, e As EventArgs) Handles ComboBox1.Click
        ' Clicking the combo box switches to word mode if another mode is active. The buttons for
        ' the search word list are enabled, the picture, blank line and fast move options are
        ' disabled, and the text is selected and focused before setButtons updates the rest.
        If rbnWordMode.Checked = False Then
            rbnWordMode.Checked = True
            searchType = 1
            btnSearchClear.Enabled = True
            btnSearchDelete.Enabled = True
            btnSearchSort.Enabled = True
            btnSearchWeb.Enabled = True
            btnSearchWeb.ForeColor = Color.Black
            btnSearchWeb.BackColor = Color.White
            chkSearchPicture.Enabled = False
            Label2.Enabled = False
            numNullLineNumber.Enabled = False
            Label3.Enabled = False
            Label4.Enabled = False
            numFastMovePage.Enabled = False
            Label7.Enabled = False
            Label8.Enabled = False
            ComboBox1.SelectionStart = 0
            ComboBox1.SelectionLength = ComboBox1.Text.Length
            ComboBox1.Focus()
            setButtons()
        End If
    End Sub

    Sub viewerSearchForward()

        Form17.Close()
        searchViewerWidth = Me.Width
        searchViewerHeight = Me.Height

        Dim searchWordString As String
        ' The CrLf pairs are removed first, then any lone CR or LF, so a selection across lines
        ' becomes one search word. For example, "ab" + CrLf + "cd" becomes "abcd".
        searchWordString = Replace(RichTextBox1.SelectedText, vbCrLf, "")
        searchWordString = Replace(searchWordString, vbCr, "")
        searchWordString = Replace(searchWordString, vbLf, "")
        ' The window's size and position are saved again only when there is a word to search for,
        ' so an empty selection leaves the saved left and top unchanged.
        If Len(searchWordString) > 0 Then
            searchViewerWidth = Me.Width
            searchViewerHeight = Me.Height
            searchViewerLeft = Me.Left
            searchViewerTop = Me.Top
            ComboBox1.Text = searchWordString
            ' Passing True keeps the word on the clipboard after the application exits.
            Clipboard.SetDataObject(searchWordString, True)
            ' Setting ComboBox1.Text raises TextChanged only when the text differs, so
            ' searchString is assigned directly to cover an unchanged word.
            searchString = searchWordString
            btnSearchBackward.Enabled = True
            btnSearchForward.Enabled = True
            btnSearchWeb.Enabled = True
            btnSearchWeb.ForeColor = Color.Black
            btnSearchWeb.BackColor = Color.White
            btnSearchForward.Focus()
            ' The button position is in client coordinates, so PointToScreen converts it before
            ' the mouse cursor is moved 36 pixels right and 13 down from the button's top left
            ' corner.
            Dim p As Point = Me.PointToScreen(New Point(btnSearchForward.Left + 36, btnSearchForward.Top + 13))
            Cursor.Position = p
            TabControl1.SelectedTab = TabPage2

            ' Word mode is forced before searchForward is called, whatever mode was selected
            ' before.
            rbnWordMode.Checked = True
            searchType = 1

            searchForward()

        Else
            MessageBox.Show("語句を選択するか、検索方法を指定してください", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    Sub viewerSearchBackward()

        Form17.Close()
        searchViewerWidth = Me.Width
        searchViewerHeight = Me.Height

        Dim searchWordString As String
        ' Same steps as viewerSearchForward, but the focus and cursor go to the backward button
        ' and searchBackward is called.
        searchWordString = Replace(RichTextBox1.SelectedText, vbCrLf, "")
        searchWordString = Replace(searchWordString, vbCr, "")
        searchWordString = Replace(searchWordString, vbLf, "")
        If Len(searchWordString) > 0 Then
            searchViewerWidth = Me.Width
            searchViewerHeight = Me.Height
            searchViewerLeft = Me.Left
            searchViewerTop = Me.Top
            ComboBox1.Text = searchWordString
            Clipboard.SetDataObject(searchWordString, True)
            searchString = searchWordString
            btnSearchBackward.Enabled = True
            btnSearchForward.Enabled = True
            btnSearchWeb.Enabled = True
            btnSearchWeb.ForeColor = Color.Black
            btnSearchWeb.BackColor = Color.White
            btnSearchBackward.Focus()
            Dim p As Point = Me.PointToScreen(New Point(btnSearchBackward.Left + 36, btnSearchBackward.Top + 13))
            Cursor.Position = p
            TabControl1.SelectedTab = TabPage2

            rbnWordMode.Checked = True
            searchType = 1

            searchBackward()

        Else
            MessageBox.Show("語句を選択するか、検索方法を指定してください", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click

        Form17.Close()
        searchViewerWidth = Me.Width
        searchViewerHeight = Me.Height

        Dim searchWordString As String
        searchWordString = Replace(RichTextBox1.SelectedText, vbCrLf, "")
        searchWordString = Replace(searchWordString, vbCr, "")
        searchWordString = Replace(searchWordString, vbLf, "")

        ' Clipboard.SetText rejects an empty string, so the length check must come first. A
        ' successful copy sets word mode and closes the window.
        If Len(searchWordString) > 0 Then
            Clipboard.SetText(searchWordString)
            searchType = 1
            Me.Close()
        Else
            MessageBox.Show("語句を選択してください", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        ' The size goes up only below 30, but fontSizeCall is set, Form39 is shown and the font is
        ' reapplied even at the limit.
        If xnumFontSize < 30 Then
            xnumFontSize = xnumFontSize + 1
        End If
        fontSizeCall = 2
        Form39.Show()
        Label9.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString, VbStrConv.Wide) & " point"
        If xnumFontSize > 8 Then
            btnDown.Enabled = True
        Else
            btnDown.Enabled = False
        End If
        If xnumFontSize < 30 Then
            btnUp.Enabled = True
        Else
            btnUp.Enabled = False
        End If

        ' The same Str and Single.Parse conversion as on load rebuilds the font with the new size,
        ' and the selection is cleared afterwards.
        Dim fontSize2 As Single = Single.Parse(Str(xnumFontSize))
        RichTextBox1.Font = New Font(RichTextBox1.Font.FontFamily.Name, fontSize2)
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        ' Mirrors btnUp_Click: the size goes down only above 8, then the label, button states and
        ' font are refreshed the same way.
        If xnumFontSize > 8 Then
            xnumFontSize = xnumFontSize - 1
        End If
        fontSizeCall = 2
        Form39.Show()
        Label9.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString, VbStrConv.Wide) & " point"
        If xnumFontSize > 8 Then
            btnDown.Enabled = True
        Else
            btnDown.Enabled = False
        End If
        If xnumFontSize < 30 Then
            btnUp.Enabled = True
        Else
            btnUp.Enabled = False
        End If

        Dim fontSize2 As Single = Single.Parse(Str(xnumFontSize))
        RichTextBox1.Font = New Font(RichTextBox1.Font.FontFamily.Name, fontSize2)
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' This runs on a click on the tab control, not on a change of selected index, so it reads the
    ''' index as it stands after the click. The tool tips are cleared first and only set again for
    ''' tabs 0 to 2 when toolTipFlag is set.
    ''' </summary>
    Private Sub TabControl1_click(sender As Object, e As EventArgs) Handles TabControl1.Click

        ToolTip1.SetToolTip(btnSearchWeb, "")
        ToolTip1.SetToolTip(btnSearchForward, "")
        ToolTip1.SetToolTip(btnSearchBackward, "")

        Select Case TabControl1.SelectedIndex
            ' Tab 0 is the text tab: it always gets the full word mode layout, with the copy and
            ' web buttons enabled and navy labels, whatever searchType is.
            Case 0
                btnSearchWeb.Show()
                btnSearchForward.Show()
                btnSearchBackward.Show()
                btnCopy.Show()
                btnCopy.Enabled = True
                btnHome.Enabled = True
                btnTop.Enabled = True
                btnTail.Enabled = True
                btnSearchWeb.Enabled = True
                btnSearchWeb.ForeColor = Color.Black
                btnSearchWeb.BackColor = Color.White
                btnSearchForward.Enabled = True
                btnSearchBackward.Enabled = True
                btnEnd.Enabled = True
                Label10.ForeColor = Color.Navy
                Label11.ForeColor = Color.Navy
                Label12.ForeColor = Color.Navy
                Label13.ForeColor = Color.Navy
                Label14.ForeColor = Color.Navy
                Label15.ForeColor = Color.Navy
                Label16.ForeColor = Color.Navy
                If toolTipFlag Then
                    ToolTip1.SetToolTip(btnSearchWeb, "選択した語句を、WEBで検索")
                    ToolTip1.SetToolTip(btnSearchForward, "選択した語句を、テキストの前方に向かって検索")
                    ToolTip1.SetToolTip(btnSearchBackward, "選択した語句を、テキストの後方に向かって検索")
                End If

                '### どんなときでもコンボボックスを使えるようにする
            Case 1
                ComboBox1.Hide()
                ComboBox1.Show()
                ComboBox1.Focus()
                Label10.ForeColor = Color.WhiteSmoke
                Label11.ForeColor = Color.WhiteSmoke
                Label12.ForeColor = Color.WhiteSmoke
                Label13.ForeColor = Color.WhiteSmoke
                Label14.ForeColor = Color.WhiteSmoke
                Label15.ForeColor = Color.WhiteSmoke
                Label16.ForeColor = Color.WhiteSmoke
                ' On tabs 1 and 2 the web button is usable only in word mode. The forward and
                ' backward search buttons stay enabled in every mode, and their tool tips tell
                ' that a right click searches the other way.
                If searchType = 1 Then
                    btnSearchWeb.Show()
                    btnSearchForward.Show()
                    btnSearchBackward.Show()
                    btnCopy.Hide()
                    btnHome.Enabled = True
                    btnTop.Enabled = True
                    btnTail.Enabled = True
                    btnSearchWeb.Enabled = True
                    btnSearchWeb.ForeColor = Color.Black
                    btnSearchWeb.BackColor = Color.White
                    btnSearchForward.Enabled = True
                    btnSearchBackward.Enabled = True
                    btnEnd.Enabled = True
                Else
                    btnSearchWeb.Show()
                    btnSearchForward.Show()
                    btnSearchBackward.Show()
                    btnCopy.Hide()
                    btnHome.Enabled = True
                    btnTop.Enabled = True
                    btnTail.Enabled = True
                    btnSearchWeb.Enabled = False
                    btnSearchWeb.ForeColor = Color.Gainsboro
                    btnSearchWeb.BackColor = SystemColors.Control
                    btnSearchForward.Enabled = True
                    btnSearchBackward.Enabled = True
                    btnEnd.Enabled = True
                End If

                If toolTipFlag Then
                    ToolTip1.SetToolTip(btnSearchWeb, "選択した語句を、WEBで検索")
                    ToolTip1.SetToolTip(btnSearchForward, "右クリックで逆方向に検索")
                    ToolTip1.SetToolTip(btnSearchBackward, "右クリックで逆方向に検索")
                End If

            Case 2
                Label10.ForeColor = Color.WhiteSmoke
                Label11.ForeColor = Color.WhiteSmoke
                Label12.ForeColor = Color.WhiteSmoke
                Label13.ForeColor = Color.WhiteSmoke
                Label14.ForeColor = Color.WhiteSmoke
                Label15.ForeColor = Color.WhiteSmoke
                Label16.ForeColor = Color.WhiteSmoke
                If searchType = 1 Then
                    btnSearchWeb.Show()
                    btnSearchForward.Show()
                    btnSearchBackward.Show()
                    btnCopy.Hide()
                    btnHome.Enabled = True
                    btnTop.Enabled = True
                    btnTail.Enabled = True
                    btnSearchWeb.Enabled = True
                    btnSearchWeb.ForeColor = Color.Black
                    btnSearchWeb.BackColor = Color.White
                    btnSearchForward.Enabled = True
                    btnSearchBackward.Enabled = True
                    btnEnd.Enabled = True
                Else
                    btnSearchWeb.Show()
                    btnSearchForward.Show()
                    btnSearchBackward.Show()
                    btnCopy.Hide()
                    btnHome.Enabled = True
                    btnTop.Enabled = True
                    btnTail.Enabled = True
                    btnSearchWeb.Enabled = False
                    btnSearchWeb.ForeColor = Color.Gainsboro
                    btnSearchWeb.BackColor = SystemColors.Control
                    btnSearchForward.Enabled = True
                    btnSearchBackward.Enabled = True
                    btnEnd.Enabled = True
                End If

                If toolTipFlag Then
                    ToolTip1.SetToolTip(btnSearchWeb, "選択した語句を、WEBで検索")
                    ToolTip1.SetToolTip(btnSearchForward, "右クリックで逆方向に検索")
                    ToolTip1.SetToolTip(btnSearchBackward, "右クリックで逆方向に検索")
                End If

            ' Tabs 3 and 4 hide all three search buttons and the copy button, leaving only the
            ' move and end buttons. Any other tab index changes nothing apart from clearing the
            ' tool tips.
            Case 3
                Label10.ForeColor = Color.WhiteSmoke
                Label11.ForeColor = Color.WhiteSmoke
                Label12.ForeColor = Color.WhiteSmoke
                Label13.ForeColor = Color.WhiteSmoke
                Label14.ForeColor = Color.WhiteSmoke
                Label15.ForeColor = Color.WhiteSmoke
                Label16.ForeColor = Color.WhiteSmoke
                btnCopy.Hide()
                btnHome.Enabled = True
                btnTop.Enabled = True
                btnTail.Enabled = True
                btnSearchWeb.Hide()
                btnSearchForward.Hide()
                btnSearchBackward.Hide()
                btnEnd.Enabled = True

            Case 4
                Label10.ForeColor = Color.WhiteSmoke
                Label11.ForeColor = Color.WhiteSmoke
                Label12.ForeColor = Color.WhiteSmoke
                Label13.ForeColor = Color.WhiteSmoke
                Label14.ForeColor = Color.WhiteSmoke
                Label15.ForeColor = Color.WhiteSmoke
                Label16.ForeColor = Color.WhiteSmoke
                btnCopy.Hide()
                btnHome.Enabled = True
                btnTop.Enabled = True
                btnTail.Enabled = True
                btnSearchWeb.Hide()
                btnSearchForward.Hide()
                btnSearchBackward.Hide()
                btnEnd.Enabled = True
        End Select


    End Sub

End Class
