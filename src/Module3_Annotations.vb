Partial Module Module3
    ' 段階3: 外字・縦中横・注記・画像・割り注・小さい文字 (LP-INTERFACE.md)
    ' lpAS(m): 範囲注記 (縦中横2/上付き3/下付き4/割り注14) の開始位置, lpAWK: 割り注中の改行位置
    Private lpAS(14) As Integer, lpAWK As Integer, lpACN As Integer, lpANote As String, lpAPl As Integer

    ''' <summary>
    ''' Runs before a source line is scanned. It clears every range start in lpAS (slots 0 to 14),
    ''' the warichu break position and the pending note. When Unicode or menkuten replacement is on,
    ''' it then passes the whole line through stringGaijiReplace, so later stages and the scan see
    ''' the replaced text.
    ''' </summary>
    Private Sub lpPreAnnot(ByRef s As String)
        Array.Clear(lpAS, 0, 15) : lpAWK = 0 : lpANote = Nothing
        If xchkCReplaceUnicode Or xchkCReplaceMenkuten Then s = stringGaijiReplace(s)
    End Sub

    ''' <summary>
    ''' Returns True when this stage has consumed the note and False to let lpNote try lpNoteBlock
    ''' and then the default note. lpAFix comes first so that a note left pending by the previous
    ''' call gets its placement before lpC can change.
    ''' </summary>
    Private Function lpNoteAnnot(ByVal note As String) As Boolean
        lpAFix()
        ' m is the mode handed to lpAApply, with -1 meaning none has been chosen yet. b is what
        ' the target text is replaced with for modes other than 0; it defaults to a full-width
        ' space.
        Dim p As Integer, n As Integer, x As String = "", m As Integer = -1, b As String = "　", k As Integer
        ' nm is the note up to its first "、" and is used by the ※ name lookups below.
        Dim nm As String = Split(note, "、")(0), r As String
        '「X」は縦中横 など: 直前の本文中の X (※の注記なら ※ 自身) が対象
        k = InStrRev(note, "」")
        ' This is the quoted form. k is the last closing bracket, so k > 2 needs at least one
        ' character inside the brackets. For 「ab」は縦中横, k = 4, x = "ab" and r = "は縦中横".
        If Left(note, 1) = "「" And k > 2 Then
            x = Mid(note, 2, k - 2) : r = Mid(note, k + 1)
            ' After a ※ the target is that ※, which is the last character of lpText. Otherwise the
            ' target is the last occurrence of x in the text so far, and a missing x gives p = 0,
            ' which blocks the apply below.
            If lpKome Then p = Len(lpText) : n = 1 Else p = InStrRev(lpText, x) : n = Len(x)
            Select Case r
                ' Texts longer than tatechuuyokoMax keep m = -1 and fall through to the ※ and
                ' plain-note handling.
                Case "は縦中横" : If Len(x) <= tatechuuyokoMax Then m = 2
                Case "は上付き小文字" : m = 3
                Case "は下付き小文字" : m = 4
                Case "は小書き" : If xchkCReplaceKogaki Then m = 5
                Case "は割り注" : m = 14
                ' For enclosed characters, x stays the inner text and the frame character becomes
                ' the placeholder b that goes into the text.
                Case "は丸囲み", "は四角囲み" : If xchkCReplaceNum Then m = 2 : b = If(r = "は丸囲み", "◯", "☐")
                Case "に濁点", "に半濁点" : If xchkCReplaceDakuten Then m = 2 : x &= If(r = "に濁点", "゛", "゜")
            End Select
            ' On success, the n target characters are replaced by b (or by x in mode 0) and an
            ' annotation carrying x is attached.
            If p > 0 And m >= 0 Then lpAApply(p, n, x, m, b) : Return True
            ' m and b are reset here because the ※ path below reuses them.
            m = -1 : b = "　"
        End If
        '※［＃…］: ※ を置き換える
        p = Len(lpText) + If(lpKome, 0, 1) : n = If(lpKome, 1, 0)
        ' The name holds two 4-digit hex code units after its 15-character prefix. They are joined
        ' into one pair and given mode 9.
        If Left(nm, 15) = "sarrogate pair:" Then
            x = ChrW(Convert.ToInt32(Mid(nm, 16, 4), 16)) & ChrW(Convert.ToInt32(Mid(nm, 20, 4), 16)) : m = 9
        ElseIf lpKome Then
            ' k = 1 means 濁点付き starts the name; k = 2 means one character precedes it. The
            ' character after the phrase, cleaned by lpAX, gets ゛ for k = 1 and ゜ for k = 2.
            k = InStr(nm, "濁点付き")
            If xchkCReplaceKogaki And Left(nm, 3) = "小書き" Then
                x = lpAX(Mid(nm, 4)) : m = 5
            ElseIf xchkCReplaceDakuten And (k = 1 Or k = 2) Then
                x = lpAX(Mid(nm, k + 4)) & If(k = 1, "゛", "゜") : m = 2
            ElseIf xchkCReplaceNum And Left(nm, 5) = "ローマ数字" Then
                ' Full-width digits are narrowed so Val can read them; for example "ローマ数字１２" gives
                ' k = 12. Values 1 to 12 map to consecutive code points from &H2160 as a plain
                ' replacement (mode 0), 13 to 30 come from romaSuujiString, and any other value
                ' leaves m = -1.
                k = Val(StrConv(Mid(nm, 6), VbStrConv.Narrow))
                If k >= 1 And k <= 12 Then x = ChrW(&H215F + k) : m = 0
                If k >= 13 And k <= 30 Then x = romaSuujiString(k - 13) : m = 2
            ElseIf xchkCReplaceNum And (Left(nm, 1) = "丸" And Len(nm) <= 3 Or Left(nm, 2) = "四角" And Len(nm) <= 4) Then
                ' This accepts 丸 or 四角 followed by at most two characters. Those characters become
                ' the enclosed text.
                b = If(Left(nm, 1) = "丸", "◯", "☐") : x = Mid(nm, If(b = "◯", 2, 3)) : m = 2
            ElseIf xchkCReplaceKakko And Left(nm, 2) = "括弧" Then
                x = "(" & StrConv(Replace(Mid(nm, 3), "付き", ""), VbStrConv.Narrow) & ")" : m = 2
            ElseIf xchkCReplaceQandE And Array.IndexOf({"二重感嘆符", "三重感嘆符", "感嘆符疑問符", "疑問符感嘆符", "二重疑問符"}, nm) >= 0 Then
                x = {"!!", "!!!", "!?", "?!", "??"}(Array.IndexOf({"二重感嘆符", "三重感嘆符", "感嘆符疑問符", "疑問符感嘆符", "二重疑問符"}, nm)) : m = 2
            Else
                '外字置換リスト "名前[ 名前2]/コード"+TAB, コード5桁は代替フォント (9)
                If xchkCReplaceGaijiList And gaijiList <> "" Then
                    ' Each tab-separated entry is a set of space-separated names, then "/", then a
                    ' hex code. Every name is tested as 「name」 against the note, and a later match
                    ' overwrites an earlier one. A result of one UTF-16 unit gets mode 0; a result
                    ' needing two units gets mode 9.
                    For Each e As String In Split(gaijiList, vbTab)
                        k = InStrRev(e, "/")
                        If k > 1 Then
                            For Each t As String In Split(Left(e, k - 1), " ")
                                If InStr(note, "「" & t & "」") > 0 Then x = Char.ConvertFromUtf32(Convert.ToInt32(Mid(e, k + 1), 16)) : m = If(Len(x) = 1, 0, 9)
                            Next
                        End If
                    Next
                End If
                ' This fallback runs only when nothing was found. It collects the hex digits after
                ' the first "u+" (in either case) and converts them only when there are exactly
                ' five; for example U+2000B gives r = "2000B".
                k = InStr(LCase(note), "u+")
                If m < 0 And xchkCReplaceUnicode And k > 0 Then
                    r = "" : k += 2
                    Do While InStr("0123456789abcdefABCDEF", Mid(note, k, 1)) > 0 And Mid(note, k, 1) <> "" : r &= Mid(note, k, 1) : k += 1 : Loop
                    If Len(r) = 5 Then x = Char.ConvertFromUtf32(Convert.ToInt32(r, 16)) : m = 9
                End If
            End If
        End If
        ' In the ※ case p and n point at the ※ itself. Without a ※, p is one past the end of the
        ' text and n = 0, so x is inserted instead of replacing anything.
        If m >= 0 And x <> "" Then lpAApply(p, n, x, m, b) : Return True
        '範囲注記 ［＃縦中横］…［＃縦中横終わり］ など
        k = Array.IndexOf({"縦中横", "上付き小文字", "下付き小文字", "割り注", "ここから割り注"}, Replace(Replace(note, "終わり", ""), "ここで", "ここから"))
        If k >= 0 Then
            m = {2, 3, 4, 14, 14}(k)
            ' A start note records where the next character will go. An end note applies the range
            ' from that start to the current end of the text. A start with no text after it is
            ' dropped, and ranges still open at the end of the line are closed by lpPostAnnot.
            If Right(note, 3) <> "終わり" Then lpAS(m) = Len(lpText) + 1 : Return True
            If lpAS(m) > 0 And lpAS(m) <= Len(lpText) Then lpAApply(lpAS(m), Len(lpText) - lpAS(m) + 1, Mid(lpText, lpAS(m)), m)
            lpAS(m) = 0 : Return True
        End If
        ' This records the warichu split point. lpAApply divides the two columns there.
        If note = "改行" And lpAS(14) > 0 Then lpAWK = Len(lpText) + 1 : Return True
        '小さい文字: 注記は除き、ファイルごとに一度だけ案内する
        If InStr(note, "小さな文字") + InStr(note, "小さい文字") > 0 Then
            ' The notice appears only in pass 1 while chiisaimojiCounter is still 0, and form41
            ' opens only if its flag is unset. The note itself is swallowed in every pass.
            If lineProcessMode = 1 And chiisaimojiCounter = 0 Then chiisaimojiCounter = 1 : If chiisaimojiKakkoInfomationShowFlag = False Then form41.Show()
            Return True
        End If
        '挿絵 ［＃…（f.png、横W×縦H）入る］, ※［＃画像（img src=…）］: 独立した空行に mode 1
        k = InStr(note, "（") : Dim k2 As Integer = InStrRev(note, "）")
        Dim f As String = If(k > 0 And k2 > k, Mid(note, k + 1, k2 - k - 1), note)
        If k > 0 And k2 > k And lpAExt(f, 4) And (Right(note, 2) = "入る" Or Left(note, 3) = "画像（") Then
            Dim w As Integer, h As Integer
            If Left(note, 3) = "画像（" Then
                ' In the img form, width and height come from their keys. The file name is the
                ' src= value up to the next space; the appended space guarantees that Split
                ' returns an element.
                w = lpAV(f, "width=") : h = lpAV(f, "height=") : f = Split(LTrim(Mid(f, InStr(f, "src=") + 4)) & " ", " ")(0)
            Else
                ' In the other form, the sizes follow 横 and 縦 and the name is the part before the
                ' first 、.
                w = lpAV(f, "横") : h = lpAV(f, "縦") : f = Split(f, "、")(0)
            End If
            ' This removes the ※ that preceded the note.
            If lpKome Then lpText = Left(lpText, Len(lpText) - 1)
            ' When pictures are off, only the file name is kept, as a mode 0 note at the end of
            ' the current text with placement 2.
            If xchkShowPicture = False Then lpAddChuuki(Math.Max(Len(lpText), 1), Math.Max(Len(lpText), 1), f, 0, 2) : Return True
            lpFlush()
            ' This is the number of display lines the picture takes. For example, with w = 200,
            ' lineSpace = 10 and mainFontSize = 20, (210)/(30) = 7, so n = 8, capped at lineSize;
            ' with no width the picture takes a whole page.
            n = If(w > 0, Math.Min(Int((w + lineSpace) / (mainFontSize + lineSpace)) + 1, lineSize), lineSize)
            ' If the picture has no width, or its lines do not fit in what is left of the page,
            ' padding moves to the next page. For example, with lineSize = 20 and lPtr = 35: 15 +
            ' 8 > 20, so output resumes at 40.
            If w = 0 Or lPtr Mod lineSize + n > lineSize Then lpPad(lineSize)
            ' Each picture line is forced out as an empty display line carrying one mode 1 entry,
            ' with its index within the picture in topPos. lpAPut never shifts mode 1 entries, and
            ' lpPutChuuki never rebases them.
            For k = 0 To n - 1 : lpAddChuuki(k, If(w > 0, 2, 0), f, 1, w, h) : lpForce = True : lpFlush() : Next
            kaiPageFlag = 2
            Return True
        End If
        '注記 (mode 0): 置き方 0 行単位 / 1 文字間 / 2 文字単位。ファイル名の注記は名前だけ
        lpAPl = If(lpText = "", 0, If(lpKome Or Left(note, 1) = "「", 2, 1))
        ' A note naming a file with any of the six extensions becomes a mode 0 note holding only
        ' the name, taken from f before its first 、.
        If lpAExt(note, 6) Then lpAddChuuki(Math.Max(Len(lpText), 1), Math.Max(Len(lpText), 1), Split(f, "、")(0), 0, lpAPl) : Return True
        ' The note and the current entry count are remembered so that lpAFix can recognise the
        ' mode 0 entry the core adds for this note.
        lpANote = note : lpACN = lpCN
        Return False
    End Function

    ''' <summary>
    ''' This is called for each character that the ruby stage did not take. It only settles a
    ''' pending placement and never consumes, so the core appends the character itself.
    ''' </summary>
    Private Function lpCharAnnot() As Boolean
        lpAFix()
        Return False
    End Function

    ''' <summary>
    ''' At the end of the line, every range still open runs to the end of the text. Unused slots
    ''' stay 0 and are skipped.
    ''' </summary>
    Private Sub lpPostAnnot()
        lpAFix()
        For m As Integer = 2 To 14
            If lpAS(m) > 0 And lpAS(m) <= Len(lpText) Then lpAApply(lpAS(m), Len(lpText) - lpAS(m) + 1, Mid(lpText, lpAS(m)), m)
        Next
        ' The two code points are turned back into 《 and 》 once, and the flag is cleared.
        If extraReplaceFlag Then lpText = Replace(Replace(lpText, ChrW(&H22DE), "《"), ChrW(&H22DF), "》") : extraReplaceFlag = False
        '自動縦中横: ’s, かな+濁点, 孤立した半角英数1-2字, ?! の組
        Dim i As Integer = 1, j As Integer, s As String
        ' This is the automatic tate-chuu-yoko scan. A two-character pair such as ’s, or kana
        ' (first code from &H3041 to &H30FA) followed by ゛ or ゜, is replaced as a unit. A replaced
        ' span shrinks to one placeholder, so i += 1 steps past it.
        Do While i <= Len(lpText)
            s = Mid(lpText, i, 2) : j = AscW(s)
            If xchkTateChuuYokoS And InStr("|’s|’S|’ｓ|’Ｓ|s’|S’|ｓ’|Ｓ’|", "|" & s & "|") > 0 Or xchkTateChuuYokoDakuten And Len(s) = 2 AndAlso InStr("゛゜", Right(s, 1)) > 0 And j >= &H3041 And j <= &H30FA Then
                lpAApply(i, 2, s, 2)
            ElseIf fHanOrZen(Left(s, 1)) = 1 Then
                ' Otherwise a run of characters for which fHanOrZen returns 1 is measured. The run
                ' is converted only as a listed single character, a listed pair, or a ?/!
                ' combination; any other run is skipped whole by moving i to its end.
                j = i
                Do While j < Len(lpText) AndAlso fHanOrZen(Mid(lpText, j + 1, 1)) = 1 : j += 1 : Loop
                s = Mid(lpText, i, j - i + 1)
                If xchkTateChuuYokoNum And (Len(s) = 1 And InStr(tatechuuyoko1Characters, s) > 0 Or Len(s) = 2 AndAlso InStr(tatechuuyoko2Characters, Left(s, 1)) > 0 And InStr(tatechuuyoko2Characters, Right(s, 1)) > 0) Or xchkTateChuuYokoQandE And InStr("|?|!|??|!?|?!|!!|!!!|", "|" & s & "|") > 0 Then
                    lpAApply(i, Len(s), s, 2)
                Else
                    i = j
                End If
            End If
            i += 1
        Loop
    End Sub

    '既定の注記 (中核が追加した mode 0) に置き方を付ける
    Private Sub lpAFix()
        ' When the core has added an entry at index lpACN since the last note, and that entry is a
        ' mode 0 note with the same text, its pictureWidth receives the placement. The pending
        ' note is always cleared afterwards.
        If lpANote IsNot Nothing AndAlso lpCN > lpACN AndAlso lpC(lpACN).mode = 0 AndAlso lpC(lpACN).dataStr = lpANote Then lpC(lpACN).pictureWidth = lpAPl
        lpANote = Nothing
    End Sub

    'lpText の p から n 文字を x に置き換え、注記 m を付ける (0: 置換のみ, 14: 割り注)
    Private Sub lpAApply(ByVal p As Integer, ByVal n As Integer, ByVal x As String, ByVal m As Integer, Optional ByVal b As String = "　")
        If m = 14 Then
            ' The split point is the recorded 改行 when it lies after p, otherwise half the text
            ' rounded up. For 7 characters, h = 4 gives rt of 4 and lt of 3, and c = (4 + 1) \ 2 =
            ' 2.
            Dim h As Integer = If(lpAWK > p, lpAWK - p, (Len(x) + 1) \ 2), c As Integer
            Dim rt As String = Left(x, h), lt As String = Mid(x, h + 1)
            c = Math.Max((Math.Max(Len(rt), Len(lt)) + 1) \ 2, 1)
            ' The source span becomes c full-width spaces. Both halves hang over those c cells as
            ' entries 14 and 114; lpPlace reduces 114 to 14 with Mod 100.
            lpAPut(p, n, StrDup(c, "　")) : lpAWK = 0
            lpAddRuby(p, p + c - 1, rt, 14) : lpAddRuby(p, p + c - 1, lt, 114)
            If lineProcessMode = 1 Then warichuuCounter = 1
        Else
            ' Mode 0 puts x itself into the text. Other modes put the placeholder b there, and the
            ' annotation carrying x covers the single cell at p.
            lpAPut(p, n, If(m = 0, x, b))
            If m > 0 Then lpAddChuuki(p, p, x, m)
        End If
    End Sub

    Private Sub lpAPut(ByVal p As Integer, ByVal n As Integer, ByVal s As String)
        ' After the splice, every pending ruby position, and every note position except pictures,
        ' is remapped through lpAM.
        lpText = Left(lpText, p - 1) & s & Mid(lpText, p + n)
        For i As Integer = 0 To lpRN - 1
            lpR(i).topPos = lpAM(lpR(i).topPos, p, n, Len(s)) : lpR(i).endPos = lpAM(lpR(i).endPos, p, n, Len(s))
        Next
        For i As Integer = 0 To lpCN - 1
            If lpC(i).mode <> 1 Then lpC(i).topPos = lpAM(lpC(i).topPos, p, n, Len(s)) : lpC(i).endPos = lpAM(lpC(i).endPos, p, n, Len(s))
        Next
    End Sub

    Private Function lpAM(ByVal v As Integer, ByVal p As Integer, ByVal n As Integer, ByVal k As Integer) As Integer
        ' Positions after the replaced span shift by k - n. Positions inside it clamp to the last
        ' new character, p + k - 1, and positions before p do not move. For example, with p = 3, n
        ' = 2 and k = 1: 5 becomes 4, 4 becomes 3, and 2 stays 2.
        Return If(v >= p + n, v + k - n, Math.Min(v, p + k - 1))
    End Function

    Private Function lpAX(ByVal s As String) As String
        Return Replace(Replace(Replace(Replace(s, "平仮名", ""), "片仮名", ""), "「", ""), "」", "")
    End Function

    Private Function lpAV(ByVal s As String, ByVal key As String) As Integer
        If InStr(s, key) = 0 Then Return 0
        ' Val reads the leading number after the first occurrence of the key. Full-width digits
        ' are narrowed first, so "横３２０×縦２４０" with the key 横 gives 320. The result is 0 when the
        ' key is absent.
        Return Val(StrConv(LTrim(Mid(s, InStr(s, key) + Len(key))), VbStrConv.Narrow))
    End Function

    '画像 (先頭 4 種) または 表・文書 (6 種) のファイル名を含むか
    Private Function lpAExt(ByVal s As String, ByVal n As Integer) As Boolean
        ' This walks the extension string in 4-character steps: n = 4 checks the first four
        ' extensions and n = 6 checks all six. Each check is a case-insensitive substring test
        ' anywhere in s.
        For i As Integer = 1 To 4 * n Step 4
            If InStr(LCase(s), Mid(".png.jpg.gif.bmp.csv.txt", i, 4)) > 0 Then Return True
        Next
        Return False
    End Function
End Module
