' Draws one main-text character onto the shared Graphics g, rotated 90 degrees and placed by
' column mm and row nn of a vertical page layout. Offsets and per-size pixel corrections are
' worked out first, then any matching font-family shift routine runs, then the character is drawn
' through a translate-and-rotate transform. If emphasis is on, it is drawn a second time at the
' same spot with a translucent brush. The transform is reset after each draw so that later drawing
' on g starts untransformed.
Partial Module Module4

    Sub writeMainCharacterRotateRight(ch As String, mm As Decimal, nn As Decimal)

        ' Integer assignment rounds the product: at size 22 and magnification 1, 22*1.29 = 28.38
        ' gives 28.
        Dim strLen As Integer = mainFontSize * 1.29 * fontMagni   '最終描画時の文字幅
        Dim hankakuSyoufuku As Integer = mainFontSize * 0.04 * fontMagni   '最終描画時の文字ずれ幅
        ' Zero at size 22 with magnification 1; size 26 gives (26-22)/4 = 1 pixel, which is
        ' subtracted from the vertical position.
        Dim shift As Decimal = (mainFontSize * fontMagni - 22) / 4
        Dim xOffset, yOffset As Integer
        ' The two MS fonts get no offset; any other font uses the user's offsets for its weight.
        If isBold = False Then
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                xOffset = 0
                yOffset = 0
            Else
                xOffset = userMainNormalXXOffset
                yOffset = userMainNormalYYOffset
            End If
        Else
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                xOffset = 0
                yOffset = 0
            Else
                xOffset = userMainBoldXXOffset
                yOffset = userMainBoldYYOffset
            End If
        End If

        ' Only xOffset is scaled by size/22, so a user offset of 4 becomes 2 at size 11.
        xOffset = xOffset * mainFontSize / 22
        ' These are fixed one-pixel corrections for specific sizes; size 21 both widens strLen and
        ' reduces hankakuSyoufuku.
        If mainFontSize = 19 Then
            strLen = strLen - 1
        End If
        If mainFontSize = 20 Or mainFontSize = 21 Or mainFontSize = 25 Then
            strLen = strLen + 1
        End If
        If mainFontSize = 18 Or mainFontSize = 21 Then
            hankakuSyoufuku = hankakuSyoufuku - 1
        End If

        ' The shift values are cleared for every character before the font-specific routines run,
        ' so earlier values do not carry over.
        yuuShiftX = 0
        yuuShiftY = 0
        If InStr(mainFontName, "游") <> 0 Then       '★お習字向け記述：フォント表示の調整
            yuuFontShift(ch, mainFontPoint, fontMagni, mainFontName)
        End If

        If InStr(mainFontName, "小塚") <> 0 Then     '★お習字向け記述：フォント表示の調整
            kodukaFontShift(ch, mainFontPoint, fontMagni)
        End If

        If InStr(mainFontName, "源ノ明朝") <> 0 Then     '★お習字向け記述：フォント表示の調整
            genMinFontShift(ch, mainFontPoint, fontMagni)
        End If

        If InStr(mainFontName, "源ノ角ゴシック") <> 0 Then     '★お習字向け記述：フォント表示の調整
            genGoFontShift(ch, mainFontPoint, fontMagni)
        End If

        If InStr(mainFontName, "源暎こぶり明朝") <> 0 Then     '★お習字向け記述：フォント表示の調整
            genneiFontShift(ch, mainFontPoint, fontMagni)
        End If

        If InStr(mainFontName, "しっぽり明朝") <> 0 Then     '★お習字向け記述：フォント表示の調整
            shipporiFontShift(ch, mainFontPoint, fontMagni)
        End If

        If InStr(mainFontName, "元陽明朝") <> 0 Or InStr(mainFontName, "三番明朝") <> 0 Then     '★お習字向け記述：フォント表示の調整
            gennyouFontShift(ch, mainFontPoint, fontMagni)
        End If

        Dim fnt As New Font(mainFontName, mainFontPoint * fontMagni)

        setBrashColor(ch)


        Dim sb As New SolidBrush(Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))

        g.PageUnit = GraphicsUnit.Pixel
        Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)

        g.PageUnit = GraphicsUnit.Pixel

        '座標を文字の描画位置にオフセットする
        g.TranslateTransform(CType(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xOffset + strLen - mainFontSize * (fontMagni - 1), System.Single), CType(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yOffset + hankakuSyoufuku - shift, System.Single))

        '回転の中心を原点に変更する
        g.ScaleTransform(1.0F, 1.0F)
        '原点を中心にして回転する
        g.RotateTransform(90.0F)

        '文字列を描く
        g.DrawString(ch, fnt, sb, vX(ch, fnt, sf), 0, sf)
        '変換をリセットする
        g.ResetTransform()

        ' The second draw uses the same transform. Its alpha scales with mainEmphasizeLevel, so
        ' level 5 gives CInt(127.5) = 128.
        If xchkMainEmphasize = True Then        '強調点打ちが設定されていた場合
            g.TranslateTransform(CType(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xOffset + strLen - mainFontSize * (fontMagni - 1), System.Single), CType(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yOffset + hankakuSyoufuku - shift, System.Single))

            '回転の中心を原点に変更する
            g.ScaleTransform(1.0F, 1.0F)
            '原点を中心にして回転する
            g.RotateTransform(90.0F)
            ' The first brush is released here because sb is reassigned, and only the last brush
            ' is disposed at the end.
            sb.Dispose()
            sb = New SolidBrush(Color.FromArgb(CInt(255 * mainEmphasizeLevel / 10), brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, fnt, sb, vX(ch, fnt, sf), 0, sf)
            '変換をリセットする
            g.ResetTransform()
        End If

        prevCh = ""

        '後始末をする
        sf.Dispose()
        fnt.Dispose()
        sb.Dispose()


    End Sub



End Module
