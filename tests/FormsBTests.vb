' The forms of "The missing forms" (formsB half), answered as a user would answer them.
Public Class FormsBTests

    ' An unregistered extension: the user picks "text", loadFile adds it to the text list.
    <Fact>
    Public Sub UnknownExtensionChosenAsTextJoinsTextList()
        UI.Run(Sub()
                   UI.StartProgram()
                   Dim p = UI.WriteText("note.fbq", "")
                   Dim shown As String = Nothing
                   Dim result As Integer = -1
                   ' Each form that shows while loadFile runs reaches this handler: only Form34 is
                   ' answered, and any other form is closed so that it cannot block the run.
                   Answering(Sub(f)
                                 Dim f34 = TryCast(f, Form34)
                                 If f34 Is Nothing Then f.Close() : Return
                                 ' Label5 is read before the click, so the assertion below can
                                 ' check that the dialog named the bare file name and not its full
                                 ' path.
                                 shown = f34.Label5.Text
                                 f34.btnText.PerformClick()
                             End Sub,
                             Sub() result = loadFile(p))
                   Assert.Equal("note.fbq", shown)
                   Assert.Equal(1, extTextOrHtml)
                   ' The spaces around ".fbq" make this match one whole entry of the
                   ' space-separated list, so the check fails if the extension was only merged
                   ' into a longer one.
                   Assert.Contains(" .fbq ", textExtension)
                   Assert.DoesNotContain(".fbq", htmlExtension)
                   Assert.Equal(0, result)   ' the file is empty, so nothing is shown
               End Sub)
    End Sub

    ' The shown file changes on disk; the user is asked (updateManual) and answers No, then Yes.
    <Fact>
    Public Sub ChangedFileReloadsOnlyWhenUserSaysYes()
        UI.Run(Sub()
                   Dim f1 = UI.StartProgram()
                   ' The file starts with one line, so lastLine is small and a reload of the
                   ' 200-line version shows as a clear jump.
                   Dim p = UI.WriteText("r.txt", "一行目" & vbCrLf)
                   callFileNewOpen(p)
                   UI.Pump()
                   Dim before = lastLine
                   ' The new content is written as UTF-8 without a byte-order mark.
                   File.WriteAllText(p, String.Join(vbCrLf, Enumerable.Repeat("追加の行です。", 200)), New Text.UTF8Encoding(False))
                   ' Both flags are on, so a change leads to the Form32 question instead of a
                   ' silent reload; ReadingJobsTests covers the case where updateManual is False.
                   checkUpdate = True : updateManual = True
                   ' OnMouseEnter is protected, so reflection calls it on PictureBox1 to stand for
                   ' the pointer entering the page, which is where the test expects the update
                   ' check to run.
                   Dim enter = Sub() GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1.PictureBox1, {EventArgs.Empty})
                   Dim asked As Integer = 0
                   For Each yes In {False, True}
                       ' Setting the stored time one second before the file's write time makes the
                       ' file look changed again in each round.
                       dtOldUpdate = File.GetLastWriteTime(p).AddSeconds(-1)
                       Answering(Sub(f)
                                     Dim f32 = TryCast(f, Form32)
                                     If f32 Is Nothing Then f.Close() : Return
                                     asked += 1
                                     If yes Then f32.btnYes.PerformClick() Else f32.btnNo.PerformClick()
                                 End Sub, enter)
                       Assert.Equal(yes, reopenYesFlag)
                       ' After either answer, the stored time is brought up to the file's time, so
                       ' the same change is not asked about twice.
                       Assert.Equal(File.GetLastWriteTime(p), dtOldUpdate)
                       ' After No, the old text stays; after Yes, the 200 new lines replace one
                       ' line, so lastLine must rise by more than 50.
                       If yes Then Assert.True(lastLine > before + 50) Else Assert.Equal(before, lastLine)
                   Next
                   ' One question is asked in each of the two rounds.
                   Assert.Equal(2, asked)
                   checkUpdate = False
               End Sub)
    End Sub

    ' A multi-page save of 25 pages pauses after 11 (Form21); the user stops it there.
    <Fact>
    Public Sub PagePauseStopsMultiPageSave()
        UI.Run(Sub()
                   UI.StartProgram()
                   ' 3000 source lines give far more than the 25 pages that the save asks for.
                   callFileNewOpen(UI.WriteText("long.txt", String.Join(vbCrLf, Enumerable.Repeat("長い行です。", 3000))))
                   UI.Pump()
                   ' A fresh folder under the temp path keeps the PNG files of each run apart.
                   Dim dir = Path.Combine(Path.GetTempPath(), "drarodor-" & Guid.NewGuid().ToString("N"))
                   Directory.CreateDirectory(dir)
                   saveFolder = dir : saveName = "p" : saveType = "PNG" : saveSingleOrSerial = False
                   cForm20 = New Form20 ' ページ出力をこのセッションで初めて開く
                   savePageEntrance()
                   ' In serial mode, the range runs from the minimum page to the minimum + 24,
                   ' which is 25 pages.
                   cForm20.optSaveSerial.Checked = True
                   cForm20.numStartPage.Value = cForm20.numStartPage.Minimum
                   cForm20.numEndPage.Value = cForm20.numStartPage.Value + 24
                   Dim paused As Integer = 0
                   Answering(Sub(f)
                                 Dim f21 = TryCast(f, Form21)
                                 If f21 Is Nothing Then f.Close() : Return
                                 paused += 1
                                 f21.btnStop.PerformClick()
                             End Sub,
                             Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cForm20.btnExcute, {EventArgs.Empty}))
                   cForm20.Hide()
                   Assert.Equal(1, paused)
                   ' After the stop, pageStep is back to 0; for example, with start page 1 the
                   ' stop index is 1 - 1 + 10 = 10, the eleventh page.
                   Assert.Equal(0, pageStep)
                   Assert.Equal(nextStopPage, saveThisPage)   ' stopped after page index start - 1 + 10
                   ' The stop came before the last page, so pages were left unsaved.
                   Assert.True(saveThisPage < saveEndPage - 1)

                   savePageEntrance() ' 11 pages end at the pause index: no pause after the last one
                   cForm20.optSaveSerial.Checked = True
                   cForm20.numStartPage.Value = cForm20.numStartPage.Minimum
                   ' The range is now minimum to minimum + 10, which is 11 pages, so the last page
                   ' falls on the pause index.
                   cForm20.numEndPage.Value = cForm20.numStartPage.Value + 10
                   paused = 0
                   Answering(Sub(f)
                                 Dim f21 = TryCast(f, Form21)
                                 If f21 Is Nothing Then f.Close() : Return
                                 paused += 1
                                 ' Continue is pressed here, so the save still ends if Form21
                                 ' wrongly shows; the pause count alone decides the test.
                                 f21.btnContinue.PerformClick()
                             End Sub,
                             Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cForm20.btnExcute, {EventArgs.Empty}))
                   ' Hide keeps the cForm20 instance instead of closing it.
                   cForm20.Hide()
                   Assert.Equal(0, paused)
               End Sub)
    End Sub

End Class
