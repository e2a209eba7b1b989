' Search, tools and help jobs, reached from the main window as a user reaches them.
Public Class ToolJobsTests

    ' UI.Answering, keeping how many dialogs it answered in asked.
    Private Shared asked As Integer
    Private Shared Sub Answering(ByVal answer As Action(Of Form), ByVal body As Action)
        asked = UI.Answering(answer, body)
    End Sub

    Private Shared Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        ' Invokes a protected On... method by reflection, so the control's handlers run as if the
        ' input had arrived, with no real window message; a wrong name makes GetMethod return
        ' Nothing and Invoke fail.
        c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Private Shared Sub Key(ByVal k As Keys)
        ' Keys reach the program through Form1's OnKeyUp, and Pump lets messages queued by the
        ' handler run before the caller asserts.
        Raise(DraroDor.My.MyProject.Forms.Form1, "OnKeyUp", New KeyEventArgs(k))
        UI.Pump()
    End Sub

    Private Shared Sub Open(ByVal text As String)
        UI.StartProgram()
        ' These shared flags change how text is read and earlier tests may leave them set; the
        ' file is always named a.txt, which the external-program test expects for %n.
        nonAozora = False : insertBlancPage = False : xchkWordWrap = False
        callFileNewOpen(UI.WriteText("a.txt", text))
        UI.Pump()
    End Sub

    ' A fake xdg-open (first on PATH) that writes its arguments to a file; returns that file.
    Private Shared Function FakeProgram(ByVal name As String) As String
        Dim dir = Path.GetDirectoryName(UI.WriteText("x", ""))
        Dim out = Path.Combine(dir, "args.out")
        ' The script prints each argument on its own line into a .tmp file and then renames it, so
        ' out exists only once complete and WaitLines never reads half the output.
        File.WriteAllText(Path.Combine(dir, name), "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > " & out & ".tmp; mv " & out & ".tmp " & out & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(dir, name)).WaitForExit()
        ' Prepending the folder makes the name resolve to the script first; PATH stays changed for
        ' the rest of the process, and the colon separator and /bin/sh assume a Unix-like system.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return out
    End Function

    Private Shared Function WaitLines(ByVal out As String) As String()
        ' Polls up to 100 times at 50 ms, about five seconds; on timeout the empty array makes the
        ' caller's Assert.Equal fail with a visible difference instead of an exception.
        For i = 1 To 100
            If File.Exists(out) Then Return File.ReadAllLines(out)
            Threading.Thread.Sleep(50)
        Next
        Return {}
    End Function

    Private Shared Function Rows(ByVal n As Integer, ByVal s As String) As String
        ' Rows(2, "a") gives "a" & vbCrLf & "a" & vbCrLf, each row ending in its own line break.
        Return String.Concat(Enumerable.Repeat(s & vbCrLf, n))
    End Function

    Private Shared Function Index(ByVal s As String) As Integer
        ' Scans from 0 to lastLine and returns the earliest match, so repeated text finds its
        ' first copy; First throws when no line matches.
        Return Enumerable.Range(0, lastLine + 1).First(Function(i) line(i).dataStr = s)
    End Function

    ' F5 window: word search both ways with the hit marked and kept in the history, F3/F4,
    ' page-break, blank-line and fast-page search, return to start, copy, web search.
    <Fact>
    Public Sub SearchFindsWordsBreaksBlankLinesAndPages()
        UI.Run(Sub()
                   ' The text is はじめ, 60 body lines, 猫がいる, three empty lines, 後, 60 more body
                   ' lines, the page-break note and 次の猫, giving one landmark for each kind of
                   ' search below.
                   Open("はじめ" & vbCrLf & Rows(60, "本文") & "猫がいる" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "後" & vbCrLf &
                        Rows(60, "本文") & "［＃改ページ］" & vbCrLf & "次の猫" & vbCrLf)
                   Dim f4 = DraroDor.My.MyProject.Forms.Form4
                   ' searchSetPositionMode is forced to 0 for the positions asserted below and put
                   ' back at the end of the test.
                   Dim keepMode = searchSetPositionMode : searchSetPositionMode = 0
                   doSearchString()
                   UI.Pump()
                   f4.TabControl1.SelectedIndex = 1
                   f4.rbnWordMode.PerformClick()
                   f4.ComboBox1.Text = "猫"
                   ' The search is started by raising a left-button press on the button rather
                   ' than through PerformClick.
                   Raise(f4.btnSearchForward, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                   Assert.Equal(Index("猫がいる"), startLine)
                   Assert.Equal(1, searchNum)
                   ' searchPosition counts characters from 1: 猫 opens 猫がいる, giving 1, and is the
                   ' third character of 次の猫, giving 3 after F3.
                   Assert.Equal(1D, searchPosition(0))
                   Assert.Equal("猫", search(0))
                   Assert.Equal("猫", f4.ComboBox1.Items(0))
                   Key(Keys.F3)
                   Assert.Equal(Index("次の猫"), startLine)
                   Assert.Equal(3D, searchPosition(0))
                   Key(Keys.F4)
                   Assert.Equal(Index("猫がいる"), startLine)
                   ' searchType 2 looks for the page break; startLine then equals kaiPageLine(0),
                   ' the line after the break note.
                   searchType = 2 : startLine = 0
                   f4.searchForward()
                   Assert.Equal(kaiPageLine(0), startLine)
                   Assert.Equal("次の猫", line(startLine).dataStr)
                   ' With nullLineNumber at 3 the blank-line search stops on the first of the
                   ' three empty lines after 猫がいる.
                   searchType = 3 : nullLineNumber = 3 : startLine = 0
                   f4.searchForward()
                   Assert.Equal(Index("猫がいる") + 1, startLine)
                   startLine = -8 ' as a word hit near the top leaves it in mid-page mode
                   ' From -8 the forward search still reaches the empty-line run, while the
                   ' backward search below leaves startLine where it was.
                   f4.searchForward()
                   Assert.Equal(Index("猫がいる") + 1, startLine)
                   startLine = -8
                   f4.searchBackward()
                   Assert.Equal(-8, startLine)
                   searchType = 4 : fastMovePage = 2 : startLine = 0
                   ' searchType 4 with fastMovePage 2 jumps two pages of lineSize lines, so from 0
                   ' startLine becomes 2 * lineSize.
                   f4.searchForward()
                   Assert.Equal(2 * lineSize, startLine)
                   f4.btnHome.PerformClick()
                   Assert.Equal(0, startLine)
                   f4.TabControl1.SelectedIndex = 0
                   ' The first tab's RichTextBox holds the text, so its first three characters are
                   ' はじめ; the clipboard needs the STA thread UI.Run provides.
                   f4.RichTextBox1.Select(0, 3)
                   f4.btnCopy.PerformClick()
                   Assert.Equal("はじめ", Clipboard.GetText())
                   Dim out = FakeProgram("xdg-open")
                   doSearchString()
                   UI.Pump()
                   ' Form4 is fetched again from the default instance after reopening; the search
                   ' URL must reach the fake xdg-open as its only argument.
                   f4 = DraroDor.My.MyProject.Forms.Form4
                   f4.TabControl1.SelectedIndex = 1
                   f4.ComboBox1.Text = "猫"
                   f4.btnSearchWeb.PerformClick()
                   Assert.Equal({"http://www.google.co.jp/search?q=猫"}, WaitLines(out))
                   f4.Close()
                   searchSetPositionMode = keepMode : searchType = 1
               End Sub)
    End Sub

    ' F11 window: a duplicate shortcut key is refused, a free one is taken with the extension
    ' list and mouse flags; proofreading help (Form16) and the touch-panel choice (Form30).
    <Fact>
    Public Sub SettingsRefuseDuplicateKeysAndKeepTheRest()
        UI.Run(Sub()
                   Dim f1 = UI.StartProgram()
                   ' The extension list and wheel flag are shared program state, so they are kept
                   ' here and restored at the end.
                   Dim keepExt = textExtension, keepWheel = wheelFunctionLine
                   callSetting()
                   UI.Pump()
                   cForm2.cmb36.Text = "F5"
                   ' F5 duplicates a key already in use, so OK raises one notice, which is closed;
                   ' slot 36 keeps (なし) and the window stays open.
                   Answering(Sub(f) f.Close(), Sub() cForm2.btnOk.PerformClick())
                   Assert.Equal(1, asked)
                   Assert.Equal("(なし)", keyFunction(36))
                   Assert.True(cForm2.Visible)
                   cForm2.cmb36.Text = "F6"
                   ' The extension text is split at its dots and lowercased, each part followed by
                   ' a space: .TXT.Log becomes .txt .log with a trailing space.
                   cForm2.txtTextExtension.Text = ".TXT.Log"
                   cForm2.rbnWheelLine.Checked = True
                   cForm2.btnOk.PerformClick()
                   Assert.False(cForm2.Visible)
                   Assert.Equal("F6", keyFunction(36))
                   Assert.Equal(".txt .log ", textExtension)
                   Assert.True(wheelFunctionLine)
                   DraroDor.My.MyProject.Forms.Form16.Show()
                   Assert.Contains("校正モード", DraroDor.My.MyProject.Forms.Form16.TextBox1.Text)
                   DraroDor.My.MyProject.Forms.Form16.Close()
                   ' A right-button press on btnFullScreenMode brings up Form30; the answer picks
                   ' touch or mouse mode and confirms, and both the shared flag and the settings
                   ' checkbox must follow.
                   For Each touch In {True, False}
                       Answering(Sub(f)
                                     Dim f30 = TryCast(f, Form30)
                                     If f30 Is Nothing Then f.Close() : Return
                                     f30.rbnTouchPanelMode.Checked = touch : f30.rbnMouseMode.Checked = Not touch
                                     f30.Button1.PerformClick()
                                 End Sub, Sub() Raise(f1.btnFullScreenMode, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
                       Assert.Equal(touch, touchPanelMode)
                       Assert.Equal(touch, cForm2.chkTouchPanelMode.Checked)
                   Next
                   ' Slot 36 goes back to (なし), the value the refused duplicate showed it held
                   ' before.
                   keyFunction(36) = "(なし)" : textExtension = keepExt : wheelFunctionLine = keepWheel
               End Sub)
    End Sub

    ' Text processing: a bad gaiji list line is refused; replacements and non-Aozora mode take
    ' effect when the text is read again.
    <Fact>
    Public Sub TextProcessingReReadsTheText()
        UI.Run(Sub()
                   Open("猫と［＃注記］犬" & vbCrLf)
                   ' The gaiji list is kept before the window opens and written back through the
                   ' same window at the end.
                   Dim keepList = cform31.txtGaijiList.Text
                   callSettingText()
                   UI.Pump()
                   cform31.txtGaijiList.Text = "丸Ａ 24B6"
                   cform31.chkReplFlag1.Checked = True
                   cform31.txtReplStringBefore1.Text = "猫"
                   cform31.txtReplStringAfter1.Text = "虎"
                   ' A space-separated gaiji entry is refused with one notice, and the replacement
                   ' flag is not applied either.
                   Answering(Sub(f) f.Close(), Sub() cform31.btnOk.PerformClick())
                   Assert.Equal(1, asked)
                   Assert.False(replFlag1)
                   cform31.txtGaijiList.Text = "丸Ａ/24B6"
                   cform31.btnOk.PerformClick()
                   ' The accepted entry is stored with a tab after it, and rereading the text
                   ' applies the replacement and drops the note from the line, giving 虎と犬.
                   Assert.Equal("丸Ａ/24B6" & vbTab, gaijiList)
                   Assert.Equal("虎と犬", line(0).dataStr)
                   callSettingText()
                   ' In non-Aozora mode with the replacement off, the note stays as literal text
                   ' and 猫 returns.
                   cform31.chkNonAozora.Checked = True
                   cform31.chkReplFlag1.Checked = False
                   cform31.btnOk.PerformClick()
                   Assert.Equal("猫と［＃注記］犬", line(0).dataStr)
                   callSettingText()
                   cform31.chkNonAozora.Checked = False
                   cform31.txtGaijiList.Text = keepList
                   cform31.btnOk.PerformClick()
               End Sub)
    End Sub

    ' External programs: slot 1 with every placeholder, run from the quick button and its key.
    <Fact>
    Public Sub ExternalProgramGetsItsArguments()
        UI.Run(Sub()
                   Open("一" & vbCrLf & "二" & vbCrLf & "三" & vbCrLf)
                   Dim out = FakeProgram("show-args")
                   Dim prog = Path.Combine(Path.GetDirectoryName(out), "show-args")
                   Clipboard.SetText("写し")
                   search(0) = "語"
                   callExecute()
                   UI.Pump()
                   cForm12.txtExcuteCommand1.Text = prog
                   cForm12.txtExecuteParameter1.Text = "%f %n %d %l %m %e %s %c"
                   cForm12.cmbExecuteKey1.Text = "E"
                   cForm12.rbnQB1.Checked = True
                   cForm12.btnEnd.PerformClick()
                   ' One argument per line means one entry per placeholder: full path, file name,
                   ' folder, then 1, 3 and 3 for this three-line text, the last search word and
                   ' the clipboard text.
                   Dim expected = {currentFilePath, "a.txt", Path.GetDirectoryName(currentFilePath), "1", "3", "3", "語", "写し"}
                   ' The quick button runs the program on a left-button press; key E, set in
                   ' cmbExecuteKey1, runs it again.
                   Raise(DraroDor.My.MyProject.Forms.Form1.btnExternal, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                   Assert.Equal(expected, WaitLines(out))
                   ' Deleting the output makes the second WaitLines wait for a fresh run instead
                   ' of reading the first run's file.
                   File.Delete(out)
                   Key(Keys.E)
                   Assert.Equal(expected, WaitLines(out))
               End Sub)
    End Sub

    ' Page output: the current page saved once as each picture type, named as the form shows.
    <Fact>
    Public Sub PageOutputSavesEachPictureType()
        UI.Run(Sub()
                   Open(Rows(40, "頁の行"))
                   Dim dir = Path.GetDirectoryName(UI.WriteText("x", ""))
                   savePageEntrance()
                   ' A fresh folder, single-page mode and no confirmation keep any dialog from
                   ' blocking and let pg* count only this test's files.
                   cForm20.txtSaveFolder.Text = dir
                   cForm20.txtSaveName.Text = "pg"
                   cForm20.optSaveSingle.Checked = True
                   cForm20.chkSaveConfirm.Checked = False
                   Dim types = {cForm20.optBMP, cForm20.optPNG, cForm20.optJPG, cForm20.optGIF}
                   Dim formats = {Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Gif}
                   For i = 0 To 3
                       types(i).Checked = True
                       ' The file name joins pg, pageNumberString2 and saveType in lower case, so
                       ' each picture type adds exactly one file, four in all.
                       Raise(cForm20.btnExcute, "OnClick", EventArgs.Empty)
                       Dim p = Path.Combine(dir, "pg" & pageNumberString2 & "." & saveType.ToLower)
                       Assert.True(File.Exists(p), p)
                       ' RawFormat is compared by Guid to check the file's real encoding, not just
                       ' its extension; Using releases the file before the next round.
                       Using img = Image.FromFile(p)
                           Assert.Equal(formats(i).Guid, img.RawFormat.Guid)
                           Assert.Equal(DraroDor.My.MyProject.Forms.Form1.PictureBox1.Image.Width, img.Width)
                       End Using
                   Next
                   Assert.Equal(4, Directory.GetFiles(dir, "pg*").Length)
                   cForm20.optJPG.PerformClick() : cForm20.optPNG.PerformClick()
                   Assert.False(cForm20.grpQuality.Enabled)
                   cForm20.Hide()
               End Sub)
    End Sub

    ' Auto advance set from its window (interval, line mode), then toggled by its keys D6/D7.
    <Fact>
    Public Sub AutoAdvanceFromItsWindowAndKeys()
        UI.Run(Sub()
                   Dim f1 = UI.StartProgram()
                   Open(Rows(100, "行"))
                   Dim keep = autoMoveInterval
                   autoMoveMode = 0
                   doAutoMoveSetting()
                   UI.Pump()
                   Dim f28 = Application.OpenForms.OfType(Of Form28)().Single()
                   ' The interval is kept in tenths of a second: 2.5 becomes 25, and Timer2 gets
                   ' 25 * 100 = 2500 ms, the same product used to restore it.
                   f28.numAutoMoveInterval.Value = 2.5D
                   Assert.Equal(25, autoMoveInterval)
                   Assert.Equal(2500, f1.Timer2.Interval)
                   f28.btnAutoMoveLine.PerformClick()
                   Assert.Equal(2, autoMoveMode)
                   Assert.True(autoMoveEnabled)
                   Assert.True(cForm22.Visible)
                   ' D7 stops line-mode advance and hides cForm22; D6 then toggles mode 1 on and
                   ' off.
                   Key(Keys.D7)
                   Assert.Equal(0, autoMoveMode)
                   Assert.False(cForm22.Visible)
                   Key(Keys.D6)
                   Assert.Equal(1, autoMoveMode)
                   Key(Keys.D6)
                   Assert.Equal(0, autoMoveMode)
                   autoMoveInterval = keep : f1.Timer2.Interval = keep * 100
               End Sub)
    End Sub

    ' Answers the program's file dialog as a user would: types the path, presses the OK button.
    Private Shared Sub AnswerFileDialog(ByVal d As FileDialog, ByVal target As String, ByVal body As Action)
        ' Reads private fields of FileDialog by reflection: the dialog's own form, its file-name
        ' box and its open/save button.
        Dim field = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The timer ticks on the UI thread while body's modal dialog loop
                               ' runs, and types the path only once the dialog form is shown.
                               If CType(field("form"), Form).Visible Then
                                   CType(field("fileNameComboBox"), ComboBox).Text = target
                                   CType(field("openSaveButton"), Button).PerformClick()
                               End If
                               For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso x IsNot field("form")).ToArray()
                                   f.DialogResult = DialogResult.OK   ' the missing-font notice after loading
                               Next
                           End Sub
        t.Start()
        Try
            body()
        Finally
            ' Stopped in Finally so the timer never outlives the call, even when body throws.
            t.Stop() : t.Dispose()
        End Try
    End Sub

    ' Settings file: saved to the folder the user picks, changed, then loaded back from there.
    <Fact>
    Public Sub SettingsFileSavesAndLoadsBack()
        UI.Run(Sub()
                   Dim f1 = UI.StartProgram()
                   Open("一" & vbCrLf)
                   Dim dir = Path.GetDirectoryName(UI.WriteText("x", ""))
                   Dim keepExt = textExtension
                   ' A distinctive extension list is saved, replaced, then loaded back; seeing
                   ' .txt .abc again shows it came from the chosen file.
                   textExtension = ".txt .abc "
                   AnswerFileDialog(f1.SaveFileDialog1, Path.Combine(dir, "my.pg1"), AddressOf saveSetting)
                   Assert.True(File.Exists(Path.Combine(dir, "my.pg1")))
                   textExtension = ".txt "
                   AnswerFileDialog(f1.OpenFileDialog4, Path.Combine(dir, "my.pg1"), AddressOf LoadSetting)
                   Assert.Equal(".txt .abc ", textExtension)
                   textExtension = keepExt
               End Sub)
    End Sub

    ' Help menu: each help text opens in Form8, font size ± with the Form39 notice; version box.
    <Fact>
    Public Sub HelpOpensEveryTextAndVersion()
        UI.Run(Sub()
                   Dim f1 = UI.StartProgram()
                   Dim items = {f1.ヘルプHToolStripMenuItem, f1.ヘルプテキスト処理編TToolStripMenuItem, f1.フォント補正についてFToolStripMenuItem, f1.外字注記処理についてGToolStripMenuItem, f1.入力者用ヘルプKToolStripMenuItem}
                   Dim names = {"DraroDor.txt", "DraroDor1.txt", "DraroDorAboutFont.txt", "DraroDorAboutGaiji.txt", "DraroDor2.txt"}
                   ' items and names are paired by index: each menu item must open Form8 with its
                   ' file's exact text from the program folder and set helpFileName to it.
                   For i = 0 To 4
                       items(i).PerformClick()
                       UI.Pump()
                       Dim f8 = DraroDor.My.MyProject.Forms.Form8
                       Assert.True(f8.Visible, names(i))
                       Assert.Equal(helpFileName, names(i))
                       Assert.Equal(File.ReadAllText(Path.Combine(Form1.GetAppPath(), names(i))), f8.txtHelp.Text)
                   Next
                   Dim keepSize = xnumFontSize, keepStop = fontSizeCallStopOnce
                   ' Clearing fontSizeCallStopOnce lets the size change bring up the Form39
                   ' notice; the size goes from 12 to 13 and back, with fontSizeCall counting one
                   ' call.
                   fontSizeCallStopOnce = False : xnumFontSize = 12
                   DraroDor.My.MyProject.Forms.Form8.btnUp.PerformClick()
                   Assert.Equal(13, xnumFontSize)
                   Assert.Equal(13.0F, DraroDor.My.MyProject.Forms.Form8.txtHelp.Font.Size)
                   Assert.True(DraroDor.My.MyProject.Forms.Form39.Visible)
                   Assert.Equal(1, fontSizeCall)
                   DraroDor.My.MyProject.Forms.Form8.btnDown.PerformClick()
                   Assert.Equal(12, xnumFontSize)
                   DraroDor.My.MyProject.Forms.Form39.Close()
                   DraroDor.My.MyProject.Forms.Form8.Close()
                   xnumFontSize = keepSize : fontSizeCallStopOnce = keepStop
                   Dim out = FakeProgram("xdg-open")
                   f1.バージョン情報VToolStripMenuItem.PerformClick()
                   Dim f9 = DraroDor.My.MyProject.Forms.Form9
                   Assert.Equal("DraroDor ver" & draroDorVersion, f9.lblDraroDorTitle.Text)
                   ' The version box's first link is raised as a click, and its target must reach
                   ' the fake xdg-open as a single argument.
                   Raise(f9.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f9.LinkLabel1.Links(0)))
                   Assert.Equal({"http://www.freeware-site.example/apps"}, WaitLines(out))
                   f9.Close()
               End Sub)
    End Sub

End Class
