' Lets the user browse web pages in an embedded browser and load a chosen page into the main
' reader, either directly or after saving it as a text file. Pages come from the clipboard, the
' combo box history list, four configured home pages or the back and forward buttons, and each
' navigation first sets the process user agent and suppresses script errors. WebBrowser1_Navigated
' keeps a back/forward history in Url with UrlIndex and maxUrlIndex, while setComboBoxList keeps
' ComboBox1 in most-recent-first order. Much of the state it reads and writes, such as thisUrl,
' OpenPageUrl and the home page URLs, lives outside this form. Handlers call setMessage_buttons
' after changing that state, so the labels and button states match it again.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Public Class Form25
    ''''''                              URLを開く フォーム                      ''''''

    ''''''  WebBrowser1の表示エラー対策 ''''''
    Private Const URLMON_OPTION_USERAGENT As Integer = &H10000001
    Private Const USERAGENT As String = "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; YTB730)"
    ''' <summary>
    ''' Ansi marshalling fits the length argument taken from USERAGENT.Length, because the string is
    ''' plain ASCII with one byte per character; the return value is ignored at every call.
    ''' </summary>
    <DllImport("urlmon.dll", CharSet:=CharSet.Ansi)> _
    Private Shared Function UrlMkSetSessionOption(ByVal intOption As Integer, ByVal str As String, ByVal intLength As Integer, ByVal intReserved As Integer) As Integer
    End Function
    ''' <summary>
    ''' Local file the page is downloaded to before it is loaded into the reader. btnOpen_Click sets
    ''' it and btnSave_Click writes to it again, so saving relies on Open having run first.
    ''' </summary>
    Private OpenUrlPath As String
    ''' <summary>
    ''' Decoded text of the page downloaded in btnSave_Click, used only to find the title for the
    ''' suggested file name.
    ''' </summary>
    Private pageText As String
    Private downloadZipPath As String
    Private downloadTextPath As String
    Private downloadHtmlPath As String
    Private downloadPagePath As String
    ''' <summary>
    ''' True while a back or forward click is navigating, so WebBrowser1_Navigated shows the stored
    ''' entry instead of adding a new one; that handler resets it.
    ''' </summary>
    Public buttonMode As Boolean
    ''''' WebBrowser1表示のナビゲート用関連'''''
    Public Url() As String
    ''' <summary>
    ''' Position in Url of the page on screen; -1 before the first navigation.
    ''' </summary>
    Public UrlIndex As Integer
    ''' <summary>
    ''' Index of the last valid entry in Url, held as a string and used in numeric comparisons and
    ''' through CInt; -1 means the history is empty.
    ''' </summary>
    Public maxUrlIndex As String
    ''' <summary>
    ''' URL handled by the last Navigated event, used to ignore a repeat event for the same page.
    ''' </summary>
    Private previousUrl As String
    ''' <summary>
    ''' URL last loaded into the reader by btnOpen_Click. btnSave_Click downloads this address, not
    ''' thisUrl, so browsing elsewhere after opening does not change what is saved.
    ''' </summary>
    Private openedPageUrl As String = ""
    ''''''URLダウンロード用
    Public downloadFile As String
    Public htmlType As Integer
    ''''''コンボボックス用
    Public begininngUrlFlag As Boolean
    ''' <summary>
    ''' Cap for the history list. comboBoxList has indices 0 to 500, one slot more than the cap, so
    ''' setComboBoxList can build a list with one new URL added before trimming it to 500.
    ''' </summary>
    Public comboBoxLisMaxNumber As Integer = 500
    Public comboBoxList(500) As String
    ''' <summary>
    ''' Places the form at the top-left with the remembered size, starts with an empty history, and
    ''' greys out Back, Forward and Save until a page is opened.
    ''' </summary>
    Private Sub Form25_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' フォームの位置とサイズ
        Me.DesktopLocation = New Point(0, 0)
        Me.Size = New Size(urlFormWidth, urlFormHeight)
        Me.Text = "URLを開く"
        '
        ''''''''' ナビゲート用関連 ''''''''''
        UrlIndex = -1
        maxUrlIndex = -1
        btnBack.Enabled = False
        btnFore.Enabled = False
        btnSave.Enabled = False
        btnSave.ForeColor = Color.Gainsboro
        btnSave.BackColor = System.Drawing.SystemColors.Control
        buttonMode = False
        ''''''''' クリップボード文字列取得 ''''''''''
        clipboardText = Clipboard.GetText
        If InStr(clipboardText, vbCrLf) > 0 Then clipboardText = Microsoft.VisualBasic.Left(clipboardText, InStr(clipboardText, vbCrLf) - 1)
    End Sub
    ''' <summary>
    ''' Runs each time the form is shown and chooses the first page: a URL on the clipboard,
    ''' otherwise the fallbacks in setComboBoxText_Jump_Open.
    ''' </summary>
    Private Sub Form25_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Hiding the form also raises this event; there is nothing to do then.
        If Me.Visible = False Then
            Exit Sub
        End If
        begininngUrlFlag = True
        ''''''''' クリップボード文字列取得 ''''''''''
        clipboardText = Clipboard.GetText
        If InStr(clipboardText, vbCrLf) > 0 Then clipboardText = Microsoft.VisualBasic.Left(clipboardText, InStr(clipboardText, vbCrLf) - 1)
        ' クリプボードの文字列確認してURL開くか
        If Len(clipboardText) >= 13 And (Microsoft.VisualBasic.Left(clipboardText, 7) = "http://" Or Microsoft.VisualBasic.Left(clipboardText, 8) = "https://") Then
            'コンボボックスにクリプボード文字列SET
            ComboBox1.Text = clipboardText
            '本文表示
            If thisUrl = "" Then
                ' The clipboard URL is navigated only when no page is current yet; if thisUrl is
                ' already set, the combo box shows the clipboard text but the browser stays where
                ' it was.
                thisUrl = ComboBox1.Text
                '''''''''' IE8対策 ''''''''
                WebBrowser1.ScriptErrorsSuppressed = True
                ' The user agent is set before each Navigate so the request carries it, and script
                ' errors are suppressed on both sides of the call.
                UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
                WebBrowser1.Navigate(New Uri(thisUrl))
                WebBrowser1.ScriptErrorsSuppressed = True
                '[DraroDorで読む]ボタンEnabled
                btnOpen.Enabled = True
                btnOpen.ForeColor = Color.Black
                btnOpen.BackColor = Color.White
                btnOpen.Focus()
                btnJump.Enabled = True
            Else
                thisUrl = thisUrl
            End If
        Else
            setComboBoxText_Jump_Open()
        End If
        '--------- 初期ホームページ名設定ボタン Visible設定-------
        setMessage_buttons()

        ' Each home page button is enabled only when its configured URL is non-empty; these states
        ' are refreshed only here.
        btnHomePage1.Enabled = True
        btnHomePage2.Enabled = True
        btnHomePage3.Enabled = True
        btnHomePage4.Enabled = True
        If homePageUrl1 = "" Then btnHomePage1.Enabled = False
        If homePageUrl2 = "" Then btnHomePage2.Enabled = False
        If homePageUrl3 = "" Then btnHomePage3.Enabled = False
        If homePageUrl4 = "" Then btnHomePage4.Enabled = False

    End Sub

    ''' <summary>
    ''' Closes the Form27 instance, returns focus to the main form and hides this one instead of
    ''' closing it, so the history and list remain for the next showing.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Form27.Close() ''''  置かせる
        Form1.Focus()
        Me.Hide()

    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        OpenUrlPath = GetAppPath() & "\$openurlhtml$.html"  ' 画面表示用一時テキストファイル
        ' Addresses shorter than 8 characters are ignored without a message.
        If Len(thisUrl) < 8 Then
            Exit Sub
        End If
        ' Any download failure, including an address WebClient rejects, shows one message and
        ' leaves the reader untouched.
        Try
            Using WC As New System.Net.WebClient()
                WC.DownloadFile(thisUrl, OpenUrlPath)
            End Using
            realDownloadFileName = thisUrl
        Catch
            MessageBox.Show("指定されたURLを開けませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        newArchiveMode = 0
        ' currentCommand is switched to "url" before loadFile and restored when loadFile returns
        ' 0, so a failed load leaves the previous command in place.
        previousCommand = currentCommand
        currentCommand = "url"
        If loadFile(OpenUrlPath) = 0 Then
            currentCommand = previousCommand
            Exit Sub
        End If
        menuOK = 0
        ' The three other picture boxes are aligned to PictureBox1 after its top is set to 0.
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
        Form1.TrackBar1.Visible = True
        Form1.書庫内ファイルAToolStripMenuItem.Enabled = False
        startLine = 0
        resetShiori()
        folderFileCount = 0
        archiveFileCount = 0
        wWritePage(startLine)
        btnSave.Enabled = True
        btnSave.ForeColor = Color.Black
        btnSave.BackColor = Color.White
        ' Form27 is shown modally only while xchkUrlSaveFlag is False.
        If xchkUrlSaveFlag = False Then
            Dim f27 As New Form27
            f27.ShowDialog()
        End If
        '---コンボボックスにURLリストセット 及び URL書き込み
        setComboBoxList(thisUrl)
        ' The opened URL moves to the front of the history list, and openedPageUrl records it for
        ' btnSave_Click.
        ComboBox1.Text = thisUrl
        OpenPageUrl = thisUrl
        openedPageUrl = thisUrl
        '--- ボタンメッセージ設定----
        setMessage_buttons()
        btnSave.Focus()
    End Sub

    ''' <summary>
    ''' After the user confirms (Cancel is the default button), empties the list and picks a page to
    ''' show through setComboBoxText_Jump_Open.
    ''' </summary>
    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click
        If MessageBox.Show("URLリストをすべて消去しますか？　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            ComboBox1.Items.Clear()
            btnDeleteAll.Enabled = False
            btnDeleteOne.Enabled = False
            setComboBoxText_Jump_Open()
        End If
        setMessage_buttons()
        btnOpen.Focus()

    End Sub

    ''' <summary>
    ''' Removes every list entry equal to the combo box text, then shows the new first entry, or
    ''' uses the startup fallbacks if the list is now empty.
    ''' </summary>
    Private Sub btnDeleteOne_Click(sender As Object, e As EventArgs) Handles btnDeleteOne.Click
        If ComboBox1.Items.Count > 0 Then
            Dim listCount = ComboBox1.Items.Count
            Dim loopCount As Integer
            Dim counter1 As Integer = 0
            ' Kept entries are copied in order to the shared urlText array; for the list [a, b, a]
            ' with text a, only b is kept, so all copies go at once.
            For loopCount = 0 To (listCount - 1)
                If (ComboBox1.GetItemText(ComboBox1.Items(loopCount))) <> ComboBox1.Text Then
                    urlText(counter1) = ComboBox1.GetItemText(ComboBox1.Items(loopCount))
                    counter1 += 1
                End If
            Next
            ComboBox1.Items.Clear()
            For loopCount = 0 To counter1 - 1
                ComboBox1.Items.Add(urlText(loopCount))
            Next
            If ComboBox1.Items.Count = 0 Then
                btnDeleteAll.Enabled = False
                btnDeleteOne.Enabled = False
                setComboBoxText_Jump_Open()
            Else
                btnDeleteAll.Enabled = True
                btnDeleteOne.Enabled = True
                ComboBox1.Text = ComboBox1.Items(0)
                btnOpen.Enabled = True
                btnOpen.ForeColor = Color.Black
                btnOpen.BackColor = Color.White
                btnOpen.Focus()
            End If
            '''''''''' 本文表示 ####
            '''''''''' IE8対策 ''''''''
            If ComboBox1.Items.Count > 0 Then
                ' Only a non-empty list navigates here, because the empty case has already
                ' navigated in setComboBoxText_Jump_Open.
                WebBrowser1.ScriptErrorsSuppressed = True
                UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
                WebBrowser1.Navigate(New Uri(ComboBox1.Text))
                WebBrowser1.ScriptErrorsSuppressed = True
                thisUrl = ComboBox1.Text
            End If
            setMessage_buttons()
        End If
    End Sub

    ''' <summary>
    ''' Moving the pointer off the combo box refreshes the buttons, so typed text is picked up
    ''' without a change event.
    ''' </summary>
    Private Sub ComboBox1_MouseLeave(sender As Object, e As EventArgs) Handles ComboBox1.MouseLeave
        setMessage_buttons()
    End Sub

    ''' <summary>
    ''' Fetches openedPageUrl again and decodes it to find its title. It lets the user choose a .txt
    ''' name, copies the temporary text file there, and reloads it as a new file while keeping the
    ''' current bookmarks and start line.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim urlFileName As String
        Dim counter1 As Integer = 0
        Form27.Close()
        Try
            ''''''' テキストファイルで保存 ''''''
            Using WC As New System.Net.WebClient()
                ' Overwrites the same file btnOpen_Click wrote, so OpenUrlPath must already hold a
                ' path.
                WC.DownloadFile(openedPageUrl, OpenUrlPath)
            End Using
            Dim fs As New System.IO.FileStream(OpenUrlPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' Length - 1 is the upper bound, giving an array exactly the size of the file; a
            ' zero-byte file gives an empty array.
            Dim data(fs.Length - 1) As Byte
            fs.Read(data, 0, data.Length)
            fs.Close()
            ' テキストファイルのエンコーディング（文字コード）判別
            Dim encode As System.Text.Encoding = GetCode(data)
            Dim streamText As New System.Text.StringBuilder
            Dim encodeText As String
            Dim sr As System.IO.StreamReader
            ' Matching is on the code page returned by GetCode. Any other encoding is read as
            ' Shift_JIS.
            Select Case encode.CodePage
                Case 51932
                    encodeText = "euc-jp"
                Case 50220
                    encodeText = "iso-2022-jp"
                Case 65001
                    encodeText = "utf-8"
                Case Else 'それ以外はShift_JISとする（デフォルト）
                    encodeText = "Shift_Jis"
            End Select
            ' Each line is right-trimmed and rejoined with CRLF, so trailing spaces are dropped
            ' and every line ends in CRLF.
            sr = New System.IO.StreamReader(OpenUrlPath, System.Text.Encoding.GetEncoding(encodeText))
            Do While sr.Peek() >= 0
                streamText.Append(RTrim(sr.ReadLine()) & vbCrLf)
            Loop
            sr.Close()
            pageText = streamText.ToString()
        Catch
            MessageBox.Show("指定されたURLを開けませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        '''''''' コンボボックス初期化、UrlText設定  ''''''''
        Dim listCount = ComboBox1.Items.Count
        Dim loopCount As Integer
        Dim counter As Integer = 0
        ' Same removal as btnDeleteOne_Click, but keyed on openedPageUrl, which is then put first.
        ' At most urlCountLimit - 1 older entries follow: with a limit of 100 and 150 kept
        ' entries, counter becomes 99 and the list holds 100 items.
        For loopCount = 0 To (listCount - 1)
            If (ComboBox1.GetItemText(ComboBox1.Items(loopCount))) <> openedPageUrl Then
                urlText(counter) = ComboBox1.GetItemText(ComboBox1.Items(loopCount))
                counter += 1
            End If
        Next
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add(openedPageUrl)
        If counter > (urlCountLimit - 1) Then counter = urlCountLimit - 1
        For loopCount = 0 To counter - 1
            ComboBox1.Items.Add(urlText(loopCount))
        Next
        '''''''''''''''''''''
        '''''''' 保存用URLファイル名決定 ''''''''
        Dim startTitle As Integer = InStr(pageText.ToLower, "<title>")
        Dim endTitle As Integer = InStr(pageText.ToLower, "</title>")
        '------- 保存ファイル名処理 --------
        If startTitle > 0 And endTitle > 0 Then
            ' Mid starts just after the 7 characters of "<title>". For "<title>Abc</title>" at
            ' position 1, endTitle is 11 and the length is 11 - 1 - 7 = 3, which gives "Abc.txt".
            urlFileName = Trim(Microsoft.VisualBasic.Mid(pageText, startTitle + 7, endTitle - startTitle - 7)) & ".txt"
        Else
            urlFileName = ".txt"
        End If
        ' An empty or all-space title also yields ".txt" and takes this path.
        If urlFileName = ".txt" Then
            '-------- タイトル文字列が取れない場合のファイル名は "url+拡張子" -------
            urlFileName = System.IO.Path.GetFileName(openedPageUrl)
            ' The last path segment of the URL, minus its extension, becomes the name:
            ' ".../novel.html" gives "novel.txt".
            urlFileName = Microsoft.VisualBasic.Left(urlFileName, Len(urlFileName) - Len(System.IO.Path.GetExtension(urlFileName))) & ".txt"
        End If
        '--- To Zen  ----
        urlFileName = Replace(urlFileName, "/", "／")
        ' Together with the / replacement above, characters Windows forbids in file names become
        ' full-width forms, and a double quote becomes a single quote.
        urlFileName = Replace(urlFileName, "\", "￥")
        urlFileName = Replace(urlFileName, ":", "：")
        urlFileName = Replace(urlFileName, "|", "｜")
        urlFileName = Replace(urlFileName, "*", "＊")
        urlFileName = Replace(urlFileName, "?", "？")
        urlFileName = Replace(urlFileName, "<", "＜")
        urlFileName = Replace(urlFileName, ">", "＞")
        urlFileName = Replace(urlFileName, Chr(34), "'")
        '---
        SaveFileDialog1.Filter = "テキストファイル(*.txt)|*.txt"
        ' The dialog opens in the folder last saved to; downloadDirectory is updated after each
        ' successful save.
        SaveFileDialog1.InitialDirectory = downloadDirectory
        SaveFileDialog1.FileName = urlFileName
        SaveFileDialog1.Title = "ファイル名の入力"
        '（名前を付けて保存）ダイアログボックスを表示  
        Dim result As DialogResult = SaveFileDialog1.ShowDialog()
        'ダイアログボックスが[保存]ボタンで閉じられたか確認  
        If result = Windows.Forms.DialogResult.OK Then
            ' The chosen file is deleted first because File.Copy does not overwrite. The copy
            ' source is the fixed temporary text file in the application folder.
            System.IO.File.Delete(SaveFileDialog1.FileName)
            System.IO.File.Copy(GetAppPath() & "\$$$DraroDorTemporaryFile$$$.txt", SaveFileDialog1.FileName)
            downloadDirectory = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
            hideAndCloseWindows()
            ' Bookmarks and the start line are stored before loadFile and restored after it, so
            ' the reopened file shows the same position.
            lastShiori1 = shiori(0)
            lastShiori2 = shiori(1)
            lastShiori3 = shiori(2)
            lastShiori4 = shiori(3)
            lastStartLine = startLine
            newOpenFilePath = SaveFileDialog1.FileName
            Dim path As String = newOpenFilePath
            previousCommand = currentCommand
            ' As in btnOpen_Click, the "url-newopen" command is restored when loadFile returns 0.
            currentCommand = "url-newopen"
            If loadFile(path) = 0 Then
                currentCommand = previousCommand
                Exit Sub
            End If
            makeFolderFileList(newOpenFilePath)

            ' Save stays disabled until another page is opened.
            btnSave.Enabled = False
            btnSave.ForeColor = Color.Gainsboro
            btnSave.BackColor = System.Drawing.SystemColors.Control
            menuOK = 0
            Form1.PictureBox1.Top = 0
            Form1.PictureBox7.Top = Form1.PictureBox1.Top
            Form1.PictureBox8.Top = Form1.PictureBox1.Top
            Form1.PictureBox9.Top = Form1.PictureBox1.Top
            Form1.TrackBar1.Visible = True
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
    End Sub

    ''' <summary>
    ''' Steps back one entry but never below 0; buttonMode makes Navigated reuse this entry instead
    ''' of adding a new one.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        UrlIndex -= 1
        If UrlIndex < 0 Then UrlIndex = 0
        buttonMode = True
        thisUrl = Url(UrlIndex)
        '''''''''  IE8対策 ''''''''
        WebBrowser1.ScriptErrorsSuppressed = True
        UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
        WebBrowser1.Navigate(New Uri(thisUrl))
        WebBrowser1.ScriptErrorsSuppressed = True
        '''''''''''''''''''''''''''''
        setMessage_buttons()
        btnOpen.Focus()
    End Sub

    ''' <summary>
    ''' No upper bound check is made here, because Navigated disables Forward when UrlIndex equals
    ''' maxUrlIndex.
    ''' </summary>
    Private Sub btnFore_Click(sender As Object, e As EventArgs) Handles btnFore.Click
        UrlIndex += 1
        buttonMode = True
        thisUrl = Url(UrlIndex)
        '''''''''  IE8対策 ''''''''
        WebBrowser1.ScriptErrorsSuppressed = True
        UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
        WebBrowser1.Navigate(New Uri(thisUrl))
        WebBrowser1.ScriptErrorsSuppressed = True
        '''''''''''''''''''''''''''''
        setMessage_buttons()
        btnOpen.Focus()
    End Sub

    ''' <summary>
    ''' Stores the new size for the next Load.
    ''' </summary>
    Private Sub Form25_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        urlFormWidth = Me.Width
        urlFormHeight = Me.Height
    End Sub

    ''' <summary>
    ''' Updates the history after each completed navigation, then the buttons, title and combo box.
    ''' </summary>
    Private Sub WebBrowser1_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        If buttonMode = False Then
            thisUrl = WebBrowser1.Url.ToString()
            ' A repeat event for the same URL is ignored, which also skips the button and title
            ' updates below.
            If thisUrl <> "" And previousUrl = thisUrl Then
                Exit Sub
            End If
            ' At the end of the history the URL is appended; from the middle, later entries are
            ' discarded first. For [a, b, c] at index 0, navigating to d sets maxUrlIndex to 1 and
            ' stores d there, giving [a, d].
            If UrlIndex = maxUrlIndex Then
                maxUrlIndex += 1
                UrlIndex = maxUrlIndex
            Else
                maxUrlIndex = UrlIndex
                maxUrlIndex += 1
                UrlIndex = maxUrlIndex
            End If
            ' ReDim Preserve resizes Url to maxUrlIndex + 1 slots, so discarded forward entries
            ' also leave the array.
            ReDim Preserve Url(CInt(maxUrlIndex))
            Url(UrlIndex) = thisUrl
        End If
        buttonMode = False

        '''' Backボタン　Enabled
        If UrlIndex = 0 Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
        '''' Foreボタン　Enabled
        If UrlIndex = maxUrlIndex Then
            btnFore.Enabled = False
        Else
            btnFore.Enabled = True
        End If
        ''''''''   Form25.Text設定 ''''''''
        Me.Text = (UrlIndex + 1).ToString & "/" & (maxUrlIndex + 1).ToString & ": " & WebBrowser1.Document.Title.ToString
        previousUrl = thisUrl  '''' thisUrl設定
        ComboBox1.Text = thisUrl
        btnOpen.Enabled = True
        btnOpen.ForeColor = Color.Black
        btnOpen.BackColor = Color.White
        setMessage_buttons()
        btnOpen.Focus()
    End Sub

    ''' <summary>
    ''' Navigates to the typed or selected text. An address New Uri rejects shows a message, but
    ''' thisUrl and the Open button are still updated.
    ''' </summary>
    Private Sub btnJump_Click(sender As Object, e As EventArgs) Handles btnJump.Click
        ''''''' 入力エリアが空白でないか
        If ComboBox1.Text <> "" Then
            ''''''''''' IE8対策 ''''''''
            WebBrowser1.ScriptErrorsSuppressed = True
            UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
            Try
                WebBrowser1.Navigate(New Uri(ComboBox1.Text))
            Catch
                MessageBox.Show("ページが見つかりません", "URLを開く", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            WebBrowser1.ScriptErrorsSuppressed = True
            thisUrl = ComboBox1.Text
            btnOpen.Enabled = True : btnOpen.ForeColor = Color.Black : btnOpen.BackColor = Color.White ' Mono: Navigated が来ないのでここで読めるようにする
            setMessage_buttons()
            btnOpen.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Navigates to the combo box text if it parses as an absolute URL and moves it to the front of
    ''' the list, except on the first click after the form is shown.
    ''' </summary>
    Private Sub ComboBox1_click(sender As Object, e As EventArgs) Handles ComboBox1.Click
        ''''''''' ロード時の処理
        ''''''''' Loadイベントルーチンで何故かComboBox1.Textに値が入ってきているため

        If begininngUrlFlag = True Then
            begininngUrlFlag = False
            setMessage_buttons()
            Exit Sub
        End If
        ''''''''''''''''''''''''''''''''''''
        '''''''''' IE8対策 ''''''''''
        Dim clickUri As Uri = Nothing
        If Not Uri.TryCreate(ComboBox1.Text, UriKind.Absolute, clickUri) Then Exit Sub
        thisUrl = ComboBox1.Text
        WebBrowser1.ScriptErrorsSuppressed = True
        UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
        WebBrowser1.Navigate(clickUri)
        WebBrowser1.ScriptErrorsSuppressed = True
        '''''''''''''''''''''''''''''''''''''''
        If ComboBox1.Items.Count = 0 OrElse ComboBox1.Items(0) <> thisUrl Then setComboBoxList(thisUrl)
        ComboBox1.Text = thisUrl
        setMessage_buttons()

    End Sub

    ''' <summary>
    ''' The four home page handlers differ only in which homePageUrl they pass; Navigate gets the
    ''' string, and the button is disabled when that string is empty.
    ''' </summary>
    Private Sub btnHomePage1_Click(sender As Object, e As EventArgs) Handles btnHomePage1.Click
        '''''''''' IE8対策 ''''''''
        WebBrowser1.ScriptErrorsSuppressed = True
        UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
        WebBrowser1.Navigate(homePageUrl1)
        WebBrowser1.ScriptErrorsSuppressed = True
        '''''''''''''''''''''''''''''
        thisUrl = homePageUrl1
        ComboBox1.Text = thisUrl
        setMessage_buttons()
        btnOpen.Focus()

    End Sub

    Private Sub btｍHomePage2_Click(sender As Object, e As EventArgs) Handles btnHomePage2.Click
        WebBrowser1.ScriptErrorsSuppressed = True
        UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
        WebBrowser1.Navigate(homePageUrl2)
        WebBrowser1.ScriptErrorsSuppressed = True
        '''''''''''''''''''''''''''''
        thisUrl = homePageUrl2
        ComboBox1.Text = thisUrl
        setMessage_buttons()
        btnOpen.Focus()

    End Sub

    Private Sub btnHomePage3_Click(sender As Object, e As EventArgs) Handles btnHomePage3.Click
        '''''''''' IE8対策 ''''''''
        WebBrowser1.ScriptErrorsSuppressed = True
        UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
        WebBrowser1.Navigate(homePageUrl3)
        WebBrowser1.ScriptErrorsSuppressed = True
        '''''''''''''''''''''''''''''
        thisUrl = homePageUrl3
        ComboBox1.Text = thisUrl
        setMessage_buttons()
        btnOpen.Focus()
    End Sub

    Private Sub btnHomePage4_Click(sender As Object, e As EventArgs) Handles btnHomePage4.Click
        '''''''''' IE8対策 ''''''''
        WebBrowser1.ScriptErrorsSuppressed = True
        UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
        WebBrowser1.Navigate(homePageUrl4)
        WebBrowser1.ScriptErrorsSuppressed = True
        '''''''''''''''''''''''''''''
        thisUrl = homePageUrl4
        ComboBox1.Text = thisUrl
        setMessage_buttons()
        btnOpen.Focus()

    End Sub

    ''' <summary>
    ''' Shows Form35 modally with this form as owner; the home page button states refresh only on
    ''' the next VisibleChanged.
    ''' </summary>
    Private Sub btnHomePageOption_Click(sender As Object, e As EventArgs) Handles btnHomePageOption.Click
        Dim frm35 As New Form35
        frm35.ShowDialog(Me)
        btnOpen.Focus()
    End Sub
    ''' <summary>
    ''' Recomputes labels and enabled states from thisUrl, OpenPageUrl, the list contents and the
    ''' shared setting flags, then returns focus to the browser.
    ''' </summary>
    Sub setMessage_buttons()
        '------- 保存案内メッセージ -------
        If thisUrl <> OpenPageUrl Or OpenPageUrl = "" Then
            Label1.Text = "[DraroDorで読む] と、URLが上のコンボボックスのリスト（既読リスト）に追加登録されます"
        Else
            Label1.Text = "[テキストとして保存] すると履歴に追加され、次回起動時に再現表示されます"
        End If
        '------- 消去ボタン処理 -------
        If ComboBox1.Items.Count = 0 Then
            btnDeleteOne.Enabled = False
            btnDeleteAll.Enabled = False
        Else
            btnDeleteOne.Enabled = True
            btnDeleteAll.Enabled = True
        End If
        '------- ページ移動ボタン----
        If Len(ComboBox1.Text) >= 13 And (Microsoft.VisualBasic.Left(ComboBox1.Text, 7) = "http://" Or Microsoft.VisualBasic.Left(ComboBox1.Text, 8) = "https://") Then
            btnJump.Enabled = True
            btnHomePageOption.Enabled = True
        Else
            btnJump.Enabled = False
            btnHomePageOption.Enabled = False
        End If

        ' Jump turns grey with white text when valid text differs from thisUrl, meaning the typed
        ' address is not yet shown.
        If Len(ComboBox1.Text) >= 13 And (Microsoft.VisualBasic.Left(ComboBox1.Text, 7) = "http://" Or Microsoft.VisualBasic.Left(ComboBox1.Text, 8) = "https://") And ComboBox1.Text <> thisUrl Then
            btnJump.BackColor = Color.Gray
            btnJump.ForeColor = Color.White
        Else
            If Application.RenderWithVisualStyles Then
                btnJump.UseVisualStyleBackColor = True
            Else
                btnJump.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            End If
            btnJump.ForeColor = Color.Black
        End If

        '------- 改行削除処理 -------
        If startingFlag = True Then
            btnDeleteKaigyou.Enabled = False
        Else
            btnDeleteKaigyou.Enabled = True
        End If
        ' The nonAozora label is inverted: False shows as enabled, unlike the two labels below.
        If nonAozora = False Then
            lblNonAozora.Text = "有効"
        Else
            lblNonAozora.Text = "無効"
        End If
        If xchkClipJoinFlag = True Then
            lblDeleteKaigyou.Text = "有効"
        Else
            lblDeleteKaigyou.Text = "無効"
        End If
        '------- かっこルビ    -------
        If kakkoRuby = True Then
            lblKakkoRuby.Text = "有効"
        Else
            lblKakkoRuby.Text = "無効"
        End If
        WebBrowser1.Focus()
    End Sub
    '''' 履歴にあるURLアクセス時に履歴内でURLを1番目に移動
    Sub orderComboBoxList(ByVal XUrl As String)
        ' Moves XUrl to the front only if it is already in the list; a URL not in the list is not
        ' added.
        Dim listCount = ComboBox1.Items.Count
        Dim counter As Integer
        For counter = 0 To (listCount - 1)
            If ComboBox1.Items(counter) = XUrl Then
                setComboBoxList(XUrl)
                Exit Sub
            End If
        Next
        WebBrowser1.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the list with XUrl first. plusFlag is 1 until XUrl is met, then 0, so earlier
    ''' entries shift down one slot and later ones keep their index: [a, b, c] with XUrl b gives [b,
    ''' a, c].
    ''' </summary>
    Sub setComboBoxList(ByVal XUrl As String)
        Dim listCount = ComboBox1.Items.Count
        Dim counter1, counter2 As Integer
        Dim plusFlag As Integer = 1
        comboBoxList(0) = XUrl
        For counter1 = 0 To (listCount - 1)
            counter2 = counter1
            If ComboBox1.Items(counter1) = XUrl Then
                plusFlag = 0
            Else
                comboBoxList(counter2 + plusFlag) = ComboBox1.Items(counter1)
            End If
        Next
        ' A new URL adds one item. Past 500 a message appears and the count is cut to 500,
        ' dropping the last and oldest entry.
        listCount = (listCount + plusFlag)
        ComboBox1.Items.Clear()
        If listCount > comboBoxLisMaxNumber Then
            MessageBox.Show("既読リスト内のURLが制限数(500)に達しました。" & vbCrLf & "これ以後は、古いURLから消去されていきます。", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            listCount = comboBoxLisMaxNumber
        End If
        For counter1 = 0 To (listCount - 1)
            ComboBox1.Items.Add(comboBoxList(counter1))
        Next
        WebBrowser1.Focus()
    End Sub

    Sub setComboBoxText_Jump_Open()
        Dim boxUri As Uri = Nothing
        If ComboBox1.Text <> "" And ComboBox1.Text <> "http://" And Uri.TryCreate(ComboBox1.Text, UriKind.Absolute, boxUri) Then
            thisUrl = ComboBox1.Text
            ComboBox1.Text = thisUrl
            WebBrowser1.ScriptErrorsSuppressed = True
            UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
            WebBrowser1.Navigate(New Uri(thisUrl))
            WebBrowser1.ScriptErrorsSuppressed = True
            btnJump.Enabled = True
            btnOpen.Enabled = True
            btnOpen.ForeColor = Color.Black
            btnOpen.BackColor = Color.White
            btnOpen.Focus()
        Else
            If ComboBox1.Items.Count <> 0 Then
                thisUrl = ComboBox1.Items(0)
                ComboBox1.Text = thisUrl
                WebBrowser1.ScriptErrorsSuppressed = True
                UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
                WebBrowser1.Navigate(New Uri(thisUrl))
                WebBrowser1.ScriptErrorsSuppressed = True
                btnJump.Enabled = True
                btnOpen.Enabled = True
                btnOpen.ForeColor = Color.Black
                btnOpen.BackColor = Color.White
                btnOpen.Focus()
            Else
                If homePageUrl1 <> "" Then
                    thisUrl = homePageUrl1
                    ComboBox1.Text = thisUrl
                    WebBrowser1.ScriptErrorsSuppressed = True
                    UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
                    WebBrowser1.Navigate(New Uri(thisUrl))
                    WebBrowser1.ScriptErrorsSuppressed = True
                    btnJump.Enabled = True
                    btnOpen.Enabled = True
                    btnOpen.ForeColor = Color.Black
                    btnOpen.BackColor = Color.White
                    btnOpen.Focus()
                Else
                    If homePageUrl2 <> "" Then
                        thisUrl = homePageUrl2
                        ComboBox1.Text = thisUrl
                        WebBrowser1.ScriptErrorsSuppressed = True
                        UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
                        WebBrowser1.Navigate(New Uri(thisUrl))
                        WebBrowser1.ScriptErrorsSuppressed = True
                        btnJump.Enabled = True
                        btnOpen.Enabled = True
                        btnOpen.ForeColor = Color.Black
                        btnOpen.BackColor = Color.White
                        btnOpen.Focus()
                    Else
                        If homePageUrl3 <> "" Then
                            thisUrl = homePageUrl3
                            ComboBox1.Text = thisUrl
                            WebBrowser1.ScriptErrorsSuppressed = True
                            UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
                            WebBrowser1.Navigate(New Uri(thisUrl))
                            WebBrowser1.ScriptErrorsSuppressed = True
                            btnJump.Enabled = True
                            btnOpen.Enabled = True
                            btnOpen.ForeColor = Color.Black
                            btnOpen.BackColor = Color.White
                            btnOpen.Focus()
                        Else
                            If homePageUrl4 <> "" Then
                                thisUrl = homePageUrl4
                                ComboBox1.Text = thisUrl
                                WebBrowser1.ScriptErrorsSuppressed = True
                                UrlMkSetSessionOption(URLMON_OPTION_USERAGENT, USERAGENT, USERAGENT.Length, 0)
                                WebBrowser1.Navigate(New Uri(thisUrl))
                                WebBrowser1.ScriptErrorsSuppressed = True
                                btnJump.Enabled = True
                                btnOpen.Enabled = True
                                btnOpen.ForeColor = Color.Black
                                btnOpen.BackColor = Color.White
                                btnOpen.Focus()
                            Else
                                ComboBox1.Text = "http://"
                                btnJump.Enabled = False
                                btnOpen.Enabled = False
                                btnOpen.ForeColor = Color.Gainsboro
                                btnOpen.BackColor = System.Drawing.SystemColors.Control
                            End If
                        End If
                    End If
                End If
            End If
        End If
        WebBrowser1.Focus()
    End Sub

    ''' <summary>
    ''' Each of the three setting buttons brings up the settings form through callSettingText at
    ''' this form's position, on its own tab, and realigns the main form's picture boxes to the top
    ''' as btnOpen_Click does.
    ''' </summary>
    Private Sub btnDeleteKaigyou_Click(sender As Object, e As EventArgs) Handles btnDeleteKaigyou.Click
        callSettingText()
        cform31.Top = Me.Top
        cform31.Left = Me.Left
        cform31.TabControl1.SelectedTab = cform31.TabPage3
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
    End Sub

    Private Sub btnNonAozora_Click(sender As Object, e As EventArgs) Handles btnNonAozora.Click
        callSettingText()
        cform31.Top = Me.Top
        cform31.Left = Me.Left
        cform31.TabControl1.SelectedTab = cform31.TabPage4
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
    End Sub

    Private Sub btnKakkoRuby_Click(sender As Object, e As EventArgs) Handles btnKakkoRuby.Click
        callSettingText()
        cform31.Top = Me.Top
        cform31.Left = Me.Left
        cform31.TabControl1.SelectedTab = cform31.TabPage5
        menuOK = 0
        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
    End Sub

End Class
