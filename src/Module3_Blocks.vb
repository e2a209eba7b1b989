Partial Module Module3
    ' 段階4: 字下げ・字上げ・字詰め・罫囲み・見出し・大きな文字・太字 (LP-INTERFACE.md)
    Private lpBMs(9) As String, lpBMp(9) As Integer, lpBMn As Integer, lpBM0 As Integer, lpBMo As Integer, lpBMt As Integer

    ''' <summary>
    ''' Pending headings are reset for every line, and the rest runs only in pass 1. While a ここから
    ''' heading is open, midashiBuff is appended to its string. At the first source line chuuouMode
    ''' is cleared. A centering request that became due (2) is carried out before this line adds
    ''' output.
    ''' </summary>
    Private Sub lpPreBlock(ByRef s As String)
        lpBMn = 0 : lpBMo = 0
        If lineProcessMode <> 1 Then Exit Sub
        'ここから見出しの本文を集める
        If kokokaraMidashiChuukiFlag > 0 And kokokaraMidashiChuukiPtr <= maxMidashiChuukiPtr Then midashiChuukiString(kokokaraMidashiChuukiPtr) &= midashiBuff
        If lpOrg = 0 Then chuuouMode = 0
        If chuuouMode = 2 Then lpBCenter() : chuuouMode = 0
    End Sub

    Private Function lpBRe(ByVal note As String, ByVal pat As String) As Text.RegularExpressions.Match
        ' The note must match the pattern as a whole. Each D becomes a group of ASCII or
        ' full-width digits.
        Return Text.RegularExpressions.Regex.Match(note, "^" & Replace(pat, "D", "([0-9０-９]+)") & "$")
    End Function

    Private Function lpBN(ByVal g As Text.RegularExpressions.Group) As Integer
        Dim v As Integer = 0
        ' GetNumericValue reads both ASCII and full-width digits, so "１２" gives 12. An unmatched
        ' group gives 0, which is why 地付き and 改行天付き mean zero.
        For Each c As Char In g.Value : v = v * 10 + CInt(Char.GetNumericValue(c)) : Next
        Return v
    End Function

    Private Function lpNoteBlock(ByVal note As String) As Boolean
        Dim m As Text.RegularExpressions.Match, a As Integer, b As Integer, p1 As Boolean = (lineProcessMode = 1)
        '字下げ
        m = lpBRe(note, "(ここから)?(?:天から)?(?:D字下げ|改行天付き)(?:、折り返してD字下げ)?")
        If m.Success Then
            a = lpBN(m.Groups(2)) : b = If(m.Groups(3).Success, lpBN(m.Groups(3)), a)
            ' Indents are stored in half-width units, two per character. For example,
            ' ここから3字下げ、折り返して5字下げ gives 6 for the first display line and 10 for continuation lines.
            ' The ここから form keeps the values in module state, and lineProcess reloads them for
            ' later lines.
            lpInd1 = 2 * a : lpIndN = 2 * b
            If m.Groups(1).Success Then jisageMode = 1 : jisageNumberFirst = a : jisageNumberNext = b : jisageNumber = Math.Max(a, b)
            Return True
        End If
        If note = "ここで字下げ終わり" Then jisageMode = 0 : jisageNumber = 0 : jisageNumberFirst = 0 : jisageNumberNext = 0 : Return True
        '地付き・字上げ
        m = lpBRe(note, "(ここから)?(?:地付き|地からD字上げ)")
        If m.Success Then
            ' lpJiage counts the characters to keep clear of the bottom. lpJiagePos is the
            ' position of the next character, so only text after the note is raised. The ここから form
            ' persists through jiageMode, and JiageNumber is set in pass 1.
            lpJiage = lpBN(m.Groups(2)) : lpJiagePos = Len(lpText) + 1
            If m.Groups(1).Success Then
                jiageMode = 1 : If p1 Then JiageNumber = lpJiage
            End If
            Return True
        End If
        If note = "ここで地付き終わり" Or note = "ここで字上げ終わり" Then jiageMode = 0 : Return True
        '字詰め
        m = lpBRe(note, "ここからD字詰め")
        If m.Success Or note = "ここで字詰め終わり" Then
            If p1 Then jidumeNumber = If(m.Success, lpBN(m.Groups(1)), 0)
            Return True
        End If
        '罫囲み
        If note = "ここから罫囲み" Or note = "ここで罫囲み終わり" Then
            ' The current text is flushed first so that the box starts on a line of its own.
            lpFlush()
            If note = "ここから罫囲み" Then
                ' An empty line marks the opening edge, and keigakomiRight keeps its index.
                lpEmit("") : keigakomiRight = lPtr - 1 : inKeigakomiFlag = True
                If p1 Then lineLength = innerKeigakomiLineLength
            Else
                Dim t As Integer = 999, e As Integer = 0
                ' This finds the box extent over the lines since the opening edge. t is the
                ' smallest start column (jisageNum + 1). e is the largest end column (start plus
                ' byte width minus 1), with jiageOnce used as the start when it is set.
                For k As Integer = keigakomiRight + 1 To lPtr - 1
                    With line(k)
                        If .dataStr <> "" Then t = Math.Min(t, .jisageNum + 1) : e = Math.Max(e, If(.jiageOnce > 0, .jiageOnce, .jisageNum) + fCountStringBytes(.dataStr) - 1)
                    End With
                Next
                ' If no line has text, the box spans from column 1 to 2 * lineLength - 1.
                If t = 999 Then t = 1 : e = 2 * lineLength - 1
                lpEmit("")
                ' The closing edge line is emitted, and the box is stored only while slots remain
                ' in keigakomi.
                If inKeigakomiFlag And Kptr <= maxKptr Then
                    keigakomi(Kptr).right = keigakomiRight : keigakomi(Kptr).left = lPtr - 1 : keigakomi(Kptr).topPos = t : keigakomi(Kptr).endPOs = e : Kptr += 1
                End If
                inKeigakomiFlag = False
                If p1 Then lineLength = outerKeigakomiLineLength
            End If
            Return True
        End If
        '見出し
        m = lpBRe(note, "(ここから|ここで)?(?:「(.+)」は)?(?:同行|窓)?([大中小])見出し(終わり)?")
        If m.Success Then
            ' Sizes map to 20 for 小, 21 for 中 and 22 for 大.
            a = 19 + InStr("小中大", m.Groups(3).Value)
            ' A quoted heading whose text is not yet in the line is not consumed. The note falls
            ' through to the default note.
            If m.Groups(2).Success AndAlso InStrRev(lpText, m.Groups(2).Value) = 0 Then Return False
            ' In pass 1, and unless font-size notes are disabled, a start note sets MagniIndex.
            ' The ここから form also sets fontSizeMode so the size persists; a ここで note never changes
            ' the size here.
            If p1 And xchkNoFontSizeChuuki = False And m.Groups(1).Value <> "ここで" Then MagniIndex = a : If m.Groups(1).Success Then fontSizeMode = a
            If m.Groups(2).Success Then
                lpBMid(m.Groups(2).Value, InStrRev(lpText, m.Groups(2).Value))
            ElseIf m.Groups(1).Value = "ここから" Then
                lpFlush()
                If p1 And midashiChuukiPtr <= maxMidashiChuukiPtr Then
                    ' A multi-line heading opens a slot holding its display line and the rest of
                    ' the source line, taken from midashiBuff.
                    kokokaraMidashiChuukiFlag = 1 : kokokaraMidashiChuukiPtr = midashiChuukiPtr : midashiBuff = Mid(lpSrc, lpI)
                    midashiChuukiLine(midashiChuukiPtr) = lPtr : midashiChuukiString(midashiChuukiPtr) = "" : midashiChuukiPtr += 1
                End If
            ElseIf m.Groups(1).Success Then
                If p1 Then kokokaraMidashiChuukiFlag = 0 : fontSizeMode = 0
            ElseIf m.Groups(4).Success Then
                ' Here lpI points just past the end note, so subtracting the note length plus 3
                ' for ［＃ and ］ gives the start of the note. For example, with lpBMo = 5 and a
                ' 7-character note ending at 16, lpI = 17 and the heading is source characters 5
                ' to 6.
                If lpBMo > 0 Then lpBMid(Mid(lpSrc, lpBMo, lpI - Len(note) - 3 - lpBMo), lpBMt) : lpBMo = 0
            Else
                ' For a plain start, the source position after the note and the text position of
                ' the next character are remembered.
                lpBMo = lpI : lpBMt = Len(lpText) + 1
            End If
            Return True
        End If
        '大きな文字
        m = lpBRe(note, "(ここから)?(?:「.+」は)?D段階大き[いな]文字")
        If m.Success Then
            ' The stage is clamped to 1 to 6, giving 20 to 25.
            a = 19 + Math.Min(Math.Max(lpBN(m.Groups(2)), 1), 6)
            If p1 Then MagniIndex = a : If m.Groups(1).Success Then fontSizeMode = a
            Return True
        End If
        m = lpBRe(note, "(ここで)?大き[いな]文字終わり")
        If m.Success Then
            If p1 And m.Groups(1).Success Then fontSizeMode = 0
            Return True
        End If
        '太字・斜体
        m = lpBRe(note, "(ここから|ここで)(太字|斜体)(終わり)?")
        If m.Success Then
            ' fontFutojiMode keeps bold in the ones digit and italic in the tens digit, and b is
            ' the current digit. A start only adds when the digit is 0 and an end only subtracts
            ' when it is 1, so repeated notes cannot carry. For example, bold then italic gives 0,
            ' 1, 11, and ending italic gives 1.
            a = If(m.Groups(2).Value = "太字", 1, 10) : b = (fontFutojiMode \ a) Mod 10
            If m.Groups(1).Value = "ここから" Then
                If b = 0 Then fontFutojiMode += a
                ' A start also updates lpAttr so the rest of this line uses it. An end leaves
                ' lpAttr alone for the current line.
                lpAttr = fontFutojiMode
            ElseIf b = 1 Then
                fontFutojiMode -= a
            End If
            Return True
        End If
        ' chuuouOnce keeps the line where centering was requested. lpEndBlock marks the request
        ' due after a page break, and the next lpPreBlock performs it.
        If note = "ページの左右中央" Then chuuouMode = 1 : chuuouOnce = lPtr : Return True
        Return False
    End Function

    '見出しを登録待ちにする (行の表示位置は lpEndBlock で決まる)
    Private Sub lpBMid(ByVal s As String, ByVal pos As Integer)
        ' Empty text, positions past the current text, and any heading beyond the tenth pending
        ' one are ignored.
        If s = "" Or pos > Len(lpText) Or lpBMn > UBound(lpBMs) Then Exit Sub
        lpBMs(lpBMn) = s : lpBMp(lpBMn) = pos : lpBMn += 1
    End Sub

    Private Sub lpPostBlock()
        '閉じていない見出しは行末まで
        If lpBMo > 0 Then lpBMid(Mid(lpSrc, lpBMo), lpBMt) : lpBMo = 0
    End Sub

    Private Sub lpEndBlock()
        ' Only pass 1 sets the starting slot, stores the strings and advances midashiChuukiPtr. In
        ' other passes only the line numbers at slots from lpBM0 are rewritten.
        If lineProcessMode = 1 Then lpBM0 = midashiChuukiPtr
        For k As Integer = 0 To lpBMn - 1
            If lpBM0 + k > maxMidashiChuukiPtr Or lpFirst < 0 Then Exit For
            ' lpLineAt turns a text position into the display line from the last flush; lpFirst <
            ' 0 means nothing was flushed.
            midashiChuukiLine(lpBM0 + k) = lpLineAt(lpBMp(k))
            If lineProcessMode = 1 Then midashiChuukiString(lpBM0 + k) = lpBMs(k) : midashiChuukiPtr += 1
        Next
        ' The request becomes due once a page break has been seen and output has moved past the
        ' requested line.
        If chuuouMode = 1 And kaiPageFlag = 1 And lPtr > chuuouOnce Then chuuouMode = 2
    End Sub

    '改ページで閉じたページの行を左右中央に寄せる
    Private Sub lpBCenter()
        ' ps is the first line of the requested page; for example, with lineSize = 20 and
        ' chuuouOnce = 45, ps = 40. The page is handled only once it is complete. f and l become
        ' its first and last lines that have text or notes.
        Dim ps As Integer = chuuouOnce - chuuouOnce Mod lineSize, f As Integer = -1, l As Integer, sh As Integer, k As Integer
        If lPtr < ps + lineSize Then Exit Sub
        For k = ps To ps + lineSize - 1
            If line(k).dataStr <> "" Or line(k).chuukiNum > 0 Then l = k : If f < 0 Then f = k
        Next
        If f < 0 Then Exit Sub
        ' This is the shift that centres lines f to l on the page. For example, with f = 42 and l
        ' = 47 (6 lines): 40 + 14 \ 2 - 42 = 5.
        sh = ps + (lineSize - (l - f + 1)) \ 2 - f
        If sh <= 0 Then Exit Sub
        ' The filler line is a copy of line f with its text, counts and indents cleared. Its other
        ' fields, such as the top indices, are kept.
        Dim bl As lineStruct = line(f)
        bl.dataStr = "" : bl.rubyNum = 0 : bl.chuukiNum = 0 : bl.jisageNum = 0 : bl.jiageOnce = 0 : bl.jiageOncePos = 0
        ' The copy runs backwards because the source and target ranges overlap.
        For k = l To f Step -1 : line(k + sh) = line(k) : Next
        For k = f To f + sh - 1 : line(k) = bl : Next
        For k = 0 To midashiChuukiPtr - 1
            ' Heading line numbers inside the moved range follow the shift.
            If midashiChuukiLine(k) >= f And midashiChuukiLine(k) <= l Then midashiChuukiLine(k) += sh
        Next
    End Sub
End Module
