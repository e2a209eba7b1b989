' Draws the marks that sit beside vertical text columns: annotation text in three alignments,
' kaeriten and kunten marks, side lines and boxes, wavy and dashed lines, page numbers and
' bookmark badges. Every routine turns a column index mm and a character position within allStr
' into pixels from the same shared layout values (leftMargin, topMargin, lineSize, mainFontSize,
' lineSpace, characterSpace, fontMagni). Because x grows with lineSize - mm, a larger mm lands
' further left. Vertical position comes from the byte count of the preceding text halved. Each
' routine applies a translate for one DrawString and resets it, and disposes the fonts, brushes
' and pens it creates.
Partial Module Module4
    '表示ルーチン
    '注記を描画する
    Public Sub writeChuukiCharacterCenter(ByVal ch As String, ByVal allStr As String, ByVal mm As Decimal, ByVal tPos As Decimal)
        ' Centres ch on column mm. The x origin is the column's left edge plus half the main glyph
        ' width, minus half the annotation glyph width, plus autoRubyShiftX. Example: leftMargin
        ' 10, lineSize 40, mm 38, mainFontSize 20, lineSpace 10 and rubyFontSize 10 give 10 + 2*30
        ' + 10 - 5 = 75 before the shift.
        Dim tPosOffsetTmp As Decimal
        'フォント定義
        Dim rubyFontType As New Font(rubyFontName, rubyFontPoint)
        'フォントの色ブラシ定義
        Dim RubyBrush As New SolidBrush(Color.FromArgb(255, chuukiColor_R, chuukiColor_G, chuukiColor_B))

        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        'フォントの縦書き
        Dim fmt As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        '行が始まっています
        If tPos = 0 Then
            ' tPos 0 skips the measurement and starts at the top. Otherwise the byte count of the
            ' preceding text, halved, gives full-width cells, each mainFontSize + characterSpace
            ' tall. Example: 4 bytes before it, with mainFontSize 20 and characterSpace 2, gives
            ' 22*4/2 = 44 pixels.
            tPosOffsetTmp = 0
        Else
            'tPosはひらがな文字ベースなのに対し来カウントが半角ベースであることの補正
            tPosOffsetTmp = (mainFontSize + characterSpace) * fCountStringBytes(Left(allStr, tPos - 1)) / 2
        End If
        'ルビの書き出し
        g.TranslateTransform((leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace))) + (mainFontSize * 0.5) - (rubyFontSize * 0.5) + autoRubyShiftX, (topMargin + tPosOffsetTmp + userRubyYYOffset))
        g.ScaleTransform(1, 1)
        ' The translate carries the whole position, so DrawString's y argument stays 0 and only
        ' the x argument comes from vX.
        g.DrawString(ch, rubyFontType, rubyBrush, vX(ch, rubyFontType, fmt), 0, fmt)
        ' TranslateTransform adds to the current matrix, so resetting here keeps this offset from
        ' stacking onto the next draw.
        g.ResetTransform()
        ' Emphasis draws the same text again at the same spot with alpha 255 * rubyEmphasizeLevel
        ' / 10. Level 10 adds a fully opaque second pass and level 5 an alpha of 128 (127.5
        ' rounded). A level above 10 pushes alpha past 255, which Color.FromArgb rejects.
        If xchkRubyEmphasize = True Then
            'ルビの書き出し
            g.TranslateTransform((leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace))) + (mainFontSize * 0.5) - (rubyFontSize * 0.5) + autoRubyShiftX, (topMargin + tPosOffsetTmp + userRubyYYOffset))
            g.ScaleTransform(1, 1)
            ' The opaque brush is disposed before the variable is rebound; the replacement is
            ' disposed at the end.
            RubyBrush.Dispose()
            RubyBrush = New SolidBrush(Color.FromArgb(255 * rubyEmphasizeLevel / 10, chuukiColor_R, chuukiColor_G, chuukiColor_B))
            g.DrawString(ch, rubyFontType, rubyBrush, vX(ch, rubyFontType, fmt), 0, fmt)
            g.ResetTransform()
        End If
        'メモリ開放
        fmt.Dispose()
        rubyFontType.Dispose()
        RubyBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Same as the centred routine except the origin is the column's midline: half the main glyph
    ''' width in from the left edge, with no annotation-width term and no autoRubyShiftX.
    ''' </summary>
    Public Sub writeChuukiCharacterRight(ByVal ch As String, ByVal allStr As String, ByVal mm As Decimal, ByVal tPos As Decimal)
        Dim tPosOffsetTmp As Decimal
        'フォント定義
        Dim rubyFontType As New Font(rubyFontName, rubyFontPoint)
        'フォントの色ブラシ定義
        Dim RubyBrush As New SolidBrush(Color.FromArgb(255, chuukiColor_R, chuukiColor_G, chuukiColor_B))

        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        'フォントの縦書き
        Dim fmt As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        '行が始まっています
        If tPos = 0 Then
            tPosOffsetTmp = 0
        Else
            ' Same half-width byte measure as the centred routine; tPos 0 leaves the offset at 0.
            tPosOffsetTmp = (mainFontSize + characterSpace) * fCountStringBytes(Left(allStr, tPos - 1)) / 2
        End If
        'ルビの書き出し
        g.TranslateTransform((leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace))) + (mainFontSize * 0.5), (topMargin + tPosOffsetTmp + userRubyYYOffset))
        g.ScaleTransform(1, 1)
        g.DrawString(ch, rubyFontType, rubyBrush, vX(ch, rubyFontType, fmt), 0, fmt)
        g.ResetTransform()
        ' Same translucent second pass, with the same 0 to 10 range for rubyEmphasizeLevel.
        If xchkRubyEmphasize = True Then
            'ルビの書き出し
            g.TranslateTransform((leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace))) + (mainFontSize * 0.5), (topMargin + tPosOffsetTmp + userRubyYYOffset))
            g.ScaleTransform(1, 1)
            RubyBrush.Dispose()
            RubyBrush = New SolidBrush(Color.FromArgb(255 * rubyEmphasizeLevel / 10, chuukiColor_R, chuukiColor_G, chuukiColor_B))
            g.DrawString(ch, rubyFontType, rubyBrush, vX(ch, rubyFontType, fmt), 0, fmt)
            g.ResetTransform()
        End If
        'メモリ開放
        fmt.Dispose()
        rubyFontType.Dispose()
        RubyBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Same as the other two annotation routines, but the origin is the column's left edge itself,
    ''' with no centring term and no autoRubyShiftX.
    ''' </summary>
    Public Sub writeChuukiCharacterLeft(ByVal ch As String, ByVal allStr As String, ByVal mm As Decimal, ByVal tPos As Decimal)
        Dim tPosOffsetTmp As Decimal
        'フォント定義
        Dim rubyFontType As New Font(rubyFontName, rubyFontPoint)
        'フォントの色ブラシ定義
        Dim RubyBrush As New SolidBrush(Color.FromArgb(255, chuukiColor_R, chuukiColor_G, chuukiColor_B))

        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        'フォントの縦書き
        Dim fmt As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        '行が始まっています
        If tPos = 0 Then
            tPosOffsetTmp = 0
        Else
            ' Left(allStr, tPos - 1) counts only the characters before position tPos, so the
            ' annotation starts level with that character.
            tPosOffsetTmp = (mainFontSize + characterSpace) * fCountStringBytes(Left(allStr, tPos - 1)) / 2
        End If
        'ルビの書き出し
        g.TranslateTransform((leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace))), (topMargin + tPosOffsetTmp + userRubyYYOffset))
        g.ScaleTransform(1, 1)
        g.DrawString(ch, rubyFontType, rubyBrush, vX(ch, rubyFontType, fmt), 0, fmt)
        g.ResetTransform()
        If xchkRubyEmphasize = True Then
            'ルビの書き出し
            g.TranslateTransform((leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace))), (topMargin + tPosOffsetTmp + userRubyYYOffset))
            g.ScaleTransform(1, 1)
            RubyBrush.Dispose()
            RubyBrush = New SolidBrush(Color.FromArgb(255 * rubyEmphasizeLevel / 10, chuukiColor_R, chuukiColor_G, chuukiColor_B))
            g.DrawString(ch, rubyFontType, rubyBrush, vX(ch, rubyFontType, fmt), 0, fmt)
            g.ResetTransform()
        End If
        'メモリ開放
        fmt.Dispose()
        rubyFontType.Dispose()
        RubyBrush.Dispose()
    End Sub
    '表示ルーチン
    '返り点の表示
    Public Sub writeKaeritenCharacter(ByVal ch As String, ByVal allStr As String, ByVal mm As Decimal, ByVal tPos As Decimal, ByVal jisageOffset As Decimal)
        ' Places kaeriten left of column mm. x is the column's left edge less two fifths of
        ' rubyFontSize, moved further left by mainFontSize*(fontMagni - 1)/1.2 when text is
        ' magnified, plus xxOffset and autoRubyShiftX.
        Dim ii As Integer
        Dim xxTmp As Decimal
        Dim yyTmp As Decimal
        Dim chTmp As String
        'フォント定義
        Dim rubyFontType As New Font(rubyFontName, rubyFontPoint)
        'フォントの色ブラシ定義
        Dim rubyBrush As New SolidBrush(Color.FromArgb(255, kaeritenColor_R, kaeritenColor_G, kaeritenColor_B))
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        'フォントの縦書き
        Dim fmt As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        'ルビの開始場所 X 座標
        xxTmp = leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace)) - (rubyFontSize * 2) / 5 + xxOffset + autoRubyShiftX - (mainFontSize * (fontMagni - 1) / 1.2)
        'ルビの開始場所 Y 座標
        yyTmp = topMargin + ((mainFontSize * (fCountStringBytes(Left(allStr, tPos)) / 2 + jisageOffset)) + characterSpace * (tPos - 1 + jisageOffset)) * fontMagni - rubyFontSize / 2 + yyOffset + userRubyYYOffset + 2
        ' yyTmp measures Left(allStr, tPos), which includes character tPos, so the mark sits at
        ' that character's bottom, raised half a glyph. Example: mainFontSize 20, characterSpace
        ' 2, tPos 3 with 6 bytes, no jisageOffset, fontMagni 1, rubyFontSize 10 gives (60 + 4) - 5
        ' + 2 = 61 pixels below topMargin before offsets. Marks of two or more characters rise a
        ' further half glyph.
        If Len(ch) >= 2 Then
            yyTmp = yyTmp - rubyFontSize / 2
        End If
        ' Each character is drawn on its own, stepping down 0.7 of rubyFontSize, so
        ' multi-character marks stack tighter than full glyphs; an empty ch draws nothing.
        For ii = 1 To Len(ch)
            chTmp = Mid(ch, ii, 1)
            g.TranslateTransform(xxTmp, yyTmp)
            g.ScaleTransform(1, 1)
            g.DrawString(chTmp, rubyFontType, rubyBrush, vX(chTmp, rubyFontType, fmt), 0, fmt)
            g.ResetTransform()
            ' Same translucent second pass as the annotation routines, once per character.
            If xchkRubyEmphasize = True Then
                'ルビの書き出し
                g.TranslateTransform(xxTmp, yyTmp)
                g.ScaleTransform(1, 1)
                rubyBrush.Dispose()
                rubyBrush = New SolidBrush(Color.FromArgb(255 * rubyEmphasizeLevel / 10, kaeritenColor_R, kaeritenColor_G, kaeritenColor_B))
                g.DrawString(chTmp, rubyFontType, rubyBrush, vX(chTmp, rubyFontType, fmt), 0, fmt)
                g.ResetTransform()
            End If

            yyTmp = yyTmp + (rubyFontSize * 0.7)
        Next
        'メモリ開放
        fmt.Dispose()
        rubyFontType.Dispose()
        rubyBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Same layout as the kaeriten routine, but on the column's right. x adds mainFontSize and 2
    ''' pixels to the left edge and has no fontMagni term, and characters step down 0.8 of
    ''' rubyFontSize instead of 0.7.
    ''' </summary>
    Public Sub writeKuntenCharacter(ByVal ch As String, ByVal allStr As String, ByVal mm As Decimal, ByVal tPos As Decimal, ByVal jisageOffset As Decimal)
        Dim ii As Integer
        Dim xxTmp As Decimal
        Dim yyTmp As Decimal
        Dim chTmp As String
        'フォント定義
        Dim rubyFontType As New Font(rubyFontName, rubyFontPoint)
        'フォントの色ブラシ定義
        Dim rubyBrush As New SolidBrush(Color.FromArgb(255, kaeritenColor_R, kaeritenColor_G, kaeritenColor_B))
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        'フォントの縦書き
        Dim fmt As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        'ルビの開始場所 X 座標
        xxTmp = leftMargin + ((lineSize - mm) * (mainFontSize + lineSpace)) + mainFontSize - (rubyFontSize * 2) / 5 + xxOffset + autoRubyShiftX + 2
        'ルビの開始場所 Y 座標
        yyTmp = topMargin + ((mainFontSize * (fCountStringBytes(Left(allStr, tPos)) / 2 + jisageOffset)) + characterSpace * (tPos - 1 + jisageOffset)) * fontMagni - rubyFontSize / 2 + yyOffset + userRubyYYOffset + 2
        ' Same extra raise of half a glyph for marks of two or more characters.
        If Len(ch) >= 2 Then
            yyTmp = yyTmp - rubyFontSize / 2
        End If
        For ii = 1 To Len(ch)
            chTmp = Mid(ch, ii, 1)
            g.TranslateTransform(xxTmp, yyTmp)
            g.ScaleTransform(1, 1)
            g.DrawString(chTmp, rubyFontType, rubyBrush, vX(chTmp, rubyFontType, fmt), 0, fmt)
            g.ResetTransform()
            If xchkRubyEmphasize = True Then
                'ルビの書き出し
                g.TranslateTransform(xxTmp, yyTmp)
                g.ScaleTransform(1, 1)
                rubyBrush.Dispose()
                rubyBrush = New SolidBrush(Color.FromArgb(255 * rubyEmphasizeLevel / 10, kaeritenColor_R, kaeritenColor_G, kaeritenColor_B))
                g.DrawString(chTmp, rubyFontType, rubyBrush, vX(chTmp, rubyFontType, fmt), 0, fmt)
                g.ResetTransform()
            End If

            yyTmp = yyTmp + (rubyFontSize * 0.8)
        Next
        'メモリ開放
        fmt.Dispose()
        rubyFontType.Dispose()
        rubyBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Draws straight side lines from character tPos to ePos of column mm, chosen by mode: 2 a line
    ''' right of the column, 7 that line doubled, 6 a line near the centre, 10 a line on the left
    ''' edge, 12 a box. Other modes draw nothing. A mode of 100 or more selects the same style with
    ''' wHenkei set, which moves the mode 2 and 7 line to the left side.
    ''' </summary>
    Public Sub writeBousen(ByVal allStr As String, ByVal mm As Integer, ByVal tPos As Integer, ByVal ePos As Integer, ByVal jisageOffset As Decimal, ByVal mode As Byte)
        Dim xx As Integer
        Dim yy As Integer
        Dim ey As Integer
        Dim tesen As System.Drawing.Pen
        Dim wHenkei As Boolean
        If mode >= 100 Then
            mode = mode - 100
            wHenkei = True
        Else
            wHenkei = False
        End If


        ' yy measures the characters before tPos, and ey measures through ePos plus one pixel, so
        ' the line covers both end characters. Assigning to Integer rounds the Decimal results.
        yy = topMargin + ((mainFontSize * (fCountStringBytes(Left(allStr, tPos - 1)) / 2 + jisageOffset)) + characterSpace * ((tPos + jisageOffset) - 1)) * fontMagni
        ey = topMargin + ((mainFontSize * (fCountStringBytes(Left(allStr, ePos)) / 2 + jisageOffset)) + characterSpace * ((ePos + jisageOffset) - 1)) * fontMagni + 1

        'ペンの定義
        tesen = New Pen(Color.FromArgb(255, rubyFontColor_R, rubyFontColor_G, rubyFontColor_B))
        '二重傍線
        If mode = 2 Or mode = 7 Then
            ' Right edge plus 2: with leftMargin 10, mainFontSize 20, lineSize 40, mm 38 and
            ' lineSpace 10 this is 10 + 60 + 20 + 2 = 92, just past the glyph cell spanning 70 to
            ' 90.
            xx = leftMargin + (mainFontSize * (lineSize - mm + 1)) + (lineSpace * (lineSize - mm)) + 2
            If wHenkei = True Then
                ' Moving back one glyph width plus 2, plus the magnification term, puts the line
                ' on the column's left side.
                xx = xx + (-mainFontSize - 2 - (mainFontSize * (fontMagni - 1) / 1.2))
            End If
            g.DrawLine(tesen, New Point(xx, yy), New Point(xx, ey))
        End If

        If mode = 6 Then
            ' Half a glyph in from the right edge, less a smaller magnification term than the
            ' left-side lines use (divided by 2.8, not 1.2).
            xx = leftMargin + (mainFontSize * (lineSize - mm + 1)) + (lineSpace * (lineSize - mm)) + 2 - (mainFontSize / 2) - 1 - (mainFontSize * (fontMagni - 1) / 2.8)
            g.DrawLine(tesen, New Point(xx, yy), New Point(xx, ey))
        End If

        If mode = 10 Then
            ' Left edge plus 1; with the example values and fontMagni 1 this gives 71.
            xx = leftMargin + (mainFontSize * (lineSize - mm)) + (lineSpace * (lineSize - mm)) + 1 - (mainFontSize * (fontMagni - 1) / 1.2)
            g.DrawLine(tesen, New Point(xx, yy), New Point(xx, ey))
        End If

        If mode = 12 Then
            ' xx2 is the right line and xx3 the left. The horizontal lines one pixel below yy and
            ' ey close the box, reaching one pixel past xx3.
            Dim xx2 As Integer = leftMargin + (mainFontSize * (lineSize - mm + 1)) + (lineSpace * (lineSize - mm)) + 2
            Dim xx3 As Integer = leftMargin + (mainFontSize * (lineSize - mm)) + (lineSpace * (lineSize - mm)) - (mainFontSize * (fontMagni - 1) / 1.2)
            g.DrawLine(tesen, New Point(xx2, yy), New Point(xx2, ey))
            g.DrawLine(tesen, New Point(xx3, yy), New Point(xx3, ey))
            g.DrawLine(tesen, New Point(xx2, yy + 1), New Point(xx3 - 1, yy + 1))
            g.DrawLine(tesen, New Point(xx2, ey + 1), New Point(xx3 - 1, ey + 1))
        End If

        '二重波線
        If mode = 7 Then
            tesen.Dispose()
            tesen = New Pen(Color.FromArgb(255, rubyFontColor_R, rubyFontColor_G, rubyFontColor_B))
            If wHenkei = True Then
                xx = xx - 2
            Else
                xx = xx + 2
            End If
            g.DrawLine(tesen, New Point(xx, yy), New Point(xx, ey))
        End If
        tesen.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a patterned line on column mm's right side, or its left when mode is 100 or more, as
    ''' one short horizontal segment per pixel row from yy to ey. Mode 8 gives a wave, 9 and 11 give
    ''' dashes, and other modes a plain line with offset2 fixed at 1.
    ''' </summary>
    Public Sub writeNamisen(ByVal allStr As String, ByVal mm As Integer, ByVal tPos As Integer, ByVal ePos As Integer, ByVal jisageOffset As Decimal, ByVal mode As Byte)
        Dim xx As Decimal
        Dim yy As Decimal
        Dim ey As Decimal
        Dim tesen As System.Drawing.Pen
        Dim wHenkei As Boolean
        If mode >= 100 Then
            mode = mode - 100
            wHenkei = True
        Else
            wHenkei = False
        End If


        'ペンの定義
        tesen = New Pen(Color.FromArgb(255, rubyFontColor_R, rubyFontColor_G, rubyFontColor_B))

        xx = leftMargin + (mainFontSize * (lineSize - mm + 1)) + (lineSpace * (lineSize - mm)) + 1
        If wHenkei = True Then
            xx = xx + (-mainFontSize - 2 - (mainFontSize * (fontMagni - 1) / 1.2))
        End If
        ' Unlike writeBousen, the start subtracts one more characterSpace and the end adds no
        ' extra pixel.
        yy = topMargin + ((mainFontSize * (fCountStringBytes(Left(allStr, tPos - 1)) / 2 + jisageOffset) + characterSpace * ((tPos - 1 + jisageOffset) - 1)) * fontMagni)
        ey = topMargin + ((mainFontSize * (fCountStringBytes(Left(allStr, ePos)) / 2 + jisageOffset) + characterSpace * ((ePos + jisageOffset) - 1)) * fontMagni)
        Dim offset = 0
        Dim offset2 = 1
        '波線
        Dim i As Decimal
        i = yy
        ' For modes 9 and 11 the loop runs past ey while the last row was wide, so the final dash
        ' is finished and drawing stops after the first narrow row. Example: mode 9 with ey - yy =
        ' 6 draws rows 6 and 7 wide and stops after row 8.
        Do While i <= ey Or (mode = 9 And offset2 = 1) Or (mode = 11 And offset2 = 1)
            Select Case mode
                Case 8
                    ' i - yy counts rows from the span's top, so each pattern starts there
                    ' whatever fraction yy carries. Each 10 rows give offsets
                    ' 0,0,-1,-1,-1,0,0,1,1,1, swinging one pixel left then right.
                    Select Case (i - yy) Mod 10
                        Case 0, 1, 5, 6
                            offset = 0
                        Case 2, 3, 4
                            offset = -1
                        Case 7, 8, 9
                            offset = 1
                    End Select
                Case 9
                    ' Three wide rows, then two narrow ones, in every 5.
                    If ((i - yy) Mod 5 <= 2) Then
                        offset2 = 1
                    Else
                        offset2 = 0
                    End If
                Case 11
                    ' Seven wide rows, then three narrow ones, in every 10.
                    If ((i - yy) Mod 10 <= 6) Then
                        offset2 = 1
                    Else
                        offset2 = 0
                    End If
            End Select
            ' The segment runs from xx + offset to one pixel further when offset2 is 1 and is a
            ' single point when it is 0; i + 1 puts row 0 one pixel below yy.
            g.DrawLine(tesen, New Point(xx + offset, i + 1), New Point(xx + offset + offset2, i + 1))
            i = i + 1
        Loop
        tesen.Dispose()
    End Sub
    'ノンブルや表示行を示す文字の表示
    '「ノンブル」は縦書き版書籍の「柱」にある数字のことを、印刷業界ではこう呼ぶらしい。
    'ノンブルを書く
    Public Sub writePageNumbers(ByVal ch As String, ByVal xx As Decimal, ByVal yy As Decimal, ByVal lineMode As Integer)
        ' Draws ch horizontally at (xx, yy) in a font three fifths of mainFontSize (12 for 20),
        ' coloured by lineMode: 1 blue, 2 green, 3 yellow-green, anything else gray. The
        ' anti-alias hint is left in place for later text on the same surface.
        g.TextRenderingHint = Text.TextRenderingHint.AntiAlias
        Dim drowFontType As New Font("ＭＳ ゴシック", mainFontSize * 3 / 5)
        Dim drawBrush As System.Drawing.SolidBrush
        Select Case lineMode
            Case 1
                drawBrush = New SolidBrush(Color.Blue)
            Case 2
                drawBrush = New SolidBrush(Color.Green)
            Case 3
                drawBrush = New SolidBrush(Color.YellowGreen)
            Case Else
                drawBrush = New SolidBrush(Color.Gray)
        End Select

        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        '文字を描画する
        g.TranslateTransform(xx, yy)
        g.ScaleTransform(1, 1)
        g.DrawString(ch, drowFontType, drawBrush, 0, 0)
        g.ResetTransform()
        drowFontType.Dispose()
        drawBrush.Dispose()

    End Sub
    '「しおり」の表示
    Public Sub writeShiori(ByVal ch As String, ByVal xx As Integer, ByVal yy As Integer)
        ' Draws a gray ■ at (xx + xxOffset, yy + yyOffset), then ch in white from the same origin,
        ' so the square must be drawn first for the label to show over it. The font is four fifths
        ' of mainFontSize, 16 for 20.
        g.TextRenderingHint = Text.TextRenderingHint.AntiAlias
        Dim drowFontType As New Font("ＭＳ ゴシック", mainFontSize * 4 / 5)

        Dim drawBrush As New System.Drawing.SolidBrush(Color.Gray)
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel

        g.TranslateTransform(xx + xxOffset, yy + yyOffset)
        g.ScaleTransform(1, 1)
        g.DrawString("■", drowFontType, drawBrush, 0, 0)
        g.ResetTransform()

        ' The font is shared by both draws; only the brush is swapped, with the gray one disposed
        ' first.
        drawBrush.Dispose()
        drawBrush = New System.Drawing.SolidBrush(Color.White)
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel
        '描画位置の基準をピクセルにする
        g.PageUnit = GraphicsUnit.Pixel

        g.TranslateTransform(xx + xxOffset, yy + yyOffset)
        g.ScaleTransform(1, 1)
        g.DrawString(ch, drowFontType, drawBrush, 0, 0)
        g.ResetTransform()
        drowFontType.Dispose()
        drawBrush.Dispose()
    End Sub

End Module
