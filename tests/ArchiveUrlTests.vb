Public Class ArchiveUrlTests
    Private Shared Function Data(ByVal name As String, <Runtime.CompilerServices.CallerFilePath> Optional ByVal src As String = "") As String
        Return Path.Combine(Path.GetDirectoryName(src), "data", name)
    End Function

    ' As the File menu after its dialog: the archive is unpacked (zip in-process, rar/lzh through the
    ' stand-in DLLs and Debian's unar/lhasa) and its one book is read. rar/lzh have no free creator,
    ' so those two are small stored archives in tests/data.
    <Theory>
    <InlineData("zip")> <InlineData("rar")> <InlineData("lzh")>
    Public Sub ArchivedBookOpens(ByVal ext As String)
        UI.Run(Sub()
                   UI.StartProgram()
                   Dim arc = Path.Combine(Path.GetDirectoryName(WriteText("a", "")), "book." & ext)
                   If ext = "zip" Then
                       Dim txt = WriteText("book.txt", "吾輩は猫である。" & vbCrLf, Text.Encoding.GetEncoding(932))
                       Process.Start(New ProcessStartInfo("zip", "-jq """ & arc & """ """ & txt & """") With {.UseShellExecute = False}).WaitForExit()
                   Else
                       File.Copy(Data("book." & ext), arc)
                   End If
                   fileNewOpen(arc)
                   Assert.Equal(1, fileNewOpenReturnMode)
                   Assert.Equal("[" & ext & "] book.txt", fileNameString)
                   Assert.Equal(arc, currentArchiveFilePath)
               End Sub)
    End Sub

    ' A page on 127.0.0.1 typed into the URL window: 移動, DraroDorで読む, then テキストとして保存
    ' (its save dialog answered with the name it offers) puts the saved text at the top of history.
    <Fact>
    Public Sub WebPageOpensAndLandsInHistoryAfterSaving()
        Dim dir = Path.GetDirectoryName(WriteText("a", ""))
        Dim url = "http://127.0.0.1:" & (18000 + New Random().Next(1000)) & "/neko.html"
        Dim page = Text.Encoding.UTF8.GetBytes("<html><head><title>猫</title></head><body><p>吾輩は猫である。</p></body></html>")
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add(Left(url, url.Length - 9))
        listener.Start()
        Dim server As New Threading.Thread(Sub()
                                               Try
                                                   Do
                                                       Dim c = listener.GetContext()
                                                       c.Response.OutputStream.Write(page, 0, page.Length)
                                                       c.Response.Close()
                                                   Loop
                                               Catch
                                               End Try
                                           End Sub) With {.IsBackground = True}
        server.Start()
        Try
            UI.Run(Sub()
                       UI.StartProgram()
                       xchkUrlSaveFlag = True
                       downloadDirectory = dir
                       cForm25.Show() : UI.Pump()
                       cForm25.ComboBox1.Text = url
                       cForm25.setMessage_buttons()
                       cForm25.btnJump.PerformClick()
                       cForm25.btnOpen.PerformClick()
                       Assert.Equal("(" & url & ")", fileNameString)
                       Dim answer As New Timer With {.Interval = 300}
                       AddHandler answer.Tick, Sub()
                                                   For Each f As Form In Application.OpenForms
                                                       If f.GetType().Assembly Is GetType(Form).Assembly AndAlso f.AcceptButton IsNot Nothing Then answer.Stop() : f.AcceptButton.PerformClick() : Exit For
                                                   Next
                                               End Sub
                       answer.Start()
                       cForm25.btnSave.PerformClick()
                       answer.Stop()
                       Dim saved = Path.Combine(dir, "猫.txt")
                       Assert.True(File.Exists(saved))
                       Assert.Equal(saved, Mid(history(0).filePath, 3))
                       cForm25.ComboBox1.Text = "http://" ' clicked into while still being typed
                       For i = 1 To 2 : GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cForm25.ComboBox1, {EventArgs.Empty}) : Next
                       Assert.Equal(url, thisUrl)
                       cForm25.Hide()
                   End Sub)
        Finally
            listener.Close()
        End Try
    End Sub

    ' ファイル > 青空文庫インデックス with no connection (a proxy nobody answers): the window says the
    ' work list could not be fetched, and 新着情報 / 分野別リスト, which need it, are greyed out.
    <Fact>
    Public Sub AozoraIndexWithoutConnection()
        UI.Run(Sub()
                   UI.StartProgram()
                   Dim proxy = Net.WebRequest.DefaultWebProxy
                   Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
                   Try
                       Assert.Equal(1, UI.Answering(Nothing, Sub() aozorabunkoIndex()))
                       ' 名前を付けて保存 on a card page shown before the line dropped: a notice, not a crash
                       cForm24.btnSave.Enabled = True : OpenPageUrl = "http://localhost:9/cards/card1.html"
                       cForm24.GetType().GetField("downloadPagePath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(cForm24, IO.Path.GetTempFileName())
                       Assert.Equal(1, UI.Answering(Nothing, Sub() cForm24.btnSave.PerformClick()))
                   Finally
                       Net.WebRequest.DefaultWebProxy = proxy
                   End Try
                   Assert.True(cForm24.Visible)
                   Assert.Contains("使用できません", cForm24.Label1.Text)
                   Assert.False(cForm24.btnShinchaku.Enabled) : Assert.False(cForm24.btnBunyabetsu.Enabled)
                   cForm24.btnShinchaku.PerformClick() : cForm24.btnBunyabetsu.PerformClick()
                   cForm24.btnEnd.PerformClick()
                   Assert.False(cForm24.Visible) : Assert.True(UI.StartProgram().Visible)
               End Sub)
    End Sub
End Class
