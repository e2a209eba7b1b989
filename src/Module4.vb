' Draws a short run of characters across one cell of vertically laid-out text onto the shared
' Graphics object g, one glyph at a time. writeMainTateChuuYoko first normalises and pads the
' string, then works out per-size pixel corrections and a starting column offset mm. For each
' character it then picks a font, adds up the font-specific offsets, translates and rotates g,
' draws, and steps mm so the next glyph lands further right. It reads many shared settings
' (mainFontSize, mainFontPoint, fontMagni, margins, offsets, font choices). It writes the shared
' yuuShiftX and yuuShiftY, and writes mainFontName for one character at a time, restoring it after
' every character. Option Strict Off lets the many Double results land in Integer and Char
' variables by implicit conversion, which rounds rather than truncates.
Option Strict Off
Option Explicit On

Partial Module Module4
    ''' <summary>
    ''' str, mm and nn are ByVal, so the substitutions and the mm stepping below never reach the
    ''' caller. mm is a fractional column count measured back from lineSize, so a larger mm means
    ''' further left. nn is a 1-based row, as the (nn - 1) term in the Y formula shows.
    ''' </summary>
    Public Sub writeMainTateChuuYoko(ByVal str As String, ByVal mm As Decimal, ByVal nn As Decimal)

        ' Full-width brackets, quotes and punctuation are mapped to their narrow forms first, so
        ' the bracket tests, padding rules and fHanOrZen checks below see one form of each mark.
        ' '°' becomes the half-width mark ﾟ here and is turned back into '°' only when drawn.
        str = Replace(str, "（", "(")
        str = Replace(str, "）", ")")
        str = Replace(str, "［", "[")
        str = Replace(str, "］", "]")
        str = Replace(str, "｛", "{")
        str = Replace(str, "｝", "}")
        str = Replace(str, "“", """")
        str = Replace(str, "”", """")
        str = Replace(str, "‘", "'")
        str = Replace(str, "’", "'")
        str = Replace(str, "、", "､")
        str = Replace(str, "。", "｡")
        str = Replace(str, "，", ",")
        str = Replace(str, "．", ".")
        str = Replace(str, "°", "ﾟ")

        ' VB.NET gives all three names the Char type. c1, c2 and c3 are captured once from the
        ' normalised string and are not refreshed when str is padded or widened below, so every
        ' later test sees the characters as they were here.
        Dim c1, c2, c3 As Char
        c1 = Left(str, 1)
        c2 = Mid(str, 2, 1)
        c3 = Right(str, 1)

        ' A three-character string framed by an opening and a closing mark, e.g. "(a)", has its
        ' middle character widened, giving "(ａ)". The test passes for every middle character
        ' except an existing full-width '？', because StrConv turns '?' into '？' and other
        ' characters into something else.
        If Len(str) = 3 Then
            If InStr("([{〈【〔'""", c1) Then
                If InStr(")]}〉】〕'""", c3) Then
                    If c2 = "?" Or StrConv(c2, vbWide) <> "？" Then
                        Mid(str, 2, 1) = StrConv(c2, vbWide)
                    End If
                End If
            End If
        End If

        ' A quote at only one end gets a space on the opposite end, and a trailing ﾟ, ′, ″ or '.'
        ' without the same mark at the start gets a leading space, e.g. "5." becomes " 5.". Each
        ' rule tests the original c1 and c3, and every set includes the double quote, so a string
        ' ending but not starting with one collects a space from each leading-space rule.
        If InStr("'""", c1) > 0 And InStr("'""", c3) = 0 Then str = str & " "
        If InStr("'""", c1) = 0 And InStr("'""", c3) > 0 Then str = " " & str
        If InStr("ﾟ""", c1) = 0 And InStr("ﾟ""", c3) > 0 Then str = " " & str
        If InStr("′""", c1) = 0 And InStr("′""", c3) > 0 Then str = " " & str
        If InStr("″""", c1) = 0 And InStr("″""", c3) > 0 Then str = " " & str
        If InStr(".""", c1) = 0 And InStr(".""", c3) > 0 Then str = " " & str
        ' A trailing full-width ゛ or ゜ gets a full-width space in front unless the string also
        ' starts with the same mark.
        If c1 <> "゛" And c3 = "゛" Then str = "　" & str
        If c1 <> "゜" And c3 = "゜" Then str = "　" & str
        ' A leading ゜ is swapped for '°' and a full-width space is appended.
        If c1 = "゜" And c3 <> "°" Then str = "°" & Mid(str, 2) & "　"

        '最初の文字が"場合スペースいれてる

        Dim g9 As String

        ' Characters listed in g9 (dashes, brackets, math symbols, Greek, Cyrillic, Roman numerals
        ' and similar) get an extra downward shift, shiftY2, and an extra 270° turn before
        ' drawing.
        g9 = "´￣＿ー―‐～∥｜…‥〔〕〈〉《》「」『』【】＋±×÷＝≠≦≧∞∴′″℃§→←↑↓〓∈∨⇒⇔∀∃∠⊥⌒∂∇≡≒≪≫∽∝∵∫∬Å‰†‡¶ΑΒΓΔΕΖΗΘΙΚΛΜΝΞΟΠΡΣΤΥΦΧΨΩαβγδεζηθικλμνξοπρστυφχψωАБВГДЕЁЖЗИЙКЛМНОПРСТУФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюяⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩⅰⅱⅲⅳⅴⅵⅶⅷⅸⅹ№℡∮∑√∟⊿∩∪"

        Dim yoko_kankaku As Decimal
        yoko_kankaku = 0

        Dim fontHeight As Integer
        Dim fontWidth As Integer

        ' fontHeight ends up in the X translation and fontWidth in the Y translation below. Both
        ' are Integers, so the products round: with mainFontSize 22 and fontMagni 1, -0.77 becomes
        ' -1 and 26.4 becomes 26.
        fontHeight = -mainFontSize * 0.035 * fontMagni
        fontWidth = mainFontSize * 1.2 * fontMagni
        ' Per-size pixel tweaks cover sizes 13 to 40. Any other size keeps the plain products from
        ' above, and sizes 21 and 22 change nothing.
        Select Case mainFontSize
            Case 13
                fontWidth = fontWidth - 2
            Case 14
                fontWidth = fontWidth - 1
            Case 15
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 16
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 17
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 0
            Case 18
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 2
            Case 19
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 20
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 21
                fontHeight = fontHeight + 0
                fontWidth = fontWidth - 0
            Case 22
                fontWidth = fontWidth - 0
                fontWidth = fontWidth - 0
            Case 23
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 2
            Case 24
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 25
                fontHeight = fontHeight + 1
                fontWidth = fontWidth + 0
            Case 26
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 27
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 28
                fontHeight = fontHeight - 0
                fontWidth = fontWidth - 2
            Case 29
                fontHeight = fontHeight + 0
                fontWidth = fontWidth - 2
            Case 30
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 31
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 32
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 33
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 34
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 35
                fontHeight = fontHeight + 2
                fontWidth = fontWidth - 1
            Case 36
                fontHeight = fontHeight + 2
                fontWidth = fontWidth - 1
            Case 37
                fontHeight = fontHeight + 2
                fontWidth = fontWidth - 1
            Case 38
                fontHeight = fontHeight + 2
                fontWidth = fontWidth - 1
            Case 39
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
            Case 40
                fontHeight = fontHeight + 1
                fontWidth = fontWidth - 1
        End Select

        Dim Dm2 As Decimal

        ' Dm2 is zero at an effective size of 22 and grows by 0.25 per unit above it, e.g. size 30
        ' at fontMagni 1 gives 2. It is subtracted from every Y position.
        Dm2 = (mainFontSize * fontMagni - 22) / 4

        ' mm is moved before drawing so the starting column depends on the run's byte width from
        ' fCountStringBytes. With replaceHanToZen set, a single character instead keeps mm and
        ' overrides both corrections: fontHeight becomes 0 and fontWidth becomes size × 1.25 ×
        ' fontMagni.
        If Len(str) = 1 Then
            If replaceHanToZen = False Then
                ' Example, if fCountStringBytes returns 1 and fontMagni is 1: (0.1 - 0.2 + 0.02) ×
                ' 1.4 = -0.112, so mm drops and the glyph moves right.
                mm = mm + (((fCountStringBytes(str)) * 0.1 * fontMagni) - (0.2 * fontMagni) + (0.02 * fontMagni)) * 1.4
            Else
                fontHeight = 0
                fontWidth = mainFontSize * 1.25 * fontMagni
            End If
        Else
            ' Two characters both rated 1 by fHanOrZen, and the exact string "!!!", get their own
            ' offsets. These pair with the smaller per-character steps (0.26 and 0.15) applied
            ' after each glyph is drawn.
            If Len(str) = 2 And (fHanOrZen(c1) = 1 And fHanOrZen(c2) = 1) Then
                mm = mm + ((fCountStringBytes(str)) * 0.1 * fontMagni) - (0.2 * fontMagni) + (0.02 * fontMagni)

            ElseIf str = "!!!" Then
                mm = mm + ((fCountStringBytes(str)) * 0.1 * fontMagni) - (0.2 * fontMagni) - (0.065 * fontMagni)
            Else
                ' Other strings count ′ and ″ as a plain apostrophe for byte width, then add an
                ' extra amount per byte beyond two: 0.027 for 3 to 5 bytes, 0.023 from 6 bytes.
                ' Example with 4 bytes and fontMagni 1: 0.4 - 0.2 - 0.022 = 0.178, plus 2 × 0.027
                ' = 0.054, so mm grows by 0.232.
                Dim tmpStr2 As String
                tmpStr2 = str
                tmpStr2 = Replace(tmpStr2, "′", "'")
                tmpStr2 = Replace(tmpStr2, "″", "'")
                mm = mm + ((fCountStringBytes(tmpStr2)) * 0.1 * fontMagni) - (0.2 * fontMagni) - (0.022 * fontMagni)
                If fCountStringBytes(tmpStr2) > 2 Then
                    If fCountStringBytes(tmpStr2) < 6 Then
                        mm = mm + (fCountStringBytes(tmpStr2) - 2) * 0.027 * fontMagni
                    Else
                        mm = mm + (fCountStringBytes(tmpStr2) - 2) * 0.023 * fontMagni
                    End If
                End If
            End If
        End If

        Dim i As Integer
        ' Each character is positioned and drawn separately, and mm is stepped at the end of each
        ' pass, so later characters sit further right.
        For i = 1 To Len(str)
            ' 1文字抜き出し
            Dim c As Char
            c = Mid(str, i, 1)

            Dim shiftY2 As Integer
            shiftY2 = 0
            ' shiftY2 only moves glyphs not rated 1 by fHanOrZen, since only that branch of the Y
            ' translation adds it. At size 22 and fontMagni 1 it is 28.6, rounded to 29 by the
            ' Integer.
            If InStr(g9, c) Then
                shiftY2 = (mainFontSize * fontMagni) * 1.3
            End If


            '回転
            If InStr(leftRotateCharacters, c) Then
            End If

            ' mainFontName is shared and may be swapped for this character below. The saved name
            ' is put back at the end of the pass; without that, the substitute font would carry
            ' over to the next character and to later calls.
            Dim mainFontOrg As String
            mainFontOrg = mainFontName

            Dim shiftMainX As Integer
            Dim shiftMainY As Integer

            ' Outside the two MS fonts, ゛゜°′″ are drawn with MS Mincho when the font name contains
            ' 明朝 or "min" in any case, otherwise with MS Gothic. The specialReplaceCharacters test
            ' that follows can swap the font again, and its Else branch replaces the zero offsets
            ' set here with the user offsets.
            If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                If InStr("゛゜°′″", c) > 0 Then
                    If InStr(mainFontName, "明朝") Or InStr(mainFontName.ToLower(), "min") Then
                        mainFontName = "ＭＳ 明朝"
                    Else
                        mainFontName = "ＭＳ ゴシック"
                    End If
                    shiftMainX = 0
                    shiftMainY = 0
                End If

                ' For characters in specialReplaceCharacters, replaceFontNormal or replaceFontBold
                ' (picked by isBold) chooses the handling. 0 keeps the font and applies the user
                ' X/Y offsets, 1 forces MS Mincho and 2 forces MS Gothic, both with no offset.
                ' Other characters get the user offsets for the current weight, while the two MS
                ' fonts get no user offset.
                If InStr(specialReplaceCharacters, c) Then
                    If isBold = False Then
                        Select Case replaceFontNormal
                            Case 0
                                shiftMainX = userMainNormalXXOffset
                                shiftMainY = userMainNormalYYOffset
                            Case 1
                                mainFontName = "ＭＳ 明朝"
                                shiftMainX = 0
                                shiftMainY = 0
                            Case 2
                                mainFontName = "ＭＳ ゴシック"
                                shiftMainX = 0
                                shiftMainY = 0
                        End Select
                    Else
                        Select Case replaceFontBold
                            Case 0
                                shiftMainX = userMainBoldXXOffset
                                shiftMainY = userMainBoldYYOffset
                            Case 1
                                mainFontName = "ＭＳ 明朝"
                                shiftMainX = 0
                                shiftMainY = 0
                            Case 2
                                mainFontName = "ＭＳ ゴシック"
                                shiftMainX = 0
                                shiftMainY = 0
                        End Select
                    End If
                Else
                    If isBold = False Then
                        shiftMainX = userMainNormalXXOffset
                        shiftMainY = userMainNormalYYOffset
                    Else
                        shiftMainX = userMainBoldXXOffset
                        shiftMainY = userMainBoldYYOffset
                    End If
                End If
            Else
                shiftMainX = 0
                shiftMainY = 0
            End If

            ' A leading apostrophe is nudged right by size / 4.5 × fontMagni, which is 5 pixels at
            ' size 22 and fontMagni 1 after Integer rounding. It pairs with the "'s" case at the
            ' end of the loop, where the apostrophe gets no advance.
            If i = 1 And c = "'" Then
                shiftMainX = shiftMainX + (mainFontSize / 4.5) * fontMagni
            End If

            ' User X offsets are given for size 22 and scaled linearly, so an offset of 4 at size
            ' 33 becomes 6. Only the X offset is scaled; shiftMainY is used as stored.
            shiftMainX = ((shiftMainX * mainFontSize) / 22)


            ' yuuShiftX and yuuShiftY are shared and must be cleared for every character before
            ' the helper calls and additions below, which build on whatever they hold. Without the
            ' reset, shifts from the previous glyph would accumulate.
            yuuShiftX = 0
            yuuShiftY = 0


            ' Each font block matches a substring of the current font name, calls that font's
            ' helper where there is one, then adds fractions of mainFontPoint × fontMagni. The
            ' blocks are independent Ifs, so a name containing several keys collects several sets
            ' of shifts. Example at mainFontPoint 10 and fontMagni 1, for a 游 font without JJS and
            ' a character rated 1: X gains 1.6 and Y gains 2.7 + 0.4 = 3.1, on top of what
            ' yuuFontShift leaves.
            If InStr(mainFontName, "游") Then
                Call yuuFontShift(c, mainFontPoint, fontMagni, mainFontName)
                If fHanOrZen(c) = 1 Then
                    ' JJS names add further shifts by style: ゴシック, 教科書, and for 明朝 the weights '
                    ' D', ' M' or ' R' plus a common 0.08 in X. A JJS name matching none of these
                    ' gets only the 0.04 Y added after the block.
                    If InStr(mainFontName, "JJS") Then
                        If InStr(mainFontName, "ゴシック") Then
                            yuuShiftX = yuuShiftX + (0.28 * (mainFontPoint * fontMagni))
                            If c = "!" Then yuuShiftX = yuuShiftX + (0.12 * (mainFontPoint * fontMagni))
                            yuuShiftY = yuuShiftY + (0.3 * (mainFontPoint * fontMagni))
                        End If
                        If InStr(mainFontName, "教科書") Then
                            yuuShiftX = yuuShiftX + (0.26 * (mainFontPoint * fontMagni))
                            If c = "!" Then yuuShiftX = yuuShiftX + (0.2 * (mainFontPoint * fontMagni))
                            yuuShiftY = yuuShiftY + (0.36 * (mainFontPoint * fontMagni))
                        End If
                        If InStr(mainFontName, "明朝") Then
                            If InStr(mainFontName, " D") Then
                                yuuShiftX = yuuShiftX + (0.32 * (mainFontPoint * fontMagni))
                                If c = "!" Then yuuShiftX = yuuShiftX + (0.13 * (mainFontPoint * fontMagni))
                                yuuShiftY = yuuShiftY + (0.42 * (mainFontPoint * fontMagni))
                            End If
                            If InStr(mainFontName, " M") Then
                                yuuShiftX = yuuShiftX + (0.22 * (mainFontPoint * fontMagni))
                                If c = "!" Then yuuShiftX = yuuShiftX + (0.13 * (mainFontPoint * fontMagni))
                                yuuShiftY = yuuShiftY + (0.36 * (mainFontPoint * fontMagni))
                            End If
                            If InStr(mainFontName, " R") Then
                                yuuShiftX = yuuShiftX + (0.18 * (mainFontPoint * fontMagni))
                                If c = "!" Then yuuShiftX = yuuShiftX + (0.13 * (mainFontPoint * fontMagni))
                                yuuShiftY = yuuShiftY + (0.36 * (mainFontPoint * fontMagni))
                            End If
                            yuuShiftX = yuuShiftX + (0.08 * (mainFontPoint * fontMagni))
                        End If
                    Else
                        yuuShiftX = yuuShiftX + (0.16 * (mainFontPoint * fontMagni))
                        yuuShiftY = yuuShiftY + (0.27 * (mainFontPoint * fontMagni))
                        If c = "!" Then yuuShiftX = yuuShiftX + (0.14 * (mainFontPoint * fontMagni))
                    End If
                Else
                    yuuShiftY = yuuShiftY + (0.08 * (mainFontPoint * fontMagni))
                End If
                yuuShiftY = yuuShiftY + (0.04 * (mainFontPoint * fontMagni))
            End If

            If InStr(mainFontName, "源ノ明朝") Then
                Call genMinFontShift(c, mainFontPoint, fontMagni)
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.08 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.2 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.13 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.1 * (mainFontPoint * fontMagni))
                End If
                yuuShiftY = yuuShiftY + (0.05 * (mainFontPoint * fontMagni))
            End If

            If InStr(mainFontName, "源ノ角ゴシック") Then
                Call genGoFontShift(c, mainFontPoint, fontMagni)
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.14 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.28 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.12 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.12 * (mainFontPoint * fontMagni))
                End If
            End If

            ' 小塚 moves characters rated 1 left by 0.18. It also cancels the common capital-letter
            ' X shift in the Latin table below.
            If InStr(mainFontName, "小塚") Then
                Call kodukaFontShift(c, mainFontPoint, fontMagni)
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (-0.18 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.2 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.1 * (mainFontPoint * fontMagni))
                End If
                yuuShiftY = yuuShiftY + (0.1 * (mainFontPoint * fontMagni))
            End If

            If InStr(mainFontName, "源暎こぶり明朝") Then
                Call genneiFontShift(c, mainFontPoint, fontMagni)
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.1 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.16 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.2 * (mainFontPoint * fontMagni))
                End If
                yuuShiftY = yuuShiftY + (0.1 * (mainFontPoint * fontMagni))
            End If

            If InStr(mainFontName, "しっぽり") Then
                Call shipporiFontShift(c, mainFontPoint, fontMagni)
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.1 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.18 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.14 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.08 * (mainFontPoint * fontMagni))
                End If
                yuuShiftY = yuuShiftY + (0.08 * (mainFontPoint * fontMagni))
            End If

            If InStr(mainFontName, "三番明朝") Then
                Call gennyouFontShift(c, mainFontPoint, fontMagni)
                If fHanOrZen(c) = 1 Then
                    yuuShiftY = yuuShiftY + (0.18 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.22 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.02 * (mainFontPoint * fontMagni))
                End If
                yuuShiftY = yuuShiftY + (0.16 * (mainFontPoint * fontMagni))
            End If

            If InStr(mainFontName, "元陽明朝") Then
                Call gennyouFontShift(c, mainFontPoint, fontMagni)
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.06 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.3 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.18 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.08 * (mainFontPoint * fontMagni))
                End If
            End If


            ' From here on the font blocks call no helper, so their shifts come only from these
            ' constants.
            If InStr(mainFontName, "アプリ") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.24 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.2 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.12 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.04 * (mainFontPoint * fontMagni))
                End If
            End If

            If InStr(mainFontName, "メイリオ") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.22 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.4 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.16 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.04 * (mainFontPoint * fontMagni))
                End If
            End If

            If InStr(mainFontName, "やさしさアンチック") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.12 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.0 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.12 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.04 * (mainFontPoint * fontMagni))
                End If
            End If

            If InStr(mainFontName, "はれのそら") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.24 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.06 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.2 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.1 * (mainFontPoint * fontMagni))
                End If
            End If

            If InStr(mainFontName, "はんなり") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.2 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.04 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.0 * (mainFontPoint * fontMagni))
                End If
                yuuShiftX = yuuShiftX + (0.06 * (mainFontPoint * fontMagni))
            End If


            If InStr(mainFontName, "むつき現代") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX - (0.06 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.02 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.14 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.08 * (mainFontPoint * fontMagni))
                End If
            End If

            If InStr(mainFontName, "イワタ") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX - (0.01 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.0 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.08 * (mainFontPoint * fontMagni))
                End If
            End If

            If InStr(mainFontName, "ヒラギノ") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.06 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.1 * (mainFontPoint * fontMagni))
                    If c = "!" Then
                    End If
                Else
                    yuuShiftY = yuuShiftY + (0.08 * (mainFontPoint * fontMagni))
                End If
            End If

            If InStr(mainFontName, "梅") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftY = yuuShiftY + (0.02 * (mainFontPoint * fontMagni))
                Else
                    yuuShiftY = yuuShiftY + (0.04 * (mainFontPoint * fontMagni))
                End If
            End If

            If InStr(mainFontName, "IPA") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.05 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.1 * (mainFontPoint * fontMagni))
                End If
                yuuShiftY = yuuShiftY + (0.06 * (mainFontPoint * fontMagni))
            End If

            If InStr(mainFontName, "錦源明朝") Then
                If fHanOrZen(c) = 1 Then
                    yuuShiftX = yuuShiftX + (0.39 * (mainFontPoint * fontMagni))
                    yuuShiftY = yuuShiftY + (0.22 * (mainFontPoint * fontMagni))
                    If c = "!" Then yuuShiftX = yuuShiftX + (0.14 * (mainFontPoint * fontMagni))
                End If
                yuuShiftY = yuuShiftY + (0.06 * (mainFontPoint * fontMagni))
            End If

            ' The two MS fonts get only a 0.05 Y shift, and only for characters not rated 1 by
            ' fHanOrZen. This also applies when the font was swapped to one of them for this
            ' character above, because every block tests the current name.
            If InStr(mainFontName, "ＭＳ 明朝") <> 0 Or InStr(mainFontName, "ＭＳ ゴシック") <> 0 Then
                If fHanOrZen(c) = 1 Then
                Else
                    yuuShiftY = yuuShiftY + (0.05 * (mainFontPoint * fontMagni))
                End If
            End If

            ' Latin letters get per-letter X corrections in the listed fonts only, not in ヒラギノ, 梅,
            ' IPA, はんなり or the MS fonts; 's' and 't' move in Y instead. Every capital first gets
            ' -0.08 and then its own value, so 'M' at mainFontPoint 10 and fontMagni 1 moves
            ' (-0.08 - 0.38) × 10 = -4.6 in X.
            If InStr(mainFontName, "游") <> 0 Or InStr(mainFontName, "しっぽり") <> 0 Or InStr(mainFontName, "はれのそら") <> 0 Or InStr(mainFontName, "むつき") <> 0 Or InStr(mainFontName, "アプリ") <> 0 Or _
               InStr(mainFontName, "イワタ") <> 0 Or InStr(mainFontName, "メイリオ") <> 0 Or InStr(mainFontName, "三番") <> 0 Or InStr(mainFontName, "元陽") <> 0 Or _
               InStr(mainFontName, "小塚") <> 0 Or InStr(mainFontName, "源ノ明朝") <> 0 Or InStr(mainFontName, "源ノ角ゴシック") <> 0 Or _
               InStr(mainFontName, "源暎こぶり明朝") <> 0 Or InStr(mainFontName, "錦源明朝") <> 0 Or InStr(mainFontName, "やさしさアンチック") <> 0 Then
                If c = "a" Then yuuShiftX = yuuShiftX + (0.05 * (mainFontPoint * fontMagni))
                If c = "b" Then yuuShiftX = yuuShiftX + (-0.02 * (mainFontPoint * fontMagni))
                If c = "c" Then yuuShiftX = yuuShiftX + (0.03 * (mainFontPoint * fontMagni))
                If c = "d" Then yuuShiftX = yuuShiftX + (0 * (mainFontPoint * fontMagni))
                If c = "e" Then yuuShiftX = yuuShiftX + (0.04 * (mainFontPoint * fontMagni))
                If c = "f" Then yuuShiftX = yuuShiftX + (0.13 * (mainFontPoint * fontMagni))
                If c = "g" Then yuuShiftX = yuuShiftX + (0.02 * (mainFontPoint * fontMagni))
                If c = "h" Then yuuShiftX = yuuShiftX + (0.0 * (mainFontPoint * fontMagni))
                If c = "i" Then yuuShiftX = yuuShiftX + (0.17 * (mainFontPoint * fontMagni))
                If c = "j" Then yuuShiftX = yuuShiftX + (0.19 * (mainFontPoint * fontMagni))
                If c = "k" Then yuuShiftX = yuuShiftX + (0.02 * (mainFontPoint * fontMagni))
                If c = "l" Then yuuShiftX = yuuShiftX + (0.16 * (mainFontPoint * fontMagni))
                If c = "m" Then yuuShiftX = yuuShiftX + (-0.16 * (mainFontPoint * fontMagni))
                If c = "n" Then yuuShiftX = yuuShiftX + (-0.02 * (mainFontPoint * fontMagni))
                If c = "p" Then yuuShiftX = yuuShiftX + (-0.03 * (mainFontPoint * fontMagni))
                If c = "q" Then
                End If
                If c = "r" Then yuuShiftX = yuuShiftX + (0.12 * (mainFontPoint * fontMagni))
                If c = "s" Then yuuShiftY = yuuShiftY + (0.08 * (mainFontPoint * fontMagni))
                If c = "t" Then yuuShiftY = yuuShiftY + (0.14 * (mainFontPoint * fontMagni))
                If c = "u" Then yuuShiftX = yuuShiftX + (-0.02 * (mainFontPoint * fontMagni))
                If c = "v" Then yuuShiftX = yuuShiftX + (0.04 * (mainFontPoint * fontMagni))
                If c = "w" Then yuuShiftX = yuuShiftX + (-0.16 * (mainFontPoint * fontMagni))
                If c = "x" Then yuuShiftX = yuuShiftX + (0.04 * (mainFontPoint * fontMagni))
                If c = "y" Then yuuShiftX = yuuShiftX + (0.04 * (mainFontPoint * fontMagni))
                If c = "z" Then yuuShiftX = yuuShiftX + (0.06 * (mainFontPoint * fontMagni))

                If c >= "A" And c <= "Z" Then yuuShiftX = yuuShiftX + (-0.08 * (mainFontPoint * fontMagni))
                If c = "A" Then yuuShiftX = yuuShiftX + (-0.14 * (mainFontPoint * fontMagni))
                If c = "B" Then yuuShiftX = yuuShiftX + (-0.12 * (mainFontPoint * fontMagni))
                If c = "C" Then yuuShiftX = yuuShiftX + (-0.14 * (mainFontPoint * fontMagni))
                If c = "D" Then yuuShiftX = yuuShiftX + (-0.25 * (mainFontPoint * fontMagni))
                If c = "E" Then yuuShiftX = yuuShiftX + (-0.09 * (mainFontPoint * fontMagni))
                If c = "F" Then yuuShiftX = yuuShiftX + (0.04 * (mainFontPoint * fontMagni))
                If c = "G" Then yuuShiftX = yuuShiftX + (-0.25 * (mainFontPoint * fontMagni))
                If c = "H" Then yuuShiftX = yuuShiftX + (-0.24 * (mainFontPoint * fontMagni))
                If c = "I" Then yuuShiftX = yuuShiftX + (0.2 * (mainFontPoint * fontMagni))
                If c = "J" Then yuuShiftX = yuuShiftX + (0.22 * (mainFontPoint * fontMagni))
                If c = "K" Then yuuShiftX = yuuShiftX + (-0.14 * (mainFontPoint * fontMagni))
                If c = "L" Then yuuShiftX = yuuShiftX + (-0.04 * (mainFontPoint * fontMagni))
                If c = "M" Then yuuShiftX = yuuShiftX + (-0.38 * (mainFontPoint * fontMagni))
                If c = "N" Then yuuShiftX = yuuShiftX + (-0.2 * (mainFontPoint * fontMagni))
                If c = "O" Then yuuShiftX = yuuShiftX + (-0.25 * (mainFontPoint * fontMagni))
                If c = "P" Then yuuShiftX = yuuShiftX + (-0.06 * (mainFontPoint * fontMagni))
                If c = "Q" Then yuuShiftX = yuuShiftX + (-0.25 * (mainFontPoint * fontMagni))
                If c = "R" Then yuuShiftX = yuuShiftX + (-0.15 * (mainFontPoint * fontMagni))
                If c = "S" Then yuuShiftX = yuuShiftX + (0.02 * (mainFontPoint * fontMagni))
                If c = "T" Then yuuShiftX = yuuShiftX + (-0.2 * (mainFontPoint * fontMagni))
                If c = "U" Then yuuShiftX = yuuShiftX + (-0.2 * (mainFontPoint * fontMagni))
                If c = "V" Then yuuShiftX = yuuShiftX + (-0.08 * (mainFontPoint * fontMagni))
                If c = "W" Then yuuShiftX = yuuShiftX + (-0.38 * (mainFontPoint * fontMagni))
                If c = "X" Then yuuShiftX = yuuShiftX + (-0.08 * (mainFontPoint * fontMagni))
                If c = "Y" Then yuuShiftX = yuuShiftX + (-0.08 * (mainFontPoint * fontMagni))
                If c = "Z" Then yuuShiftX = yuuShiftX + (-0.08 * (mainFontPoint * fontMagni))

                ' 小塚 adds the 0.08 back, cancelling the common capital shift so only the
                ' per-letter value remains.
                If InStr(mainFontName, "小塚") > 0 Then
                    If c >= "A" And c <= "Z" Then yuuShiftX = yuuShiftX + (0.08 * (mainFontPoint * fontMagni))
                End If
            End If

            ' The font is built from the possibly substituted name at mainFontPoint × fontMagni,
            ' italic when isItalic is set. It, the brush and the format are disposed at the end of
            ' each pass.
            Dim g1 As New System.Drawing.Font(mainFontName, mainFontPoint * fontMagni, If(isItalic, FontStyle.Italic, FontStyle.Regular))


            ' setBrashColor(c) must run first, because the opaque brush is built from
            ' brashColor_R, brashColor_G and brashColor_B straight after.
            Call setBrashColor(c)
            Dim sb1 As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))

            ' The translations below are computed in pixels, so the page unit is set to Pixel
            ' before any transform.
            g.PageUnit = GraphicsUnit.Pixel

            ' Glyphs are laid out with the vertical direction flag, and the rotations below turn
            ' selected glyphs on top of that.
            Dim sf1 As New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.DirectionVertical)

            g.PageUnit = GraphicsUnit.Pixel

            ' X starts from the column term (lineSize - mm) × (mainFontSize + lineSpace) plus
            ' margins and offsets, and Y from the row term (nn - 1) × (mainFontSize +
            ' characterSpace) × fontMagni. Characters rated 1 by fHanOrZen sit 0.25 × size ×
            ' fontMagni lower, while all others are raised by 1.1 × size × fontMagni and then
            ' lowered by shiftY2. The fontMagni - 1 terms vanish at fontMagni 1.
            If fHanOrZen(c) = 1 Then

                g.TranslateTransform(CSng(leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace)) + xxOffset + (shiftMainX * fontMagni) + fontHeight + (mainFontSize / 20) * fontMagni - (mainFontSize / 24) * fontMagni - mainFontSize * (fontMagni - 1) + yuuShiftX), _
                                     CSng(topMargin + ((nn - 1) * (mainFontSize + characterSpace) * fontMagni) + yyOffset + shiftMainY + fontWidth - (mainFontSize / 10) * fontMagni - Dm2 + mainFontSize * 0.25 * fontMagni - ((nn * (fontMagni - 1) * mainFontSize)) + yuuShiftY))
            Else
                g.TranslateTransform(CSng(leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace)) + xxOffset + (shiftMainX * fontMagni) + fontHeight + (mainFontSize / 20) * fontMagni - (mainFontSize / 24) * fontMagni - mainFontSize * (fontMagni - 1) + yuuShiftX), _
                                     CSng(topMargin + ((nn - 1) * (mainFontSize + characterSpace) * fontMagni) + yyOffset + shiftMainY + fontWidth - (mainFontSize / 10) * fontMagni - Dm2 - mainFontSize * 1.1 * fontMagni - ((nn * (fontMagni - 1) * mainFontSize)) + shiftY2 + yuuShiftY))
            End If

            g.ScaleTransform(1, 1)
            ' Characters rated 1 by fHanOrZen are turned 270°, and g9 characters another 270°. The
            ' rotations compose, so a character meeting both tests ends up at 180°.
            If fHanOrZen(c) = 1 Then
                g.RotateTransform(270)
            End If

            If InStr(g9, c) Then
                g.RotateTransform(270)
            End If

            ' ﾟ came from '°' in the normalisation step and is drawn as '°' again.
            If c = "ﾟ" Then
                g.DrawString("°", g1, sb1, vX("°", g1, sf1), 0, sf1)
            Else
                g.DrawString(c, g1, sb1, vX(c, g1, sf1), 0, sf1)
            End If

            ' The reset is required because TranslateTransform and RotateTransform compose with
            ' the current matrix. Without it each glyph would be placed relative to the previous
            ' one's transform.
            g.ResetTransform()


            ' With xchkMainEmphasize set, the same glyph is drawn a second time at the identical
            ' transform with a translucent brush. Alpha is 255 × mainEmphasizeLevel / 10, so level
            ' 5 gives 127.5, which converts to 128. Levels outside 0 to 10 give an alpha outside 0
            ' to 255, which Color.FromArgb rejects with an ArgumentException.
            If xchkMainEmphasize Then

                If fHanOrZen(c) = 1 Then

                    g.TranslateTransform(CSng(leftMargin + ((lineSize - mm) * ((mainFontSize + lineSpace))) + xxOffset + (shiftMainX * fontMagni) + fontHeight + (mainFontSize / 20) * fontMagni - (mainFontSize / 24) * fontMagni - mainFontSize * (fontMagni - 1) + yuuShiftX), _
                                         CSng(topMargin + ((nn - 1) * (mainFontSize + characterSpace) * fontMagni) + yyOffset + shiftMainY + fontWidth - (mainFontSize / 10) * fontMagni - Dm2 + mainFontSize * 0.25 * fontMagni - ((nn * (fontMagni - 1) * mainFontSize)) + yuuShiftY))
                Else
                    g.TranslateTransform(CSng(leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace)) + xxOffset + (shiftMainX * fontMagni) + fontHeight + (mainFontSize / 20) * fontMagni - (mainFontSize / 24) * fontMagni - mainFontSize * (fontMagni - 1) + yuuShiftX), _
                                         CSng(topMargin + ((nn - 1) * (mainFontSize + characterSpace) * fontMagni) + yyOffset + shiftMainY + fontWidth - (mainFontSize / 10) * fontMagni - Dm2 - mainFontSize * 1.1 * fontMagni - ((nn * (fontMagni - 1) * mainFontSize)) + shiftY2 + yuuShiftY))
                End If

                g.ScaleTransform(1, 1)
                If fHanOrZen(c) = 1 Then
                    g.RotateTransform(270)
                End If

                If InStr(g9, c) Then
                    g.RotateTransform(270)
                End If

                ' The opaque brush is disposed before being replaced, and the translucent one is
                ' disposed with the others after the If.
                sb1.Dispose()
                sb1 = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))

                If c = "ﾟ" Then
                    g.DrawString("°", g1, sb1, vX("°", g1, sf1), 0, sf1)
                Else
                    g.DrawString(c, g1, sb1, vX(c, g1, sf1), 0, sf1)
                End If

                g.ResetTransform()


            End If
            sf1.Dispose()
            sb1.Dispose()
            g1.Dispose()

            ' mm now advances for the next glyph, where a smaller mm means further right. In the
            ' "'s" pair the apostrophe gets no advance, so the 's' is drawn at the same column
            ' position. Otherwise the step is 0.26 per character for a pair rated 1, 0.15 for
            ' "!!!", and else 0.23 for a character rated 1 or 0.46 for any other, all × fontMagni.
            ' At mainFontSize 22, lineSpace 10 and fontMagni 1, a 0.23 step is 0.23 × 32 = 7.36
            ' pixels.
            If i = 1 And Len(str) = 2 And ((c1 = "'" Or c1 = "’") And (c2 = "s" Or c2 = "ｓ" Or c2 = "S" Or c2 = "Ｓ")) Then
            Else
                If Len(str) = 2 And (fHanOrZen(c1) = 1 And fHanOrZen(c2) = 1) Then
                    mm = mm - (0.26 * fontMagni)
                ElseIf str = "!!!" Then
                    mm = mm - (0.15 * fontMagni)
                Else
                    If fHanOrZen(c) = 1 Then
                        mm = mm - (0.23 * fontMagni)
                    Else
                        mm = mm - (0.46 * fontMagni)
                    End If
                End If
            End If

            ' Primes give back 0.22 × fontMagni of that step, so they advance less; after a 0.46
            ' step the net advance is 0.24.
            If c = "′" Then mm = mm + (0.22 * fontMagni)
            If c = "″" Then mm = mm + (0.22 * fontMagni)

            ' The name saved at the start of the pass is restored, so the next character's font
            ' choice starts again from the caller's font.
            mainFontName = mainFontOrg
        Next

    End Sub

End Module
