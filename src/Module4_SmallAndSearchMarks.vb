' Draws one character or short string at reduced size into a vertical layout on the shared
' Graphics g, and draws search markers on the same page. Every method reads module-wide layout
' state (leftMargin, topMargin, lineSize, lineSpace, characterSpace, mainFontSize, fontMagni).
' Each places its output by translating g to a column mm, counted leftward from the right edge,
' and a row nn, drawing at the origin, and then resetting the transform. The three text writers
' share one offset recipe and differ only in font scale (0.8 or 0.7) and fixed shifts. When
' xchkMainEmphasize is set, they draw the glyph a second time at the same spot with a brush whose
' alpha comes from mainEmphasizeLevel.
Partial Module Module4

    Public Sub writeMainKogaki(ch As String, mm As Decimal, nn As Decimal)

        ' Vertical nudges are computed as Doubles and rounded on assignment to Integer; at
        ' mainFontSize 22 and fontMagni 1, -3.3 becomes -3 and 26.4 becomes 26.
        Dim xxOffsetY1 As Integer = Convert.ToDouble(-mainFontSize) * 0.15 * fontMagni
        Dim xxOffsetY2 As Integer = Convert.ToDouble(mainFontSize) * 1.2 * fontMagni

        ' Per-size corrections apply only to the listed sizes; any other size keeps the computed
        ' values. At size 22 the pair becomes -5 and 24.
        Select Case mainFontSize
            Case 13
                xxOffsetY1 -= 1
            Case 14
                xxOffsetY1 -= 1 : xxOffsetY2 -= 1
            Case 15
                xxOffsetY1 -= 0
            Case 16
                xxOffsetY1 -= 1
            Case 17
                xxOffsetY1 -= 1
            Case 18
                xxOffsetY1 += 1 : xxOffsetY2 -= 0
            Case 19
                xxOffsetY1 -= 1
            Case 20
                xxOffsetY1 += 0
            Case 21
                xxOffsetY1 -= 2
            Case 22
                xxOffsetY1 -= 2 : xxOffsetY2 -= 2
            Case 23
                xxOffsetY1 -= 0
            Case 25
                xxOffsetY1 -= 0 : xxOffsetY2 += 0
            Case 26
                xxOffsetY1 -= 1 : xxOffsetY2 -= 0
            Case 28
                xxOffsetY1 -= 2 : xxOffsetY2 -= 2
            Case 29
                xxOffsetY1 -= 2
            Case 30
                xxOffsetY1 -= 1 : xxOffsetY2 -= 1
            Case 32
                xxOffsetY1 -= 1 : xxOffsetY2 += 1
        End Select

        ' Grows by a quarter pixel per pixel of scaled size above 22: it is 0 at size 22 with
        ' fontMagni 1 and 2 at size 30, and it is subtracted from the Y translation.
        Dim xxOffsetY3 = (mainFontSize * fontMagni - 22) / 4

        Dim xxOffsetX1 As Integer
        Dim xxOffsetX2 As Integer
        ' The two font names tested here get no extra offset; any other font uses the user's
        ' normal or bold pair, chosen by isBold.
        If isBold = False Then
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                xxOffsetX1 = 0
                xxOffsetX2 = 0
            Else
                xxOffsetX1 = userMainNormalXXOffset
                xxOffsetX2 = userMainNormalYYOffset
            End If
        Else
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                xxOffsetX1 = 0
                xxOffsetX2 = 0
            Else
                xxOffsetX1 = userMainBoldXXOffset
                xxOffsetX2 = userMainBoldYYOffset
            End If
        End If

        ' Only the X offset is scaled, with 22 as the reference size, so a user offset of 4 at
        ' size 33 becomes 6; xxOffsetX2 is used as set.
        xxOffsetX1 = xxOffsetX1 * mainFontSize / 22

        ' The net effect is that ch always ends up in its wide form, because the only case
        ' skipped, a ch already equal to the wide question mark, is already wide.
        If ch = "?" Or StrConv(ch, VbStrConv.Wide, 0) <> "？" Then ch = StrConv(ch, VbStrConv.Wide, 0)

        Dim fontStyle1 As FontStyle
        If isItalic = True Then
            fontStyle1 = FontStyle.Italic
        Else
            fontStyle1 = FontStyle.Regular
        End If

        Dim mainFontPoint2 As Decimal
        ' The glyph is drawn at 80 percent of the magnified main point size; the Decimal is
        ' narrowed to Single for the Font constructor.
        mainFontPoint2 = mainFontPoint * fontMagni * 0.8
        Dim drawFontName1 As Font = New Font(mainFontName, mainFontPoint2, fontStyle1)

        ' Called with the converted character before the brush reads brashColor_R, brashColor_G
        ' and brashColor_B.
        setBrashColor(ch)

        Dim myBrush1 As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))
        g.PageUnit = GraphicsUnit.Pixel

        ' The vertical-direction format is passed to both vX and DrawString, so the X that vX
        ' returns is computed under the same layout.
        Dim myStringFormat1 As New System.Drawing.StringFormat(Drawing.StringFormatFlags.DirectionVertical)
        g.PageUnit = GraphicsUnit.Pixel
        ' The column position is (lineSize - mm) steps of mainFontSize + lineSpace from
        ' leftMargin, so a larger mm moves left; the row position is (nn - 1) steps of
        ' mainFontSize + characterSpace scaled by fontMagni. The 0.3 and 0.11 size terms are what
        ' differ from the two sibling writers.
        g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xxOffsetX1 * fontMagni + xxOffsetY1 + mainFontSize / 20 * fontMagni - mainFontSize / 24 * fontMagni - mainFontSize * (fontMagni - 1) + mainFontSize * 0.3 * fontMagni, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + xxOffsetX2 + xxOffsetY2 - mainFontSize / 10 * fontMagni - xxOffsetY3 - mainFontSize * 1.1 * fontMagni - (nn * (fontMagni - 1) * mainFontSize) + mainFontSize * 0.11 * fontMagni)
        g.ScaleTransform(1, 1)
        g.DrawString(ch, drawFontName1, myBrush1, vX(ch, drawFontName1, myStringFormat1), 0, myStringFormat1)
        ' Translations compose, so the reset returns g to identity before the next draw on the
        ' shared Graphics.
        g.ResetTransform()

        ' Emphasis redraws the same glyph at an identical translation with a translucent brush.
        ' Alpha 255 * level / 10 rounds to 128 for level 5, and FromArgb rejects values outside 0
        ' to 255, so the level must stay within 0 to 10.
        If xchkMainEmphasize = True Then
            g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xxOffsetX1 * fontMagni + xxOffsetY1 + mainFontSize / 20 * fontMagni - mainFontSize / 24 * fontMagni - mainFontSize * (fontMagni - 1) + mainFontSize * 0.3 * fontMagni, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + xxOffsetX2 + xxOffsetY2 - mainFontSize / 10 * fontMagni - xxOffsetY3 - mainFontSize * 1.1 * fontMagni - (nn * (fontMagni - 1) * mainFontSize) + mainFontSize * 0.11 * fontMagni)
            g.ScaleTransform(1, 1)
            myBrush1.Dispose()
            myBrush1 = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, drawFontName1, myBrush1, vX(ch, drawFontName1, myStringFormat1), 0, myStringFormat1)
            g.ResetTransform()
        End If

        ' By this point the brush variable holds the emphasis brush when one was made; the first
        ' brush was disposed when it was replaced.
        myStringFormat1.Dispose()
        drawFontName1.Dispose()
        myBrush1.Dispose()

    End Sub

    ''' <summary>
    ''' Uses the same placement recipe as writeMainKogaki but at 70 percent size, with a smaller
    ''' leftward nudge (0.035 instead of 0.15 of the size, and no per-size table). It adds 0.8 of
    ''' the size to X and 0.5 to Y, so the glyph sits further right and lower in the cell.
    ''' </summary>
    Public Sub writeShitatsukiMoji(ch As String, mm As Decimal, nn As Decimal)

        Dim xxOffsetY1 As Integer = Convert.ToDouble(-mainFontSize) * 0.035 * fontMagni
        Dim xxOffsetY2 As Integer = Convert.ToDouble(mainFontSize) * 1.2 * fontMagni

        Dim xxOffsetY3 = (mainFontSize * fontMagni - 22) / 4

        Dim xxOffsetX1 As Integer
        Dim xxOffsetX2 As Integer
        If isBold = False Then
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                xxOffsetX1 = 0
                xxOffsetX2 = 0
            Else
                xxOffsetX1 = userMainNormalXXOffset
                xxOffsetX2 = userMainNormalYYOffset
            End If
        Else
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                xxOffsetX1 = 0
                xxOffsetX2 = 0
            Else
                xxOffsetX1 = userMainBoldXXOffset
                xxOffsetX2 = userMainBoldYYOffset
            End If
        End If

        xxOffsetX1 = xxOffsetX1 * mainFontSize / 22

        ' Single characters are widened as in writeMainKogaki. Longer strings always end up
        ' narrow, because the wide form of a multi-character string can never equal the single
        ' narrow question mark; an empty string also takes this branch and stays empty.
        If Len(ch) = 1 Then
            If ch = "?" Or StrConv(ch, VbStrConv.Wide, 0) <> "？" Then ch = StrConv(ch, VbStrConv.Wide, 0)
        Else
            If ch = "？" Or StrConv(ch, VbStrConv.Wide, 0) <> "?" Then ch = StrConv(ch, VbStrConv.Narrow, 0)
        End If

        Dim fontStyle1 As FontStyle
        If isItalic = True Then
            fontStyle1 = FontStyle.Italic
        Else
            fontStyle1 = FontStyle.Regular
        End If

        Dim mainFontPoint2 As Decimal
        mainFontPoint2 = mainFontPoint * fontMagni * 0.7
        Dim drawFontName1 As Font = New Font(mainFontName, mainFontPoint2, fontStyle1)

        setBrashColor(ch)

        Dim myBrush1 As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))
        g.PageUnit = GraphicsUnit.Pixel

        g.PageUnit = GraphicsUnit.Pixel
        g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xxOffsetX1 * fontMagni + xxOffsetY1 + mainFontSize / 20 * fontMagni - mainFontSize / 24 * fontMagni - mainFontSize * (fontMagni - 1) + mainFontSize * 0.8 * fontMagni, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + xxOffsetX2 + xxOffsetY2 - mainFontSize / 10 * fontMagni - xxOffsetY3 - mainFontSize * 1.1 * fontMagni - (nn * (fontMagni - 1) * mainFontSize) + mainFontSize * 0.5 * fontMagni)
        g.ScaleTransform(1, 1)
        ' When fHanOrZen returns 1, the glyph is turned 270 degrees about the translated origin;
        ' no StringFormat is passed, so otherwise it is drawn horizontally.
        If fHanOrZen(ch) = 1 Then g.RotateTransform(270)
        g.DrawString(ch, drawFontName1, myBrush1, 0, 0)
        g.ResetTransform()

        ' Emphasis repeats both the translation and the rotation so that the second pass lands
        ' exactly on the first.
        If xchkMainEmphasize = True Then
            g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xxOffsetX1 * fontMagni + xxOffsetY1 + mainFontSize / 20 * fontMagni - mainFontSize / 24 * fontMagni - mainFontSize * (fontMagni - 1) + mainFontSize * 0.8 * fontMagni, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + xxOffsetX2 + xxOffsetY2 - mainFontSize / 10 * fontMagni - xxOffsetY3 - mainFontSize * 1.1 * fontMagni - (nn * (fontMagni - 1) * mainFontSize) + mainFontSize * 0.5 * fontMagni)
            g.ScaleTransform(1, 1)
            If fHanOrZen(ch) = 1 Then g.RotateTransform(270)
            myBrush1.Dispose()
            myBrush1 = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, drawFontName1, myBrush1, 0, 0)
            g.ResetTransform()
        End If

        drawFontName1.Dispose()
        myBrush1.Dispose()

    End Sub

    ''' <summary>
    ''' Differs from writeShitatsukiMoji only in its Y terms: 1.4 of the size in xxOffsetY2 and 0.1
    ''' subtracted at the end, a net 1.3 against 1.7. At size 20 with fontMagni 1, the glyph is
    ''' therefore drawn 8 pixels higher.
    ''' </summary>
    Public Sub writeUwatsukiMoji(ch As String, mm As Decimal, nn As Decimal)

        Dim xxOffsetY1 As Integer = Convert.ToDouble(-mainFontSize) * 0.035 * fontMagni
        Dim xxOffsetY2 As Integer = Convert.ToDouble(mainFontSize) * 1.4 * fontMagni

        Dim xxOffsetY3 = (mainFontSize * fontMagni - 22) / 4

        Dim xxOffsetX1 As Integer
        Dim xxOffsetX2 As Integer
        If isBold = False Then
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                xxOffsetX1 = 0
                xxOffsetX2 = 0
            Else
                xxOffsetX1 = userMainNormalXXOffset
                xxOffsetX2 = userMainNormalYYOffset
            End If
        Else
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                xxOffsetX1 = 0
                xxOffsetX2 = 0
            Else
                xxOffsetX1 = userMainBoldXXOffset
                xxOffsetX2 = userMainBoldYYOffset
            End If
        End If

        xxOffsetX1 = xxOffsetX1 * mainFontSize / 22

        If Len(ch) = 1 Then
            If ch = "?" Or StrConv(ch, VbStrConv.Wide, 0) <> "？" Then ch = StrConv(ch, VbStrConv.Wide, 0)
        Else
            If ch = "？" Or StrConv(ch, VbStrConv.Wide, 0) <> "?" Then ch = StrConv(ch, VbStrConv.Narrow, 0)
        End If

        Dim fontStyle1 As FontStyle
        If isItalic = True Then
            fontStyle1 = FontStyle.Italic
        Else
            fontStyle1 = FontStyle.Regular
        End If
        Dim mainFontPoint2 As Decimal
        ' Uses 70 percent of the magnified main point size, the same as writeShitatsukiMoji.
        mainFontPoint2 = mainFontPoint * fontMagni * 0.7
        Dim drawFontName1 As Font = New Font(mainFontName, mainFontPoint2, fontStyle1)

        setBrashColor(ch)

        Dim myBrush1 As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))
        g.PageUnit = GraphicsUnit.Pixel

        g.PageUnit = GraphicsUnit.Pixel
        g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xxOffsetX1 * fontMagni + xxOffsetY1 + mainFontSize / 20 * fontMagni - mainFontSize / 24 * fontMagni - mainFontSize * (fontMagni - 1) + mainFontSize * 0.8 * fontMagni, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + xxOffsetX2 + xxOffsetY2 - mainFontSize / 10 * fontMagni - xxOffsetY3 - mainFontSize * 1.1 * fontMagni - (nn * (fontMagni - 1) * mainFontSize) - mainFontSize * 0.1 * fontMagni)
        g.ScaleTransform(1, 1)
        ' fHanOrZen is tested on the converted ch, so a multi-character string is judged in its
        ' narrow form.
        If fHanOrZen(ch) = 1 Then g.RotateTransform(270)
        g.DrawString(ch, drawFontName1, myBrush1, 0, 0)
        g.ResetTransform()

        ' The second pass reuses the font and the unchanged translation; only the brush alpha
        ' differs from the first pass.
        If xchkMainEmphasize = True Then
            g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + xxOffsetX1 * fontMagni + xxOffsetY1 + mainFontSize / 20 * fontMagni - mainFontSize / 24 * fontMagni - mainFontSize * (fontMagni - 1) + mainFontSize * 0.8 * fontMagni, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + xxOffsetX2 + xxOffsetY2 - mainFontSize / 10 * fontMagni - xxOffsetY3 - mainFontSize * 1.1 * fontMagni - (nn * (fontMagni - 1) * mainFontSize) - mainFontSize * 0.1 * fontMagni)
            g.ScaleTransform(1, 1)
            If fHanOrZen(ch) = 1 Then g.RotateTransform(270)
            myBrush1.Dispose()
            myBrush1 = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, drawFontName1, myBrush1, 0, 0)
            g.ResetTransform()
        End If

        drawFontName1.Dispose()
        myBrush1.Dispose()

    End Sub

    ''' <summary>
    ''' Marks search hit row ii in a column set by searchSetPosition + searchSetShift, counted
    ''' leftward from the column the writers use for mm = 1. When ss = 0 it also draws a pointer at
    ''' the top of the page.
    ''' </summary>
    Public Sub markSearchCharacter(ii As Decimal, ss As Integer)

        Dim myPen As Pen = New Pen(System.Drawing.Color.FromArgb(255 * 0.5, searchColor_R, searchColor_G, searchColor_B))
        ' The column step here omits fontMagni while the row step keeps it; the +1 on both x and y
        ' shifts the box one pixel right and down.
        Dim x As Integer = leftMargin + (lineSize - 1) * (mainFontSize + lineSpace) - mainFontSize * (fontMagni - 1) + 1 - (mainFontSize + lineSpace) * (searchSetPosition + searchSetShift)
        Dim y As Integer = Int(topMargin + (ii - 1) * (mainFontSize + characterSpace) * fontMagni) + 1
        ' The side of the square box equals one magnified character cell.
        Dim y1 As Integer = mainFontSize * fontMagni
        ' Type 1 draws two outlines, 2 and 1 pixels outside the cell, and a two-segment tick at
        ' the top-left corner leading from outside the outer outline inward.
        If searchType = 1 Then
            g.DrawRectangle(myPen, x - 2, y - 2, y1 + 4, y1 + 4)
            g.DrawRectangle(myPen, x - 1, y - 1, y1 + 2, y1 + 2)
            g.DrawLine(myPen, x - 3, y - 3, x - 2, y - 2)
            g.DrawLine(myPen, x - 2, y - 2, x - 1, y - 1)
        End If

        Dim myBrush4 As System.Drawing.Brush
        ' Fill alpha is 32, much fainter than the pen's 128; this brush is created for every type
        ' but only used for type 1.
        myBrush4 = New SolidBrush(System.Drawing.Color.FromArgb(16 * 2, searchColor_R, searchColor_G, searchColor_B))
        If searchType = 1 Then g.FillRectangle(myBrush4, x - 1, y - 1, y1 + 1, y1 + 1)

        ' This hint is set on the shared g and remains in effect after the method returns.
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Dim drawFont1 As System.Drawing.Font = New Font("ＭＳ ゴシック", mainFontSize * 4 / 5)
        Dim myBrush1 As System.Drawing.Brush = New SolidBrush(System.Drawing.Color.FromArgb(128, searchColor_R, searchColor_G, searchColor_B))

        g.PageUnit = GraphicsUnit.Pixel
        ' The pointer sits at y 0, shifted left of x by size / 2.8 plus 10 pixels per unit of
        ' magnification above 1, and is then scaled by 1.2 about that point.
        g.TranslateTransform(x - mainFontSize / 2.8 + (fontMagni - 1) * 10, 0)
        g.ScaleTransform(1.2, 1.2)
        ' The transform is applied and then reset even when ss is not 0 and nothing is drawn.
        If ss = 0 Then g.DrawString("▼", drawFont1, myBrush1, 0, 0)
        g.ResetTransform()

        drawFont1.Dispose()
        myBrush1.Dispose()
        myBrush4.Dispose()
        myPen.Dispose()

    End Sub

End Module
