' lineProcess stage 2 (ruby, emphasis marks, side lines, kaeriten/kunten, bold/italic), reached as a user opens a file.
Public Class LineProcessRubyTests

    Private Shared Sub Open(ByVal text As String)
        UI.StartProgram()
        nonAozora = False : insertBlancPage = False : xchkKinsoku = True : xchkWordWrap = False : xchkShikirisen = False
        callFileNewOpen(UI.WriteText("a.txt", text))
        UI.Pump()
    End Sub

    ' The ruby entries of display line k as "mode:top-end:text".
    Private Shared Function R(ByVal k As Integer) As String()
        ' The slice starts at rubyTopIndex and takes rubyNum entries, so only line k's ruby is
        ' listed.
        Return Enumerable.Range(line(k).rubyTopIndex, line(k).rubyNum).Select(Function(i) ruby(i).mode & ":" & ruby(i).topPos & "-" & ruby(i).endPos & ":" & ruby(i).dataStr).ToArray()
    End Function

    <Fact>
    Public Sub RubyWithAndWithoutBarEmptyRubyAndWrappedBase()
        UI.Run(Sub()
                   ' The program is started first so that lineLength is read before the file
                   ' opens.
                   UI.StartProgram()
                   Dim n = lineLength
                   Open("あい漢字《かんじ》｜青い空《あおいそら》、漢《》字《じ》" & vbCrLf & StrDup(n - 2, "あ") & "東京都《とうきょうと》です" & vbCrLf)
                   Assert.Equal("あい漢字青い空、漢字", line(0).dataStr)
                   ' Without ｜, the base is the kanji run before 《 (3-4); ｜ sets the base
                   ' explicitly (5-7); the empty 《》 after 漢 leaves no entry.
                   Assert.Equal({"0:3-4:かんじ", "0:5-7:あおいそら", "0:10-10:じ"}, R(0))
                   Assert.Equal(StrDup(n - 2, "あ") & "東京", line(1).dataStr)
                   Assert.Empty(R(1))
                   Assert.Equal("都です", line(2).dataStr)
                   Assert.Equal({"0:-1-1:とうきょうと"}, R(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub QuotedMarksLeftLinesBoldAndItalic()
        UI.Run(Sub()
                   Open("あいうえお［＃「いう」に傍点］かき［＃「かき」の左に傍線］くけ［＃「くけ」の左に波線］さし［＃「さし」は太字］すせ［＃「すせ」は斜体］" & vbCrLf)
                   Assert.Equal("あいうえおかきくけさしすせ", line(0).dataStr)
                   ' Each quoted note finds its target text earlier in the line and marks those
                   ' two positions.
                   Assert.Equal({"1:2-3:ヽヽ", "102:6-7:――", "108:8-9:――", "5:10-11:■■", "13:12-13:⊿⊿"}, R(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenAndCloseSpansCrossSourceLines()
        UI.Run(Sub()
                   Open("あ［＃傍線］いう" & vbCrLf & "え［＃左に白ゴマ傍点］お［＃傍線終わり］か［＃左に白ゴマ傍点終わり］き" & vbCrLf)
                   Assert.Equal({"2:2-3:――"}, R(0))
                   ' The side line opened on the first source line goes on across the break and
                   ' covers え and お (1-2).
                   Assert.Equal({"2:1-2:――", "101:2-3:﹆﹆"}, R(1))
                   ' Every span that was opened has been closed, so no open span remains.
                   Assert.Equal(0, InterChuukiPtr)
               End Sub)
    End Sub

    <Fact>
    Public Sub KaeritenKuntenAndSmallSideText()
        UI.Run(Sub()
                   Open("学［＃二］《》而時習［＃（フ）］《》之［＃一レ］不［＃行右小書き］ズ［＃行右小書き終わり］亦" & vbCrLf)
                   Assert.Equal("学而時習之不亦", line(0).dataStr)
                   ' Each mark is attached to the character before it: 学 at 1, 習 at 4, 之 at 5 and
                   ' 不 at 6.
                   Assert.Equal({"3:1-1:二", "4:4-4:フ", "3:5-5:一レ", "4:6-6:ズ"}, R(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub NamedRubyNotesAndRubyOptions()
        UI.Run(Sub()
                   ' Both options are saved and restored in Finally, even if Open fails.
                   Dim rs = xchkRemoveRubySpace, kr = kakkoRuby
                   Try
                       xchkRemoveRubySpace = True : kakkoRuby = True
                       Open("青空文庫［＃「青空」に「あおぞら」のルビ］［＃「文庫」の左に「ぶんこ」のルビ］漢字（かんじ）｜山　川《やま　かわ》" & vbCrLf)
                   Finally
                       xchkRemoveRubySpace = rs : kakkoRuby = kr
                   End Try
                   Assert.Equal("青空文庫漢字山　川", line(0).dataStr)
                   Assert.Equal({"0:1-2:あおぞら", "100:3-4:ぶんこ", "0:5-6:かんじ", "0:7-9:やまかわ"}, R(0))
               End Sub)
    End Sub
End Class
