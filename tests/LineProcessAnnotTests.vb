' lineProcess stage 3 (gaiji, 縦中横, super/subscript, small kana, pictures, notes, 割り注, 小さい文字), reached as a user opens a file.
Public Class LineProcessAnnotTests

    ''' <summary>
    ''' The flags are set to fixed values on every open (Aozora notes on, no blank page, kinsoku on,
    ''' no word wrap, no separator line), so the breaks these tests expect do not depend on settings
    ''' left by earlier tests.
    ''' </summary>
    Private Shared Function Open(ByVal text As String) As String
        UI.StartProgram()
        nonAozora = False : insertBlancPage = False : xchkKinsoku = True : xchkWordWrap = False : xchkShikirisen = False
        Dim p = UI.WriteText("a.txt", text)
        callFileNewOpen(p)
        UI.Pump()
        Return p
    End Function

    ' The note entries of display line k as "mode:top-end:text".
    Private Shared Function C(ByVal k As Integer) As String()
        ' The slice starts at chuukiTopIndex and takes chuukiNum entries, so it holds only the
        ' notes of line k; a line with no notes gives an empty array.
        Return Enumerable.Range(line(k).chuukiTopIndex, line(k).chuukiNum).Select(Function(i) chuuki(i).mode & ":" & chuuki(i).topPos & "-" & chuuki(i).endPos & ":" & chuuki(i).dataStr).ToArray()
    End Function

    <Fact>
    Public Sub GaijiKutenAndSurrogatePair()
        UI.Run(Sub()
                   Open("あ※［＃「てへん＋劣」、第3水準1-84-77］い" & ChrW(&HD840) & ChrW(&HDC0B) & "う" & vbCrLf)
                   ' The gaiji note with its kuten code becomes one character in place, while the
                   ' surrogate pair is replaced by a full-width space.
                   Assert.Equal("あ" & ChrW(&H6318) & "い　う", line(0).dataStr)
                   ' Positions start at 1: あ is 1, the gaiji character 2, い 3 and the space 4, so
                   ' the pair's note sits at 4-4 and keeps the two UTF-16 units.
                   Assert.Equal({"9:4-4:" & ChrW(&HD840) & ChrW(&HDC0B)}, C(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub TateChuuYokoExplicitAndAutomatic()
        UI.Run(Sub()
                   Open("第12［＃「12」は縦中横］回［＃縦中横］ABC［＃縦中横終わり］と3と!?と" & vbCrLf)
                   ' Each run, whether marked with a quoted note, with an open/close pair or not
                   ' marked at all (3 and !?), collapses to one full-width space.
                   Assert.Equal("第　回　と　と　と", line(0).dataStr)
                   Assert.Equal({"2:2-2:12", "2:4-4:ABC", "2:6-6:3", "2:8-8:!?"}, C(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub SuperscriptSubscriptAndSmallKana()
        UI.Run(Sub()
                   Open("ｘ２［＃「２」は上付き小文字］Ｈ２［＃「２」は下付き小文字］Ｏア［＃「ア」は小書き］※［＃小書き片仮名ト、1-6-83］" & vbCrLf)
                   ' The marked characters leave spaces at 2, 4 and 6; the small ト given by its
                   ' gaiji note takes position 7, so the line ends with two spaces.
                   Assert.Equal("ｘ　Ｈ　Ｏ　　", line(0).dataStr)
                   Assert.Equal({"3:2-2:２", "4:4-4:２", "5:6-6:ア", "5:7-7:ト"}, C(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub NotesGetTheirPlacementAndFileNames()
        UI.Run(Sub()
                   Open("［＃ほげ］あい［＃ママ］う※［＃「未知」、X］え［＃表（data.csv）］" & vbCrLf)
                   ' Note text is removed, but the ※ of an unknown gaiji description stays in the
                   ' text.
                   Assert.Equal("あいう※え", line(0).dataStr)
                   Dim pl = Enumerable.Range(line(0).chuukiTopIndex, line(0).chuukiNum).Select(Function(i) chuuki(i).pictureWidth).ToArray()
                   ' A note at the start of a line is attached to position 1; later notes take the
                   ' position of the character before them (ママ after い is 2, the table after え is
                   ' 5), and the table note keeps only the file name.
                   Assert.Equal({"0:1-1:ほげ", "0:2-2:ママ", "0:4-4:「未知」、X", "0:5-5:data.csv"}, C(0))
                   Assert.Equal({0, 1, 2, 1}, pl)
                   ' A ［＃ that is never closed stays as plain text and does not swallow the next
                   ' source line.
                   Assert.Equal(0, UI.Answering(Sub(f) f.Close(), Sub() Open("あい［＃閉じ忘れ" & vbCrLf & "次の行" & vbCrLf)))
                   Assert.Equal("あい［＃閉じ忘れ", line(0).dataStr)
                   Assert.Equal("次の行", line(1).dataStr)
               End Sub)
    End Sub

    <Fact>
    Public Sub PictureTakesItsOwnLinesOnOnePage()
        UI.Run(Sub()
                   Open("前" & vbCrLf & "［＃挿絵（fig1.png、横320×縦240）入る］" & vbCrLf & "後" & vbCrLf)
                   Dim n = Math.Min(Int((320 + lineSpace) / (mainFontSize + lineSpace)) + 1, lineSize), s = If(1 + n > lineSize, lineSize, 1)
                   Assert.Equal("前", line(0).dataStr)
                   For k = s To s + n - 1
                       Assert.Equal("", line(k).dataStr)
                       ' Each picture line is empty, and its single note counts its offset from
                       ' the first picture line in topPos (0, 1, 2 and so on).
                       Assert.Equal({"1:" & (k - s) & "-2:fig1.png"}, C(k))
                       Assert.Equal(320, chuuki(line(k).chuukiTopIndex).pictureWidth)
                       Assert.Equal(240, chuuki(line(k).chuukiTopIndex).pictureHeight)
                   Next
                   ' 後 comes right after the last picture line.
                   Assert.Equal("後", line(s + n).dataStr)
                   Assert.True(kaiPageLine(0) <= 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub WarichuuBecomesHalfSizeRowsAndSmallTextNoteIsDropped()
        UI.Run(Sub()
                   ' The three brackets flags are saved here and put back straight after each
                   ' Open, so later tests see their old values.
                   Dim saved = {chiisaimojiKakkoInfomationShowFlag, warichuuKakkoFlag, chiisaimojiKakkoFlag}
                   chiisaimojiKakkoInfomationShowFlag = True : warichuuKakkoFlag = False : chiisaimojiKakkoFlag = False
                   Open("本［＃割り注］あいう［＃改行］えお［＃割り注終わり］文［＃２段階小さな文字］小［＃小さな文字終わり］" & vbCrLf)
                   chiisaimojiKakkoInfomationShowFlag = saved(0) : warichuuKakkoFlag = saved(1) : chiisaimojiKakkoFlag = saved(2)
                   ' The two-row 割り注 takes two full-width spaces (positions 2-3), and the 小さな文字
                   ' notes are dropped, leaving 小 in the text.
                   Assert.Equal("本　　文小", line(0).dataStr)
                   Dim r = Enumerable.Range(line(0).rubyTopIndex, line(0).rubyNum).Select(Function(i) ruby(i).mode & ":" & ruby(i).topPos & "-" & ruby(i).endPos & ":" & ruby(i).dataStr).ToArray()
                   ' Both rows span the same two cells: the first row holds あいう, and the second
                   ' holds えお after the ［＃改行］ split.
                   Assert.Equal({"14:2-3:あいう", "114:2-3:えお"}, r)
                   Assert.Equal(1, warichuuCounter)
                   Assert.Equal(1, chiisaimojiCounter)
                   Assert.False(DraroDor.My.MyProject.Forms.form41.Visible)
                   ' With chiisaimojiKakkoFlag on, a small-text span across two source lines gets
                   ' the left bracket where it opens and the right bracket where it closes.
                   chiisaimojiKakkoFlag = True
                   Open("［＃２段階小さな文字］小" & vbCrLf & "字［＃小さな文字終わり］" & vbCrLf)
                   chiisaimojiKakkoFlag = saved(2)
                   Assert.Equal(chiisaimojiKakkoL & "小", line(0).dataStr)
                   Assert.Equal("字" & chiisaimojiKakkoR, line(1).dataStr)
               End Sub)
    End Sub

    <Fact>
    Public Sub PictureAndCsvNotesOpenTheirPopUpsOnClick()
        UI.Run(Sub()
                   Dim f1 = UI.StartProgram()
                   ' touchPanelMode is switched off for the clicks and put back in Finally.
                   Dim tp = touchPanelMode : touchPanelMode = False
                   Dim p = UI.WriteText("a.txt", "図［＃fig2.png］と表［＃data.csv］" & vbCrLf)
                   Dim dir = Path.GetDirectoryName(p)
                   ' The picture and the CSV are written next to the text file, and the notes name
                   ' them only by file name.
                   Using b As New Bitmap(30, 20) : b.Save(Path.Combine(dir, "fig2.png"), Imaging.ImageFormat.Png) : End Using
                   File.WriteAllText(Path.Combine(dir, "data.csv"), "a,b" & vbCrLf & "1,2" & vbCrLf & "3,4" & vbCrLf)
                   nonAozora = False : insertBlancPage = False
                   callFileNewOpen(p) : UI.Pump()
                   Dim click = Sub(name As String)
                                   ' First throws if no recorded note position carries the name;
                                   ' this makes a missing entry fail the test at once.
                                   Dim i = Enumerable.Range(0, chuukiMax1).First(Function(j) chuukiPosition1(j).str = name)
                                   ' Columns are counted from the right, so x is the centre of
                                   ' column mm; for example, lineSize 30, mm 1, font 20, spacing
                                   ' 10 and margin 0 give 29.5 * 30 = 885.
                                   Dim x = (lineSize - chuukiPosition1(i).mm + 0.5) * (mainFontSize + lineSpace) + leftMargin
                                   Dim y = (chuukiPosition1(i).nn - 0.5) * (mainFontSize + characterSpace) + topMargin
                                   ' The pointer is moved as well, because the handler may read
                                   ' Cursor.Position and not only the event arguments.
                                   Cursor.Position = f1.PictureBox1.PointToScreen(New Point(x, y))
                                   GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1.PictureBox1, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                                   UI.Pump()
                               End Sub
                   Try
                       click("fig2.png")
                       Assert.True(DraroDor.My.MyProject.Forms.Form10.Visible)
                       Assert.NotNull(DraroDor.My.MyProject.Forms.Form10.PictureBox1.Image)
                       click("data.csv")
                       Assert.True(DraroDor.My.MyProject.Forms.Form14.Visible)
                       ' The three CSV lines give three grid rows, and cell (column 1, row 2) is
                       ' the 4 from "3,4".
                       Assert.Equal(3, DraroDor.My.MyProject.Forms.Form14.DataGridView1.RowCount)
                       Assert.Equal("4", DraroDor.My.MyProject.Forms.Form14.DataGridView1(1, 2).Value)
                   Finally
                       ' The pop-ups are closed and the flag restored even when an assertion
                       ' fails, so no window stays open for the next test.
                       DraroDor.My.MyProject.Forms.Form10.Close() : DraroDor.My.MyProject.Forms.Form14.Close() : touchPanelMode = tp : UI.Pump()
                   End Try
               End Sub)
    End Sub
End Class
