' The forms of "The missing forms" (formsA half), reached as a user reaches them.
Public Class FormsATests

    ' Auto page move as a user's choice in Form28 leaves it; then the strip's buttons.
    <Fact>
    Public Sub AutoMoveStripChangesIntervalAndPause()
        UI.Run(Sub()
                   Dim f = UI.StartProgram()
                   ' Both flags are set so that the pause button starts in its running state.
                   autoMoveMode = 1 : autoMoveEnabled = True : autoMoveEnabled_beforeShift = True
                   autoMoveInterval = 30
                   f.AddOwnedForm(cForm22)
                   cForm22.Show()
                   setAutoMovePauseButton()
                   UI.Pump()
                   cForm22.btnUp.PerformClick()
                   Assert.Equal(31, autoMoveInterval)
                   ' The timer interval is autoMoveInterval times 100 ms, so 31 gives 3100.
                   Assert.Equal(3100, f.Timer2.Interval)
                   ' Two clicks down from 31 give 29, one below the starting value of 30.
                   cForm22.btnDown.PerformClick() : cForm22.btnDown.PerformClick()
                   Assert.Equal(29, autoMoveInterval)
                   Assert.Equal(2900, f.Timer2.Interval)
                   ' Pause toggles autoMoveEnabled and swaps the button text; a second click
                   ' restores both.
                   cForm22.btnPause.PerformClick()
                   Assert.False(autoMoveEnabled)
                   Assert.Equal(" ≪  再 開", cForm22.btnPause.Text)
                   cForm22.btnPause.PerformClick()
                   Assert.True(autoMoveEnabled)
                   Assert.Equal("一時停止", cForm22.btnPause.Text)
                   ' One click up from 599 reaches 600, where btnUp is disabled, so 600 is the
                   ' upper limit.
                   autoMoveInterval = 599
                   cForm22.btnUp.PerformClick()
                   Assert.Equal(600, autoMoveInterval)
                   Assert.False(cForm22.btnUp.Enabled)
                   ' Changing the page this way hides the strip.
                   doChangeAutoMovePage()
                   Assert.False(cForm22.Visible)
               End Sub)
    End Sub

    ' The image browser as fileShowGraphic opens it; left clicks step forward, right back.
    <Fact>
    Public Sub ImageBrowserStepsThroughFolder()
        UI.Run(Sub()
                   UI.StartProgram()
                   Dim f18 = DraroDor.My.MyProject.Forms.Form18
                   Dim dir = Path.GetDirectoryName(UI.WriteText("x.txt", ""))
                   Dim names = {"a.png", "b.png", "c.png"}
                   For i = 0 To 2
                       ' The widths 20, 30 and 40 let each image be told apart by
                       ' PictureBox1.Image.Width.
                       Using bmp As New Bitmap(20 + i * 10, 10)
                           bmp.Save(Path.Combine(dir, names(i)), Imaging.ImageFormat.Png)
                       End Using
                   Next
                   graphicFileList = names.Select(Function(n) Path.Combine(dir, n)).ToArray()
                   graphicFileListSize = 3
                   thisNumber = 0
                   f18.dispPicture(graphicFileList(0))
                   f18.Show()
                   UI.Pump()
                   Assert.Equal("a.png", f18.Text)
                   ' OnMouseClick is protected, so it is invoked through reflection to act like a
                   ' real click.
                   Dim click = Sub(b As MouseButtons) GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f18.PictureBox1, {New MouseEventArgs(b, 1, 5, 5, 0)})
                   click(MouseButtons.Left)
                   Assert.Equal("b.png", f18.Text)
                   Assert.Equal(30, f18.PictureBox1.Image.Width)
                   Assert.Equal(graphicFileList(1), lastGraphicFilePath)
                   ' Starting from b.png, two steps back reach a.png and then wrap around to
                   ' c.png, the last file in the list.
                   click(MouseButtons.Right) : click(MouseButtons.Right)
                   Assert.Equal("c.png", f18.Text)
                   f18.Close()
               End Sub)
    End Sub

    ' A click on a CSV note calls writeCSV with the note's name; the table shows its cells.
    <Fact>
    Public Sub CsvNoteOpensInTable()
        UI.Run(Sub()
                   UI.StartProgram()
                   Dim f14 = DraroDor.My.MyProject.Forms.Form14
                   Dim sjis = Text.Encoding.GetEncoding("Shift_JIS")
                   ' writeCSV resolves the note's name against the folder of currentFilePath.
                   currentFilePath = UI.WriteText("t.txt", "本文")
                   ' The rows hold 2, 2 and 1 fields, so the grid has 3 rows and 2 columns, the
                   ' width of the widest row.
                   File.WriteAllText(Path.Combine(Path.GetDirectoryName(currentFilePath), "n.csv"), "名前,年" & vbCrLf & "太郎,12" & vbCrLf & "花子" & vbCrLf, sjis)
                   writeCSV("n.csv", 10, 10)
                   UI.Pump()
                   Assert.True(f14.Visible)
                   Assert.Equal(3, f14.DataGridView1.RowCount)
                   Assert.Equal(2, f14.DataGridView1.ColumnCount)
                   Assert.Equal("名前", f14.DataGridView1(0, 0).Value)
                   ' The grid is indexed by column and then row, so (1, 1) is the second field of
                   ' the second row.
                   Assert.Equal("12", f14.DataGridView1(1, 1).Value)
                   Assert.Equal("花子", f14.DataGridView1(0, 2).Value)
                   f14.Close()
               End Sub)
    End Sub

End Class
