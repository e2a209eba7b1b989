' lineProcess stage 4 (block notes: 字下げ, 地付き, 字詰め, 罫囲み, 見出し, 大きな文字, 太字), reached as a user opens a text file.
Public Class LineProcessBlockTests

    ''' <summary>
    ''' Besides the shared flags, xchkNoFontSizeChuuki is set to False so that size notes take
    ''' effect; the lines are joined with CRLF, and one more ends the file.
    ''' </summary>
    Private Shared Sub Open(ByVal ParamArray lines() As String)
        UI.StartProgram()
        nonAozora = False : insertBlancPage = False : xchkKinsoku = True : xchkWordWrap = False : xchkShikirisen = False : xchkNoFontSizeChuuki = False
        callFileNewOpen(UI.WriteText("b.txt", String.Join(vbCrLf, lines) & vbCrLf))
        UI.Pump()
    End Sub

    Private Shared Function Texts() As String()
        ' This lists every display line from 0 to lastLine.
        Return Enumerable.Range(0, lastLine + 1).Select(Function(i) line(i).dataStr).ToArray()
    End Function

    <Fact>
    Public Sub IndentsInBlockHangingAndOneLineForms()
        UI.Run(Sub()
                   ' Opening a one-character file first gives lineLength under the same settings,
                   ' before the real text is opened.
                   Open("あ")
                   Dim n = lineLength
                   Open("［＃ここから２字下げ］", "一", "［＃ここで字下げ終わり］", "二", "［＃３字下げ］三",
                        "［＃ここから１字下げ、折り返して３字下げ］", StrDup(n, "四"), "［＃ここで字下げ終わり］")
                   ' Under a 1-character indent, a line holds n - 1 characters, so n 四 split as n
                   ' - 1 + 1.
                   Assert.Equal({"一", "二", "三", StrDup(n - 1, "四"), "四"}, Texts())
                   ' jisageNum is twice the indent: 2, 3, 1 and 3 characters give 4, 6, 2 and 6,
                   ' and 二 after the block end gets 0.
                   Assert.Equal({4, 0, 6, 2, 6}, Enumerable.Range(0, 5).Select(Function(i) CInt(line(i).jisageNum)))
               End Sub)
    End Sub

    <Fact>
    Public Sub ChitsukiAndJiageAlignToTheBottom()
        UI.Run(Sub()
                   Open("［＃地付き］あいう", "本文［＃地から３字上げ］署名", "［＃ここから地から１字上げ］", "え", "［＃ここで字上げ終わり］", "お")
                   Dim n = lineLength
                   Assert.Equal({"あいう", "本文署名", "え", "お"}, Texts())
                   ' The 3-character line is pushed to the bottom: 2 * (n - 3) = 2n - 6.
                   Assert.Equal(2 * n - 6, CInt(line(0).jisageNum))
                   Assert.Equal(0, CInt(line(1).jisageNum))
                   ' The two-character 署名 raised 3 gives 2 * (n - 3) - 8, and it starts at
                   ' position 3, after 本文.
                   Assert.Equal(2 * (n - 3) - 8, CInt(line(1).jiageOnce))
                   Assert.Equal(3, CInt(line(1).jiageOncePos))
                   ' The one-character え, raised 1 in block form, gives 2 * (n - 1 - 1).
                   Assert.Equal(2 * (n - 1) - 2, CInt(line(2).jisageNum))
                   Assert.Equal(0, CInt(line(3).jisageNum))
               End Sub)
    End Sub

    <Fact>
    Public Sub JidumeShortensLinesUntilItsEnd()
        UI.Run(Sub()
                   Open("［＃ここから１０字詰め］", StrDup(15, "あ"), "［＃ここで字詰め終わり］", StrDup(15, "い"))
                   ' With 10 characters per line, 15 あ split 10 + 5; after the end note, 15 い are
                   ' not broken, and jidumeNumber is back to 0.
                   Assert.Equal({StrDup(10, "あ"), StrDup(5, "あ"), StrDup(15, "い")}, Texts())
                   Assert.Equal(0, jidumeNumber)
               End Sub)
    End Sub

    <Fact>
    Public Sub KeigakomiBoxEntryAndInnerLineLength()
        UI.Run(Sub()
                   Open("あ")
                   Dim n = lineLength
                   Open("前", "［＃ここから罫囲み］", "あいうえ", StrDup(n, "か"), "［＃ここで罫囲み終わり］", StrDup(n, "き"))
                   ' The box adds an empty line before and after it, inside it a line holds n - 1
                   ' characters, and after it a line holds n again.
                   Assert.Equal({"前", "", "あいうえ", StrDup(n - 1, "か"), "か", "", StrDup(n, "き")}, Texts())
                   Assert.Equal(1, Kptr)
                   Dim k = keigakomi(0)
                   Assert.Equal({1, 5, 1, 2 * (n - 1) - 1}, {k.right, k.left, k.topPos, k.endPOs})
                   ' lineLength returns to n after the box ends.
                   Assert.Equal(n, lineLength)
               End Sub)
    End Sub

    <Fact>
    Public Sub HeadingsAreListedAndEnlarged()
        UI.Run(Sub()
                   Open("第一章［＃「第一章」は大見出し］", "本文", "［＃中見出し］｜一《いち》節［＃中見出し終わり］", "［＃ここから小見出し］", "三項", "［＃ここで小見出し終わり］", "後")
                   Assert.Equal(3, midashiChuukiPtr)
                   ' The block-form heading string runs to the end note, so its text ends with
                   ' ［＃ここで小見出し終わり］.
                   Assert.Equal({"第一章", "｜一《いち》節", "三項" & "［＃ここで小見出し終わり］"}, {midashiChuukiString(0), midashiChuukiString(1), midashiChuukiString(2)})
                   Assert.Equal({0, 2, 3}, {midashiChuukiLine(0), midashiChuukiLine(1), midashiChuukiLine(2)})
                   ' magni gives the first ruby mode of 20 or more on line i, or 0 when the line
                   ' has none.
                   Dim magni = Function(i As Integer) Enumerable.Range(line(i).rubyTopIndex, line(i).rubyNum).Select(Function(r) CInt(ruby(r).mode)).Where(Function(m) m >= 20).FirstOrDefault()
                   Assert.Equal({22, 0, 21, 20, 0}, {magni(0), magni(1), magni(2), magni(3), magni(4)})
                   Assert.Equal(0, fontSizeMode)
               End Sub)
    End Sub

    <Fact>
    Public Sub LargeTextShrinksTheLineAndMarksEachDisplayLine()
        UI.Run(Sub()
                   Open("あ")
                   ' cap is the length of a 2-step large line; for example, n = 40 gives Int(40.4
                   ' / 1.25) = 32, and the other 8 wrap.
                   Dim n = lineLength, cap = CInt(Int((n + 0.4) / 1.25))
                   Open("［＃２段階大きな文字］" & StrDup(n, "あ"), "［＃ここから１段階大きな文字］", "い", "［＃ここで大きな文字終わり］", "う")
                   Assert.Equal({StrDup(cap, "あ"), StrDup(n - cap, "あ"), "い", "う"}, Texts())
                   ' Both parts of the wrapped large line carry the mark; the one-step block line
                   ' has its own, and the line after the block has none.
                   Assert.Equal({21, 21, 20, 0}, Enumerable.Range(0, 4).Select(Function(i) If(line(i).rubyNum > 0, CInt(ruby(line(i).rubyTopIndex).mode), 0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub BoldAndItalicBlocksSetTheLineAttribute()
        UI.Run(Sub()
                   Open("［＃ここから太字］", "一", "［＃ここから斜体］", "二", "［＃ここで太字終わり］", "三", "［＃ここで斜体終わり］", "四")
                   ' The expected values follow one pattern: the ones digit stands for bold and
                   ' the tens digit for italic, so the overlap gives 11.
                   Assert.Equal({1, 11, 10, 0}, Enumerable.Range(0, 4).Select(Function(i) CInt(line(i).attribute)))
               End Sub)
    End Sub

    <Fact>
    Public Sub PageCentringMovesTheLinesToTheMiddle()
        UI.Run(Sub()
                   Open("［＃ページの左右中央］", "一", "二", "［＃改ページ］", "三")
                   Dim c = (lineSize - 2) \ 2
                   Assert.Equal({"", "一", "二", ""}, {line(c - 1).dataStr, line(c).dataStr, line(c + 1).dataStr, line(c + 2).dataStr})
                   ' The page break puts 三 at the start of the second page.
                   Assert.Equal("三", line(lineSize).dataStr)
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchDialogHeadingListJumpsToTheHeadingPage()
        UI.Run(Sub()
                   Open("序", "［＃改ページ］", "第二章［＃「第二章」は中見出し］", "本文")
                   Dim keepType = searchType, keepClose = autoCloseMidashi
                   ' autoCloseMidashi is on, so the dialog must close after the jump; the Finally
                   ' block restores both settings.
                   startLine = 0 : searchType = 5 : autoCloseMidashi = True
                   Try
                       doSearchString()
                       UI.Pump()
                       Dim f4 = DraroDor.My.MyProject.Forms.Form4, lv = f4.ListView1
                       f4.TabControl1.SelectedTab = f4.TabPage4
                       UI.Pump()
                       Assert.Equal("第二章", lv.Items(0).Text)
                       ' The page column reads 2, and the double-click lands on lineSize, the
                       ' first line of that page.
                       Assert.Equal("2", lv.Items(0).SubItems(1).Text)
                       lv.Items(0).Selected = True
                       GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lv, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
                       UI.Pump()
                       Assert.Equal(lineSize, startLine)
                       Assert.False(Application.OpenForms.OfType(Of Form4)().Any())
                   Finally
                       ' Any Form4 still open is closed so the next test starts without it.
                       For Each f In Application.OpenForms.OfType(Of Form4)().ToList() : f.Close() : Next
                       searchType = keepType : autoCloseMidashi = keepClose
                   End Try
               End Sub)
    End Sub
End Class
