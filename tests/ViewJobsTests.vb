' Reading jobs from the main window: screen modes, page design, viewers, clipboard, history.
Public Class ViewJobsTests

    Private Shared Function Open(ByVal text As String, Optional ByVal name As String = "v.txt") As String
        UI.StartProgram()
        Dim p = UI.WriteText(name, text)
        callFileNewOpen(p)
        UI.Pump()
        Return p
    End Function

    Private Shared Function Text200() As String
        Return String.Concat(Enumerable.Range(1, 200).Select(Function(i) "　吾輩は猫である。名前はまだ無い。第" & i & "段。" & vbCrLf))
    End Function

    ' Answers the program's modal windows while they wait, as a user would; each answer gets the window.
    Private Shared Sub WhileModal(ByVal answer As Action(Of Form), ByVal body As Action)
        ' busy records each modal form already answered. Idle fires again and again while a dialog
        ' waits, and HashSet.Add returns False for a form already in the set, so answer runs once
        ' per window.
        Dim busy As New HashSet(Of Form)
        Dim h As EventHandler = Sub(s, e)
                                    ' OpenForms is copied with ToList before the loop because
                                    ' answer may close a form, and the collection would then
                                    ' change while being enumerated.
                                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f.Modal AndAlso f.Visible AndAlso busy.Add(f) Then answer(f)
                                    Next
                                End Sub
        ' Application.Idle also fires in the nested message loop of a modal ShowDialog. That is
        ' how answers reach dialogs opened inside body.
        AddHandler Application.Idle, h
        Try
            body()
        Finally
            ' The handler is removed in Finally, so a failing body leaves nothing answering
            ' dialogs in later tests.
            RemoveHandler Application.Idle, h
        End Try
    End Sub

    ' A file dialog answered with a path, or a message box / colour dialog answered with its accept button.
    Private Shared Sub Accept(ByVal f As Form, Optional ByVal path As String = Nothing)
        ' (Mono's file view makes thumbnails on a thread that calls back into the UI: let it finish first)
        If path IsNot Nothing Then For i = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
        ' Only a plain ComboBox, not a subclass, with DropDown style is taken as the file-name
        ' box. First throws if there is none, which fails the test.
        If path IsNot Nothing Then f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        ' A form with no AcceptButton falls back to its button labelled "OK". PerformClick then
        ' closes the dialog as a user's OK would.
        CType(If(f.AcceptButton, f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK")), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub ScreenModesBarsLoupeAndTray()
        UI.Run(Sub()
                   Open(Text200())
                   ' Client size and lineSize are kept so the tests can check that leaving full
                   ' screen and toggling page mode restore them.
                   Dim f1 = UI.StartProgram(), size0 = f1.ClientSize, ls = lineSize
                   changeFullScreenMode()
                   Assert.True(_bScreenMode) : Assert.Equal(FormBorderStyle.None, f1.FormBorderStyle)
                   changeFullScreenMode()
                   Assert.False(_bScreenMode) : Assert.Equal(FormBorderStyle.Sizable, f1.FormBorderStyle)
                   Assert.Equal(size0.Width, f1.ClientSize.Width)
                   ' One call sets wPageMode to -1 and the second returns it to 0, with lineSize
                   ' equal to its earlier value.
                   doChangeWpageMode()
                   Assert.Equal(-1, CInt(wPageMode))
                   doChangeWpageMode()
                   Assert.Equal(0, CInt(wPageMode)) : Assert.Equal(ls, lineSize)
                   f1.showMenuBar() : f1.showTrackBar() : UI.Pump()
                   Assert.True(f1.MenuStrip1.Visible) : Assert.True(f1.TrackBar1.Visible)
                   f1.hideMenuBar() : f1.hideTrackBar()
                   ' ルーペ: the user's OK to the question turns it on; a click magnifies the page
                   changeLupeMode()
                   Assert.True(lupeMode)
                   ' The current image is copied, so the comparison keeps the pixels from before
                   ' magnifying.
                   Dim before = New Bitmap(f1.PictureBox1.Image)
                   magnifyPicture(100, 100, 2)
                   Dim after = CType(f1.PictureBox1.Image, Bitmap)
                   ' Fifty pixels are sampled at (i*7 mod width, i*11 mod height); for example,
                   ' i=3 gives (21,33) on a large enough image. The two lists must differ, which
                   ' shows that magnifyPicture changed the picture.
                   Assert.NotEqual(Enumerable.Range(0, 50).Select(Function(i) before.GetPixel(i * 7 Mod before.Width, i * 11 Mod before.Height)).ToList(),
                                   Enumerable.Range(0, 50).Select(Function(i) after.GetPixel(i * 7 Mod after.Width, i * 11 Mod after.Height)).ToList())
                   changeLupeMode()
                   Assert.False(lupeMode)
                   ' tray: in, and back by clicking the tray icon at the page left
                   moveToNextPage()
                   Dim s = startLine
                   taskTrayIn()
                   Assert.False(f1.Visible) : Assert.True(f1.NotifyIcon1.Visible)
                   ' NotifyIcon1_Click is non-public, so reflection invokes it on f1 with the icon
                   ' as sender, in place of a real tray click.
                   f1.GetType().GetMethod("NotifyIcon1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1, {f1.NotifyIcon1, EventArgs.Empty})
                   UI.Pump()
                   Assert.True(f1.Visible) : Assert.False(f1.NotifyIcon1.Visible) : Assert.Equal(s, startLine)
               End Sub)
    End Sub

    <Fact>
    Public Sub PageDesignAndResizingKeepThePlace()
        UI.Run(Sub()
                   Open(Text200())
                   Dim f1 = UI.StartProgram()
                   ' Three page turns move away from the start. here is the original line number
                   ' of the page's first line, the place that must stay on screen.
                   For i = 1 To 3 : moveToNextPage() : Next
                   Dim here = line(startLine).orgLineNum
                   pageDesign() : UI.Pump()
                   Assert.True(cForm5.Visible)
                   ' These settings are restored at the end of the test so later tests start from
                   ' the same values.
                   Dim fs = mainFontSize, lm = leftMarginPercentage, fn = mainFontName, cr = mainFontColor_R
                   cForm5.doFontSizeUp()
                   Assert.Equal(fs + 1, mainFontSize)
                   cForm5.btnLeftMarginUp.PerformClick()
                   Assert.Equal(lm + 50, leftMarginPercentage)
                   ' R is set to 9 before the colour dialog opens. After the dialog's colour is
                   ' accepted, the test expects R to be 0.
                   mainFontColor_R = 9
                   WhileModal(Sub(d) Accept(d), Sub() cForm5.btnMainFontColor.PerformClick())
                   Assert.Equal(0, CInt(mainFontColor_R))
                   ' Mid(n, 3) drops the first two characters of each list entry before comparing.
                   ' This picks a font other than the current one, and mainFontName must then
                   ' equal that stripped name.
                   Dim font = cForm5.cmbMainFontName.Items.Cast(Of String)().First(Function(n) Mid(n, 3) <> mainFontName)
                   WhileModal(Sub(d) Accept(d), Sub() cForm5.cmbMainFontName.Text = font)
                   Assert.Equal(Mid(font, 3), mainFontName)
                   autoRubyShiftX = -3.2D ' an earlier ruby font's shift, then a ruby font of list 27
                   ' fontNames27 is split on "*", and element 1 is its second name. Checking that
                   ' font must reset the earlier shift to 0.
                   cForm5.checkAutoFontAdjustForRuby(Split(fontNames27, "*")(1))
                   Assert.Equal(0D, autoRubyShiftX)
                   cForm5.btnEnd.PerformClick()
                   Assert.False(cForm5.Visible)
                   Dim onPage = Function() line(startLine).orgLineNum <= here AndAlso here <= line(Math.Min(lastLine, startLine + lineSize - 1)).orgLineNum
                   Assert.True(onPage())
                   ' F7 / F8 / F9 and window resizing re-lay out at the same place
                   For Each k In {Keys.F7, Keys.F8, Keys.F9}
                       ' OnKeyUp is protected, so reflection calls it with a KeyEventArgs for each
                       ' function key.
                       f1.GetType().GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1, {New KeyEventArgs(k)})
                       Assert.True(onPage())
                   Next
                   Dim ls = lineSize
                   f1.Width -= 100 : UI.Pump()
                   ' OnResizeEnd is raised by hand after the width shrinks by 100. lineSize must
                   ' then drop while the place stays on the page.
                   f1.GetType().GetMethod("OnResizeEnd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1, {EventArgs.Empty})
                   Assert.True(lineSize < ls) : Assert.True(onPage())
                   ' The wallpaper settings are put back before the asserts, so a failing assert
                   ' does not leave the missing path set.
                   Dim wp = {showWallPaper, wallPaperPath}
                   showWallPaper = True : wallPaperPath = "/no/such/wall.png" ' a wallpaper file since removed
                   wWritePage(startLine) : UI.Pump()
                   showWallPaper = wp(0) : wallPaperPath = wp(1)
                   Assert.True(DraroDor.My.MyProject.Forms.Form17.Visible)
                   Assert.Contains("wall.png", DraroDor.My.MyProject.Forms.Form17.Label1.Text)
                   DraroDor.My.MyProject.Forms.Form17.Close()
                   ' leftMargin is recomputed as lm * fs / 100; for example, lm 100 and fs 20 give
                   ' 20.
                   mainFontSize = fs : leftMarginPercentage = lm : leftMargin = lm * fs / 100 : mainFontName = fn : mainFontColor_R = cr
               End Sub)
    End Sub

    <Fact>
    Public Sub ImageAndTextViewers()
        UI.Run(Sub()
                   Dim t = Open("あ" & vbCrLf)
                   Dim dir = IO.Path.GetDirectoryName(t)
                   ' Both images go into the opened text's directory, so the viewer counts two
                   ' files there. Choosing b.png, the second, gives thisNumber 1.
                   For Each n In {"a.png", "b.png"}
                       Using b As New Bitmap(40, 30) : b.Save(IO.Path.Combine(dir, n), Imaging.ImageFormat.Png) : End Using
                   Next
                   WhileModal(Sub(d) Accept(d, IO.Path.Combine(dir, "b.png")), Sub() fileShowGraphic())
                   Dim f18 = DraroDor.My.MyProject.Forms.Form18
                   Assert.True(f18.Visible) : Assert.Equal("b.png", f18.Text) : Assert.Equal(2, graphicFileListSize) : Assert.Equal(1, thisNumber)
                   f18.Close()
                   ' The reference text is written in code page 932, so the text viewer has to
                   ' read a non-UTF-8 file.
                   Dim txt = UI.WriteText("r.txt", "参照のテキスト" & vbCrLf & "二行目" & vbCrLf, Text.Encoding.GetEncoding(932))
                   WhileModal(Sub(d) Accept(d, txt), Sub() fileShowText())
                   Dim f19 = DraroDor.My.MyProject.Forms.Form19
                   ' The viewer's text begins with a CrLf and lacks the final one that was
                   ' written.
                   Assert.True(f19.Visible) : Assert.Equal(vbCrLf & "参照のテキスト" & vbCrLf & "二行目", f19.TextBox1.Text)
                   Dim size = f19.TextBox1.Font.Size
                   ' Up and down change the font size by exactly 1 each, and the text stays
                   ' unchanged.
                   f19.btnUp.PerformClick()
                   Assert.Equal(size + 1, f19.TextBox1.Font.Size) : Assert.Equal(vbCrLf & "参照のテキスト" & vbCrLf & "二行目", f19.TextBox1.Text)
                   f19.btnDown.PerformClick()
                   Assert.Equal(size, f19.TextBox1.Font.Size)
                   ' Form39 is closed too, so no window stays open into the next test.
                   f19.Close() : DraroDor.My.MyProject.Forms.Form39.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ClipboardTextIsRead()
        UI.Run(Sub()
                   Open("あ" & vbCrLf)
                   Clipboard.SetText("クリップ一" & vbCrLf & "クリップ二")
                   ' the user declines saving the text to a file
                   WhileModal(Sub(d) d.Close(), Sub() fileClipboard())
                   Assert.True(clipboardMode)
                   Assert.Equal("<clipboard text>", fileNameString)
                   Assert.Equal("クリップ一", line(0).dataStr) : Assert.Equal("クリップ二", line(1).dataStr)
               End Sub)
    End Sub

    <Fact>
    Public Sub HistoryReopenMarkDeleteSort()
        UI.Run(Sub()
                   ' Opening three files puts each one into the history, and the path returned for
                   ' each is used to find its entry.
                   Dim a = Open("いち" & vbCrLf, "a.txt"), b = Open("に" & vbCrLf, "b.txt"), c = Open("さん" & vbCrLf, "c.txt")
                   ' An entry is found by its ending, since items may carry a prefix such as
                   ' selectedMark.
                   Dim entry = Function(f3 As Form3, p As String) f3.ComboBox1.Items.Cast(Of String)().First(Function(x) x.EndsWith(p))
                   WhileModal(Sub(d)
                                  Dim f3 = TryCast(d, Form3)
                                  ' Every modal window other than Form3 is left unanswered here.
                                  If f3 Is Nothing Then Exit Sub
                                  ' Marking b and sorting must put b first, prefixed with
                                  ' selectedMark.
                                  f3.ComboBox1.Text = entry(f3, b) : f3.btnOnOffMark2.PerformClick()
                                  f3.btnSortHistory.PerformClick()
                                  Assert.Equal(selectedMark & b, CStr(f3.ComboBox1.Items(0)))
                                  f3.ComboBox1.Text = entry(f3, c) : f3.btnDeleteHistory.PerformClick()
                                  ' After c is deleted, deleting with an empty selection must
                                  ' leave historyCounter unchanged.
                                  Dim n = historyCounter
                                  f3.ComboBox1.Text = "" : f3.btnDeleteHistory.PerformClick()
                                  Assert.Equal(n, historyCounter)
                                  f3.ComboBox1.Text = "　 " & c : f3.btnOnOffMark2.PerformClick() ' no longer in the history
                                  ' Selecting a closes the dialog and reopens a.txt, which the
                                  ' asserts after fileHistory check.
                                  f3.ComboBox1.Text = entry(f3, a) : f3.btnSelect.PerformClick()
                              End Sub, Sub() fileHistory())
                   Assert.Equal(a, currentFilePath)
                   Assert.Equal("いち", line(0).dataStr)
                   ' Only entries 0 through historyCounter - 1 are read as the live history.
                   Dim paths = Enumerable.Range(0, historyCounter).Select(Function(i) history(i).filePath).ToList()
                   Assert.Contains(selectedMark & b, paths)
                   Assert.DoesNotContain(paths, Function(x) x.EndsWith(c))
               End Sub)
    End Sub
End Class
