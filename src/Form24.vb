' Hosts an embedded browser on the Aozora Bunko index pages with its own back/forward history,
' loads the work linked from a book card page into the reader, and saves it under a name built
' from the card's metadata. On load, get_aozoraList downloads and unpacks the extended author/work
' CSV into aozoraList. If that fails, the navigation, download and save buttons are disabled. Each
' Navigated event records the page in pageUrl. On a card page it also looks the card URL up in
' aozoraList to set downloadFile and enable btnDownload. btnDownload fetches that file into a
' fixed temp path and hands it to loadFile, and only its success enables btnSave. btnSave re-reads
' the card page for the name, copies the temp file to the chosen path and reopens it from there.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Text

Public Class Form24

    ''' <summary>
    ''' Temp-file paths of the last btnDownload fetch. btnDownload clears all three first, so only
    ''' the one matching the last file's extension is set, and btnSave copies whichever is
    ''' non-empty, checking text, then HTML, then ZIP.
    ''' </summary>
    Private downloadZipPath As String
    Private downloadTextPath As String
    Private downloadHtmlPath As String
    ''' <summary>
    ''' Scratch file for the card page HTML; both btnDownload and btnSave fetch the page here, read
    ''' it as UTF-8 and delete it again.
    ''' </summary>
    Private downloadPagePath As String

    ''' <summary>
    ''' True while a Back, Forward or index navigation is pending, so the next Navigated event moves
    ''' within pageUrl instead of recording a new entry; Navigated always resets it to False.
    ''' </summary>
    Public buttonMode As Boolean
    ''' <summary>
    ''' Visited URLs; entries 0 to maxPageUrlIndex are valid and pageUrlIndex is the one shown. Both
    ''' indices start at -1 for an empty history.
    ''' </summary>
    Public pageUrl() As String
    Public pageUrlIndex As Integer
    Public maxPageUrlIndex As String

    ''' <summary>
    ''' Reading initial of the author, reduced to a plain hiragana, used as an optional file name
    ''' prefix by btnSave.
    ''' </summary>
    Public kashiramoji As String
    Public author As String
    Public translator As String
    Public title As String
    Public subtitle As String
    ''' <summary>
    ''' Work file URL taken from the catalogue row of the current card page; empty when no row or no
    ''' file was found.
    ''' </summary>
    Public downloadFile As String
    Public htmlType As Integer


    Private Sub Form24_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DesktopLocation = New Point(0, 0)
        ' The size comes from browserFormWidth/Height, which Form24_ResizeEnd keeps updated, so
        ' the form takes the size the user last left it at.
        Size = New System.Drawing.Size(browserFormWidth, browserFormHeight)
        Text = "青空文庫インデックス"

        ' The catalogue is fetched before any browsing; an empty aozoraList afterwards means the
        ' fetch failed and the form stays inert.
        get_aozoraList()
        Form38.Close()

        If aozoraList = "" Then
            btnSave.Enabled = False
            btnSave.ForeColor = Color.Gainsboro
            btnSave.BackColor = SystemColors.Control
            btnDownload.Enabled = False
            btnDownload.ForeColor = Color.Gainsboro
            btnDownload.BackColor = SystemColors.Control
            btnFore.Enabled = False
            btnBack.Enabled = False
            btnShinchaku.Enabled = False
            btnBunyabetsu.Enabled = False
            Label1.Text = "青空文庫サイトに接続できませんでしいた。 青空文庫インデックスは使用できません。"
        Else
            downloadPagePath = GetAppPath() & "\$downloadpage$.htm"

            ' -1 marks an empty history; the first Navigated event lifts both indices to 0.
            pageUrlIndex = -1
            maxPageUrlIndex = -1

            OpenPageUrl = "https://www.aozora.gr.jp/index_pages/index_top.html"

            btnBack.Enabled = False
            btnFore.Enabled = False
            btnDownload.Enabled = False
            btnDownload.ForeColor = Color.Gainsboro
            btnDownload.BackColor = SystemColors.Control
            btnSave.Enabled = False
            btnSave.ForeColor = Color.Gainsboro
            btnSave.BackColor = SystemColors.Control

            buttonMode = False

            Label1.Text = ""

            kashiramoji = ""

            ' The Navigated event for this page creates history entry 0.
            WebBrowser1.Navigate(New System.Uri(OpenPageUrl))
            WebBrowser1.ScriptErrorsSuppressed = True

        End If

    End Sub

    ''' <summary>
    ''' Downloads the extended person/work list ZIP, extracts its CSV next to the application and
    ''' reads it whole into aozoraList. Any failure, network or file, lands in the Catch, which
    ''' warns and leaves aozoraList empty for Form24_Load to test.
    ''' </summary>
    Private Sub get_aozoraList()

        Dim downFile As String = "https://www.aozora.gr.jp/index_pages/list_person_all_extended.zip"
        Dim maeFile As String = GetAppPath() & "\$aozoraList$.zip"

        ' Earlier copies are removed first because ExtractToDirectory throws when a target file
        ' already exists; File.Delete does not fail on a missing file.
        File.Delete(maeFile)
        File.Delete(GetAppPath() & "\list_person_all_extended.csv")

        Try
            ' Form38 is shown while the download runs and is closed on both the success and the
            ' failure path.
            Form38.Show()
            Form38.Refresh()

            ' Sets the process-wide protocol set to TLS 1.1 and 1.2 for the HTTPS download; the
            ' leading 0 only seeds the Or chain.
            ServicePointManager.SecurityProtocol = 0 _
                           Or SecurityProtocolType.Tls11 _
                           Or SecurityProtocolType.Tls12
            Using wc As New WebClient
                wc.Headers.Add("User-Agent", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; YTB730)")
                wc.DownloadFile(downFile, maeFile)
            End Using
            Form38.Close()

            ' Entry names in the archive are decoded as Shift_JIS, and the CSV itself is read with
            ' the same encoding.
            ZipFile.ExtractToDirectory(maeFile, GetAppPath, System.Text.Encoding.GetEncoding("shift_jis"))

            Dim sr As New StreamReader(GetAppPath() & "\list_person_all_extended.csv", Encoding.GetEncoding("Shift-JIS"))

            ' aozoraList holds the whole CSV as one string; Navigated searches it with InStr
            ' instead of parsing rows.
            aozoraList = sr.ReadToEnd
            sr.Close()

        Catch
            Form38.Close()
            MessageBox.Show("作品の直接読み込みに必要なリスト ""作家別作品一覧拡充版"" を取得できませんでした。　" & vbCrLf & _
                            "インターネット接続を確認して、DraroDor を再起動して下さい。　" & vbCrLf & _
                            vbCrLf & _
                            "どうしても取得できないときは、青空文庫のサーバの問題の可能性があり、" & vbCrLf & _
                            "「青空文庫インデックス」の機能が使用できません。" & vbCrLf & _
                            "復旧するまでは、通常のブラウザで作品（ZIP形式のテキストファイル）を" & vbCrLf & _
                            "ダウンロードして、DraroDor に読み込ませてください。", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            aozoraList = ""

        End Try

    End Sub


    ''' <summary>
    ''' Records the loaded page in the history unless buttonMode is set, updates the buttons and
    ''' caption, and on a book card page searches aozoraList for the card's work file.
    ''' </summary>
    Private Sub WebBrowser1_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated

        Dim kensakuFrom As Integer

        Dim candidate1 As Integer
        Dim candidate2 As Integer
        Dim candidate3 As Integer
        Dim candidate4 As Integer

        Dim saishoIchi As Integer
        Dim kokomadeChushin As Integer

        Dim fileNameStartPos As Integer
        Dim fileNameEndPos As Integer

        If Not buttonMode Then

            OpenPageUrl = WebBrowser1.Url.ToString

            ' At the end of history the new page is appended. From the middle, the forward entries
            ' are dropped by making the next entry the new last one. Example: with entries 0 to 4
            ' and index 2, max becomes 3 and the page overwrites entry 3.
            If pageUrlIndex = maxPageUrlIndex Then
                maxPageUrlIndex += 1
                pageUrlIndex = maxPageUrlIndex
            Else
                maxPageUrlIndex = pageUrlIndex
                maxPageUrlIndex += 1
                pageUrlIndex = maxPageUrlIndex
            End If

            ' ReDim Preserve keeps the earlier entries; after truncation it shrinks the array to
            ' the new length.
            ReDim Preserve pageUrl(maxPageUrlIndex)
            pageUrl(pageUrlIndex) = OpenPageUrl

        End If

        buttonMode = False
        ' Back is off at the first entry and Forward is off at the last one.
        If pageUrlIndex = 0 Then btnBack.Enabled = False Else btnBack.Enabled = True
        If pageUrlIndex = maxPageUrlIndex Then btnFore.Enabled = False Else btnFore.Enabled = True

        btnDownload.Enabled = False
        btnDownload.ForeColor = Color.Gainsboro
        btnDownload.BackColor = SystemColors.Control

        ' Only pages whose file name contains card count as book cards; other pages leave
        ' btnDownload off.
        If InStr(Path.GetFileName(OpenPageUrl), "card") Then

            ' Appending a line break guarantees one follows the card's row even when it is the
            ' last row, so saishoIchi is found after any match.
            aozoraList = aozoraList & vbCrLf

            btnDownload.Enabled = False
            btnDownload.ForeColor = Color.Gainsboro
            btnDownload.BackColor = SystemColors.Control

            ' The card URL is located in the catalogue, and the search continues from the first
            ' comma after it, so only the fields that follow are scanned. A card the catalogue
            ' doesn't hold leaves kensakuFrom at 0, and no file is offered.
            kensakuFrom = InStr(aozoraList, OpenPageUrl)
            If kensakuFrom > 0 Then kensakuFrom = InStr(kensakuFrom, aozoraList, ",")

            downloadFile = ""

            If kensakuFrom > 0 Then

                ' Each candidate is the first occurrence of an extension after the comma. It
                ' counts only if it lies before saishoIchi, the end of the card's row.
                candidate1 = InStr(kensakuFrom, aozoraList.ToLower, ".txt")
                candidate2 = InStr(kensakuFrom, aozoraList.ToLower, ".zip")
                candidate3 = InStr(kensakuFrom, aozoraList.ToLower, ".htm")
                candidate4 = InStr(kensakuFrom, aozoraList.ToLower, ".html")

                saishoIchi = InStr(kensakuFrom, aozoraList.ToLower, vbCrLf)

                kokomadeChushin = 0

                ' Extensions are tried in the fixed order .txt, .zip, .htm, .html, not by
                ' position: a row holding a .zip and a later .txt yields the .txt. An .html name
                ' is also found by the .htm search at the same position.
                If candidate1 <> 0 And candidate1 < saishoIchi Then
                    kokomadeChushin = candidate1
                Else
                    If candidate2 <> 0 And candidate2 < saishoIchi Then
                        kokomadeChushin = candidate2
                    Else
                        If candidate3 <> 0 And candidate3 < saishoIchi Then
                            kokomadeChushin = candidate3
                        Else
                            If candidate4 <> 0 And candidate4 < saishoIchi Then
                                kokomadeChushin = candidate4
                            End If
                        End If
                    End If
                End If

                If kokomadeChushin > 0 Then

                    fileNameEndPos = InStr(kokomadeChushin, aozoraList.ToLower, """") - 1
                    fileNameStartPos = InStrRev(aozoraList, """", kokomadeChushin) + 1

                    downloadFile = Mid(aozoraList, fileNameStartPos, fileNameEndPos - fileNameStartPos + 1)
                    downloadFile = Trim(downloadFile)

                    btnDownload.Enabled = True
                    btnDownload.ForeColor = Color.Black
                    btnDownload.BackColor = Color.White
                    btnDownload.Focus()

                End If

            End If

        End If

        ' An enabled btnSave takes precedence for the hint, then an enabled btnDownload; with
        ' neither the label is cleared.
        If btnDownload.Enabled Then
            If btnSave.Enabled Then
                Label1.Text = "名前を付けて保存すると履歴に追加され、次回起動時に再現表示されます"
            Else
                Label1.Text = "[DraroDorで読む] で、図書カード内の作品ファイル(.zip)を読み込み、表示します"
            End If
        Else
            If btnSave.Enabled Then
                Label1.Text = "名前を付けて保存すると履歴に追加され、次回起動時に再現表示されます"
            Else
                Label1.Text = ""
            End If
        End If


        ' When the last two history entries are equal, the later one is dropped. This absorbs a
        ' repeated record of the same URL, such as the one made here after btnShinchaku or
        ' btnBunyabetsu has already pushed it.
        If maxPageUrlIndex >= 1 Then
            If pageUrl(maxPageUrlIndex) = pageUrl(maxPageUrlIndex - 1) Then
                pageUrl(maxPageUrlIndex) = ""
                maxPageUrlIndex -= 1
                If pageUrlIndex > maxPageUrlIndex Then
                    pageUrlIndex = maxPageUrlIndex
                End If
            End If
        End If
        ' The caption shows the 1-based position and the history length before the page title;
        ' index 2 of entries 0 to 4 gives 3/5.
        Text = (pageUrlIndex + 1).ToString & "/" & (maxPageUrlIndex + 1).ToString & "  " & WebBrowser1.Document.Title.ToString

    End Sub


    ''' <summary>
    ''' Steps back one entry; buttonMode keeps Navigated from recording the move, and Navigated then
    ''' re-evaluates Back and Forward.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click

        pageUrlIndex -= 1
        buttonMode = True
        OpenPageUrl = pageUrl(pageUrlIndex)
        WebBrowser1.Navigate(New System.Uri(OpenPageUrl))
        WebBrowser1.ScriptErrorsSuppressed = True

    End Sub

    ''' <summary>
    ''' Steps forward one entry under the same buttonMode rule as btnBack_Click.
    ''' </summary>
    Private Sub btnFore_Click(sender As Object, e As EventArgs) Handles btnFore.Click

        pageUrlIndex += 1
        buttonMode = True
        OpenPageUrl = pageUrl(pageUrlIndex)
        WebBrowser1.Navigate(New System.Uri(OpenPageUrl))
        WebBrowser1.ScriptErrorsSuppressed = True

    End Sub


    ''' <summary>
    ''' Fetches the card page, then the work file named by downloadFile into a fixed temp file
    ''' chosen by its extension, and passes it to loadFile. btnSave is enabled and the reader reset
    ''' only when every step succeeds. Any exception shows one generic message and clears the temp
    ''' paths.
    ''' </summary>
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click

        downloadTextPath = ""
        downloadZipPath = ""
        downloadHtmlPath = ""

        Dim wc As New WebClient
        Try


            wc.Headers.Add("User-Agent", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; YTB730)")
            wc.DownloadFile(OpenPageUrl, downloadPagePath)
            wc.Dispose()

            Dim sr As New StreamReader(downloadPagePath, Encoding.GetEncoding("utf-8"))
            Dim line As String
            line = sr.ReadToEnd
            sr.Close()

            Call File.Delete(downloadPagePath)

            ' The four branches are exclusive, since each tests a different extension of
            ' downloadFile.
            If Path.GetExtension(downloadFile) = ".txt" Then

                downloadTextPath = GetAppPath() & "\$downloadtext$.txt"

                wc.Headers.Add("User-Agent", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; YTB730)")
                wc.DownloadFile(downloadFile, downloadTextPath)
                wc.Dispose()

                realDownloadFileName = Path.GetFileName(downloadFile)

                ' currentCommand is switched so loadFile runs under aozorabunko. When loadFile
                ' returns 0 the previous command is restored and the handler stops before btnSave
                ' is enabled.
                previousCommand = currentCommand
                currentCommand = "aozorabunko"

                If loadFile(downloadTextPath) = 0 Then
                    currentCommand = previousCommand
                    Exit Sub
                End If

            End If

            If Path.GetExtension(downloadFile) = ".zip" Then

                downloadZipPath = GetAppPath() & "\$downloadzip$.zip"

                wc.Headers.Add("User-Agent", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; YTB730)")
                wc.DownloadFile(downloadFile, downloadZipPath)
                wc.Dispose()

                realDownloadFileName = Path.GetFileName(downloadFile)


                Dim archiveModeBoifore As Boolean

                ' The archive menu's prior enabled state is passed to archiveSelect and the menu
                ' is disabled beforehand. A return of 0 deletes the temp ZIP and aborts with a
                ' warning.
                archiveModeBoifore = Form1.書庫内ファイルAToolStripMenuItem.Enabled

                newArchiveMode = 0

                Form1.書庫内ファイルAToolStripMenuItem.Enabled = False

                fileNewOpenReturnMode = archiveSelect(downloadZipPath, archiveModeBoifore)

                If fileNewOpenReturnMode = 0 Then
                    File.Delete(downloadZipPath)
                    MessageBox.Show("書庫ファイルに異常があります　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                previousCommand = currentCommand
                currentCommand = "aozorabunko"

                ' selectedFilePath, read after archiveSelect, names what gets loaded for a ZIP
                ' download.
                If loadFile(selectedFilePath) = 0 Then
                    currentCommand = previousCommand
                    Exit Sub
                End If

            End If

            If Path.GetExtension(downloadFile) = ".html" Then
                downloadHtmlPath = GetAppPath() & "\$downloadhtml$.html"

                wc.Headers.Add("User-Agent", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; YTB730)")
                wc.DownloadFile(downloadFile, downloadHtmlPath)
                wc.Dispose()

                realDownloadFileName = Path.GetFileName(downloadFile)

                previousCommand = currentCommand
                currentCommand = "aozorabunko"

                If loadFile(downloadHtmlPath) = 0 Then
                    currentCommand = previousCommand
                    Exit Sub
                End If

            End If

            If Path.GetExtension(downloadFile) = ".htm" Then
                ' .htm files go to the same .html temp path as .html ones, so btnSave finds both
                ' through downloadHtmlPath.
                downloadHtmlPath = GetAppPath() & "\$downloadhtml$.html"
                wc.Headers.Add("User-Agent", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; YTB730)")
                wc.DownloadFile(downloadFile, downloadHtmlPath)
                wc.Dispose()

                realDownloadFileName = Path.GetFileName(downloadFile)

                previousCommand = currentCommand
                currentCommand = "aozorabunko"

                If loadFile(downloadHtmlPath) = 0 Then
                    currentCommand = previousCommand
                    Exit Sub
                End If

            End If

            btnSave.Enabled = True
            btnSave.ForeColor = Color.Black
            btnSave.BackColor = Color.White
            btnSave.Focus()

            Label1.Text = "名前を付けて保存すると履歴に追加され、次回起動時に再現表示されます"
            menuOK = 0
            Form1.PictureBox1.Top = 0
            Form1.PictureBox7.Top = Form1.PictureBox1.Top
            Form1.PictureBox8.Top = Form1.PictureBox1.Top
            Form1.PictureBox9.Top = Form1.PictureBox1.Top
            Form1.TrackBar1.Visible = True

            startLine = 0

            resetShiori()
            wWritePage(startLine)

            ' Form26 is shown modally unless xchkaozoraSaveFlag is set.
            If Not xchkaozoraSaveFlag Then
                Dim xform26 As New Form26
                xform26.ShowDialog()
            End If

            folderFileCount = 0

        Catch

            MessageBox.Show("ファイルを読み込めませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            downloadTextPath = ""
            downloadZipPath = ""
            downloadHtmlPath = ""

        Finally
            wc.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Hiding keeps the instance, so history and download paths persist, and Form24_Load does not
    ''' run again when the form is shown once more.
    ''' </summary>
    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        Form26.Close()
        Form1.Focus()
        Hide()
    End Sub

    ''' <summary>
    ''' Navigates to the index top page with buttonMode set, so the resulting Navigated event adds
    ''' no history entry.
    ''' </summary>
    Private Sub btnIndex_Click(sender As Object, e As EventArgs)
        buttonMode = True
        WebBrowser1.Navigate(New System.Uri("http://www.aozora.gr.jp/index_pages/index_top.html"))
        WebBrowser1.ScriptErrorsSuppressed = True
    End Sub

    ''' <summary>
    ''' Builds a descriptive file name from the card page, lets the user pick the destination,
    ''' copies the downloaded temp file there and reopens it from the saved path, keeping the
    ''' reader's bookmarks and position.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        Dim newOpenFileName As String

        Dim kaishi As Integer

        Dim wc As New WebClient

        wc.Headers.Add("User-Agent", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; YTB730)")
        Try
            ' A failed fetch ends the handler before any name is built.
            wc.DownloadFile(OpenPageUrl, downloadPagePath)
        Catch
            MessageBox.Show("ファイルを読み込めませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            wc.Dispose()
        End Try

        Dim sr As New StreamReader(downloadPagePath, Encoding.GetEncoding("utf-8"))
        Dim line As String
        line = sr.ReadToEnd
        sr.Close()

        Call File.Delete(downloadPagePath)

        Dim str As String
        ' Line breaks are removed so each label and its value can be searched as one continuous
        ' string.
        str = Replace(line, vbCrLf, "")

        kashiramoji = ""

        kaishi = InStr(str, "作家データ")

        If kaishi > 0 Then

            kaishi = InStr(kaishi, str, "作家名読み：")
            If kaishi > 0 Then

                ' After the reading label, ASCII printable characters (space to tilde) are
                ' skipped, so markup made of ASCII is passed over. The first other character is
                ' taken as the initial.
                kaishi = kaishi + Len("作家名読み：")
                Do While Mid(str, kaishi, 1) >= " " And Mid(str, kaishi, 1) <= "~"
                    kaishi = kaishi + 1
                Loop

                kashiramoji = kashiramoji & Mid(str, kaishi, 1)

            End If

        End If

        ' A page without a reading yields ？ as the prefix.
        If kashiramoji = "" Then
            kashiramoji = "？"
        Else

            Dim hiragana As String
            Dim katakana As String

            hiragana = "ぁあぃいぅうぇえぉおかがきぎくぐけげこごさざしじすずせぜそぞただちぢっつづてでとどなにぬねのはばぱひびぴふぶぷへべぺほぼぽまみむめもゃやゅゆょよらりるれろゎわゐゑをんう"
            katakana = "ァアィイゥウェエォオカガキギクグケゲコゴサザシジスズセゼソゾタダチヂッツヅテデトドナニヌネノハバパヒビピフブプヘベペホボポマミムメモャヤュユョヨラリルレロヮワヰヱヲンヴ"

            ' Katakana is mapped to hiragana by position. Both strings list the kana in the same
            ' order, and ヴ sits opposite う. Example: ガ is the 12th katakana, so it becomes が, the
            ' 12th hiragana.
            If InStr(katakana, kashiramoji) > 0 Then
                kashiramoji = Mid(hiragana, InStr(katakana, kashiramoji), 1)
            End If

            Dim seidaku As String
            Dim dakuon As String

            seidaku = "かきくけこさしすせそたちつてとはひふへほはひふへほ"
            dakuon = "がぎぐげござじずぜぞだぢづでどばびぶべぼぱぴぷぺぽ"

            ' Voiced and half-voiced kana fall back to the plain kana in the same position. The
            ' plain は to ほ row appears twice to line up with both the ば and ぱ rows. Example: が is
            ' 1st in dakuon, giving か.
            If InStr(dakuon, kashiramoji) > 0 Then
                kashiramoji = Mid(seidaku, InStr(dakuon, kashiramoji), 1)
            End If

        End If

        author = ""

        kaishi = InStr(str, "作家データ")

        If kaishi > 0 Then

            ' Author, title, subtitle and translator all use one pattern. From the label, jump
            ' past each following > and any spaces while the next character opens another tag,
            ' then take the text up to the next < and trim it. Example: 作家名：</td><td><a href=x>ABC
            ' </a> yields ABC.
            kaishi = InStr(kaishi, str, "作家名：")

            If kaishi > 0 Then
                Do
                    kaishi = InStr(kaishi, str, ">") + 1
                    Do While Mid(str, kaishi, 1) = " "
                        kaishi = kaishi + 1
                    Loop
                Loop While Mid(str, kaishi, 1) = "<"

                Dim sensu As Integer

                sensu = InStr(kaishi, str, "<")

                author = Trim(Mid(str, kaishi, sensu - kaishi))

            End If

        End If

        title = ""

        kaishi = InStr(str, "タイトルデータ")

        If kaishi > 0 Then

            ' The label is only searched after the section heading, so an identical label earlier
            ' on the page is not used.
            kaishi = InStr(kaishi, str, "作品名：")

            If kaishi > 0 Then
                Do
                    kaishi = InStr(kaishi, str, ">") + 1
                    Do While Mid(str, kaishi, 1) = " "
                        kaishi = kaishi + 1
                    Loop
                Loop While Mid(str, kaishi, 1) = "<"

                Dim sensu As Integer

                sensu = InStr(kaishi, str, "<")

                title = Trim(Mid(str, kaishi, sensu - kaishi))

            End If

        End If


        subtitle = ""

        kaishi = InStr(str, "タイトルデータ")

        If kaishi > 0 Then

            kaishi = InStr(kaishi, str, "副題：")

            If kaishi > 0 Then
                Do
                    kaishi = InStr(kaishi, str, ">") + 1
                    Do While Mid(str, kaishi, 1) = " "
                        kaishi = kaishi + 1
                    Loop
                Loop While Mid(str, kaishi, 1) = "<"

                Dim sensu As Integer

                sensu = InStr(kaishi, str, "<")

                subtitle = Trim(Mid(str, kaishi, sensu - kaishi))

            End If

        End If


        translator = ""

        kaishi = InStr(str, "翻訳者")

        If kaishi > 0 Then

            ' The translator is the first 作家名： after the 翻訳者 heading; without that heading
            ' translator stays empty and the name has no translator part.
            kaishi = InStr(kaishi, str, "作家名：")

            If kaishi > 0 Then
                Do
                    kaishi = InStr(kaishi, str, ">") + 1
                    Do While Mid(str, kaishi, 1) = " "
                        kaishi = kaishi + 1
                    Loop
                Loop While Mid(str, kaishi, 1) = "<"

                Dim sensu As Integer

                sensu = InStr(kaishi, str, "<")

                translator = Trim(Mid(str, kaishi, sensu - kaishi))

            End If

        End If

        ' Example: author A, translator B, title T, subtitle S and a .zip download give [A／B訳] T
        ' S.zip, prefixed with the initial and a space when xrbnName2 is set.
        newOpenFileName = "[" & author

        If translator <> "" Then
            newOpenFileName = newOpenFileName & "／" & translator & "訳] "
        Else
            newOpenFileName = newOpenFileName & "] "
        End If

        newOpenFileName = newOpenFileName & title

        If subtitle <> "" Then
            newOpenFileName = newOpenFileName & " " & subtitle
        End If

        If xrbnName2 Then
            newOpenFileName = kashiramoji & " " & newOpenFileName
        End If

        newOpenFileName = newOpenFileName & Path.GetExtension(downloadFile)

        ' Characters Windows forbids in file names are replaced by full-width forms, and the
        ' double quote by an apostrophe, so the suggested name is usable as a path.
        newOpenFileName = Replace(newOpenFileName, "/", "／")
        newOpenFileName = Replace(newOpenFileName, "\", "￥")
        newOpenFileName = Replace(newOpenFileName, ":", "：")
        newOpenFileName = Replace(newOpenFileName, "|", "｜")
        newOpenFileName = Replace(newOpenFileName, "*", "＊")
        newOpenFileName = Replace(newOpenFileName, "?", "？")
        newOpenFileName = Replace(newOpenFileName, "<", "＜")
        newOpenFileName = Replace(newOpenFileName, ">", "＞")
        newOpenFileName = Replace(newOpenFileName, CType(Chr(34), String), "'")

        SaveFileDialog1.InitialDirectory = downloadDirectory
        SaveFileDialog1.FileName = newOpenFileName
        SaveFileDialog1.Title = "ファイル名の入力"

        Dim result As DialogResult

        result = SaveFileDialog1.ShowDialog

        If result = System.Windows.Forms.DialogResult.OK Then

            ' The destination is deleted first because File.Copy without overwrite throws when the
            ' target exists.
            File.Delete(SaveFileDialog1.FileName)

            ' Only the temp path of the last download is non-empty, since btnDownload clears all
            ' three before fetching.
            If downloadTextPath <> "" Then
                File.Copy(downloadTextPath, SaveFileDialog1.FileName)
            Else
                If downloadHtmlPath <> "" Then
                    File.Copy(downloadHtmlPath, SaveFileDialog1.FileName)
                Else
                    File.Copy(downloadZipPath, SaveFileDialog1.FileName)
                End If
            End If

            downloadDirectory = Path.GetDirectoryName(SaveFileDialog1.FileName)

            hideAndCloseWindows()

            ' Bookmarks and the start line are saved before hideAndCloseWindows and loadFile and
            ' restored after reopening, so the reader returns to the same place in the saved copy.
            lastShiori1 = shiori(0)
            lastShiori2 = shiori(1)
            lastShiori3 = shiori(2)
            lastShiori4 = shiori(3)
            lastStartLine = startLine

            newOpenFilePath = SaveFileDialog1.FileName
            newOpenFileName = newOpenFilePath

            Dim archiveModeBoifore As Boolean

            archiveModeBoifore = Form1.書庫内ファイルAToolStripMenuItem.Enabled

            newArchiveMode = 0
            Form1.書庫内ファイルAToolStripMenuItem.Enabled = False

            ' Saved archives (.lzh, .zip, .rar) go through archiveSelect again. Any result but 1
            ' abandons the reopen, although the copy has already been made.
            If Path.GetExtension(newOpenFileName) <> "" AndAlso InStr(".lzh .zip .rar", Path.GetExtension(newOpenFileName).ToLower) Then

                fileNewOpenReturnMode = archiveSelect(newOpenFileName, archiveModeBoifore)

                If fileNewOpenReturnMode <> 1 Then
                    Exit Sub
                End If

                newOpenFileName = selectedFilePath

                makeArchiveFileList(newOpenFileName)

            End If

            ' currentCommand is set for loadFile and restored if it returns 0, which also leaves
            ' btnSave enabled.
            previousCommand = currentCommand
            currentCommand = "aozorabunko-newopen"

            If loadFile(newOpenFileName) = 0 Then
                currentCommand = previousCommand
                Exit Sub
            End If

            ' The folder list is built from the saved path, not from the file chosen inside an
            ' archive.
            makeFolderFileList(newOpenFilePath)

            ' Save is disabled once the file has been reopened from its saved location.
            btnSave.Enabled = False
            btnSave.ForeColor = Color.Gainsboro
            btnSave.BackColor = SystemColors.Control

            Label1.Text = ""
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
    ''' Keeps the last size in the shared globals read by Form24_Load.
    ''' </summary>
    Private Sub Form24_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        browserFormWidth = Width
        browserFormHeight = Height
    End Sub

    ''' <summary>
    ''' Pushes the new-arrivals page into history directly, using the same append/truncate rule as
    ''' Navigated, and navigates only when it differs from the current entry. The duplicate check in
    ''' Navigated then drops a second record of the same URL.
    ''' </summary>
    Private Sub btnShinchaku_Click(sender As Object, e As EventArgs) Handles btnShinchaku.Click

        OpenPageUrl = "https://www.aozora.gr.jp/index_pages/whatsnew1.html"
        If pageUrl(pageUrlIndex) <> OpenPageUrl Then
            If pageUrlIndex = maxPageUrlIndex Then
                maxPageUrlIndex += 1
                pageUrlIndex = maxPageUrlIndex
            Else
                maxPageUrlIndex = pageUrlIndex
                maxPageUrlIndex += 1
                pageUrlIndex = maxPageUrlIndex
            End If
            ReDim Preserve pageUrl(maxPageUrlIndex)
            pageUrl(pageUrlIndex) = OpenPageUrl

            WebBrowser1.Navigate(New System.Uri(OpenPageUrl))
            WebBrowser1.ScriptErrorsSuppressed = True
        End If

    End Sub

    ''' <summary>
    ''' Works like btnShinchaku_Click, but for an external page.
    ''' </summary>
    Private Sub btnBunyabetsu_Click(sender As Object, e As EventArgs) Handles btnBunyabetsu.Click

        OpenPageUrl = "http://yozora.main.jp/"
        If pageUrl(pageUrlIndex) <> OpenPageUrl Then
            If pageUrlIndex = maxPageUrlIndex Then
                maxPageUrlIndex += 1
                pageUrlIndex = maxPageUrlIndex
            Else
                maxPageUrlIndex = pageUrlIndex
                maxPageUrlIndex += 1
                pageUrlIndex = maxPageUrlIndex
            End If
            ReDim Preserve pageUrl(maxPageUrlIndex)
            pageUrl(pageUrlIndex) = OpenPageUrl

            WebBrowser1.Navigate(New System.Uri(OpenPageUrl))
            WebBrowser1.ScriptErrorsSuppressed = True
        End If

    End Sub

End Class
