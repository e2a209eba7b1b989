' Draws one character of the main text in vertical layout onto the shared Graphics g, at column mm
' and row nn of the page grid. writeMainCharacter builds the glyph's x and y from margins, sizes
' and spacing held in module state. It then adds small corrections chosen by font size, font
' family, character, bold, the type argument and the previous character. Spaces and some symbols
' are drawn in a fixed fallback font, and a few pictographs take a shorter separate path. When
' emphasis is on, each glyph is drawn a second time with a translucent brush, and vX supplies the
' start x for vertical text. Calls must come in reading order, because prevCh carries bracket and
' punctuation state from one character to the next.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Partial Module Module4
    ''' <summary>
    ''' Columns run right to left: x grows as mm falls, so column lineSize sits at leftMargin and
    ''' column 1 lies furthest right. Row nn is 1-based, so nn = 1 starts at topMargin plus
    ''' corrections. type 1 adds one pixel down, types 3 and 4 shift the glyph and shrink it to 0.8,
    ''' and any other value adds neither.
    ''' </summary>
    Public Sub writeMainCharacter(ByVal ch As String, mm As Decimal, nn As Decimal, type As Integer)
        Dim xOffset, yOffset As Integer
        Dim xxNaiyouOffset As Integer = 0
        Dim yyNaiyouOffset As Integer = 0
        Dim pt As Integer
        Dim fn As String

        ' Per-size pixel nudges for the whole glyph. Sizes without a Case, such as 16, 17, 27 and
        ' anything above 40, leave both values at 0. Several Cases add 0 and change nothing.
        Select Case mainFontSize
            Case 13
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset - 1
            Case 14
                xxNaiyouOffset = xxNaiyouOffset + 1
                yyNaiyouOffset = yyNaiyouOffset + 0
            Case 15
                xxNaiyouOffset = xxNaiyouOffset + 0
            Case 18
                xxNaiyouOffset = xxNaiyouOffset - 1
                yyNaiyouOffset = yyNaiyouOffset - 1
            Case 19
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 20
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 21
                xxNaiyouOffset = xxNaiyouOffset - 1
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 22
                xxNaiyouOffset = xxNaiyouOffset - 1
            Case 23
                xxNaiyouOffset = xxNaiyouOffset + 0
            Case 24
                xxNaiyouOffset = xxNaiyouOffset - 0
            Case 25
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 26
                xxNaiyouOffset = xxNaiyouOffset - 1
                yyNaiyouOffset = yyNaiyouOffset - 0
            Case 28
                xxNaiyouOffset = xxNaiyouOffset - 1
            Case 29
                xxNaiyouOffset = xxNaiyouOffset - 1
            Case 30
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 31
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 32
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 33
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 34
                xxNaiyouOffset = xxNaiyouOffset - 1
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 35
                xxNaiyouOffset = xxNaiyouOffset + 1
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 36
                xxNaiyouOffset = xxNaiyouOffset + 1
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 37
                xxNaiyouOffset = xxNaiyouOffset + 1
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 38
                xxNaiyouOffset = xxNaiyouOffset + 1
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 39
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset + 1
            Case 40
                xxNaiyouOffset = xxNaiyouOffset + 0
                yyNaiyouOffset = yyNaiyouOffset + 1
        End Select
        ' Vertical correction that follows the scaled size and is subtracted from y. At fontMagni
        ' 1, size 22 gives 0, size 30 gives 2 (moving the glyph up) and size 14 gives -2 (moving
        ' it down).
        Dim betu1 As Decimal = ((mainFontSize * fontMagni) - 22) / 4
        ' User offsets apply only to fonts other than the two fixed fonts named in the literals;
        ' for those two fonts both offsets stay 0.
        If (mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック") Then
            Dim specialReplaceCharacters2 As String
            ' For two font families matched by substring, the full-width question and exclamation
            ' marks join the replacement set.
            If InStr(mainFontName, "源ノ明朝", CompareMethod.Binary) > 0 Or InStr(mainFontName, "源ノ角ゴシック", CompareMethod.Binary) > 0 Then
                specialReplaceCharacters2 = specialReplaceCharacters & "？！"
            Else
                specialReplaceCharacters2 = specialReplaceCharacters
            End If
            ' A character in the replacement set either gets the user offsets (setting 0) or is
            ' drawn in one of the fixed fonts (settings 1 and 2), with separate settings for bold.
            ' The assignment rewrites the shared mainFontName, so every later test in this call
            ' sees the fixed font. Any other setting value leaves both offsets at 0.
            If InStr(specialReplaceCharacters2, ch, CompareMethod.Binary) Then
                If (isBold = False) Then
                    Select Case replaceFontNormal
                        Case 0
                            xOffset = userMainNormalXXOffset
                            yOffset = userMainNormalYYOffset
                        Case 1
                            mainFontName = "ＭＳ 明朝"
                            xOffset = 0
                            yOffset = 0
                        Case 2
                            mainFontName = "ＭＳ ゴシック"
                            xOffset = 0
                            yOffset = 0
                    End Select
                Else
                    Select Case replaceFontBold
                        Case 0
                            xOffset = userMainBoldXXOffset
                            yOffset = userMainBoldYYOffset
                        Case 1
                            mainFontName = "ＭＳ 明朝"
                            xOffset = 0
                            yOffset = 0
                        Case 2
                            mainFontName = "ＭＳ ゴシック"
                            xOffset = 0
                            yOffset = 0
                    End Select
                End If
            Else
                If isBold = False Then
                    xOffset = userMainNormalXXOffset
                    yOffset = userMainNormalYYOffset
                Else
                    xOffset = userMainBoldXXOffset
                    yOffset = userMainBoldYYOffset
                End If
            End If
        Else
            xOffset = 0
            yOffset = 0
        End If
        ' Only the x offset scales with size, using 22 as the reference. An offset of 4 becomes 6
        ' at size 33 and 2 at size 11, while yOffset is used as stored.
        xOffset = CInt(xOffset * mainFontSize / 22)

        ' shift moves the glyph along y. It is an Integer, so half values round to even: size 21
        ' at fontMagni 1 gives 10.5, which becomes 10.
        Dim shift As Integer = 0
        If ch = "〝" Then
            ' In VB, And binds tighter than Or, so each font/flag pair is tested together. If any
            ' pair holds, or xchkFontShift is off, the opening mark stays put for the fixed fonts.
            ' Otherwise it moves down half a character, which is 10 pixels at size 20.
            If mainFontName = "ＭＳ 明朝" And msMin04Exist Or mainFontName = "ＭＳ ゴシック" And msGoth04Exist Or mainFontName = "ＭＳ 明朝" And isVista() Or mainFontName = "ＭＳ ゴシック" And isVista() Or xchkFontShift = False Then

            Else
                shift = (mainFontSize / 2) * fontMagni
            End If
            ' For every other font, only the normal or bold setting decides the quote shift, and
            ' it overrides the result above.
            If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                If isBold = False Then
                    If quoteShift = True Then
                        shift = (mainFontSize / 2) * fontMagni
                    Else
                        shift = 0
                    End If
                Else
                    If quoteShiftBold = True Then
                        shift = (mainFontSize / 2) * fontMagni
                    Else
                        shift = 0
                    End If
                End If
            End If
        End If
        ' The closing mark mirrors the opening one with the opposite sign, so it moves up half a
        ' character.
        If ch = "〟" Then
            If mainFontName = "ＭＳ 明朝" And msMin04Exist Or mainFontName = "ＭＳ ゴシック" And msGoth04Exist Or mainFontName = "ＭＳ 明朝" And isVista() Or mainFontName = "ＭＳ ゴシック" And isVista() Or xchkFontShift = False Then

            Else
                shift = (-mainFontSize / 2) * fontMagni
            End If
            If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                If isBold = False Then
                    If quoteShift = True Then
                        shift = (-mainFontSize / 2) * fontMagni
                    Else
                        shift = 0
                    End If
                Else
                    If quoteShiftBold = True Then
                        shift = (-mainFontSize / 2) * fontMagni
                    Else
                        shift = 0
                    End If
                End If
            End If
        End If
        ' The full-width opening brace is pushed down half a character for the font families
        ' matched by name. For other fonts shift stays 0, since ch is not a quote.
        If ch = "｛" Then
            If InStr(mainFontName, "游", CompareMethod.Binary) Or InStr(mainFontName, "しっぽり", CompareMethod.Binary) Or InStr(mainFontName, "三番", CompareMethod.Binary) Or InStr(mainFontName, "元陽", CompareMethod.Binary) Or InStr(mainFontName, "小塚", CompareMethod.Binary) Or InStr(mainFontName, "源ノ", CompareMethod.Binary) Or InStr(mainFontName, "源暎", CompareMethod.Binary) Then
                shift = (mainFontSize / 2) * fontMagni
            End If
        End If


        Dim naiyou As Integer
        ' naiyou adds a single pixel to y, and only for type 1.
        If type = 1 Then naiyou = 1 Else naiyou = 0

        Dim betu_kk As Decimal = 0
        Dim betu2 As Decimal = 0
        ' The hyphen is drawn as the ASCII minus and lowered by a quarter of the size, which is 5
        ' pixels at size 20 and fontMagni 1. At size 18 and above, except 20 and 24, it also moves
        ' one pixel left, because betu2 is added to x. That case then jumps past the bar block,
        ' which cannot match after the replacement anyway.
        If ch = "‐" Then
            ch = "-"
            betu_kk = ((mainFontSize) / 4) * fontMagni
            If mainFontSize >= 18 And mainFontSize <> 20 And mainFontSize <> 24 Then
                betu2 = -1
                GoTo LABEL1
            End If
        End If
        ' The horizontal bar is adjusted along x only for the two fixed fonts. For the first font
        ' tested, the base is a twelfth of the scaled size plus a per-size step of 1 or -1: size
        ' 24 at fontMagni 1 gives 2 + 1 = 3. Sizes without a Case keep the base value.
        If ch = "―" Then
            If mainFontName = "ＭＳ ゴシック" Then
                betu2 = (mainFontSize) / 12 * fontMagni
                Select Case mainFontSize
                    Case 13
                    Case 14
                        betu2 = betu2 + 1
                    Case 15
                        betu2 = betu2 - 1
                    Case 16
                        betu2 = betu2 + 1
                    Case 17
                        betu2 = betu2 + 1
                    Case 20
                        betu2 = betu2 + 1
                    Case 21
                        betu2 = betu2 - 1
                    Case 23
                        betu2 = betu2 + 1
                    Case 24
                        betu2 = betu2 + 1
                    Case 30
                        betu2 = betu2 + 1
                End Select
            End If
            ' For the other fixed font only per-size steps of -1 apply. Case 13, the Cases that
            ' jump to LABEL0 and sizes without a Case all leave betu2 unchanged.
            If mainFontName = "ＭＳ 明朝" Then
                Select Case mainFontSize
                    Case 13
                    Case 14
                        GoTo LABEL0
                    Case 15
                        betu2 = betu2 - 1
                    Case 16
                        GoTo LABEL0
                    Case 19
                        betu2 = betu2 - 1
                    Case 21
                        betu2 = betu2 - 1
                    Case 22
                        betu2 = betu2 - 1
                    Case 23
                        GoTo LABEL0
                    Case 24
                        GoTo LABEL0
                    Case 25
                        betu2 = betu2 - 1
                    Case 28
                        betu2 = betu2 - 1
                    Case 29
                        betu2 = betu2 - 1
                    Case 31
                        betu2 = betu2 - 1
                    Case 32
                        betu2 = betu2 - 1
                    Case 35
                        betu2 = betu2 - 1
                End Select
LABEL0:
            End If
        End If
LABEL1:
        ' Spaces always use the first fixed font at the base point size, whatever the main font
        ' is, so the user offsets further down are zero for them.
        If ch = " " Or ch = "　" Then
            pt = mainFontPoint
            fn = "ＭＳ 明朝"
        Else
            ' pt is an Integer, so scaled sizes are rounded. At mainFontPoint 15 the suit range
            ' gets 21 (15 × 1.43 = 21.45), the box gets 18 and the smiley gets 30.
            If ch = "☺" Or ch >= "♠" And ch <= "♧" Or ch = "﹆" Or ch = "｟" Or ch = "｠" Or ch = "☐" Then '他にもあり
                If ch = "☐" Then
                    pt = mainFontPoint * 1.2
                ElseIf ch = "☺" Then
                    pt = mainFontPoint * 2
                ElseIf ch >= "♠" And ch <= "♧" Then
                    pt = mainFontPoint * 1.43
                Else
                    pt = mainFontPoint
                End If
                fn = "ＭＳ 明朝"
            Else
                pt = mainFontPoint
                fn = mainFontName
            End If

        End If

        ' ch_disp keeps the character as it stood before the space swap, so later steps can tell a
        ' visible-space box from a real box character.
        Dim ch_disp As String = ch
        If ch = " " Or ch = "　" Then
            If showSpace = True Then '見える空白をする場合
                ch = "□"
            End If
        End If
        Dim drawFontStyle As System.Drawing.FontStyle
        If isItalic = True Then
            drawFontStyle = System.Drawing.FontStyle.Italic
        Else
            drawFontStyle = System.Drawing.FontStyle.Regular
        End If

        ' pt has already been rounded to an Integer, so the drawn size is that whole number times
        ' fontMagni.
        Dim drawFont As Font = New Font(fn, pt * fontMagni, drawFontStyle)
        Dim drawBrush As SolidBrush
        ' Spaces are always gray, whether they are shown as a box or not. Every other character
        ' first calls setBrashColor and is then drawn fully opaque from brashColor_R, G and B.
        If ch_disp = " " Or ch_disp = "　" Then
            drawBrush = New SolidBrush(Color.Gray)
        Else
            setBrashColor(ch)
            drawBrush = New SolidBrush(Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))
        End If
        g.PageUnit = GraphicsUnit.Pixel
        ' Every DrawString below uses this vertical format, and vX receives the same one, so its
        ' measurement matches what is drawn.
        Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)

        g.PageUnit = GraphicsUnit.Pixel
        ' These pictographs take a separate path: size × tate is subtracted from x and size × yoko
        ' from y. The user offsets, type shift, bracket kerning and per-font routines are all
        ' skipped here. The two parentheses chosen above for the fixed font still go through the
        ' normal path.
        If ch = "☺" Or ch >= "♠" And ch <= "♧" Or ch = "﹆" Or ch = "☐" Then
            Dim tate As Decimal
            Dim yoko As Decimal
            ' For the box, sizes 18, 20, 21, 22 and 23 get tuned fractions. At size 18, tate
            ' becomes 0.10 and yoko 0.03, so x moves left by 1.8 pixels and y up by 0.54.
            If ch = "☐" Then
                tate = 0.15
                yoko = 0.1
                If mainFontSize = 18 Then
                    tate = CDbl(tate - 0.05)
                    yoko = CDbl(yoko - 0.07)
                End If
                If mainFontSize = 20 Then
                    tate = CDbl(tate - 0.06)
                End If
                If mainFontSize = 21 Then
                    yoko = CDbl(yoko + 0.015)
                End If
                If mainFontSize = 22 Then
                    yoko = CDbl(yoko + 0.08)
                End If
                If mainFontSize = 23 Then
                    yoko = CDbl(yoko + 0.09)
                End If
            Else
                If ch = "☺" Then
                    tate = 0.63
                    yoko = 0.68
                Else
                    If ch = "﹆" Then
                        ' A negative tate moves this character right instead of left.
                        tate = -0.32
                        yoko = 0.27
                    Else
                        tate = 0.27
                        yoko = 0.27
                    End If
                End If
            End If
            ' betu2, betu_kk and shift are always 0 on this path. Only the quotes, brace, hyphen
            ' and bar set them, and none of those reach this branch.
            g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + betu2 - mainFontSize * (fontMagni - 1) - mainFontSize * tate + xxNaiyouOffset, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + betu_kk - betu1 + naiyou + shift - mainFontSize * yoko + yyNaiyouOffset)
            g.ScaleTransform(1, 1)
            g.DrawString(ch, drawFont, drawBrush, vX(ch, drawFont, sf), 0, sf)
            g.ResetTransform()
            ' Emphasis redraws the same glyph at the same place with alpha 255 ×
            ' mainEmphasizeLevel / 10, so level 4 adds a layer at alpha 102. Color.FromArgb
            ' rejects alpha outside 0 to 255, so the level must stay within 0 to 10.
            If xchkMainEmphasize = True Then
                g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + betu2 - mainFontSize * (fontMagni - 1) - mainFontSize * tate + xxNaiyouOffset, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + betu_kk - betu1 + naiyou + shift - mainFontSize * yoko + yyNaiyouOffset)
                g.ScaleTransform(1, 1)
                drawBrush.Dispose()
                drawBrush = New SolidBrush(Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))
                g.DrawString(ch, drawFont, drawBrush, vX(ch, drawFont, sf), 0, sf)
                g.ResetTransform()
            End If
            ' The jump skips the normal drawing but still reaches the prevCh update and the
            ' disposals.
            GoTo LABEL2
        End If

        Dim xOffset2, yOffset2 As Integer
        ' User offsets apply only when the drawing font is not a fixed font. This also zeroes them
        ' for spaces and for characters whose main font was just replaced.
        If fn = "ＭＳ 明朝" Or fn = "ＭＳ ゴシック" Then
            xOffset2 = 0
            yOffset2 = 0
        Else
            xOffset2 = xOffset
            yOffset2 = yOffset
        End If

        Dim tateShift As Decimal
        Dim yokoShift As Decimal

        ' Types 3 and 4 move the glyph on both axes by amounts scaled by fontMagni, and they are
        ' shrunk to 0.8 below. Types 1 and 2, and any other value, add nothing here.
        Select Case type
            Case 1
                tateShift = 0
                yokoShift = 0
            Case 2
                tateShift = 0
                yokoShift = 0
            Case 3
                tateShift = 8
                yokoShift = 2
            Case 4
                tateShift = -3.5
                yokoShift = 2
        End Select

        Dim kk As Decimal
        ' Consecutive punctuation and brackets are pulled together. If the previous character was
        ' punctuation or a bracket and this one is a bracket, the glyph moves up by size / 2.5,
        ' which is 8 pixels at size 20. The same happens when the previous character was a bracket
        ' and this one is punctuation. The result relies on prevCh from the previous call.
        If kakkoShift = True And prevCh <> "" Then
            If (InStr(kutoutenChList, prevCh, CompareMethod.Binary) > 0 Or InStr(kakkoChList, prevCh)) And InStr(kakkoChList, ch) > 0 Then
                kk = (-mainFontSize / 2.5)
            Else
                If InStr(kakkoChList, prevCh) > 0 And InStr(kutoutenChList, ch) > 0 Then
                    kk = (-mainFontSize / 2.5)
                Else
                    kk = 0
                End If
            End If
        Else
            kk = 0
        End If


        ' Both values are cleared before the per-font routines run, so a value left from the
        ' previous glyph cannot carry into this one's position.
        yuuShiftX = 0
        yuuShiftY = 0

        ' Several routines run if the name contains several of these substrings. The first four
        ' test fn and receive pt. The rest test mainFontName and receive mainFontPoint, so they
        ' also run for spaces drawn in the fixed font.
        If InStr(fn, "游", CompareMethod.Binary) <> 0 Then yuuFontShift(ch, pt, fontMagni, fn)
        If InStr(fn, "小塚", CompareMethod.Binary) <> 0 Then kodukaFontShift(ch, pt, fontMagni)
        If InStr(fn, "源ノ明朝", CompareMethod.Binary) <> 0 Then genMinFontShift(ch, pt, fontMagni)
        If InStr(fn, "源ノ角ゴシック", CompareMethod.Binary) <> 0 Then genGoFontShift(ch, pt, fontMagni)
        If InStr(mainFontName, "源暎こぶり明朝", CompareMethod.Binary) <> 0 Then genneiFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "しっぽり明朝", CompareMethod.Binary) <> 0 Then shipporiFontShift(ch, mainFontPoint, fontMagni)

        If InStr(mainFontName, "元陽明朝", CompareMethod.Binary) <> 0 Or InStr(mainFontName, "三番明朝", CompareMethod.Binary) <> 0 Then gennyouFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "アプリ", CompareMethod.Binary) <> 0 Then apuriFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "やさしさアンチック", CompareMethod.Binary) <> 0 Then yasashisaFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "はれのそら", CompareMethod.Binary) <> 0 Then harenosoraFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "はんなり", CompareMethod.Binary) <> 0 Then hannariFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "むつき現代", CompareMethod.Binary) <> 0 Then mutsukiFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "イワタ", CompareMethod.Binary) <> 0 Then iwataFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "ヒラギノ", CompareMethod.Binary) <> 0 Then hiraginoFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "錦源明朝", CompareMethod.Binary) <> 0 Then kingenFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "IPA", CompareMethod.Binary) <> 0 Then ipaFontShift(ch, mainFontPoint, fontMagni)
        If InStr(mainFontName, "BIZ UD", CompareMethod.Binary) <> 0 Then bizFontShift(ch, mainFontPoint, fontMagni)

        ' For the listed families, Latin letters get a vertical nudge proportional to
        ' mainFontPoint × fontMagni, added on top of what the per-font routines left. Capitals
        ' first take a common -0.08, then their own factor: at point 10 and fontMagni 1, M gets
        ' -0.8 - 3.8 = -4.6 pixels. Letters without a line, such as o and q, get no extra nudge.
        If InStr(fn, "游", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "しっぽり", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "はれのそら", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "むつき", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "アプリ", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "イワタ", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "メイリオ", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "三番", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "元陽", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "小塚", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "源ノ明朝", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "源ノ角ゴシック", CompareMethod.Binary) <> 0 _
            Or InStr(fn, "源暎こぶり明朝", CompareMethod.Binary) <> 0 _
                Or InStr(fn, "錦源明朝", CompareMethod.Binary) <> 0 _
                Or InStr(fn, "やさしさアンチック", CompareMethod.Binary) <> 0 Then
            If (ch = "a") Then yuuShiftY = CDbl(yuuShiftY) + 0.05 * CDbl(mainFontPoint * fontMagni)
            If (ch = "b") Then yuuShiftY = CDbl(yuuShiftY) + -0.02 * CDbl(mainFontPoint * fontMagni)
            If (ch = "c") Then yuuShiftY = CDbl(yuuShiftY) + 0.03 * CDbl(mainFontPoint * fontMagni)
            If (ch = "d") Then yuuShiftY = yuuShiftY + 0 * (mainFontPoint * fontMagni)
            If (ch = "e") Then yuuShiftY = CDbl(yuuShiftY) + 0.04 * CDbl(mainFontPoint * fontMagni)
            If (ch = "f") Then yuuShiftY = CDbl(yuuShiftY) + 0.13 * CDbl(mainFontPoint * fontMagni)
            If (ch = "g") Then yuuShiftY = CDbl(yuuShiftY) + 0.02 * CDbl(mainFontPoint * fontMagni)
            If (ch = "h") Then yuuShiftY = CDbl(yuuShiftY) + 0 * CDbl(mainFontPoint * fontMagni)
            If (ch = "i") Then yuuShiftY = CDbl(yuuShiftY) + 0.17 * CDbl(mainFontPoint * fontMagni)
            If (ch = "j") Then yuuShiftY = CDbl(yuuShiftY) + 0.19 * CDbl(mainFontPoint * fontMagni)
            If (ch = "k") Then yuuShiftY = CDbl(yuuShiftY) + 0.02 * CDbl(mainFontPoint * fontMagni)
            If (ch = "l") Then yuuShiftY = CDbl(yuuShiftY) + 0.16 * CDbl(mainFontPoint * fontMagni)
            If (ch = "m") Then yuuShiftY = CDbl(yuuShiftY) + -0.16 * CDbl(mainFontPoint * fontMagni)
            If (ch = "n") Then yuuShiftY = CDbl(yuuShiftY) + -0.02 * CDbl(mainFontPoint * fontMagni)
            If (ch = "p") Then yuuShiftY = CDbl(yuuShiftY) + -0.03 * CDbl(mainFontPoint * fontMagni)
            If (ch = "q") Then
            End If
            If (ch = "r") Then yuuShiftY = CDbl(yuuShiftY) + 0.12 * CDbl(mainFontPoint * fontMagni)
            If (ch = "s") Then yuuShiftY = CDbl(yuuShiftY) + 0.08 * CDbl(mainFontPoint * fontMagni)
            If (ch = "t") Then yuuShiftY = CDbl(yuuShiftY) + 0.14 * CDbl(mainFontPoint * fontMagni)
            If (ch = "u") Then yuuShiftY = CDbl(yuuShiftY) + -0.02 * CDbl(mainFontPoint * fontMagni)
            If (ch = "v") Then yuuShiftY = CDbl(yuuShiftY) + 0.04 * CDbl(mainFontPoint * fontMagni)
            If (ch = "w") Then yuuShiftY = CDbl(yuuShiftY) + -0.16 * CDbl(mainFontPoint * fontMagni)
            If (ch = "x") Then yuuShiftY = CDbl(yuuShiftY) + 0.04 * CDbl(mainFontPoint * fontMagni)
            If (ch = "y") Then yuuShiftY = CDbl(yuuShiftY) + 0.04 * CDbl(mainFontPoint * fontMagni)
            If (ch = "z") Then yuuShiftY = CDbl(yuuShiftY) + 0.06 * CDbl(mainFontPoint * fontMagni)
            If (ch >= "A" And ch <= "Z") Then yuuShiftY = CDbl(yuuShiftY) + -0.08 * CDbl(mainFontPoint * fontMagni)
            If (ch = "A") Then yuuShiftY = CDbl(yuuShiftY) + -0.14 * CDbl(mainFontPoint * fontMagni)
            If (ch = "B") Then yuuShiftY = CDbl(yuuShiftY) + -0.12 * CDbl(mainFontPoint * fontMagni)
            If (ch = "C") Then yuuShiftY = CDbl(yuuShiftY) + -0.14 * CDbl(mainFontPoint * fontMagni)
            If (ch = "D") Then yuuShiftY = CDbl(yuuShiftY) + -0.25 * CDbl(mainFontPoint * fontMagni)
            If (ch = "E") Then yuuShiftY = CDbl(yuuShiftY) + -0.09 * CDbl(mainFontPoint * fontMagni)
            If (ch = "F") Then yuuShiftY = CDbl(yuuShiftY) + 0.04 * CDbl(mainFontPoint * fontMagni)
            If (ch = "G") Then yuuShiftY = CDbl(yuuShiftY) + -0.25 * CDbl(mainFontPoint * fontMagni)
            If (ch = "H") Then yuuShiftY = CDbl(yuuShiftY) + -0.24 * CDbl(mainFontPoint * fontMagni)
            If (ch = "I") Then yuuShiftY = CDbl(yuuShiftY) + 0.2 * CDbl(mainFontPoint * fontMagni)
            If (ch = "J") Then yuuShiftY = CDbl(yuuShiftY) + 0.22 * CDbl(mainFontPoint * fontMagni)
            If (ch = "K") Then yuuShiftY = CDbl(yuuShiftY) + -0.14 * CDbl(mainFontPoint * fontMagni)
            If (ch = "L") Then yuuShiftY = CDbl(yuuShiftY) + -0.04 * CDbl(mainFontPoint * fontMagni)
            If (ch = "M") Then yuuShiftY = CDbl(yuuShiftY) + -0.38 * CDbl(mainFontPoint * fontMagni)
            If (ch = "N") Then yuuShiftY = CDbl(yuuShiftY) + -0.2 * CDbl(mainFontPoint * fontMagni)
            If (ch = "O") Then yuuShiftY = CDbl(yuuShiftY) + -0.25 * CDbl(mainFontPoint * fontMagni)
            If (ch = "P") Then yuuShiftY = CDbl(yuuShiftY) + -0.06 * CDbl(mainFontPoint * fontMagni)
            If (ch = "Q") Then yuuShiftY = CDbl(yuuShiftY) + -0.25 * CDbl(mainFontPoint * fontMagni)
            If (ch = "R") Then yuuShiftY = CDbl(yuuShiftY) + -0.15 * CDbl(mainFontPoint * fontMagni)
            If (ch = "S") Then yuuShiftY = CDbl(yuuShiftY) + 0.02 * CDbl(mainFontPoint * fontMagni)
            If (ch = "T") Then yuuShiftY = CDbl(yuuShiftY) + -0.2 * CDbl(mainFontPoint * fontMagni)
            If (ch = "U") Then yuuShiftY = CDbl(yuuShiftY) + -0.2 * CDbl(mainFontPoint * fontMagni)
            If (ch = "V") Then yuuShiftY = CDbl(yuuShiftY) + -0.08 * CDbl(mainFontPoint * fontMagni)
            If (ch = "W") Then yuuShiftY = CDbl(yuuShiftY) + -0.38 * CDbl(mainFontPoint * fontMagni)
            If (ch = "X") Then yuuShiftY = CDbl(yuuShiftY) + -0.08 * CDbl(mainFontPoint * fontMagni)
            If (ch = "Y") Then yuuShiftY = CDbl(yuuShiftY) + -0.08 * CDbl(mainFontPoint * fontMagni)
            If (ch = "Z") Then yuuShiftY = CDbl(yuuShiftY) + -0.08 * CDbl(mainFontPoint * fontMagni)
            ' This family cancels the common capital step, so in the same example M ends at -3.8.
            If InStr(fn, "小塚", CompareMethod.Binary) > 0 Then
                If (ch >= "A" And ch <= "Z") Then yuuShiftY = CDbl(yuuShiftY) + 0.08 * CDbl(mainFontPoint * fontMagni)
            End If
        End If


        ' The x step per column ignores fontMagni and instead subtracts mainFontSize × (fontMagni
        ' - 1), while y multiplies the whole row step by fontMagni.
        g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + (xOffset2 * fontMagni) + betu2 - mainFontSize * (fontMagni - 1) + xxNaiyouOffset + (tateShift * fontMagni) + yuuShiftX, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yOffset2 + betu_kk - betu1 + naiyou + shift + yyNaiyouOffset + (yokoShift * fontMagni) + kk + yuuShiftY)
        ' A visible space is drawn at 60% height. The translate comes first, so the scaling
        ' happens about the glyph's own origin and leaves its position unchanged.
        If ch = "□" And ch_disp = " " Then
            g.ScaleTransform(1, 0.6)
        Else
            g.ScaleTransform(1, 1)
        End If
        ' This scale multiplies the one just set, so a type 3 or 4 glyph shrinks about the same
        ' origin.
        If type = 3 Or type = 4 Then
            g.ScaleTransform(0.8, 0.8)
        End If

        ' ResetTransform clears both translate and scale, so the next draw on g starts from the
        ' identity.
        g.DrawString(ch, drawFont, drawBrush, vX(ch, drawFont, sf), 0, sf)
        g.ResetTransform()

        '強調
        If xchkMainEmphasize = True Then
            ' Visible-space boxes are never emphasized. The emphasis layer repeats the exact
            ' transform above, with only the brush alpha changed.
            If Not (ch = "□" And (ch_disp = "　" Or ch_disp = " ")) Then
                g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + (xOffset2 * fontMagni) + betu2 - mainFontSize * (fontMagni - 1) + xxNaiyouOffset + (tateShift * fontMagni) + yuuShiftX, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yOffset2 + betu_kk - betu1 + naiyou + shift + yyNaiyouOffset + (yokoShift * fontMagni) + kk + yuuShiftY)

                If ch = "□" And ch_disp = " " Then
                    g.ScaleTransform(1, 0.6)
                Else
                    g.ScaleTransform(1, 1)
                End If
                If type = 3 Or type = 4 Then
                    g.ScaleTransform(0.8, 0.8)
                End If
                drawBrush.Dispose()
                drawBrush = New SolidBrush(Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))

                g.DrawString(ch, drawFont, drawBrush, vX(ch, drawFont, sf), 0, sf)
                g.ResetTransform()
            End If
        End If
LABEL2:
        ' prevCh keeps the character only if it is punctuation or a bracket, so any other
        ' character breaks the pairing for the next call. Since ch may have been replaced, a
        ' hyphen is stored as the ASCII minus and a visible space as the box.
        If InStr(kutoutenChList, ch, CompareMethod.Binary) > 0 Or InStr(kakkoChList, ch, CompareMethod.Binary) > 0 Then
            prevCh = ch
        Else
            prevCh = ""
        End If

        ' All three objects are created on each call, so each is disposed here. The emphasis
        ' branches dispose the first brush before replacing it.
        sf.Dispose()
        drawFont.Dispose()
        drawBrush.Dispose()
    End Sub

    ' Mono (libgdiplus) ends DirectionVertical text at the layout point, Windows starts it there:
    ' the x to pass so that it starts there under Mono too (0 on Windows).
    Public Function vX(ByVal s As String, ByVal f As Font, ByVal sf As StringFormat) As Single
        ' The string is measured with the same font and vertical format used for the draw, and the
        ' result is negated. When no Mono.Runtime type is found, the function ends without a
        ' Return and so yields Single's default of 0.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Return -g.MeasureString(s, f, New PointF(0, 0), sf).Height
    End Function

End Module
