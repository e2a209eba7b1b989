' Draws single ruby characters and a page title onto the shared Graphics object g, and picks the
' brush colour for a main-text character. Both ruby routines follow the same pattern. They work
' out a pixel offset from module-wide sizes, user offsets and the mode, then translate and
' possibly rotate g. They draw the glyph with a vertical StringFormat, reset the transform, and
' may draw the same glyph again with a translucent brush for emphasis. In modes 14 and 114 they
' temporarily replace the shared rubyFontPoint and restore it before returning. setBrashColor
' draws nothing; it only sets the brashColor_ fields from the character's class.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic
Imports System
Imports System.Object
Imports System.Drawing.Image
Imports System.Drawing.Text


Partial Module Module4

    ''' <summary>
    ''' Draws one ruby character ch at reference point (xx, yy). Modes 14 and 114 use the main text
    ''' colour at a ruby size of half the magnified main font. Modes of 100 or more, other than 114,
    ''' shift the glyph left by about one main plus one ruby character width.
    ''' </summary>
    Public Sub writeRubyCharacter(ByVal ch As String, ByVal xx As Decimal, ByVal yy As Decimal, ByVal mode As Integer)

        'ルビフォントイタリック補正
        Dim rubyFontItalicOffset As Decimal = autoRubyShiftX * rubyFontSize / 10

        'rubyフォントがサイズが小さくなると、サイズアップに従って、だんだんといじめる
        If rubyFontSizePercentage > 50 Then rubyFontItalicOffset = rubyFontItalicOffset - ((rubyFontSizePercentage - 50) / 20)

        ' adjust is an Integer, so the fractional result is rounded: at rubyFontSizePercentage 50
        ' it is 2, at 70 it is 1, at 90 it is 0, so larger ruby is pushed slightly higher.
        Dim adjust As Integer

        If mode = 14 Or mode = 114 Then
            adjust = 1
        Else
            adjust = 2 - CDbl(rubyFontSizePercentage - 50) * 0.05
        End If

        Dim rubyAdjustY As Integer
        Dim rubyAdjustX As Decimal
        Dim rubyFontInUseSize As Integer
        Dim rubyFontInUseName As String
        Dim savePoint As Decimal

        ' savePoint keeps the shared rubyFontPoint so it can be restored at the end; in modes 14
        ' and 114 every size below is derived from the overridden value instead.
        If mode = 14 Or mode = 114 Then
            savePoint = rubyFontPoint
            rubyFontPoint = (mainFontPoint * fontMagni) / 2
        Else
            savePoint = rubyFontPoint
        End If

        ' Emphasis marks get a fixed font and a size relative to rubyFontPoint, rounded to
        ' Integer: with rubyFontPoint 10, ヽ is drawn at 14, the circles and triangles at 8, ◉ at
        ' 16 and ﹆ at 20.
        Select Case ch
            Case "ヽ"
                rubyFontInUseSize = rubyFontPoint * 1.4
                rubyFontInUseName = "ＭＳ 明朝"
                If mode >= 100 And mode <> 114 Then    'mode = 100のとき’
                    ' With mainFontSize 20, rubyFontPoint 10 and fontMagni 1 this gives (-20-10+2)
                    ' - 0 - 3 = -31; ◉ omits the +2 and gives -33, ordinary characters use -1 and
                    ' give -34.
                    rubyAdjustX = (-mainFontSize - rubyFontPoint + 2) - (mainFontSize * (fontMagni - 1)) / 1.2 - 3
                    ' Subtracting userRubyXXOffset cancels the same offset that every
                    ' TranslateTransform below adds, so in these modes the user X offset has no
                    ' net effect.
                    rubyAdjustX = rubyAdjustX - userRubyXXOffset
                Else
                    rubyAdjustX = 0
                End If
            Case "●", "○", "◎", "▲", "△"
                rubyFontInUseSize = rubyFontPoint * 0.8
                rubyFontInUseName = "ＭＳ ゴシック"
                If mode >= 100 And mode <> 114 Then    'mode = 100のとき’
                    rubyAdjustX = (-mainFontSize - rubyFontPoint + 2) - (mainFontSize * (fontMagni - 1)) / 1.2 - 3
                    rubyAdjustX = rubyAdjustX - userRubyXXOffset
                Else
                    rubyAdjustX = 0
                End If

            Case "◉"
                rubyFontInUseSize = rubyFontPoint * 1.6
                rubyFontInUseName = "ＭＳ 明朝"
                If mode >= 100 And mode <> 114 Then    'mode = 100のとき’
                    rubyAdjustX = (-mainFontSize - rubyFontPoint) - (mainFontSize * (fontMagni - 1)) / 1.2 - 3
                    rubyAdjustX = rubyAdjustX - userRubyXXOffset
                Else
                    rubyAdjustX = 0
                End If

            Case "﹆"
                rubyFontInUseSize = rubyFontPoint * 2.0
                rubyFontInUseName = "ＭＳ 明朝"
                If mode >= 100 And mode <> 114 Then    'mode = 100のとき’
                    rubyAdjustX = (-mainFontSize - rubyFontPoint + 2) - (mainFontSize * (fontMagni - 1)) / 1.2 - 3
                    rubyAdjustX = rubyAdjustX - userRubyXXOffset
                Else
                    rubyAdjustX = 0
                End If

            Case Else
                'rubyフォントサイズの小さくなっていくときの補正
                rubyFontInUseSize = CInt(rubyFontPoint)
                rubyFontInUseName = rubyFontName
                'rubyフォントがトンボのときのフォントを決定(mode = 100のときがトンボ)
                If mode >= 100 And mode <> 114 Then    'mode = 100のとき’
                    rubyAdjustX = (-mainFontSize - rubyFontPoint - 1) - (mainFontSize * (fontMagni - 1)) / 1.2 - 3
                    rubyAdjustX = rubyAdjustX - userRubyXXOffset
                Else
                    rubyAdjustX = 0
                End If

        End Select

        Dim plus As Object
        Dim pp As Integer

        ' The hyphen is swapped after the Select Case, so it was already sized as an ordinary
        ' character; plus moves it down by a quarter of rubyFontSize and is used only by the final
        ' translation branch.
        If ch = "‐" Then
            ch = "-"
            plus = rubyFontSize / 4
        Else
            plus = 0
        End If

        'font設定と文字色設定
        Dim fmtFont As New Font(rubyFontInUseName, rubyFontInUseSize)
        Dim fontBr As SolidBrush

        ' In modes 14 and 114 rubyAdjustX is replaced outright, again cancelling the user X offset
        ' added in the translations.
        If mode = 14 Or mode = 114 Then
            fontBr = New SolidBrush(Color.FromArgb(255, mainFontColor_R, mainFontColor_G, mainFontColor_B))
            rubyAdjustX = -userRubyXXOffset
        Else
            fontBr = New SolidBrush(Color.FromArgb(255, rubyFontColor_R, rubyFontColor_G, rubyFontColor_B))
        End If

        g.PageUnit = GraphicsUnit.Pixel
        ' DirectionVertical lays the text out as a vertical column, matching the vertical
        ' placement of the ruby.
        Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)
        g.PageUnit = GraphicsUnit.Pixel

        ' Characters in rightRotateCharacters move right by 1.39 × rubyFontSize before the 90°
        ' turn below, because the rotation about the origin swings the glyph to the left of that
        ' point; left-rotated ones move down by 1.3 × rubyFontSize for the same reason.
        If InStr(rightRotateCharacters, ch) Then
            g.TranslateTransform(CSng(CDbl(xx) + CDbl(rubyFontSize) * 0.1 + xxOffset + userRubyXXOffset + rubyFontItalicOffset + CDbl(rubyFontSize) * 1.29 + rubyAdjustX), CSng(yy + yyOffset + userRubyYYOffset + adjust))

        ElseIf InStr(leftRotateCharacters, ch) Then
            g.TranslateTransform(CSng(CDbl(xx) - CDbl(rubyFontSize) * 0.1 + xxOffset + userRubyXXOffset + CDbl(rubyFontItalicOffset) + CDbl(rubyAdjustX)), CSng(CDbl(yy) + CDbl(rubyFontSize) * 1.3 + yyOffset + userRubyYYOffset + adjust))
        ElseIf ch = "ヽ" Then       'ヽはルビ
            g.TranslateTransform(CSng(CDbl(xx + xxOffset + userRubyXXOffset) - CDbl(rubyFontSize) * 0.42 + CDbl(rubyAdjustX) + 1), CSng(CDbl(yy + yyOffset + userRubyYYOffset + adjust) - CDbl(rubyFontSize) * 0.4 + CDbl(pp)))
        ElseIf ch = "●" Or ch = "○" Or ch = "◎" Or ch = "▲" Or ch = "△" Then    '白丸、黒丸
            g.TranslateTransform(CSng(xx + xxOffset + userRubyXXOffset + rubyAdjustX + 1), CSng(CDbl(yy + yyOffset + userRubyYYOffset + adjust) + CDbl(rubyFontSize) * 0.05 + CDbl(pp)))
        ElseIf ch = "◉" Then    '複雑な黒丸、ゆれ文字は、エンボス文字MS固定
            g.TranslateTransform(CSng(CDbl(xx + xxOffset + userRubyXXOffset) - CDbl(rubyFontSize) * 0.4 + CDbl(rubyAdjustX)), CSng(CDbl(yy + yyOffset + userRubyYYOffset + adjust) - CDbl(rubyFontSize) * 0.45 + CDbl(pp)))
        ElseIf ch = "﹆" Then    'ゆれ文字、微調整 
            g.TranslateTransform(CSng(CDbl(xx + xxOffset + userRubyXXOffset) - CDbl(rubyFontSize) * 0.7 + CDbl(rubyAdjustX)), CSng(CDbl(yy + yyOffset + userRubyYYOffset + adjust) - CDbl(rubyFontSize) * 0.7 + CDbl(pp)))
        Else
            '通常、濁点・半濁点 微調整
            g.TranslateTransform(CSng(xx + xxOffset + userRubyXXOffset + rubyFontItalicOffset + rubyAdjustX), CSng(yy - 1 + yyOffset + userRubyYYOffset + adjust + plus - CDbl(rubyFontSize) * 0.05 + pp))
        End If

        g.ScaleTransform(1, 1)
        If InStr(rightRotateCharacters, ch) Then
            g.RotateTransform(90)
        End If

        If InStr(leftRotateCharacters, ch) Then
            g.RotateTransform(-90)
        End If

        g.DrawString(ch, fmtFont, fontBr, vX(ch, fmtFont, sf), 0, sf)
        ' Resetting the transform is needed because each Translate/Rotate call adds to the current
        ' matrix; without it the emphasis pass or the next character would be offset twice.
        g.ResetTransform()

        'ルビ強調描画
        If xchkRubyEmphasize = True Or ch = "ヽ" Then    'ヽは太らせる
            ' The second pass repeats the same translation and rotation and overdraws with alpha
            ' 255 × rubyEmphasizeLevel / 10, e.g. level 5 gives 128, making the glyph look
            ' heavier. ヽ always gets this pass. Levels outside 0 to 10 give an alpha outside 0 to
            ' 255, which Color.FromArgb rejects.
            g.PageUnit = GraphicsUnit.Pixel
            If InStr(rightRotateCharacters, ch) Then
                g.TranslateTransform(CSng(CDbl(xx) + CDbl(rubyFontSize) * 0.1 + xxOffset + userRubyXXOffset + rubyFontItalicOffset + CDbl(rubyFontSize) * 1.29 + rubyAdjustX), CSng(yy + yyOffset + userRubyYYOffset + adjust))
            ElseIf InStr(leftRotateCharacters, ch) Then
                g.TranslateTransform(CSng(CDbl(xx) - CDbl(rubyFontSize) * 0.1 + xxOffset + userRubyXXOffset + rubyFontItalicOffset + rubyAdjustX), CSng(CDbl(yy) + CDbl(rubyFontSize) * 1.3 + yyOffset + userRubyYYOffset + adjust))
            ElseIf ch = "ヽ" Then   'ヽはルビ
                g.TranslateTransform(CSng(CDbl(xx + xxOffset + userRubyXXOffset) - CDbl(rubyFontSize) * 0.42 + CDbl(rubyAdjustX) + 1), CSng(CDbl(yy + yyOffset + userRubyYYOffset + adjust) - CDbl(rubyFontSize) * 0.4 + CDbl(pp)))

            ElseIf ch = "●" Or ch = "○" Or ch = "◎" Or ch = "▲" Or ch = "△" Then    '白丸、黒丸
                g.TranslateTransform(CSng(xx + xxOffset + userRubyXXOffset + rubyAdjustX + 1), CSng(CDbl(yy + yyOffset + userRubyYYOffset + adjust) + CDbl(rubyFontSize) * 0.05 + CDbl(pp)))
            ElseIf ch = "◉" Then    '複雑な黒丸、ゆれ文字は、エンボス文字MS固定
                g.TranslateTransform(CSng(CDbl(xx + xxOffset + userRubyXXOffset) - CDbl(rubyFontSize) * 0.4 + CDbl(rubyAdjustX)), CSng(CDbl(yy + yyOffset + userRubyYYOffset + adjust) - CDbl(rubyFontSize) * 0.45 + CDbl(pp)))
            ElseIf ch = "﹆" Then    'ゆれ文字、微調整 
                g.TranslateTransform(CSng(CDbl(xx + xxOffset + userRubyXXOffset) - CDbl(rubyFontSize) * 0.7 + CDbl(rubyAdjustX)), CSng(CDbl(yy + yyOffset + userRubyYYOffset + adjust) - CDbl(rubyFontSize) * 0.7 + CDbl(pp)))
            Else
                '通常、濁点・半濁点 微調整
                g.TranslateTransform(CSng(xx + xxOffset + userRubyXXOffset + rubyFontItalicOffset + rubyAdjustX), CSng(yy - 1 + yyOffset + userRubyYYOffset + adjust + plus - CDbl(rubyFontSize) * 0.05 + pp))
            End If
            g.ScaleTransform(1, 1)
            If InStr(rightRotateCharacters, ch) Then
                g.RotateTransform(90)
            End If

            If InStr(leftRotateCharacters, ch) Then
                g.RotateTransform(-90)
            End If
            ' The opaque brush is released before being replaced; the Dispose at the end then
            ' releases whichever brush is current.
            fontBr.Dispose()
            If mode = 14 Or mode = 114 Then
                fontBr = New SolidBrush(Color.FromArgb(CInt(255 * rubyEmphasizeLevel / 10), mainFontColor_R, mainFontColor_G, mainFontColor_B))
            Else
                fontBr = New SolidBrush(Color.FromArgb(CInt(255 * rubyEmphasizeLevel / 10), rubyFontColor_R, rubyFontColor_G, rubyFontColor_B))
            End If
            g.DrawString(ch, fmtFont, fontBr, vX(ch, fmtFont, sf), 0, sf)
            g.ResetTransform()
        End If

        sf.Dispose()
        fmtFont.Dispose()
        fontBr.Dispose()

        ' Restoring here keeps the mode 14/114 override from leaking into later calls that read
        ' rubyFontPoint.
        rubyFontPoint = savePoint

    End Sub

    ''' <summary>
    ''' Draws ruby character ch stretched to twice its height, always with rubyFontName at
    ''' rubyFontPoint and without the per-mark fonts and sizes. Its shift for modes of 100 or more
    ''' other than 114 lacks the extra -3 and the userRubyXXOffset cancellation.
    ''' </summary>
    Public Sub writeRubyCharacterLong(ByVal ch As String, ByVal xx As Decimal, ByVal yy As Decimal, ByVal mode As Integer)

        'ルビフォントイタリック補正
        Dim rubyFontItalicOffset As Decimal = autoRubyShiftX * rubyFontSize / 10

        If rubyFontSizePercentage > 50 Then rubyFontItalicOffset = rubyFontItalicOffset - ((rubyFontSizePercentage - 50) / 20)

        '一発音が太くなっていく時の位置補正
        Dim adjust As Integer

        If mode = 14 Or mode = 114 Then
            adjust = -2
        Else
            ' CInt rounds the scaled percentage: 50 gives 0, 70 gives -1, 90 gives -2, 30 gives 1.
            adjust = (CInt((-(rubyFontSizePercentage - 50)) * 0.05))
        End If

        Dim plusY As Integer = rubyFontSize * 1.29
        Dim fmtFont As New Font(rubyFontName, CSng(rubyFontPoint))
        Dim fontBr As SolidBrush
        Dim savePoint As Decimal

        If mode = 14 Or mode = 114 Then
            savePoint = rubyFontPoint
            rubyFontPoint = (mainFontPoint * fontMagni) / 2
        Else
            savePoint = rubyFontPoint
        End If

        'font設定と文字色設定
        If mode = 14 Or mode = 114 Then
            fontBr = New SolidBrush(Color.FromArgb(255, mainFontColor_R, mainFontColor_G, mainFontColor_B))
        Else
            fontBr = New SolidBrush(Color.FromArgb(255, rubyFontColor_R, rubyFontColor_G, rubyFontColor_B))
        End If

        g.PageUnit = GraphicsUnit.Pixel

        Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)
        g.PageUnit = GraphicsUnit.Pixel

        'rubyフォントがトンボのときのフォントを決定(mode = 100のときがトンボ)
        Dim rubyAdjust As Decimal
        If mode >= 100 And mode <> 114 Then    'mode = 100のとき’
            ' With mainFontSize 20, rubyFontPoint 10 and fontMagni 1 this is (-20-10-1) - 0 = -31.
            rubyAdjust = (-mainFontSize - rubyFontPoint - 1) - (mainFontSize * (fontMagni - 1)) / 1.2
        Else
            rubyAdjust = 0
        End If

        g.TranslateTransform(CSng(xx + xxOffset + userRubyXXOffset + rubyFontItalicOffset + rubyAdjust), CSng(yy + yyOffset + userRubyYYOffset + adjust))

        g.ScaleTransform(1, 1)
        If InStr(rightRotateCharacters, ch) Then
            g.RotateTransform(90)
        End If

        If InStr(leftRotateCharacters, ch) Then
            g.RotateTransform(-90)
        End If

        ' GDI+ prepends each transform, so this scale acts first in the glyph's own space.
        ' Unrotated glyphs double along the page's vertical axis, while rotated ones end up
        ' doubled horizontally on the page.
        g.ScaleTransform(1, 2)

        g.DrawString(ch, fmtFont, fontBr, vX(ch, fmtFont, sf), 0, sf)
        g.ResetTransform()

        'ルビ強調描画
        If xchkRubyEmphasize = True Then
            ' Unlike writeRubyCharacter, the overdraw happens only when xchkRubyEmphasize is set,
            ' repeating the full translate, rotate and stretch sequence.
            g.TranslateTransform(CSng(xx + xxOffset + userRubyXXOffset + rubyFontItalicOffset + rubyAdjust), CSng(yy + yyOffset + userRubyYYOffset + adjust))
            g.ScaleTransform(1, 1)
            If InStr(rightRotateCharacters, ch) Then
                g.RotateTransform(90)
            End If

            If InStr(leftRotateCharacters, ch) Then
                g.RotateTransform(-90)
            End If
            g.ScaleTransform(1, 2)

            fontBr.Dispose()
            If mode = 14 Or mode = 114 Then
                fontBr = New SolidBrush(Color.FromArgb(CInt(255 * rubyEmphasizeLevel / 10), mainFontColor_R, mainFontColor_G, mainFontColor_B))
            Else
                fontBr = New SolidBrush(Color.FromArgb(CInt(255 * rubyEmphasizeLevel / 10), rubyFontColor_R, rubyFontColor_G, rubyFontColor_B))
            End If
            g.DrawString(ch, fmtFont, fontBr, vX(ch, fmtFont, sf), 0, sf)
            g.ResetTransform()
        End If

        sf.Dispose()
        fmtFont.Dispose()
        fontBr.Dispose()

        rubyFontPoint = savePoint

    End Sub

    ''' <summary>
    ''' Draws ch in grey ＭＳ ゴシック at half of mainFontSize (10 for a mainFontSize of 20) at the
    ''' top-left of g, 3 pixels down. It leaves g.TextRenderingHint set to AntiAlias for later
    ''' drawing.
    ''' </summary>
    Public Sub writeTitleName(ByVal ch As String)

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        Dim mjFont As New Font("ＭＳ ゴシック", CSng((mainFontSize * 1) / 2))
        Dim fontBr As New SolidBrush(Color.Gray)
        g.PageUnit = GraphicsUnit.Pixel
        g.PageUnit = GraphicsUnit.Pixel

        g.TranslateTransform(CSng(0), 3)
        g.ScaleTransform(1, 1)
        g.DrawString(ch, mjFont, fontBr, 0, 0)
        g.ResetTransform()
        mjFont.Dispose()
        fontBr.Dispose()

    End Sub

    ''' <summary>
    ''' Sets brashColor_R/G/B for ch: the main text colour by default, and in proofreading mode the
    ''' colour of the first class that matches, tested in the order below.
    ''' </summary>
    Public Sub setBrashColor(ByVal ch)

        brashColor_R = mainFontColor_R
        brashColor_G = mainFontColor_G
        brashColor_B = mainFontColor_B

        ' Outside proofreading mode every character keeps the main text colour.
        If proofreadingMode = False Then Exit Sub
        ' textGroup2 is tested before textGroup1, so a character listed in both gets the group 2
        ' colour.
        If InStr(textGroup2, ch) > 0 Then
            brashColor_R = textGroup2Color_R
            brashColor_G = textGroup2Color_G
            brashColor_B = textGroup2Color_B
            Exit Sub
        End If
        If InStr(textGroup1, ch) > 0 Then
            brashColor_R = textGroup1Color_R
            brashColor_G = textGroup1Color_G
            brashColor_B = textGroup1Color_B
            Exit Sub
        End If

        Dim pp As Integer
        ' pp is ch's position in JISchr; 0 means it is absent and gets the gaiji colour, so every
        ' later test only sees characters that JISchr contains.
        pp = InStr(JISchr, ch)

        If pp = 0 Then
            brashColor_R = gaijiColor_R
            brashColor_G = gaijiColor_G
            brashColor_B = gaijiColor_B
            Exit Sub
        End If

        ' The range is by position in JISchr, from the position of 弌 through that of 熙 inclusive.
        If pp >= InStr(JISchr, "弌") And pp <= InStr(JISchr, "熙") Then
            brashColor_R = dainisuijunColor_R
            brashColor_G = dainisuijunColor_G
            brashColor_B = dainisuijunColor_B
            Exit Sub
        End If

        ' Small kana are tested before the katakana range, so ァ, ッ, ヵ and similar get the
        ' kogakikana colour rather than the katakana one.
        If InStr("ぁぃぅぇぉっゃゅょゎァィゥェォッャュョヮヵヶ", ch) > 0 Then
            brashColor_R = kogakikanaColor_R
            brashColor_G = kogakikanaColor_G
            brashColor_B = kogakikanaColor_B
            Exit Sub
        End If

        ' And binds tighter than Or, so this matches the ァ to ヶ string range or the long-vowel
        ' mark ー.
        If ch >= "ァ" And ch <= "ヶ" Or ch = "ー" Then
            brashColor_R = katakanaColor_R
            brashColor_G = katakanaColor_G
            brashColor_B = katakanaColor_B
            Exit Sub
        End If

        ' Single-byte characters are checked last; the test is reached only for characters found
        ' in JISchr.
        If fCountStringBytes(ch) = 1 Then
            brashColor_R = hankakuColor_R
            brashColor_G = hankakuColor_G
            brashColor_B = hankakuColor_B
            Exit Sub
        End If

        ' Anything not matched above keeps the main text colour set at the start.
        Exit Sub
    End Sub

End Module
