' Draws single characters of vertical text onto the shared Graphics g: ordinary characters turned
' a quarter turn, characters stretched over about two cells, note text, and the bracket line
' beside a note. Each drawing method converts column mm (counted from the right through lineSize -
' mm) and cell nn or tPos into a translation of g, draws with a vertical StringFormat, then resets
' the transform so the next call starts clean. When emphasis is on, a second draw at the same spot
' with a semi-transparent brush thickens the glyph. Module state links calls: prevCh carries a
' bracket into the next character's shift, lastChuukiPos and chuukiShiftFlag carry the previous
' note's extent, and mainFontName can be rewritten by the rotated method and later read by the
' long method.
Partial Module Module4
    Public Sub writeMainCharacterRotateRightHalfLeftUp(ByVal ch As String, ByVal mm As Decimal, ByVal nn As Decimal)
        Dim xx1 As Integer
        Dim yy1 As Integer
        Dim xx2 As Integer
        Dim yy2 As Integer
        Dim tmpFontPoint As Decimal
        Dim tmpShift As Decimal
        ' Assigning a Double to Integer rounds: at mainFontSize 22 and fontMagni 1, xx1 = 28.38
        ' becomes 28 and yy1 = 0.88 becomes 1.
        xx1 = System.Convert.ToDouble(mainFontSize) * 1.29 * fontMagni
        yy1 = System.Convert.ToDouble(mainFontSize) * 0.04 * fontMagni
        ' Extra upward correction for enlarged fonts: 0 at size 22 with fontMagni 1, (44 - 22) / 4
        ' = 5.5 at fontMagni 2.
        tmpFontPoint = (mainFontSize * fontMagni - 22) / 4

        '------------------------------------------------------- 常に実行
        'フォントセット
        If isBold = False Then
            Select Case replaceFontNormal
                Case 0
                    xx2 = System.Convert.ToInt32(userMainNormalXXOffset)
                    yy2 = System.Convert.ToInt32(userMainNormalYYOffset)
                Case 1
                    ' When ch is in the replace list, only the module-wide mainFontName changes
                    ' and xx2/yy2 stay 0; the new name persists and is used by later calls,
                    ' including the zero-offset check in writeMainCharacterLong.
                    If InStr(specialReplaceCharacters, ch) <> 0 Then
                        '明朝体に自動変換
                        mainFontName = "ＭＳ 明朝"
                    Else
                        '縦書き専用フォント
                        xx2 = System.Convert.ToInt32(userMainNormalXXOffset)
                        yy2 = System.Convert.ToInt32(userMainNormalYYOffset)
                    End If
                Case 2
                    If InStr(specialReplaceCharacters, ch) <> 0 Then
                        'ゴシック体に自動変換
                        mainFontName = "ＭＳ ゴシック"
                    Else
                        '縦書き専用フォント
                        xx2 = System.Convert.ToInt32(userMainNormalXXOffset)
                        yy2 = System.Convert.ToInt32(userMainNormalYYOffset)
                    End If
            End Select
        Else
            Select Case replaceFontBold
                Case 0
                    xx2 = System.Convert.ToInt32(userMainBoldXXOffset)
                    yy2 = System.Convert.ToInt32(userMainBoldYYOffset)
                Case 1
                    If InStr(specialReplaceCharacters, ch) <> 0 Then
                        '明朝体に自動変換
                        mainFontName = "ＭＳ 明朝"
                    Else
                        '縦書き専用フォント
                        xx2 = System.Convert.ToInt32(userMainBoldXXOffset)
                        yy2 = System.Convert.ToInt32(userMainBoldYYOffset)
                    End If
                Case 2
                    If InStr(specialReplaceCharacters, ch) <> 0 Then
                        'ゴシック体に自動変換
                        mainFontName = "ＭＳ ゴシック"
                    Else
                        '縦書き専用フォント
                        xx2 = System.Convert.ToInt32(userMainBoldXXOffset)
                        yy2 = System.Convert.ToInt32(userMainBoldYYOffset)
                    End If
            End Select
        End If
        ' User offsets are given for size 22 and scaled to the current size: an offset of 4 at
        ' size 33 becomes 6. yy2 is not scaled.
        xx2 = xx2 * mainFontSize / 22

        '------------------------------------------------------- 括弧前シフト処理（読点・句点）後
        'シフト量決定処理
        If kakkoShift = True And prevCh <> "" Then
            If (InStr(kutoutenChList, prevCh) > 0 Or InStr(kakkoChList, prevCh)) And InStr(kakkoChList, ch) > 0 Then
                tmpShift = -mainFontSize / 2
            ElseIf InStr(kakkoChList, prevCh) > 0 And InStr(kutoutenChList, ch) > 0 Then
                tmpShift = -mainFontSize / 2
            Else
                tmpShift = 0
            End If
        Else
            tmpShift = 0
        End If

        ' Font size includes fontMagni here because only a rotation, not a scale, is applied
        ' below.
        Dim MS_Mincho As New Font(mainFontName, mainFontPoint * fontMagni)

        setBrashColor(ch)
        Dim solidBrush As New SolidBrush(Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))

        ' 文字列を描画する矩形領域を設定
        g.PageUnit = GraphicsUnit.Pixel

        ' StringFormat オブジェクトを作成します
        Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)
        g.PageUnit = GraphicsUnit.Pixel

        If ch = "’" Then
            ' X places columns right to left, with column lineSize at leftMargin; the apostrophe
            ' gets a larger left pull (1.3 instead of 1.05 half-widths) than other characters. Y
            ' steps (size + characterSpace) per cell, scaled by fontMagni.
            g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xx2 + xx1 - mainFontSize * 1.3 / 2 * fontMagni - mainFontSize * (fontMagni - 1), topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yy2 + yy1 - mainFontSize * 1.2 / 2 * fontMagni - tmpFontPoint + tmpShift)
        Else
            g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xx2 + xx1 - mainFontSize * 1.05 / 2 * fontMagni - mainFontSize * (fontMagni - 1), topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yy2 + yy1 - mainFontSize * 1.2 / 2 * fontMagni - tmpFontPoint + tmpShift)
        End If

        g.ScaleTransform(1, 1)
        ' The 90 degree rotation is applied after the translation, so the glyph turns around the
        ' translated point rather than the page origin.
        g.RotateTransform(90)
        g.DrawString(ch, MS_Mincho, solidBrush, vX(ch, MS_Mincho, sf), 0, sf)
        ' Resetting is required because the emphasis pass and the other methods build their
        ' transforms from identity.
        g.ResetTransform()

        'オプション処理
        If xchkMainEmphasize = True Then
            If ch = "’" Then
                g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xx2 + xx1 - mainFontSize * 1.3 / 2 * fontMagni - mainFontSize * (fontMagni - 1), topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yy2 + yy1 - mainFontSize * 1.2 / 2 * fontMagni - tmpFontPoint + tmpShift)
            Else
                g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xx2 + xx1 - mainFontSize * 1.05 / 2 * fontMagni - mainFontSize * (fontMagni - 1), topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yy2 + yy1 - mainFontSize * 1.2 / 2 * fontMagni - tmpFontPoint + tmpShift)
            End If
            g.ScaleTransform(1, 1)
            g.RotateTransform(90)
            solidBrush.Dispose()
            ' Alpha is 255 * level / 10 rounded: level 4 gives 102, level 5 gives 127.5, which
            ' rounds to 128. The old brush is disposed first because the variable is reassigned.
            solidBrush = New SolidBrush(Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, MS_Mincho, solidBrush, vX(ch, MS_Mincho, sf), 0, sf)
            g.ResetTransform()
        End If
        ' Only a bracket is remembered; any other character clears prevCh, so the shift above
        ' affects at most the one following character.
        If InStr(kakkoChList, ch) > 0 Then
            prevCh = ch
        Else
            prevCh = ""
        End If

        solidBrush.Dispose()
        sf.Dispose()
        MS_Mincho.Dispose()
    End Sub
    Public Sub writeMainCharacterLong(ByVal ch As String, ByVal mm As Decimal, ByVal nn As Decimal)
        ' Font size leaves out fontMagni because the ScaleTransform below applies it.
        Dim MS_Mincho As New Font(mainFontName, System.Convert.ToSingle(mainFontPoint))
        setBrashColor(ch)
        Dim solidBrush As New SolidBrush(Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))
        Dim xx2 As Integer
        Dim yy2 As Integer
        If isBold = False Then
            ' No user offset when one of the two fixed fallback fonts is active, including a name
            ' set earlier by the rotated method.
            If (mainFontName = "ＭＳ 明朝") Or (mainFontName = "ＭＳ ゴシック") Then
                xx2 = 0
                yy2 = 0
            Else
                xx2 = System.Convert.ToInt32(userMainNormalXXOffset)
                yy2 = System.Convert.ToInt32(userMainNormalYYOffset)
            End If

        Else
            If (mainFontName = "ＭＳ 明朝") Or (mainFontName = "ＭＳ ゴシック") Then
                xx2 = 0
                yy2 = 0
            Else
                xx2 = System.Convert.ToInt32(userMainBoldXXOffset)
                yy2 = System.Convert.ToInt32(userMainBoldYYOffset)
            End If
        End If
        xx2 = xx2 * mainFontSize / 22


        ' 文字列を描画する矩形領域を設定
        g.PageUnit = GraphicsUnit.Pixel
        ' StringFormat オブジェクトを作成します
        Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)
        g.PageUnit = GraphicsUnit.Pixel
        ' Unlike the rotated method, xx2 is multiplied by fontMagni here, and Y is raised by a
        ' quarter of the scaled font size.
        g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xx2 * fontMagni - mainFontSize * (fontMagni - 1), topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yy2 - mainFontSize * fontMagni * 0.25)
        ' Vertical stretch spans two cells plus a margin: size 22, characterSpace 4, fontMagni 1
        ' gives 2 + (4 + 2.42) / 22 ≈ 2.29.
        g.ScaleTransform(1.0 * fontMagni, (2 + (characterSpace + mainFontSize * 0.11) / mainFontSize) * fontMagni)
        g.DrawString(ch, MS_Mincho, solidBrush, vX(ch, MS_Mincho, sf), 0, sf)
        g.ResetTransform()

        'オプション処理
        If xchkMainEmphasize = True Then
            g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xx2 * fontMagni - mainFontSize * (fontMagni - 1), topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + yy2 - mainFontSize * fontMagni * 0.25)
            g.ScaleTransform(1.0 * fontMagni, (2 + (characterSpace + mainFontSize * 0.11) / mainFontSize) * fontMagni)
            solidBrush.Dispose()
            solidBrush = New SolidBrush(Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, MS_Mincho, solidBrush, vX(ch, MS_Mincho, sf), 0, sf)
            g.ResetTransform()
        End If
        ' Clearing prevCh keeps a bracket before a long character from shifting the next
        ' character.
        prevCh = ""
        solidBrush.Dispose()
        sf.Dispose()
        MS_Mincho.Dispose()
    End Sub

    '=================================================================== 注記
    Public Sub writeChuukiCharacter(ByVal ch As String, ByVal allStr As String, ByVal mm As Decimal, ByVal tPos As Decimal)
        ' Note text uses the ruby font and note color; the font has no fontMagni factor.
        Dim rubi_Mincho As New Font(rubyFontName, rubyFontPoint)
        Dim solidBrush As New SolidBrush(Color.FromArgb(255, chuukiColor_R, chuukiColor_G, chuukiColor_B))
        ' 文字列を描画する矩形領域を設定
        g.PageUnit = GraphicsUnit.Pixel
        ' StringFormat オブジェクトを作成します
        Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)
        g.PageUnit = GraphicsUnit.Pixel

        'タイトルが２行続いた場合、前回の注記位置は無意味になる
        If chuukiShiftFlag = True Then
            lastChuukiPos = -100
            chuukiShiftFlag = False
        End If

        '縦方向参照ポイントに行の中央を指定した場合の調整する
        Dim kjusage As Integer = 0
        ' Estimated note centre: tPos cells plus half of fCountStringBytes(ch) times rubyFontSize.
        ' With tPos 10, size 22, characterSpace 4, a value of 6 and ruby 11: 220 + 40 + 33 = 293.
        Dim tmpPos As Integer = tPos * mainFontSize + tPos * characterSpace + fCountStringBytes(ch) * rubyFontSize / 2 'ルビ前注記の位置
        '行末フォント調整して縦方向参照ポイントが行の中央になる場合の処置
        If tmpPos > ((lineLength + 1) * mainFontSize + lineLength * characterSpace + endMargin - (mainFontSize / 2)) Then
            kjusage = tmpPos - ((lineLength + 1) * mainFontSize + lineLength * characterSpace + endMargin - (mainFontSize / 2))
        End If

        '前回ルビと重なる場合のシフト実施
        Dim tmp As Decimal = (mainFontSize + characterSpace) * (tPos - 1) - kjusage
        ' Clamping keeps topMargin + tmp at least 0, so the note never starts above the page
        ' origin before offsets.
        If tmp < -topMargin Then
            tmp = -topMargin
        End If
        Dim tmp2 As Integer
        ' If this note starts more than 0.9 ruby sizes above the previous note's end, it is moved
        ' left by 0.75 ruby sizes (9 px at ruby 12) to avoid overlap.
        If rubyShift = True And tmp < (lastChuukiPos - rubyFontSize * 0.9) Then
            tmp2 = rubyFontSize * 0.75
            chuukiShiftFlag = True
        Else
            tmp2 = 0
            chuukiShiftFlag = False
        End If

        '各種位置指定
        Select Case kokokaraKokomade
            Case 0  ' 行単位（行の右端に注記を表示する）
            Case 1  ' 文字間
            Case 2  ' 文字単位
        End Select

        '現在のルビシフトフラグ状態を記憶
        Dim tmp1 As Decimal = Int(fCountStringBytes(ch) / 2)
        Dim tmp4 As Decimal = fCountStringBytes(ch) Mod 2
        If tmp4 <> 0 Then
            tmp1 = tmp1 + 1
        End If
        lastChuukiPos = tmp + rubyFontSize * tmp1


        ' The caption marker string sits right of ordinary notes by rubyFontSize / 2 +
        ' mainFontSize / 2 + 1, since it adds -2 + ruby/2 + size/2 and skips the final -3.
        If ch = "　キャプション　" Then
            g.TranslateTransform(-2 + rubyFontSize / 2 + mainFontSize / 2 + leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - rubyFontSize * 1 + 3 + xxOffset + autoRubyShiftX - mainFontSize * (fontMagni - 1) - tmp2, topMargin + tmp + yyOffset + userRubyYYOffset + 2)
        Else
            g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - rubyFontSize * 1 + 3 + xxOffset + autoRubyShiftX - mainFontSize * (fontMagni - 1) - tmp2 - 3, topMargin + tmp + yyOffset + userRubyYYOffset + 2)
        End If
        g.ScaleTransform(1, 1)
        g.DrawString(ch, rubi_Mincho, solidBrush, vX(ch, rubi_Mincho, sf), 0, sf)
        g.ResetTransform()

        If xchkRubyEmphasize = True Then
            If ch = "　キャプション　" Then
                g.TranslateTransform(-2 + rubyFontSize / 2 + mainFontSize / 2 + leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - rubyFontSize * 1 + 3 + xxOffset + autoRubyShiftX - mainFontSize * (fontMagni - 1) - tmp2, topMargin + tmp + yyOffset + userRubyYYOffset + 2)
            Else
                g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) - rubyFontSize * 1 + 3 + xxOffset + autoRubyShiftX - mainFontSize * (fontMagni - 1) - tmp2 - 3, topMargin + tmp + yyOffset + userRubyYYOffset + 2)
            End If
            g.ScaleTransform(1, 1)
            solidBrush.Dispose()
            ' Same alpha rule as the main text, using rubyEmphasizeLevel.
            solidBrush = New SolidBrush(Color.FromArgb(255 * rubyEmphasizeLevel / 10, chuukiColor_R, chuukiColor_G, chuukiColor_B))
            g.DrawString(ch, rubi_Mincho, solidBrush, vX(ch, rubi_Mincho, sf), 0, sf)
            g.ResetTransform()
        End If

        sf.Dispose()
        rubi_Mincho.Dispose()
        solidBrush.Dispose()
    End Sub
    Public Sub writeChuukiCharacterLine(ByVal ch As String, ByVal allStr As String, ByVal mm As Decimal, ByVal tPos As Decimal)
        ' The caption marker string gets text only, no bracket line.
        If ch = "　キャプション　" Then
            Exit Sub
        End If
        Dim x As Decimal
        Dim y1 As Decimal
        Dim y2 As Decimal
        Dim myPen As New Pen(Color.FromArgb(255, chuukiColor_R, chuukiColor_G, chuukiColor_B)) '指定した任意の"色と太さ"の「ペン」を作成する
        ' tPos is ByVal, so the clamp to the first cell after the indent only affects this
        ' drawing.
        If tPos < 1 + jisageOffset Then
            tPos = 1 + jisageOffset
        End If
        ' Line x is one pixel right of the column's left edge, pulled left as fontMagni grows.
        x = leftMargin + (mainFontSize + lineSpace) * (lineSize - mm) + 1 - mainFontSize * (fontMagni - 1) / 1.2
        Select Case kokokaraKokomade
            Case 0  ' 行単位（行の右端に注記を表示する）
                ' Plain vertical line over one cell; y1 extends up by size * (fontMagni - 1) to
                ' cover an enlarged glyph. Decimal coordinates are rounded when converted to
                ' Point.
                y1 = topMargin + (tPos - 1) * (mainFontSize + characterSpace) - mainFontSize * (fontMagni - 1)
                y2 = topMargin + tPos * (mainFontSize + characterSpace)
                g.DrawLine(myPen, New Point(x, y1 + 1), New Point(x, y2))
            Case 1  ' 文字間
                ' Shifted down 3 px, with a short diagonal tick from 4 px left and below meeting
                ' the top end.
                y1 = topMargin + (tPos - 1) * (mainFontSize + characterSpace) - mainFontSize * (fontMagni - 1) + 3
                y2 = topMargin + tPos * (mainFontSize + characterSpace) + 3
                g.DrawLine(myPen, New Point(x, y1 + 1), New Point(x, y2))
                g.DrawLine(myPen, New Point(x - 4, y1 + 4), New Point(x, y1))

            Case 2  ' 文字単位
                ' Shifted up 3 px, with the tick instead ending just below the bottom end y2.
                y1 = topMargin + (tPos - 1) * (mainFontSize + characterSpace) - mainFontSize * (fontMagni - 1) - 3
                y2 = topMargin + tPos * (mainFontSize + characterSpace) - 3
                g.DrawLine(myPen, New Point(x, y1 + 1), New Point(x, y2))
                g.DrawLine(myPen, New Point(x - 4, y2 - 3), New Point(x, y2 + 1))
        End Select
        myPen.Dispose()
    End Sub

End Module
