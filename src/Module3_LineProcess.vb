Partial Module Module3
    ' 行処理の中核 (段階1)。論理行 = 表示文字列 + 保留中のルビ/中記号。各段階のフックは LP-INTERFACE.md 参照
    Private lpText As String, lpSrc As String, lpI As Integer
    ''' <summary>
    ''' Pending ruby entries for the current logical line, with 1-based positions in lpText.
    ''' lpAddRuby doubles the array when it is full.
    ''' </summary>
    Private lpR(99) As rubyStruct, lpRN As Integer
    ''' <summary>
    ''' Pending notes, stored the same way as the ruby entries above.
    ''' </summary>
    Private lpC(99) As chuukiStruct, lpCN As Integer
    ''' <summary>
    ''' Indents are in half-width units. lpInd1 applies to the next display line and lpIndN to
    ''' continuation lines; lpJiage = -1 means no raised text.
    ''' </summary>
    Private lpInd1 As Integer, lpIndN As Integer, lpJiage As Integer, lpJiagePos As Integer, lpAttr As Integer
    ''' <summary>
    ''' lpFirst is the index of the first display line written by the last flush, or -1 when nothing
    ''' was written.
    ''' </summary>
    Private lpKome As Boolean, lpForce As Boolean, lpFirst As Integer
    ''' <summary>
    ''' lpMapS holds the starting text position of each display line from the last flush. lpInd0 is
    ''' the first indent used on this source line, or -1 when none has been used.
    ''' </summary>
    Private lpOrg As Integer, lpInd0 As Integer, lpMapS(9) As Integer, lpMapN As Integer

    ''' <summary>
    ''' Each source line is processed in a fixed order: pre hooks, a scan that feeds characters and
    ''' notes, post hooks, the flush into display lines, then heading registration. Any exception
    ''' only sets processError.
    ''' </summary>
    Public Sub lineProcess(ByVal buff As String, ByVal orgLN As Integer)
        Try
            lpOrg = orgLN : lpText = "" : lpRN = 0 : lpCN = 0 : lpKome = False : lpFirst = -1 : lpMapN = 0 : lpInd0 = -1
            ' Persistent ここから indent and raised-text settings from earlier lines are reloaded
            ' here.
            If jisageMode <> 0 Then lpInd1 = 2 * jisageNumberFirst : lpIndN = 2 * jisageNumberNext Else lpInd1 = 0 : lpIndN = 0
            If jiageMode <> 0 Then lpJiage = JiageNumber : lpJiagePos = 1 Else lpJiage = -1
            lpAttr = fontFutojiMode
            '空白ページの挿入
            If lPtr = 0 And orgLN = 0 And insertBlancPage = True Then
                For k As Integer = 1 To lineSize : lpEmit("") : Next
                blancPageExist = True
            End If
            If nonAozora = True Then
                lpText = buff
            Else
                '凡例は区切り線ごと表示しない
                If hanreiLine = 1 Then
                    ' Lines are skipped up to and including the first line that starts with -----.
                    If Left(buff, 5) = "-----" Then hanreiLine = 2
                    GoTo lpEnd
                ElseIf hanreiLine = 0 And InStr(buff, "【" & HANREI & "】") > 0 Then
                    hanreiLine = 1 : hanreiExist = True
                    ' Lines made only of dashes that were just emitted are dropped by moving lPtr
                    ' back, so the separator before the legend header is not shown.
                    Do While lPtr > 0 AndAlso line(lPtr - 1).dataStr <> "" AndAlso Replace(line(lPtr - 1).dataStr, "-", "") = "" : lPtr -= 1 : Loop
                    GoTo lpEnd
                End If
                ' lpPreAnnot can rewrite buff, which is passed ByRef, before the other hooks and
                ' the scan see it.
                lpPreAnnot(buff) : lpPreRuby(buff) : lpPreBlock(buff)
                lpSrc = buff : lpI = 1
                Do While lpI <= Len(lpSrc)
                    Dim i0 As Integer = lpI
                    If Mid(lpSrc, lpI, 2) = "［＃" Then
                        Dim d As Integer = 0, j As Integer
                        ' This matches ［ ］ by depth, so nested brackets stay inside the note. If
                        ' no closing bracket is found, j > Len and lpI is left unchanged, so ［ is
                        ' added as ordinary text.
                        For j = lpI To Len(lpSrc)
                            Dim c As String = Mid(lpSrc, j, 1)
                            If c = "［" Then d += 1 Else If c = "］" Then d -= 1 : If d = 0 Then Exit For
                        Next
                        If j <= Len(lpSrc) Then
                            ' lpKome is True only when a ※ directly precedes the note and is still
                            ' the last character of lpText.
                            lpKome = (lpI > 1 AndAlso Mid(lpSrc, lpI - 1, 1) = "※" AndAlso Right(lpText, 1) = "※")
                            lpI = j + 1 : lpNote(Mid(lpSrc, i0 + 2, j - i0 - 2)) : lpKome = False
                        End If
                    ElseIf lpCharRuby() = False Then
                        lpCharAnnot()
                    End If
                    If lpI = i0 Then lpAdd(Mid(lpSrc, lpI, 1)) : lpI += 1
                Loop
                lpPostRuby() : lpPostAnnot() : lpPostBlock()
            End If
            ' An empty source line still produces one empty display line.
            If buff = "" Then lpForce = True
            lpFlush()
            ' lpEndBlock relies on lpFirst and lpMapS from this flush.
            If nonAozora = False Then lpEndBlock()
