''' <summary>
''' Checks HTMLProcess and isUnicode against real files in fresh temporary folders. The HTML tests
''' set the shared currentFilePath and tempFilePath before calling HTMLProcess, then read its output
''' back with code page 932.
''' </summary>
Public Class RoutinesTests
    ' HTMLProcess reads the page in the encoding GetCode tells and writes it out as Shift_JIS.
    <Theory>
    <InlineData(932)> <InlineData(51932)> <InlineData(50220)> <InlineData(65001)>
    Public Sub HtmlIsReadInTheEncodingGetCodeTells(ByVal cp As Integer)
        Dim body = "吾輩は猫である。名前はまだ無い。"
        ' UTF-8 is written without a byte order mark, so HTMLProcess must tell the encoding from
        ' the bytes alone.
        Dim enc = If(cp = 65001, New Text.UTF8Encoding(False), Text.Encoding.GetEncoding(cp))
        currentFilePath = WriteText("a.html", "<html><body><p>" & body & "</p></body></html>", enc)
        tempFilePath = currentFilePath & ".txt"
        Assert.Equal(1, HTMLProcess())
        Assert.Contains(body, File.ReadAllText(tempFilePath, Text.Encoding.GetEncoding(932)))
    End Sub

    ' Plain <sup>/<sub>, a framed div, and a 割り注 span after a span of another class all convert.
    <Fact>
    Public Sub HtmlTagsBecomeAozoraNotes()
        currentFilePath = WriteText("b.html", "<html><body><p>水H<sup>1</sup>と<sup>2</sup>とH<sub>2</sub>O</p><div class=""keigakomi"">枠</div><p>本文</p><span class=""futoji"">太</span>と<span class=""warichu"">（乙）</span></body></html>")
        tempFilePath = currentFilePath & ".txt"
        Dim r = 0
        ' Any modal form of the program is closed and other dialogs get OK; r is set inside the
        ' lambda because Answering's body returns nothing.
        UI.Run(Sub() UI.Answering(Sub(f) f.Close(), Sub() r = HTMLProcess()))
        Assert.Equal(1, r)
        Dim t = File.ReadAllText(tempFilePath, Text.Encoding.GetEncoding(932))
        Assert.Contains("水H1と2とH2O", t)
        Assert.Contains("［＃ここで罫囲み終わり］", t)
        Assert.Contains("［＃割り注］乙［＃割り注終わり］", t)
    End Sub

    <Fact>
    Public Sub IsUnicodeIsFalseForMissingEmptyAndLockedFiles()
        Dim p = WriteText("u.txt", "吾輩は猫である")
        Assert.True(isUnicode(p))
        Assert.False(isUnicode(p & ".none"))
        ' An exclusive FileShare.None handle makes the file unopenable, and isUnicode must return
        ' False rather than throw.
        Using fs As New FileStream(p, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            Assert.False(isUnicode(p))
        End Using
        File.WriteAllBytes(p, New Byte() {})
        Assert.False(isUnicode(p))
    End Sub
End Class
