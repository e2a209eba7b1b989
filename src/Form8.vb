''' <summary>
''' Loads a help text file into txtHelp and lets the user step its font size between 8 and 30
''' points. The load handler and both size buttons run the same sequence: set the size label and
''' button states, rebuild the font, build the file path, set ownership by Form1, then read the file
''' line by line. Window size and position come from the shared helpWidth, helpHeight, helpTop and
''' helpLeft values on load and are written back on closing, so the next showing reopens with the
''' same geometry. If the file is missing, an error box appears and the form closes.
''' </summary>
Public Class Form8
    Private Sub Form8_Load(sender As Object, e As EventArgs) Handles Me.Load
        'ヘルプウィンドウの初期化
        setToolTip()                                'ツールアップ
        Me.Text = helpFileTitle                     'ヘルプファイルの表題
        txtHelp.DeselectAll()                       'フォーカスを最初の行へ
        txtHelp.SelectionStart = 0
        txtHelp.SelectionLength = 0

        ' The size is shown in full-width digits, so a size of 12 appears as "１２".
        Label1.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString, VbStrConv.Wide) & " point"
        ' 8 and 30 are the limits. At 8 only btnUp is enabled, at 30 only btnDown is enabled, and
        ' between them both buttons are enabled.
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

        txtHelp.Top = 0
        txtHelp.Left = 0
        txtHelp.Text = ""

        Dim flNumber As Single
        Dim helpContainer As String
        Dim aLine As String
        Dim fileHandle As Integer

        '半角数字を数値へ変換
        flNumber = Single.Parse(Str(xnumFontSize))
        ' Str puts a leading space before non-negative values, so 12 becomes " 12", and
        ' Single.Parse accepts that whitespace. Only the size changes; the current font family
        ' name is kept.
        txtHelp.Font = New Font(txtHelp.Font.FontFamily.Name, flNumber)

        'ヘルプウィンドウの大きさと位置の設定
        Me.Size = New Size(helpWidth, helpHeight)
        ' These values were written by form8_formclosing on an earlier showing, so the window
        ' reopens where it was last left.
        Me.Top = helpTop
        Me.Left = helpLeft

        'アプリケーションパスの取得
        helpContainer = GetAppPath()

        'パス修正
        If Strings.Right(helpContainer, 1) <> "\" Then
            ' Ensures exactly one separator before the file name, so "C:\App" becomes "C:\App\"
            ' while "C:\App\" is left as it is.
            helpContainer = helpContainer & "\"
        End If

        helpContainer = helpContainer + helpFileName  'ヘルプファイルのフルパス

        'ヘルプウィンドウの重なりを調整
        If _bScreenMode Then
            ' When _bScreenMode or topMostFlag is set, the form becomes owned by Form1 and stays
            ' above it. Otherwise the ownership is removed.
            Form1.AddOwnedForm(Me)
        Else
            If topMostFlag = True Then
                Form1.AddOwnedForm(Me)
            Else
                Form1.RemoveOwnedForm(Me)
            End If
        End If

        'ヘルプファイルのロッドとセットを実行
        If Dir(helpContainer) <> "" Then
            ' Control reaches this line only when Dir returned a non-empty match. FreeFile picks
            ' an unused file number for the legacy file functions.
            fileHandle = FreeFile()
            FileOpen(fileHandle, helpContainer, OpenMode.Input)

            ' 最後のバイトまで読み込む
            aLine = ""
            Do Until EOF(fileHandle)
                ' LineInput drops each line terminator, so vbCrLf is appended again. The text
                ' therefore always ends with a CRLF, even when the file does not.
                aLine = aLine + LineInput(fileHandle) & vbCrLf
            Loop
            FileClose(fileHandle)
            txtHelp.Text = aLine
            ' The caret is reset after the text is assigned so the view opens at the first line.
            txtHelp.SelectionStart = 0
            txtHelp.SelectionLength = 0
        Else
            MessageBox.Show("ヘルプファイル " & helpFileName & " がありません", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If
    End Sub

    Public Sub form8_formclosing(sender As Object,
                                 e As FormClosingEventArgs) Handles Me.FormClosing
        'ウィンドウの大きさと位置を記録
        helpWidth = Me.Width
        helpHeight = Me.Height
        helpTop = Me.Top
        helpLeft = Me.Left

    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        'ヘルプウィンドウの初期化
        If xnumFontSize < 30 Then
            ' The size only increments below 30, so repeated clicks stop there. The button is also
            ' disabled below once 30 is reached.
            xnumFontSize = xnumFontSize + 1
        End If
        ' fontSizeCall is set to 1 and Form39 is shown on every click, even when the size is
        ' already at the limit and did not change.
        fontSizeCall = 1
        Form39.Show()
        Me.Text = helpFileTitle                     'ヘルプファイルの表題
        txtHelp.DeselectAll()                       'フォーカスを最初の行へ
        txtHelp.SelectionStart = 0
        txtHelp.SelectionLength = 0

        Label1.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString, VbStrConv.Wide) & " point"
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

        ' From here the load sequence repeats, except that the saved window size and position are
        ' not reapplied, so the user's current geometry stays.
        txtHelp.Top = 0
        txtHelp.Left = 0
        txtHelp.Text = ""

        Dim flNumber As Single
        Dim helpContainer As String
        Dim aLine As String
        Dim fileHandle As Integer

        '半角数字を数値へ変換
        flNumber = Single.Parse(Str(xnumFontSize))
        txtHelp.Font = New Font(txtHelp.Font.FontFamily.Name, flNumber)

        'アプリケーションパスの取得
        helpContainer = GetAppPath()

        'パス修正
        If Strings.Right(helpContainer, 1) <> "\" Then
            helpContainer = helpContainer & "\"
        End If

        helpContainer = helpContainer + helpFileName  'ヘルプファイルのフルパス

        'ヘルプウィンドウの重なりを調整
        If _bScreenMode Then
            Form1.AddOwnedForm(Me)
        Else
            If topMostFlag = True Then
                Form1.AddOwnedForm(Me)
            Else
                Form1.RemoveOwnedForm(Me)
            End If
        End If

        'ヘルプファイルのロッドとセットを実行
        If Dir(helpContainer) <> "" Then
            ' The file is read again on every click, so any change to it on disk appears after a
            ' size change.
            fileHandle = FreeFile()
            FileOpen(fileHandle, helpContainer, OpenMode.Input)

            ' 最後のバイトまで読み込む
            aLine = ""
            Do Until EOF(fileHandle)
                aLine = aLine + LineInput(fileHandle) & vbCrLf
            Loop
            FileClose(fileHandle)
            txtHelp.Text = aLine
            txtHelp.SelectionStart = 0
            txtHelp.SelectionLength = 0
        Else
            MessageBox.Show("ヘルプファイル " & helpFileName & " がありません", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If


    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        'ヘルプウィンドウの初期化
        If xnumFontSize > 8 Then
            ' The size only decrements above 8, keeping it at 8 or more. btnDown is disabled once
            ' 8 is reached.
            xnumFontSize = xnumFontSize - 1
        End If
        fontSizeCall = 1
        Form39.Show()
        Me.Text = helpFileTitle                     'ヘルプファイルの表題
        txtHelp.DeselectAll()                       'フォーカスを最初の行へ
        txtHelp.SelectionStart = 0
        txtHelp.SelectionLength = 0

        Label1.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString, VbStrConv.Wide) & " point"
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

        txtHelp.Top = 0
        txtHelp.Left = 0
        txtHelp.Text = ""

        Dim flNumber As Single
        Dim helpContainer As String
        Dim aLine As String
        Dim fileHandle As Integer

        '半角数字を数値へ変換
        flNumber = Single.Parse(Str(xnumFontSize))
        txtHelp.Font = New Font(txtHelp.Font.FontFamily.Name, flNumber)

        'アプリケーションパスの取得
        helpContainer = GetAppPath()

        'パス修正
        If Strings.Right(helpContainer, 1) <> "\" Then
            helpContainer = helpContainer & "\"
        End If

        helpContainer = helpContainer + helpFileName  'ヘルプファイルのフルパス

        'ヘルプウィンドウの重なりを調整
        If _bScreenMode Then
            Form1.AddOwnedForm(Me)
        Else
            If topMostFlag = True Then
                Form1.AddOwnedForm(Me)
            Else
                Form1.RemoveOwnedForm(Me)
            End If
        End If

        'ヘルプファイルのロッドとセットを実行
        If Dir(helpContainer) <> "" Then
            fileHandle = FreeFile()
            FileOpen(fileHandle, helpContainer, OpenMode.Input)

            ' 最後のバイトまで読み込む
            aLine = ""
            Do Until EOF(fileHandle)
                aLine = aLine + LineInput(fileHandle) & vbCrLf
            Loop
            FileClose(fileHandle)
            txtHelp.Text = aLine
            txtHelp.SelectionStart = 0
            txtHelp.SelectionLength = 0
        Else
            MessageBox.Show("ヘルプファイル " & helpFileName & " がありません", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If
    End Sub
End Class
