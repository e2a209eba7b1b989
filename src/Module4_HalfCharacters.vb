' Draws one main-text character into the shared Graphics g for vertical text, either shifted half
' a cell up, half a cell down, or turned 90 degrees and shifted right. Each routine picks the font
' from the bold flag and the replacement mode, and scales the user offset. It then moves the
' graphics origin to the cell given by column mm and row nn and draws with a vertical
' StringFormat. When emphasis is on, it draws a second, translucent pass. The transform is reset
' after every draw, and the font, brush and format are disposed at the end. All three routines
' overwrite the shared mainFontName, and the rotated one also updates prevCh.
Partial Module Module4

    ''' <summary>
    ''' Places the glyph half a cell above the row position of row nn in column mm; it differs from
    ''' writeMainCharacterHalfDown only in the sign of the half-size term in the y translation.
    ''' </summary>
    Public Sub writeMainCharacterHalfUp(ByVal ch As String, ByVal mm As Decimal, ByVal nn As Decimal)

        Dim fnt As Font
        Dim bb As SolidBrush
        Dim tx As Integer
        Dim ty As Integer

        ' Fills brashColor_R, brashColor_G and brashColor_B for this character; the brush on the
        ' next line reads them, so this call must come first.
        setBrashColor(ch)
        bb = New SolidBrush(Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))

        Dim rr As Decimal

        ' Size correction subtracted from y: with mainFontSize 22 and fontMagni 1 it is 0, and
        ' with fontMagni 2 it is (44 - 22) / 4 = 5.5, so magnified text is lifted further.
        rr = (mainFontSize * fontMagni - 22) / 4

        ' mainFontName is module state and is overwritten on every call, so anything reading it
        ' later sees the font of the last character drawn here.
        If Not isBold Then
            mainFontName = normalMainFontName

            ' Mode 0 keeps the chosen font and applies the user offsets. Modes 1 and 2 swap in "ＭＳ
            ' 明朝" or "ＭＳ ゴシック" for characters listed in specialReplaceCharacters. A swapped
            ' character keeps tx and ty at 0, so no user offset is added. The same happens to any
            ' character when the font already has one of those two names, and to any other mode
            ' value.
            Select Case replaceFontNormal
                Case 0
                    tx = userMainNormalXXOffset
                    ty = userMainNormalYYOffset

                Case 1
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        ' InStr returns the 1-based position or 0, and a nonzero result counts as
                        ' True, so any occurrence of ch in the list triggers the swap.
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ 明朝"
                        Else
                            tx = userMainNormalXXOffset
                            ty = userMainNormalYYOffset
                        End If
                    End If

                Case 2

                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ ゴシック"
                        Else
                            tx = userMainNormalXXOffset
                            ty = userMainNormalYYOffset
                        End If
                    End If
            End Select

        Else
            mainFontName = boldFontName
            ' Same rules as the normal branch, but driven by replaceFontBold and the bold offsets.
            Select Case replaceFontBold
                Case 0
                    tx = userMainBoldXXOffset
                    ty = userMainBoldYYOffset
                Case 1
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ 明朝"
                        Else
                            tx = userMainBoldXXOffset
                            ty = userMainBoldYYOffset
                        End If
                    End If

                Case 2
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ ゴシック"
                        Else
                            tx = userMainBoldXXOffset
                            ty = userMainBoldYYOffset
                        End If
                    End If
            End Select
        End If

        ' Only the horizontal offset is scaled to the font size relative to 22, while ty is used
        ' as is; for example an offset of 4 at mainFontSize 33 becomes CInt(6) = 6.
        tx = CInt(tx * mainFontSize / 22)

        ' The point size is multiplied by fontMagni, matching the magnified row spacing used in
        ' the translation.
        fnt = New Font(mainFontName, CSng(mainFontPoint * fontMagni))

        g.PageUnit = GraphicsUnit.Pixel

        ' DirectionVertical lays the string out top to bottom; the same format is passed to vX, so
        ' the x position it returns is computed for this layout.
        Dim sf As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)

        g.PageUnit = GraphicsUnit.Pixel

        ' Columns are counted from the right: column mm sits (lineSize - mm) column widths right
        ' of leftMargin, so mm = lineSize lands at leftMargin. Rows advance by (mainFontSize +
        ' characterSpace) * fontMagni. With mainFontSize 20 and fontMagni 1, the half-size term
        ' moves the glyph 10 pixels up from its row position.
        g.TranslateTransform(CSng(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + tx _
                              - mainFontSize * (fontMagni - 1)), _
                              CSng(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + ty - mainFontSize / 2 * fontMagni - rr))
        g.ScaleTransform(1.0F, 1.0F)
        g.DrawString(ch, fnt, bb, vX(ch, fnt, sf), 0, sf)
        ' Resetting clears the translation so the next draw on g, here or in a caller, starts from
        ' the identity transform.
        g.ResetTransform()

        ' Emphasis overprints the same glyph at the same origin with a translucent brush of the
        ' same colour.
        If xchkMainEmphasize = True Then
            g.TranslateTransform(CSng(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + tx _
                      - mainFontSize * (fontMagni - 1)), _
                       CSng(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + ty - mainFontSize / 2 * fontMagni - rr))
            g.ScaleTransform(1.0F, 1.0F)
            ' The opaque brush is released before the variable is reassigned, because only the
            ' brush held at the end is disposed below.
            bb.Dispose()
            ' Alpha is 255 * mainEmphasizeLevel / 10, so level 4 gives 102 and level 10 gives full
            ' opacity.
            bb = New SolidBrush(Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, fnt, bb, vX(ch, fnt, sf), 0, sf)

            g.ResetTransform()
        End If

        sf.Dispose()
        fnt.Dispose()
        bb.Dispose()

    End Sub

    ''' <summary>
    ''' Mirror of writeMainCharacterHalfUp that places the glyph half a cell below the row position
    ''' instead.
    ''' </summary>
    Public Sub writeMainCharacterHalfDown(ByVal ch As String, ByVal mm As Decimal, ByVal nn As Decimal)

        Dim fnt As Font
        Dim bb As SolidBrush
        Dim tx As Integer
        Dim ty As Integer

        setBrashColor(ch)
        bb = New SolidBrush(Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))

        Dim rr As Decimal

        rr = (mainFontSize * fontMagni - 22) / 4

        If Not isBold Then
            mainFontName = normalMainFontName
            Select Case replaceFontNormal
                Case 0
                    tx = userMainNormalXXOffset
                    ty = userMainNormalYYOffset
                Case 1
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ 明朝"
                        Else
                            tx = userMainNormalXXOffset
                            ty = userMainNormalYYOffset
                        End If
                    End If

                Case 2
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ ゴシック"
                        Else
                            tx = userMainNormalXXOffset
                            ty = userMainNormalYYOffset
                        End If
                    End If
            End Select
        Else
            mainFontName = boldFontName
            Select Case replaceFontBold
                Case 0
                    tx = userMainBoldXXOffset
                    ty = userMainBoldYYOffset
                Case 1
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ 明朝"
                        Else
                            tx = userMainBoldXXOffset
                            ty = userMainBoldYYOffset
                        End If
                    End If

                Case 2
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ ゴシック"
                        Else
                            tx = userMainBoldXXOffset
                            ty = userMainBoldYYOffset
                        End If
                    End If
            End Select
        End If

        tx = CInt(tx * mainFontSize / 22)

        fnt = New Font(mainFontName, CSng(mainFontPoint * fontMagni))

        g.PageUnit = GraphicsUnit.Pixel

        Dim sf As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)

        g.PageUnit = GraphicsUnit.Pixel

        ' The half-size term is added here. With mainFontSize 20 and fontMagni 1, the glyph sits
        ' 10 pixels below its row position and 20 below the half-up placement of the same cell.
        g.TranslateTransform(CSng(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + tx _
                      - mainFontSize * (fontMagni - 1)), _
                       CSng(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + ty + mainFontSize / 2 * fontMagni - rr))

        g.ScaleTransform(1.0F, 1.0F)
        g.DrawString(ch, fnt, bb, vX(ch, fnt, sf), 0, sf)
        g.ResetTransform()

        If xchkMainEmphasize = True Then
            g.TranslateTransform(CSng(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + tx _
                      - mainFontSize * (fontMagni - 1)), _
                       CSng(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + ty + mainFontSize / 2 * fontMagni - rr))
            g.ScaleTransform(1.0F, 1.0F)
            bb.Dispose()
            bb = New SolidBrush(Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, fnt, bb, vX(ch, fnt, sf), 0, sf)
            g.ResetTransform()
        End If

        sf.Dispose()

        fnt.Dispose()
        bb.Dispose()

    End Sub
    ''' <summary>
    ''' Draws the glyph turned 90 degrees in column mm, row nn, shifted right within the cell by xxx
    ''' plus about half the font size, and afterwards records in prevCh whether ch is in
    ''' kakkoChList.
    ''' </summary>
    Public Sub writeMainCharacterRotateRightHalfRight(ByVal ch As String, ByVal mm As Decimal, ByVal nn As Decimal)
        Dim fnt As Font
        Dim bb As SolidBrush
        Dim tx As Integer
        Dim ty As Integer

        Dim xxx As Integer
        Dim yyy As Integer

        ' Extra shifts proportional to the magnified font size; with mainFontSize 20 and fontMagni
        ' 1, xxx = CInt(25.8) = 26 and yyy = CInt(0.8) = 1.
        xxx = CInt(CDbl(mainFontSize) * 1.29 * CDbl(fontMagni))
        yyy = CInt(CDbl(mainFontSize) * 0.04 * CDbl(fontMagni))


        Dim rr As Decimal

        rr = (mainFontSize * fontMagni - 22) / 4

        If Not isBold Then
            mainFontName = normalMainFontName
            Select Case replaceFontNormal
                Case 0
                    tx = userMainNormalXXOffset
                    ty = userMainNormalYYOffset
                Case 1
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ 明朝"
                        Else
                            tx = userMainNormalXXOffset
                            ty = userMainNormalYYOffset
                        End If
                    End If
                Case 2
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ ゴシック"
                        Else
                            tx = userMainNormalXXOffset
                            ty = userMainNormalYYOffset
                        End If
                    End If
            End Select
        Else
            mainFontName = boldFontName
            Select Case replaceFontBold
                Case 0
                    tx = userMainBoldXXOffset
                    ty = userMainBoldYYOffset
                Case 1
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ 明朝"
                        Else
                            tx = userMainBoldXXOffset
                            ty = userMainBoldYYOffset
                        End If
                    End If
                Case 2
                    If mainFontName <> "ＭＳ 明朝" And mainFontName <> "ＭＳ ゴシック" Then
                        If InStr(specialReplaceCharacters, ch) Then
                            mainFontName = "ＭＳ ゴシック"
                        Else
                            tx = userMainBoldXXOffset
                            ty = userMainBoldYYOffset
                        End If
                    End If
            End Select
        End If

        tx = CInt(tx * mainFontSize / 22)

        fnt = New Font(mainFontName, CSng(mainFontPoint * fontMagni))

        ' The brush is built from the colour channels that setBrashColor has just filled for ch.
        setBrashColor(ch)
        bb = New SolidBrush(Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))

        g.PageUnit = GraphicsUnit.Pixel

        Dim sf As StringFormat = New StringFormat(StringFormatFlags.DirectionVertical)

        g.PageUnit = GraphicsUnit.Pixel

        ' The character ‘ gets a larger right shift, 1.3 times half the font size instead of half:
        ' 13 versus 10 pixels at mainFontSize 20 and fontMagni 1.
        If ch = "‘" Then
            g.TranslateTransform(CSng(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + tx + xxx _
                            + mainFontSize * 1.3 / 2 * fontMagni - mainFontSize * (fontMagni - 1)), _
                            CSng(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + ty + yyy - rr))
        Else
            g.TranslateTransform(CSng(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + tx + xxx _
                            + mainFontSize / 2 * fontMagni - mainFontSize * (fontMagni - 1)), _
                            CSng(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + ty + yyy - rr))
        End If

        g.ScaleTransform(1.0F, 1.0F)
        ' The rotation follows the translation, so the glyph turns 90 degrees clockwise (y
        ' pointing down) about the cell origin rather than about the page origin.
        g.RotateTransform(90)

        g.DrawString(ch, fnt, bb, vX(ch, fnt, sf), 0, sf)
        g.ResetTransform()

        If xchkMainEmphasize = True Then

            ' The emphasis pass repeats the same translation and rotation because the transform
            ' was reset after the first draw.
            If ch = "‘" Then
                g.TranslateTransform(CSng(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + tx + xxx _
                                + mainFontSize * 1.3 / 2 * fontMagni - mainFontSize * (fontMagni - 1)), _
                                CSng(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + ty + yyy - rr))
            Else
                g.TranslateTransform(CSng(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + tx + xxx _
                                + mainFontSize / 2 * fontMagni - mainFontSize * (fontMagni - 1)), _
                                CSng(topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + ty + yyy - rr))
            End If

            g.ScaleTransform(1.0F, 1.0F)
            g.RotateTransform(90)
            bb.Dispose()
            bb = New SolidBrush(Color.FromArgb(255 * mainEmphasizeLevel / 10, brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, fnt, bb, vX(ch, fnt, sf), 0, sf)

            g.ResetTransform()
        End If

        ' prevCh is module state read outside this routine; after this call it holds ch only if ch
        ' occurs in kakkoChList, and otherwise it is cleared.
        If InStr(kakkoChList, ch) > 0 Then
            prevCh = ch
        Else
            prevCh = ""
        End If

        sf.Dispose()
        fnt.Dispose()
        bb.Dispose()

    End Sub

End Module
