' lineProcess stage 1 (breaking, page breaks, unknown notes), reached as a user opens a text file.
Public Class LineProcessCoreTests

    ''' <summary>
    ''' When enc is Nothing, WriteText chooses the encoding, and the second Open in
    ''' ShiftJisAndUtf8GiveTheSameLines expects that to be read as Unicode.
    ''' </summary>
    Private Shared Sub Open(ByVal text As String, Optional ByVal enc As Text.Encoding = Nothing)
        UI.StartProgram()
        nonAozora = False : insertBlancPage = False : xchkKinsoku = True : xchkWordWrap = False : xchkShikirisen = False
        callFileNewOpen(UI.WriteText("a.txt", text, enc))
        UI.Pump()
    End Sub

    <Fact>
    Public Sub ShiftJisAndUtf8GiveTheSameLines()
        UI.Run(Sub()
                   Dim t = "吾輩は猫である" & vbCrLf & vbCrLf & "名前はまだ無い。［＃注記］どこで生れたか" & vbCrLf
                   ' Code page 932 is Shift_JIS.
                   Open(t, Text.Encoding.GetEncoding(932))
                   Dim sjis = Enumerable.Range(0, lastLine + 1).Select(Function(i) line(i).dataStr & "/" & line(i).orgLineNum).ToList()
                   Open(t)
                   Assert.True(unicodeFileFlag)
                   Dim utf = Enumerable.Range(0, lastLine + 1).Select(Function(i) line(i).dataStr & "/" & line(i).orgLineNum).ToList()
                   ' orgLineNum counts source lines from 0; the empty source line keeps its own
                   ' display line, and the note text is removed.
                   Assert.Equal({"吾輩は猫である/0", "/1", "名前はまだ無い。どこで生れたか/2"}, sjis)
                   Assert.Equal(sjis, utf)
               End Sub)
    End Sub

    <Fact>
    Public Sub LongLineWrapsAtLineLengthWithLineHeadKinsoku()
        UI.Run(Sub()
                   Open("あ" & vbCrLf)
                   Dim n = lineLength
                   Open(StrDup(n, "あ") & "。" & StrDup(n + 2, "い") & vbCrLf)
                   Assert.Equal(StrDup(n, "あ") & "。", line(0).dataStr)
                   Assert.Equal(StrDup(n, "い"), line(1).dataStr)
                   Assert.Equal("いい", line(2).dataStr)
                   Assert.Equal(2, lastLine)
               End Sub)
    End Sub

    <Fact>
    Public Sub PageBreakStartsTheNextPage()
        UI.Run(Sub()
                   Open("一" & vbCrLf & "［＃改ページ］" & vbCrLf & "二" & vbCrLf)
                   Assert.Equal("一", line(0).dataStr)
                   ' The page break fills the rest of the page with empty lines, so 二 lands on
                   ' lineSize and that line is recorded in kaiPageLine(0).
                   Assert.Equal("", line(lineSize - 1).dataStr)
                   Assert.Equal("二", line(lineSize).dataStr)
                   Assert.Equal(lineSize, lastLine)
                   Assert.Equal(lineSize, kaiPageLine(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub UnknownNoteBecomesANoteEntry()
        UI.Run(Sub()
                   Open("あい［＃ほげふが］う" & vbCrLf)
                   Assert.Equal("あいう", line(0).dataStr)
                   Assert.Equal(1, CInt(line(0).chuukiNum))
                   Dim c = chuuki(line(0).chuukiTopIndex)
                   Assert.Equal(0, c.mode)
                   ' The note takes position 2, after い, counting from 1.
                   Assert.Equal(2, CInt(c.topPos))
                   Assert.Equal("ほげふが", c.dataStr)
               End Sub)
    End Sub
End Class