lpEnd:
            ' A skipped legend line leaves lpInd0 at -1, so the current first-line indent is used.
            If lpInd0 < 0 Then lpInd0 = lpInd1
            '次の空きスロットの後始末 (描画側が先読みする)
            For k As Integer = lPtr To Math.Min(lPtr + 5, maxLptr)
                With line(k)
                    .rubyNum = 0 : .chuukiNum = 0 : .rubyTopIndex = rPtr : .chuukiTopIndex = cPtr
                    .jisageNum = lpB(lpInd0) : .jiageOnce = 0 : .jiageOncePos = 0 : .attribute = 0
                End With
            Next
        Catch ex As Exception
            ' Any error ends the line, and the flag is left for the caller.
            processError = True
        End Try
    End Sub

    Private Sub lpNote(ByVal note As String)
        Select Case note
            ' A page break flushes the text and pads with empty lines to the next page boundary,
            ' or to the next pair of pages for 改見開き.
            Case "改ページ", "改丁", "改見開き"
                lpFlush()
                If note = "改見開き" Then
                    lpPad(2 * lineSize) : If lineProcessMode = 1 Then kaimihirakiExist = True
                Else
                    lpPad(lineSize)
                    '改丁: 次の奇数ページから
                    If note = "改丁" And (lPtr \ lineSize + If(blancPageExist, 0, 1)) Mod 2 = 0 Then
                        For k As Integer = 1 To lineSize : lpEmit("") : Next
                    End If
                End If
                kaiPageFlag = 1
            ' 本文終わり is ignored.
            Case "本文終わり"
            Case Else
                ' Each stage gets the note in turn. A note that none of them handles becomes a
                ' mode 0 note at the end of the text, at position 1 at least.
                If lpNoteRuby(note) Then Exit Sub
                If lpNoteAnnot(note) Then Exit Sub
                If lpNoteBlock(note) Then Exit Sub
                lpAddChuuki(Math.Max(Len(lpText), 1), Math.Max(Len(lpText), 1), note, 0)
        End Select
    End Sub

    Private Sub lpAdd(ByVal s As String)
        lpText &= s
    End Sub

    Private Sub lpAddRuby(ByVal top As Integer, ByVal endP As Integer, ByVal str As String, ByVal mode As Integer)
        ' The array doubles when full; for example, at lpRN = 100 it grows to 201 slots.
        If lpRN > UBound(lpR) Then ReDim Preserve lpR(2 * lpRN)
        lpR(lpRN).topPos = top : lpR(lpRN).endPos = endP : lpR(lpRN).dataStr = str : lpR(lpRN).mode = mode : lpRN += 1
    End Sub

    Private Sub lpAddChuuki(ByVal top As Integer, ByVal endP As Integer, ByVal str As String, ByVal mode As Integer, Optional ByVal pw As Integer = 0, Optional ByVal ph As Integer = 0)
        If lpCN > UBound(lpC) Then ReDim Preserve lpC(2 * lpCN)
        With lpC(lpCN)
            .topPos = top : .endPos = endP : .dataStr = str : .mode = mode : .pictureWidth = pw : .pictureHeight = ph
        End With
        lpCN += 1
    End Sub

    ''' <summary>
    ''' Values are clamped to the byte range, so a negative indent gives 0.
    ''' </summary>
    Private Function lpB(ByVal v As Integer) As Byte
        If v < 0 Then Return 0
        If v > 255 Then Return 255
        Return v
    End Function

    '表示行を1行追加
    Private Sub lpPut(ByVal s As String, ByVal ind As Integer, ByVal jo As Integer, ByVal jop As Integer)
        ' Writing stops ten lines short of maxLptr, which leaves room for the six read-ahead
        ' slots.
        If lPtr >= maxLptr - 10 Then processError = True : Exit Sub
        With line(lPtr)
            .dataStr = s : .orgLineNum = lpOrg : .jisageNum = lpB(ind) : .jiageOnce = lpB(jo) : .jiageOncePos = lpB(jop)
            .attribute = lpB(lpAttr) : .rubyTopIndex = rPtr : .rubyNum = 0 : .chuukiTopIndex = cPtr : .chuukiNum = 0
        End With
        lPtr += 1
    End Sub

    Private Sub lpEmit(ByVal s As String)
        lpPut(s, 0, 0, 0)
    End Sub

    Private Sub lpPad(ByVal n As Integer)
        If n < 1 Then Exit Sub
        ' Empty lines are added until lPtr is a multiple of n. Nothing is added when lPtr is
        ' already on a boundary.
        Do While lPtr Mod n <> 0 And processError = False : lpEmit("") : Loop
    End Sub

    Private Sub lpPutRuby(ByVal r As rubyStruct, ByVal s0 As Integer)
        If rPtr >= maxRptr Then processError = True : Exit Sub
        ' Positions are rebased so that text position s0 becomes 1 on the display line. The entry
        ' is counted on the line just put.
        r.topPos = r.topPos - s0 + 1 : r.endPos = r.endPos - s0 + 1
        ruby(rPtr) = r : rPtr += 1 : line(lPtr - 1).rubyNum += 1
    End Sub

    Private Sub lpPutChuuki(ByVal c As chuukiStruct, ByVal s0 As Integer)
        If cPtr >= maxCptr Then processError = True : Exit Sub
        ' Mode 1 picture entries keep their own values in topPos and endPos.
        If c.mode <> 1 Then c.topPos = c.topPos - s0 + 1 : c.endPos = c.endPos - s0 + 1
        chuuki(cPtr) = c : cPtr += 1 : line(lPtr - 1).chuukiNum += 1
    End Sub

    Private Function lpLineAt(ByVal pos As Integer) As Integer
        Dim k As Integer
        ' This scans display-line starts from the last to the second and stops at the first one
        ' that is not after pos. For example, starts {1, 21, 41} with pos 30 give lpFirst + 1; a
        ' position before the second start gives lpFirst.
        For k = lpMapN - 1 To 1 Step -1
            If pos >= lpMapS(k) Then Exit For
        Next
        Return lpFirst + Math.Max(k, 0)
    End Function

    Private Function lpWord(ByVal p As Integer) As Boolean
        ' checkChrGroup sets the shared chrGroup. Group 1 counts as a word character for word
        ' wrap.
        checkChrGroup(Mid(lpText, p, 1)) : Return chrGroup = 1
    End Function

    '論理行を表示行に分割して出力
    Private Sub lpFlush()
        Dim n As Integer = Len(lpText)
        ' With no text, no pending entries and no force, nothing is written, but the reset still
        ' runs.
        If n = 0 And lpRN = 0 And lpCN = 0 And lpForce = False Then GoTo lpReset
        Dim s As Integer = 1, e As Integer, k As Integer = 0, ind As Integer, cap As Integer, w As Integer, cw As Integer
        ' jw is the usable width in half-width units when text is raised. jpos is the position
        ' where the raised text starts, or 0 when there is none.
        Dim jw As Integer = 2 * (lineLength - lpJiage), jpos As Integer = If(lpJiage >= 0, lpJiagePos, 0)
        Dim shik As Boolean = xchkShikirisen And n > 0
        If shik Then
            For e = 1 To n
                If InStr(NoOrikaeshiCharacters, Mid(lpText, e, 1)) = 0 Then shik = False : Exit For
            Next
        End If
        lpFirst = lPtr : lpMapN = 0
        Do
            ' The first display line uses lpInd1, and the rest use lpIndN.
            ind = If(k = 0, lpInd1, lpIndN) : If lpInd0 < 0 Then lpInd0 = ind
            Dim whole As Boolean = (jpos > 0 And jpos <= s)
            ' When raised text starts at or before this line, the whole line is aligned within jw.
            ' Otherwise the capacity is the line width minus the indent, with a minimum of 2.
            cap = If(whole, jw, 2 * lineLength - ind) : If cap < 2 Then cap = 2
            e = s - 1 : w = 0
            ' The line is filled greedily by byte width, up to 199 characters. For example, with
            ' cap = 40, twenty 2-byte characters fit and e = s + 19.
            Do While e < n
                cw = fCountStringBytes(Mid(lpText, e + 1, 1))
                If w + cw > cap Or e - s + 1 >= 199 Then Exit Do
                w += cw : e += 1
            Loop
            ' At least one character is taken even when it is wider than cap.
            If e < s And n > 0 Then e = s
            If e < n And shik = False Then
                ' ／ followed by ＼, ″ or ゛ is pulled back so the pair stays together on the next
                ' line.
                If Mid(lpText, e, 1) = "／" And InStr("＼″゛", Mid(lpText, e + 1, 1)) > 0 And e > s Then e -= 1
                ' A break inside a word moves back to the start of that word. A word that starts
                ' at s is broken where it is.
                If xchkWordWrap = True AndAlso lpWord(e) AndAlso lpWord(e + 1) Then
                    Dim r As Integer = e
                    Do While r > s AndAlso lpWord(r - 1) : r -= 1 : Loop
                    If r > s Then e = r - 1
                End If
                If xchkKinsoku = True Then
                    ' A character that may not begin a line hangs on this line, optionally
                    ' followed by one from the second list. Otherwise a character that may not end
                    ' a line is pushed down. The 198 limits keep a line under 200 characters.
                    If e - s < 198 And InStr(gyoutouKinsokuCharacters, Mid(lpText, e + 1, 1)) > 0 Then
                        e += 1
                        If xchkGyoutouKinsoku2 = True And e < n And e - s < 198 AndAlso InStr(gyoutouKinsokuCharacters2, Mid(lpText, e + 1, 1)) > 0 Then e += 1
                    ElseIf e > s AndAlso InStr(gyoumatsuKinsokuCharacters, Mid(lpText, e, 1)) > 0 Then
                        e -= 1
                    End If
                End If
            End If
            If shik Then n = e
            Dim jo As Integer = 0, jop As Integer = 0
            If whole Then
                ' The indent places the end of the text at jw. For example, jw = 36 with 10 bytes
                ' of text gives ind = 26.
                ind = jw - fCountStringBytes(Mid(lpText, s, e - s + 1))
            ElseIf jpos > s And jpos <= e Then
                '行の途中からの地付き・字上げ
                Dim tw As Integer = fCountStringBytes(Mid(lpText, jpos, n - jpos + 1))
                ' The raised tail stays on this line only when this is the last display line and
                ' everything fits. Then jo = jw - tw - prefix width; for example, 40 - 6 - 10 =
                ' 24. jop is the tail's position within the line. Otherwise the line breaks before
                ' the tail, which then starts the next line aligned as a whole.
                If e = n And ind + fCountStringBytes(Mid(lpText, s, jpos - s)) + tw <= jw Then
                    jo = jw - tw - fCountStringBytes(Mid(lpText, s, jpos - s)) : jop = jpos - s + 1
                Else
                    e = jpos - 1
                End If
            End If
            If lpMapN > UBound(lpMapS) Then ReDim Preserve lpMapS(2 * lpMapN)
            lpMapS(lpMapN) = s : lpMapN += 1
            ' The display line is written first, then the pending entries that fall in s to e are
            ' attached to it.
            lpPut(Mid(lpText, s, Math.Max(e - s + 1, 0)), ind, jo, jop)
            If processError Then Exit Sub
            lpPlace(s, e, k = 0, e >= n)
            s = e + 1 : k += 1
        Loop While s <= n
lpReset:
        ' lpInd1 takes the continuation indent, so a later flush in the same source line, such as
        ' after a page break, continues with it. Raised text is cleared after every flush.
        lpText = "" : lpRN = 0 : lpCN = 0 : lpForce = False : lpInd1 = lpIndN : lpJiage = -1
    End Sub

    '保留中のエントリを表示行 (s..e) に割り付ける
    Private Sub lpPlace(ByVal s As Integer, ByVal e As Integer, ByVal first As Boolean, ByVal last As Boolean)
        Dim i As Integer, m As Integer, r As rubyStruct
        ' Modes 0, 3, 4 and 20 and above attach whole to the line where they end. Pass 0 puts
        ' those that began on an earlier line, and pass 2 puts those that begin here. Out-of-range
        ' ends count on the first and last lines. In pass 2 the other modes are clipped to the
        ' line.
        For pass As Integer = 0 To 2
            For i = 0 To lpRN - 1
                r = lpR(i) : m = r.mode Mod 100
                If m = 0 Or m = 3 Or m = 4 Or m >= 20 Then
                    If pass = 1 Then Continue For
                    If (r.endPos >= s Or first) And (r.endPos <= e Or last) And ((r.topPos < s) = (pass = 0)) Then lpPutRuby(r, s)
                ElseIf pass = 2 And r.topPos <= e And r.endPos >= s Then
                    Dim a As Integer = Math.Max(r.topPos, s), b As Integer = Math.Min(r.endPos, e)
                    ' Mode 1 repeats its first character, or ・ when it is empty, once per clipped
                    ' cell.
                    If m = 1 Then r.dataStr = StrDup(b - a + 1, Left(r.dataStr & "・", 1))
                    ' Mode 14 keeps two characters per cell. For example, with topPos 5 clipped to
                    ' 7 to 8, the result is Mid(str, 5, 4).
                    If m = 14 Then r.dataStr = Mid(r.dataStr, 2 * (a - r.topPos) + 1, 2 * (b - a + 1))
                    r.topPos = a : r.endPos = b : lpPutRuby(r, s)
                End If
            Next
            ' In pass 2 processing, with a magnification set, a marker entry whose mode is
            ' MagniIndex follows the carried-over rubies on every display line.
            If pass = 0 And lineProcessMode = 2 And MagniIndex >= 20 Then
                r.topPos = s : r.endPos = s : r.dataStr = "" : r.mode = MagniIndex : lpPutRuby(r, s)
            End If
        Next
        For i = 0 To lpCN - 1
            ' Pictures attach only to the first display line. Other notes go to the line
            ' containing their topPos, with earlier ones on the first line and later ones on the
            ' last.
            If lpC(i).mode = 1 Then
                If first Then lpPutChuuki(lpC(i), s)
            ElseIf (lpC(i).topPos >= s Or first) And (lpC(i).topPos <= e Or last) Then
                lpPutChuuki(lpC(i), s)
            End If
        Next
    End Sub
End Module
