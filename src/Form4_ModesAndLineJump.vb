' Handles the search dialog's mode switching, option checkboxes and page jumps. Each search-mode
' radio button stores a numeric code in the shared searchType, enables only the inputs that mode
' uses, and then calls setButtons. The checkbox and position handlers copy control state into
' shared settings fields that other code reads. The jump handlers turn a page number, a result row
' or an original line number into startLine and then call wWritePage to show the page from there.
' The form's size and position are saved when a resize or move ends.
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    '************************************************************************
    '*  検索形式
    '*     文字列検索
    '************************************************************************
    Private Sub rbnWordMode_Click(sender As System.Object, e As System.EventArgs) Handles rbnWordMode.Click
        ' String search (searchType 1) is the only mode that enables the result-list buttons and
        ' the web button, which is drawn black on white so it looks active. All page, blank-line
        ' and count inputs are turned off.
        If rbnWordMode.Checked = True Then
            searchType = 1

            btnSearchClear.Enabled = True
            btnSearchDelete.Enabled = True
            btnSearchSort.Enabled = True
            btnSearchWeb.Enabled = True
            btnSearchWeb.ForeColor = Color.Black
            btnSearchWeb.BackColor = Color.White

            'Ver2.17
            chkSearchPicture.Enabled = False
            Label2.Enabled = False
            numNullLineNumber.Enabled = False
            Label3.Enabled = False
            Label4.Enabled = False
            numFastMovePage.Enabled = False
            Label7.Enabled = False
            Label8.Enabled = False

            ' Selecting the whole query text before focusing lets the user type over the previous
            ' search at once.
            ComboBox1.SelectionStart = 0
            ComboBox1.SelectionLength = ComboBox1.Text.Length

            ComboBox1.Focus()

            setButtons()
        End If
    End Sub

    '************************************************************************
    '*  検索形式
    '*      改ページ
    '************************************************************************
    Private Sub rbnKaiPageMode_Click(sender As System.Object, e As System.EventArgs) Handles rbnKaiPageMode.Click

        ' Page-break mode (searchType 2) is the only mode that enables chkSearchPicture and
        ' Label2. The web button is greyed by hand with a Gainsboro foreground and the control
        ' background colour.
        If rbnKaiPageMode.Checked = True Then
            searchType = 2

            btnSearchClear.Enabled = False
            btnSearchDelete.Enabled = False
            btnSearchSort.Enabled = False
            btnSearchWeb.Enabled = False
            btnSearchWeb.ForeColor = Color.Gainsboro
            btnSearchWeb.BackColor = SystemColors.Control

            'Ver2.17
            chkSearchPicture.Enabled = True
            Label2.Enabled = True
            numNullLineNumber.Enabled = False
            Label3.Enabled = False
            Label4.Enabled = False
            numFastMovePage.Enabled = False
            Label7.Enabled = False
            Label8.Enabled = False

            setButtons()
        End If
    End Sub

    '************************************************************************
    '*  検索形式
    '*      見出し
    '************************************************************************
    Private Sub rbnMidashiChuukiMode_Click(sender As System.Object, e As System.EventArgs) Handles rbnMidashiChuukiMode.Click
        ' Heading mode uses code 5, not 3, so searchType values do not follow the order of the
        ' radio buttons. Label8 is the only extra control it enables.
        If rbnMidashiChuukiMode.Checked = True Then
            searchType = 5

            btnSearchClear.Enabled = False
            btnSearchDelete.Enabled = False
            btnSearchSort.Enabled = False
            btnSearchWeb.Enabled = False
            btnSearchWeb.ForeColor = Color.Gainsboro
            btnSearchWeb.BackColor = SystemColors.Control

            'Ver2.17
            chkSearchPicture.Enabled = False
            Label2.Enabled = False
            numNullLineNumber.Enabled = False
            Label3.Enabled = False
            Label4.Enabled = False
            numFastMovePage.Enabled = False
            Label7.Enabled = False
            Label8.Enabled = True

            setButtons()
        End If
    End Sub

    '************************************************************************
    '*  検索形式
    '*      空行
    '************************************************************************
    Private Sub rbnNullLineMode_Click(sender As System.Object, e As System.EventArgs) Handles rbnNullLineMode.Click
        ' Blank-line mode (searchType 3) enables the blank-line count input together with its two
        ' labels, Label3 and Label4.
        If rbnNullLineMode.Checked = True Then
            searchType = 3

            btnSearchClear.Enabled = False
            btnSearchDelete.Enabled = False
            btnSearchSort.Enabled = False
            btnSearchWeb.Enabled = False
            btnSearchWeb.ForeColor = Color.Gainsboro
            btnSearchWeb.BackColor = SystemColors.Control

            'Ver2.17
            chkSearchPicture.Enabled = False
            Label2.Enabled = False
            numNullLineNumber.Enabled = True
            Label3.Enabled = True
            Label4.Enabled = True
            numFastMovePage.Enabled = False
            Label7.Enabled = False
            Label8.Enabled = False

            setButtons()
        End If
    End Sub

    '************************************************************************
    '*  検索形式
    '*      数指定
    '************************************************************************
    Private Sub rbnFastMoveMode_Click(sender As System.Object, e As System.EventArgs) Handles rbnFastMoveMode.Click
        ' Count mode (searchType 4) enables numFastMovePage and its label, Label7. All other
        ' mode-specific inputs stay disabled.
        If rbnFastMoveMode.Checked = True Then
            searchType = 4

            btnSearchClear.Enabled = False
            btnSearchDelete.Enabled = False
            btnSearchSort.Enabled = False
            btnSearchWeb.Enabled = False
            btnSearchWeb.ForeColor = Color.Gainsboro
            btnSearchWeb.BackColor = SystemColors.Control

            'Ver2.17
            chkSearchPicture.Enabled = False
            Label2.Enabled = False
            numNullLineNumber.Enabled = False
            Label3.Enabled = False
            Label4.Enabled = False
            numFastMovePage.Enabled = True
            Label7.Enabled = True
            Label8.Enabled = False

            setButtons()
        End If
    End Sub

    '************************************************************************
    '*  ComboBox1をクリックしたときに、文字列検索に切り替える
    '************************************************************************
    Private Sub ComboBox1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseDown
        ' searchType is set before the check, so a mouse press on the combo always leaves string
        ' search selected, even when the radio button is already checked and the setup below is
        ' skipped.
        searchType = 1
        ' Setting Checked from code does not raise Click, so rbnWordMode_Click is called here to
        ' run its button setup.
        If rbnWordMode.Checked = False Then
            rbnWordMode.Checked = True
            rbnWordMode_Click(rbnWordMode, EventArgs.Empty)
        End If
    End Sub

    '************************************************************************
    '*  テキスト表示後閉じるの選択
    '************************************************************************
    Private Sub chkAutoCloseText_Click_1(sender As Object, e As System.EventArgs) Handles chkAutoCloseText.Click
        ' The checkbox has already toggled when Click fires, so the new state is the one stored.
        autoCloseText = chkAutoCloseText.Checked
    End Sub

    '************************************************************************
    '*　設定位置の変更
    '************************************************************************
    Private Sub rbnSetCenter_Click_1(sender As Object, e As System.EventArgs) Handles rbnSetCenter.Click
        ' Both position handlers have the same body and read rbnSetRight rather than their own
        ' sender. Either click gives mode 0 when the right button is checked and mode 1 otherwise.
        If rbnSetRight.Checked = True Then
            searchSetPositionMode = 0
            ' In mode 0, startLine is kept at zero or above.
            If startLine < 0 Then startLine = 0
        Else
            searchSetPositionMode = 1
        End If
        ' The shift, the timer counter and the position are cleared so the new mode starts from
        ' zero.
        searchSetShift = 0
        searchTimeCounter = 0
        searchSetPosition = 0
    End Sub

    ''' <summary>
    ''' Same logic as rbnSetCenter_Click_1: mode 0 for right, 1 otherwise, then the shift, counter
    ''' and position are reset.
    ''' </summary>
    Private Sub rbnSetRight_Click_1(sender As Object, e As System.EventArgs) Handles rbnSetRight.Click
        If rbnSetRight.Checked = True Then
            searchSetPositionMode = 0
            If startLine < 0 Then startLine = 0
        Else
            searchSetPositionMode = 1
        End If
        searchSetShift = 0
        searchTimeCounter = 0
        searchSetPosition = 0
    End Sub

    '************************************************************************
    '*  ウェブ表示後閉じるの選択
    '************************************************************************
    Private Sub chkAutoCloseWeb_Click(sender As Object, e As System.EventArgs) Handles chkAutoCloseWeb.Click
        ' Stores the checked state in autoCloseWeb each time the box is clicked.
        autoCloseWeb = chkAutoCloseWeb.Checked
    End Sub

    '************************************************************************
    '*　指定色ボタンのクリック
    '************************************************************************
    Private Sub btnSearchColor_Click(sender As Object, e As System.EventArgs) Handles btnSearchColor.Click
        'ColorDialogの呼出し
        ColorDialog1.CustomColors = customColors
        ' FromWin32 reads a COLORREF laid out as 0x00BBGGRR, so &HFF0000 opens the dialog on pure
        ' blue rather than on the last colour chosen.
        ColorDialog1.Color = ColorTranslator.FromWin32(&HFF0000)

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Labelへの色設定
            lblSearchColor.BackColor = Color.FromArgb(255, _
                      ColorDialog1.Color.R, _
                      ColorDialog1.Color.G, _
                      ColorDialog1.Color.B)
            ' Foreground and background get the same opaque colour, so the label shows a solid
            ' swatch and any text on it cannot be seen.
            lblSearchColor.ForeColor = Color.FromArgb(255, _
                      ColorDialog1.Color.R, _
                      ColorDialog1.Color.G, _
                      ColorDialog1.Color.B)

            ' The custom colours are kept so the dialog shows them the next time it opens. The RGB
            ' parts are read back from the label, whose alpha is forced to 255.
            customColors = ColorDialog1.CustomColors
            searchColor_R = lblSearchColor.BackColor.R
            searchColor_G = lblSearchColor.BackColor.G
            searchColor_B = lblSearchColor.BackColor.B
        End If
    End Sub

    '************************************************************************
    '*  ウィンドウサイズの変更処理
    '************************************************************************
    Private Sub Form4_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        ' ResizeEnd is raised when the user finishes a resize or a move, so the saved values are
        ' updated for both.
        searchFormWidth = Width
        searchFormHeight = Height
        searchFormLeft = Left
        searchFormTop = Top
    End Sub

    '************************************************************************
    '*  検索結果一覧で指定ラインへジャンプ
    '************************************************************************
    Private Sub ListView1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick

        ' The item at SelectedItems(0) is used, so at least one row must be selected when the
        ' double-click arrives.
        Dim s As New ListViewItem
        Dim Page As Integer
        s = ListView1.SelectedItems(0)      '可視の最上行の位置を取得

        'ページ番号の取得
        Page = Val(s.SubItems(1).Text)

        'ページ番号からラインを求める
        startLine = (Page - 1) * lineSize

        '指定ページの表示
        wWritePage(startLine)

        'ダイヤログを呼んだ画面に戻る
        If autoCloseMidashi = True Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Turns the one-based page number into a page index. For example, page 5 with a lineSize of 20
    ''' gives startLine 80, or 100 when the offset below applies.
    ''' </summary>
    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        Dim moveNum As Integer
        Dim mok As Integer

        mok = NumericUpDown1.Value - 1

        moveNum = mok

        ' And binds tighter than Or, so the page is shifted by one when leftOrRight is set, when
        ' blancPageExist is set, or when autoLeftOrRight and hanreiExist are both set.
        If leftOrRight = True Or _
            blancPageExist = True Or _
            autoLeftOrRight = True And hanreiExist = True Then
            moveNum += 1
        End If

        If moveNum < 0 Then moveNum = 0

        If moveNum < 0 Then startLine = 0
        If moveNum >= 0 And moveNum * lineSize <= lastLine Then startLine = moveNum * lineSize

        '最大ページ数を超えていた場合
        If moveNum * lineSize > lastLine Then
            moveToEndPage()
        End If
        wWritePage(startLine)
    End Sub

    '************************************************************************
    '*  行番号からページへ移動
    '*  元の行番号が同じページへ移動する
    '************************************************************************
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Finds the display page that holds an original line. The input is one-based, while
        ' orgLineNum is compared zero-based.
        Dim moveNum As Integer
        Dim mok As Integer
        Dim aftr As Integer

        mok = NumericUpDown2.Value - 1
        moveNum = mok
        ' The first display line that carries the wanted original number becomes startLine.
        For aftr = 0 To lastLine
            If line(aftr).orgLineNum = moveNum Then
                startLine = aftr
                GoTo WritePage
            End If
        Next
        ' No display line carries the number: the next one that is shown, or the last line.
        For aftr = 0 To lastLine - 1
            If line(aftr).orgLineNum > moveNum Then Exit For
        Next
        ' If the loop finds no greater number, it ends with aftr equal to lastLine, so the last
        ' line's number is used. For example, with numbers 10, 10, 12 and a target of 11, aftr
        ' stops at 2 and moveNum becomes 12.
        moveNum = line(aftr).orgLineNum

        ' The earliest display line carrying the substitute number becomes startLine.
        For aftr = 0 To lastLine
            If line(aftr).orgLineNum = moveNum Then
                startLine = aftr
                Exit For
            End If
        Next

WritePage:
        wWritePage(startLine)
    End Sub

    ''' <summary>
    ''' The flag set here is read by the result-list double-click to decide whether the dialog
    ''' closes after a jump.
    ''' </summary>
    Private Sub chkAutoCloseMidashi_Click(sender As System.Object, e As System.EventArgs) Handles chkAutoCloseMidashi.Click
        autoCloseMidashi = chkAutoCloseMidashi.Checked
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
