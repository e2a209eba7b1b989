Partial Module Module3
    ' 段階2: ルビ・傍点・返り点 (LP-INTERFACE.md)
    Private lpRBar As Integer, lpRLim As Integer, lpRKo As Integer, lpRLast As Integer, lpRSt() As Integer, lpRSm() As Integer, lpRSn As Integer

    ''' <summary>
    ''' Once per line, before its characters are scanned. The ranges stack is cleared when lpOrg
    ''' falls below the previous call's value, or is 0 on a mode 1 pass. A mode 1 pass snapshots the
    ''' stack, and any later pass restores that snapshot, so both passes start from the same open
    ''' ranges.
    ''' </summary>
    Private Sub lpPreRuby(ByRef s As String)
        If lpOrg < lpRLast Or (lpOrg = 0 And lineProcessMode = 1) Then InterChuukiPtr = 0
        ' lpRKo = -1 means no 小書き span is open.
        lpRLast = lpOrg : lpRBar = 0 : lpRLim = 0 : lpRKo = -1
        '2回目の処理は1回目の開始時の状態から
        If lineProcessMode = 1 Then
            lpRSt = storeInterChuukiTopPos.Clone : lpRSm = storeInterChuukiMode.Clone : lpRSn = InterChuukiPtr
        ElseIf lpRSt IsNot Nothing Then
            lpRSt.CopyTo(storeInterChuukiTopPos, 0) : lpRSm.CopyTo(storeInterChuukiMode, 0) : InterChuukiPtr = lpRSn
        End If
        ' After kakkoRubyReplace, a note written as ［＃《…》］ becomes ［＃（…）］ and so takes the
        ' parenthesised branch of lpNoteRuby.
        If kakkoRuby = True Then s = Replace(Replace(kakkoRubyReplace(s), "［＃《", "［＃（"), "》］", "）］")
    End Sub

    Private Function lpRG(ByVal p As Integer) As Integer
        ' checkChrGroup returns its result through the shared chrGroup.
        checkChrGroup(Mid(lpText, p, 1)) : Return chrGroup
    End Function

    Private Function lpRKind(ByVal y As String) As Integer
        Dim i As Integer = Array.IndexOf(interChuukiTop, y)
        ' A name missing from interChuukiTop gives -1, as does one whose index has no
        ' interChuukiMode entry.
        Return If(i > UBound(interChuukiMode), -1, i)
    End Function

    Private Function lpRMode(ByVal i As Integer, ByVal lf As Boolean) As Integer
        ' Left-side marks add 100, except mode 102. For example, 5 on the left gives 105, but 102
        ' stays 102.
        Return interChuukiMode(i) + If(lf And interChuukiMode(i) <> 102, 100, 0)
    End Function

    '「X」の最後の出現にエントリを付ける
    Private Function lpRMark(ByVal x As String, ByVal y As String, ByVal m As Integer) As Boolean
        ' Uses the last occurrence of X, so an earlier repeat of X is never marked.
        Dim p As Integer = If(x = "", 0, InStrRev(lpText, x))
        If p = 0 Or y = "" Then Return False
        ' Moving lpRLim to the end stops a later 《 without ｜ from taking these characters as its
        ' base.
        lpAddRuby(p, p + Len(x) - 1, y, m) : lpRLim = Len(lpText) : Return True
    End Function

    '開いている範囲 k を行内の現在位置まで出力
    Private Sub lpRSpan(ByVal k As Integer)
        Dim t As Integer = storeInterChuukiTopPos(k), m As Integer = storeInterChuukiMode(k), n As Integer = Len(lpText)
        ' The marks run from the range's start to the current end of the line, one mark character
        ' per base character. An empty stretch, where t > n, adds nothing.
        If t <= n Then lpAddRuby(t, n, StrDup(n - t + 1, interChuukiCharactor(m Mod 100)), lpRMode(m Mod 100, m >= 100))
    End Sub

    Private Function lpNoteRuby(ByVal note As String) As Boolean
        Dim n As Integer = Len(lpText), k As Integer, m As Integer, x As String, y As String, lf As Boolean
        '返り点・訓点
        If note <> "" AndAlso note.All(Function(c) InStr(kaeritenCharacters, c) > 0) Then lpAddRuby(Math.Max(n, 1), Math.Max(n, 1), note, 3) : Return True
        If Len(note) > 2 And Left(note, 1) = "（" And Right(note, 1) = "）" Then lpAddRuby(Math.Max(n, 1), Math.Max(n, 1), Mid(note, 2, Len(note) - 2), 4) : Return True
        Select Case note
            Case "行右小書き", "行左小書き"
                lpRKo = n : Return True
            Case "行右小書き終わり", "行左小書き終わり"
                If lpRKo < 0 Or lpRKo >= n Then Return False
                ' The text typed since the opening note becomes a note on the character just
                ' before it, mode 4 on the right and 3 on the left. It is then cut from lpText.
                lpAddRuby(Math.Max(lpRKo, 1), Math.Max(lpRKo, 1), Mid(lpText, lpRKo + 1), If(Mid(note, 2, 1) = "右", 4, 3))
                lpText = Left(lpText, lpRKo) : lpRKo = -1 : Return True
        End Select
        If Left(note, 1) = "「" Then
            '［＃「X」に「Y」のルビ］［＃「X」の左に「Y」のルビ］
            k = InStr(note, "」に「") : lf = (k = 0)
            If lf Then k = InStr(note, "」の左に「")
            If k > 0 And Right(note, 4) = "」のルビ" Then
                ' For 「漢」に「かん」のルビ, k = 3, so y = "かん」のルビ", the ruby is "かん" and the base is "漢".
                y = Mid(note, k + If(lf, 5, 3)) : If Len(y) > 4 Then Return lpRMark(Mid(note, 2, k - 2), Left(y, Len(y) - 4), If(lf, 100, 0))
            End If
            '［＃「X」に傍点］［＃「X」の左に傍線］［＃「X」は太字］
            k = InStrRev(note, "」") : If k < 3 Then Return False
            x = Mid(note, 2, k - 2) : y = Mid(note, k + 1) : lf = (Left(y, 3) = "の左に")
            If lf Then y = Mid(y, 4) Else If Left(y, 1) = "に" Or Left(y, 1) = "は" Then y = Mid(y, 2) Else Return False
            m = lpRKind(y) : If m < 0 Then Return False
            Return lpRMark(x, StrDup(Len(x), interChuukiCharactor(m)), lpRMode(m, lf))
        End If
        '［＃傍点］…［＃傍点終わり］ (行をまたいでよい)
        lf = (Left(note, 2) = "左に") : y = If(lf, Mid(note, 3), note)
        Dim en As Boolean = (Right(y, 3) = "終わり") : If en Then y = Left(y, Len(y) - 3)
        m = lpRKind(y) : If m < 0 Then Return False
        m += If(lf, 100, 0)
        If en = False Then
            If InterChuukiPtr > UBound(storeInterChuukiMode) Then Return False
            ' A range starts at the next character, n + 1, and stays open until its 終わり note. It
            ' fails when the stack is full.
            storeInterChuukiTopPos(InterChuukiPtr) = n + 1 : storeInterChuukiMode(InterChuukiPtr) = m : InterChuukiPtr += 1 : Return True
        End If
        ' Closes the innermost open range of the same kind and side. Closed slots on top of the
        ' stack are then popped.
        For k = InterChuukiPtr - 1 To 0 Step -1
            If storeInterChuukiMode(k) = m Then
                lpRSpan(k) : storeInterChuukiMode(k) = -1
                Do While InterChuukiPtr > 0 AndAlso storeInterChuukiMode(InterChuukiPtr - 1) = -1 : InterChuukiPtr -= 1 : Loop
                Return True
            End If
        Next
        Return False
    End Function

    Private Function lpCharRuby() As Boolean
        Dim c As String = Mid(lpSrc, lpI, 1), n As Integer = Len(lpText), j As Integer, t As Integer = lpRBar
        ' ｜ counts only if a 《 follows somewhere later. Otherwise it is ordinary text.
        If c = "｜" And InStr(lpI, lpSrc, "《") > 0 Then lpRBar = n + 1 : lpI += 1 : Return True
        If c <> "《" Then Return False
        j = InStr(lpI, lpSrc, "》") : If j = 0 Then Return False
        Dim y As String = Mid(lpSrc, lpI + 1, j - lpI - 1)
        If xchkRemoveRubySpace = True Then y = Replace(Replace(y, " ", ""), "　", "")
        If y <> "" Then
            '｜がなければ直前の同じ文字種の並びが親文字
            If t = 0 And n > lpRLim Then
                Dim g As Integer = lpRG(n)
                t = n
                Do While t - 1 > lpRLim AndAlso lpRG(t - 1) = g : t -= 1 : Loop
            End If
            ' A ｜ with no character after it gives t > n, so the 《 is not treated as ruby.
            If t = 0 Or t > n Then Return False
            lpAddRuby(t, n, y, 0)
        End If
        '空の《》はルビなし、親文字の区切り
        lpI = j + 1 : lpRBar = 0 : lpRLim = n : Return True
    End Function

    Private Sub lpPostRuby()
        For k As Integer = 0 To InterChuukiPtr - 1
            ' Ranges still open at line end are drawn up to here and restart at position 1 on the
            ' next line.
            If storeInterChuukiMode(k) >= 0 Then lpRSpan(k) : storeInterChuukiTopPos(k) = 1
        Next
    End Sub
End Module
