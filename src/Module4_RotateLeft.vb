' Draws one character of the main text at a given column and row of a vertical layout onto the
' shared Graphics g, turned 90 degrees to the left. The single routine builds a pixel offset from
' several sources: a base scaled from the font size, a per-size tweak table, user-set offsets, and
' font-family and character-class shifts kept in the module fields yuuShiftX and yuuShiftY. For
' Cyrillic letters in some fonts it swaps the module-level mainFontName to an MS font for this one
' draw and puts the saved name back at the end. setBrashColor must run before the brush is built,
' because the brush reads the brashColor_R/G/B fields that it fills.
Partial Module Module4


    ''' <summary>
    ''' ch is the text to draw, mm the column and nn the row. Besides drawing, it overwrites
    ''' yuuShiftX and yuuShiftY, clears prevCh, and leaves mainFontName as it was on entry.
    ''' </summary>
    Sub writeMainCharacterRotateLeft(ch As String, mm As Decimal, nn As Decimal)


        '全ての設定は、プレビュー画像：横1200ｘ縦1200(100%表示)　幅8.8cmｘ高7.95cm　解像度400dpi上でのサイズに１mm加入れる
        '大見出し　横13/400x26mm=0.8258mm   縦24/400*26㎜=1.56mm　　よって追加する文字のHレベルを　補正する
        '大見出し　横14/400x26mm=0.91mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを-0.5,-1
        '大見出し　横15/400x26mm=0.975mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを+0.5,-1
        '大見出し　横16/400x26mm=1.04mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを0,-1
        '大見出し　横17/400x26mm=1.105mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを0,-1
        '大見出し　横18/400x26mm=1.17mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを0,-2
        '大見出し　横21/400x26mm=1.365mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを-1.5,-1
        '大見出し　横22/400x26mm=1.43mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを-1.5,-1
        '大見出し　横23/400x26mm=1.495mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを-0.5+0.5*ちょいズレ下,-1
        '大見出し　横25/400x26mm=1.625mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを+0.5+0.5*ちょいズレ下,-1
        '大見出し　横26/400x26mm=1.69mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを0*,-1
        '大見出し　横27/400x26mm=1.755mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを0*,-1
        '大見出し　横28/400x26mm=1.82mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを-0.5,+1
        '大見出し　横29/400x26mm=1.885mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを-0.5,-1
        '大見出し　横30/400x26mm=1.95mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを-0,-1
        '大見出し　横32/400x26mm=2.08mm   縦22/400*26㎜=1.43mm　　よって追加する文字のHレベルを+1,+1

        Dim addXX As Integer = CInt(-mainFontSize * 0.035 * fontMagni)      ' -0.5 'ずれてたら矯正する
        ' Both bases scale with size and magnification and are rounded by CInt to the nearest
        ' integer, with ties going to even. At size 22 and fontMagni 1, addXX = CInt(-0.77) = -1
        ' and addYY = CInt(29.7) = 30.
        Dim addYY As Integer = CInt(mainFontSize * 1.35 * fontMagni)      '22 'ずれてたら矯正する

        ' Zero at an effective size of 22. At size 30 with fontMagni 1 it gives (30-22)/4 = 2,
        ' which is subtracted from the Y origin so larger text moves up.
        Dim yAdd As Decimal = ((mainFontSize * fontMagni) - 22) / 4     '追加するy座標の値
        ' Per-size pixel tweaks, one case for each size measured in the table above. Sizes with no
        ' case, such as 19, 20, 24 and 31, keep the scaled base unchanged. The cases that add or
        ' subtract 0 also change nothing.
        Select Case mainFontSize

            Case 13
                addYY -= 2
            Case 14
                addXX -= 1
                addYY -= 1
            Case 15
                addXX += 1
                addYY -= 1
            Case 16
                addYY -= 1
            Case 17
                addYY -= 1

            Case 18
                addYY -= 2

            Case 21
                addXX -= 1

            Case 22
                addXX -= 1

            Case 23
                addXX -= 0

            Case 25
                addXX += 0
                addYY += 0

            Case 26
                addYY -= 1

            Case 27
                addYY -= 1

            Case 28
                addXX -= 1
                addYY -= 1
            Case 29
                addXX -= 1
            Case 30
                addXX += 0
                addYY += 0

            Case 32
                addXX += 1
                addYY += 1

        End Select
        ' mainFontName is a module field that the Cyrillic branches below may overwrite. This copy
        ' is restored on the last line so the change never outlives one character.
        Dim bkDF As String = mainFontName
        '半角の場合は、手動設定することで文字幅を出来るだけ補正する
        Dim userNormalXX As Integer
        Dim userNormalYY As Integer

        '全角半角共に手動設定で文字幅を出来るだけ補正する
        If isBold = False Then
            ' The product with zero makes the MS Mincho and MS Gothic offsets always 0, whatever
            ' mainHankakuAdjust holds.
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                userNormalXX = 0 * CInt(mainHankakuAdjust)
                userNormalYY = 0 * CInt(mainHankakuAdjust)
            Else
                ' Other fonts take the user's regular-weight offsets, while the Else branch of
                ' isBold takes the bold ones.
                userNormalXX = CInt(userMainNormalXXOffset)
                userNormalYY = CInt(userMainNormalYYOffset)
            End If
        Else
            If mainFontName = "ＭＳ 明朝" Or mainFontName = "ＭＳ ゴシック" Then
                userNormalXX = 0 * CInt(mainHankakuAdjust)
                userNormalYY = 0 * CInt(mainHankakuAdjust)
            Else
                userNormalXX = CInt(userMainBoldXXOffset)
                userNormalYY = CInt(userMainBoldYYOffset)
            End If
        End If

        ' Only X is scaled by the size relative to 22, and Y is left as entered. For example, an
        ' offset of 3 at size 30 becomes CInt(4.09) = 4.
        userNormalXX = CInt(userNormalXX * mainFontSize / 22)
        '記号、スペースの設定
        If ch = "" Then
            ' An empty ch moves 12% of the font size further left. addXX is an Integer, so the
            ' result is rounded back to a whole pixel.
            addXX -= mainFontSize * 0.12
        End If
        ' Sizes 22 and 23 get an extra 2-pixel lift on top of any table tweak. At size 22, addYY
        ' therefore ends at 30 - 2 = 28.
        If mainFontSize = 22 Or mainFontSize = 23 Then
            addYY -= 2

        End If
        ' Both shifts are module fields, so they are reset for every character. Otherwise a font
        ' that sets no shift would inherit one from the previous call.
        yuuShiftX = 0
        yuuShiftY = 0
        '游明朝
        If InStr(mainFontName, "游", CompareMethod.Binary) Then
            ' Font names are matched by substring, not equality. A 游 name without JJS takes the
            ' general 0.15/0.2 shift, and JJS names are split by style and weight.
            If InStr(mainFontName, "JJS", CompareMethod.Binary) Then   'JJS明朝
                If InStr(mainFontName, "明朝", CompareMethod.Binary) Then
                    If InStr(mainFontName, "Pr6N D", CompareMethod.Binary) Then   'JJS明朝
                        yuuShiftX = 0.57 * (mainFontPoint * fontMagni)
                        yuuShiftY = 0.4 * (mainFontPoint * fontMagni)

                    Else
                        yuuShiftX = 0.4 * (mainFontPoint * fontMagni)
                        yuuShiftY = 0.36 * (mainFontPoint * fontMagni)
                    End If

                End If
                If InStr(mainFontName, "ゴシック", CompareMethod.Binary) Then   'JJSゴシック
                    If InStr(mainFontName, "Pr6N B", CompareMethod.Binary) Then
                        yuuShiftX = 0.4 * (mainFontPoint * fontMagni)
                        yuuShiftY = 0.36 * (mainFontPoint * fontMagni)

                    Else
                        yuuShiftX = 0.4 * (mainFontPoint * fontMagni)
                        yuuShiftY = 0.28 * (mainFontPoint * fontMagni)
                    End If
                End If
                ' Tested after the 明朝 and ゴシック checks, so a JJS name that also contains 教科書 ends
                ' with these values.
                If InStr(mainFontName, "教科書", CompareMethod.Binary) Then   'JJS教科書体
                    yuuShiftX = 0.3 * (mainFontPoint * fontMagni)
                    yuuShiftY = 0.36 * (mainFontPoint * fontMagni)
                End If
            Else
                ' Every shift here is a fraction of the effective point size. At 20 pt with
                ' fontMagni 1 this gives 3 px right and 4 px down.
                yuuShiftX = 0.15 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)
            End If

        End If
        '源ノ明朝、源ノ角ゴシック
        If InStr(mainFontName, "源ノ明朝", CompareMethod.Binary) Or InStr(mainFontName, "源ノ角ゴシック", CompareMethod.Binary) Or InStr(mainFontName, "アプリ明朝", CompareMethod.Binary) Then
            ' Cyrillic letters drop every shift and user offset and are drawn with MS Mincho or MS
            ' Gothic for this call only. Because InStr returns 1 for an empty search string, an
            ' empty ch also takes this branch. After the swap, later blocks keyed on the original
            ' name no longer match.
            If InStr("АБВГДЕЁЖЗИЙКЛМНОПРСТУФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя", ch) > 0 Then       'ロシア文字のサイズ補正
                yuuShiftX = 0
                yuuShiftY = 0
                userNormalXX = 0
                userNormalYY = 0
                userNormalXX = CInt(userNormalXX * mainFontSize / 22)
                If InStr(mainFontName, "明朝", CompareMethod.Binary) Then
                    mainFontName = "ＭＳ 明朝"
                Else
                    mainFontName = "ＭＳ ゴシック"
                End If
            ElseIf InStr("ΑΒΓΔΕΚΛΡΣΤΥΧ", ch) > 0 Then   'ΑΒΓΔΕΖΗΘΙΚΛΜΝΞΟΠΡΣΤΥΦΧ	ακλρστυχ　αβγδε
                ' Greek letters fall into width groups, each with its own X shift. Y stays the
                ' same for every group, and any character not listed takes the Else default.
                yuuShiftX = 0.46 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.22 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΗΘΝΟΠΦΨΩφψω", ch) > 0 Then
                yuuShiftX = 0.38 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.22 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΖΞαβγδεζηθκλμνξοπρστυχ", ch) > 0 Then
                yuuShiftX = 0.52 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.22 * (mainFontPoint * fontMagni)

            ElseIf InStr("Ιι", ch) > 0 Then
                yuuShiftX = 0.7 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.22 * (mainFontPoint * fontMagni)

            Else

                yuuShiftX = 0.26 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.22 * (mainFontPoint * fontMagni)
            End If


            ' These fine-tuning terms add to the value chosen above instead of replacing it, so
            ' the group choice and the per-font correction combine.
            If InStr(mainFontName, "アプリ明朝", CompareMethod.Binary) Then
                yuuShiftX += -0.02 * (mainFontPoint * fontMagni)
            End If
            If InStr(mainFontName, "源ノ明朝", CompareMethod.Binary) Then
                yuuShiftX += 0.02 * (mainFontPoint * fontMagni)
                yuuShiftY += 0.02 * (mainFontPoint * fontMagni)
            End If
            If InStr(mainFontName, "源ノ角ゴシック", CompareMethod.Binary) Then
                yuuShiftX += 0.06 * (mainFontPoint * fontMagni)
                yuuShiftY += 0.04 * (mainFontPoint * fontMagni)

            End If
        End If

        '源暎こぶり
        If InStr(mainFontName, "源暎こぶり", CompareMethod.Binary) Then
            ' Uses the same pattern as the 源ノ block with smaller fractions. The first Greek group
            ' here also holds lowercase φψω, which the 源ノ block puts in the second group.
            If InStr("АБВГДЕЁЖЗИЙКЛМНОПРСТУФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя", ch) > 0 Then       'ロシア文字のサイズ補正
                yuuShiftX = 0
                yuuShiftY = 0
                userNormalXX = 0
                userNormalYY = 0
                userNormalXX = CInt(userNormalXX * mainFontSize / 22)
                If InStr(mainFontName, "明朝", CompareMethod.Binary) Then
                    mainFontName = "ＭＳ 明朝"
                Else
                    mainFontName = "ＭＳ ゴシック"
                End If
            ElseIf InStr("ΑΒΓΔΕΚΛΡΣΤΥΧφψω", ch) > 0 Then   'ΑΒΓΔΕΖΗΘΙΚΛΜΝΞΟΠΡΣΤΥΦΧ	ακλρστυχ　αβγδε
                yuuShiftX = 0.4 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΗΘΝΟΠΦΨΩ", ch) > 0 Then
                yuuShiftX = 0.32 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΖΞαβγδεζηθκλμνξοπρστυχ", ch) > 0 Then
                yuuShiftX = 0.46 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)

            ElseIf InStr("Ιι", ch) > 0 Then
                yuuShiftX = 0.6 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)

            Else

                yuuShiftX = 0.2 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            End If


        End If

        '元陽明朝、三番明朝、錦源明朝

        If InStr(mainFontName, "元陽明朝", CompareMethod.Binary) Then '元陽明朝
            ' For these 明朝 families only a few symbols get a wider X shift. All other characters
            ' take the default, and Y is fixed at 0.18.
            If InStr("∵∬", ch) > 0 Then
                yuuShiftX = 0.32 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            ElseIf InStr("§∫", ch) > 0 Then
                yuuShiftX = 0.36 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)

            Else

                yuuShiftX = 0.1 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            End If
        End If

        If InStr(mainFontName, "三番明朝", CompareMethod.Binary) Then '三番明朝
            If InStr("§∵∫∬", ch) > 0 Then
                yuuShiftX = 0.32 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            Else

                yuuShiftX = 0.3 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            End If
        End If
        If InStr(mainFontName, "錦源明朝", CompareMethod.Binary) Then '錦源明朝
            If InStr("§∵∫∬", ch) > 0 Then
                yuuShiftX = 0.42 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            Else

                yuuShiftX = 0.4 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)

            End If
        End If
        'やさしさアンチック
        If InStr(mainFontName, "07やさしさアンチック", CompareMethod.Binary) Then
            ' This block sets only X, so yuuShiftY keeps whatever an earlier matching block left,
            ' or 0. The three symbol checks are independent Ifs, so a later match overrides an
            ' earlier one.
            yuuShiftX = 0.18 * (mainFontPoint * fontMagni)
            If InStr("∇√∴∵Å", ch) > 0 Then
                yuuShiftX = 0.35 * (mainFontPoint * fontMagni)
            End If
            If InStr("∀", ch) > 0 Then
                yuuShiftX = 0.4 * (mainFontPoint * fontMagni)
            End If
            If InStr("∨∃∂∩∪§∫†‡∮", ch) > 0 Then
                yuuShiftX = 0.48 * (mainFontPoint * fontMagni)
            End If
        End If
        ' Because the first branch already catches Cyrillic, the repeated check that follows it is
        ' never the one taken. Greek and the few math symbols then choose the X shift.
        If InStr(mainFontName, "メイリオ", CompareMethod.Binary) Then
            If InStr("АБВГДЕЁЖЗИЙКЛМНОПРСТУФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя", ch) > 0 Then       'ロシア文字のサイズ補正
                yuuShiftX = 0
                yuuShiftY = 0
                userNormalXX = 0
                userNormalYY = 0
                userNormalXX = CInt(userNormalXX * mainFontSize / 22)
                If InStr(mainFontName, "明朝", CompareMethod.Binary) Then
                    mainFontName = "ＭＳ 明朝"
                Else
                    mainFontName = "ＭＳ ゴシック"
                End If
            ElseIf InStr("АБВГДЕЁЖЗИЙКЛМНОПРСТУФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя", ch) > 0 Then       'ロシア文字のサイズ補正
                yuuShiftX = 0
                yuuShiftY = 0
                userNormalXX = 0
                userNormalYY = 0
                userNormalXX = CInt(userNormalXX * mainFontSize / 22)
                If InStr(mainFontName, "明朝", CompareMethod.Binary) Then
                    mainFontName = "ＭＳ 明朝"
                Else
                    mainFontName = "ＭＳ ゴシック"
                End If
            ElseIf InStr("ΑΒΓΔΕΚΛΡΣΤΥΧ", ch) > 0 Then   'ΑΒΓΔΕΖΗΘΙΚΛΜΝΞΟΠΡΣΤΥΦΧ	ακλρστυχ　αβγδε
                yuuShiftX = 0.52 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.4 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΗΘΜΝΟΠΦΨΩφψω", ch) > 0 Then
                yuuShiftX = 0.48 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.4 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΖΞαβγδεζηθκλμνξοπρστυχ∂§√∫", ch) > 0 Then
                yuuShiftX = 0.52 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.4 * (mainFontPoint * fontMagni)

            ElseIf InStr("Ιι", ch) > 0 Then
                yuuShiftX = 0.76 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.4 * (mainFontPoint * fontMagni)

            Else

                yuuShiftX = 0.34 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.4 * (mainFontPoint * fontMagni)
            End If


        End If

        'IPA創英角、有澤隷書、AR丸ゴシック体、IPA0x
        If InStr(mainFontName, "IPA", CompareMethod.Binary) Then
            ' Any name containing IPA gets this shift regardless of character. Since the block
            ' comes after the others, it replaces any shift an earlier match set.
            yuuShiftX = 0.04 * (mainFontPoint * fontMagni)
            yuuShiftY = 0.12 * (mainFontPoint * fontMagni)


        End If

        ' Follows the same Cyrillic, Greek and default pattern. Its extra group covers the math
        ' and typographic marks √∂∫§†‡¶.
        If InStr(mainFontName, "しっぽり", CompareMethod.Binary) Then
            If InStr("АБВГДЕЁЖЗИЙКЛМНОПРСТУФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя", ch) > 0 Then       'ロシア文字のサイズ補正
                yuuShiftX = 0
                yuuShiftY = 0
                userNormalXX = 0
                userNormalYY = 0
                userNormalXX = CInt(userNormalXX * mainFontSize / 22)
                If InStr(mainFontName, "明朝", CompareMethod.Binary) Then
                    mainFontName = "ＭＳ 明朝"
                Else
                    mainFontName = "ＭＳ ゴシック"
                End If
            ElseIf InStr("ΑΒΓΔΕΚΛΡΣΤΥΧ", ch) > 0 Then
                yuuShiftX = 0.32 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΗΘΝΟΠΦΨΩφψω", ch) > 0 Then
                yuuShiftX = 0.26 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΖΞαβγδεζηθκλμνξοπρστυχ", ch) > 0 Then
                yuuShiftX = 0.38 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)

            ElseIf InStr("", ch) > 0 Then
                yuuShiftX = 0.4 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)

            ElseIf InStr("Ιι", ch) > 0 Then
                yuuShiftX = 0.56 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)

            ElseIf InStr("√∂∫§†‡¶", ch) > 0 Then
                yuuShiftX = 0.12 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)

            Else

                yuuShiftX = 0.14 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni) '最新

            End If


        End If
        ' Only the group of logic and math symbols gets a wider X shift here. Every character
        ' keeps Y at 0.14.
        If InStr(mainFontName, "はれのそら", CompareMethod.Binary) Then
            If InStr("", ch) > 0 Then
                yuuShiftX = 0.32 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.14 * (mainFontPoint * fontMagni)
            ElseIf InStr("", ch) > 0 Then
                yuuShiftX = 0.32 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.14 * (mainFontPoint * fontMagni)
            ElseIf InStr("∨∀∃⊥∂∇∩∪∴§√∵∫", ch) > 0 Then
                yuuShiftX = 0.48 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.14 * (mainFontPoint * fontMagni)
            Else
                yuuShiftX = 0.3 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.14 * (mainFontPoint * fontMagni)
            End If
        End If
        ' Sets one fixed shift for all characters, with no per-character cases.
        If InStr(mainFontName, "はんなり", CompareMethod.Binary) Then
            yuuShiftX = 0.32 * (mainFontPoint * fontMagni)
            yuuShiftY = 0.1 * (mainFontPoint * fontMagni)
        End If


        ' Follows the same Cyrillic and Greek grouping as the other families.
        If InStr(mainFontName, "むつき", CompareMethod.Binary) Then
            If InStr("АБВГДЕЁЖЗИЙКЛМНОПРСТУФХЦЧШЩЪЫЬЭЮЯабвгдеёжзийклмнопрстуфхцчшщъыьэюя", ch) > 0 Then       'ロシア文字のサイズ補正
                yuuShiftX = 0
                yuuShiftY = 0
                userNormalXX = 0
                userNormalYY = 0
                userNormalXX = CInt(userNormalXX * mainFontSize / 22)
                If InStr(mainFontName, "明朝", CompareMethod.Binary) Then
                    mainFontName = "ＭＳ 明朝"
                Else
                    mainFontName = "ＭＳ ゴシック"
                End If
            ElseIf InStr("ΑΒΓΔΕΚΛΡΣΤΥΧ", ch) > 0 Then
                yuuShiftX = 0.2 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.12 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΗΘΝΟΠΦΨΩφψω", ch) > 0 Then
                yuuShiftX = 0.12 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.12 * (mainFontPoint * fontMagni)
            ElseIf InStr("ΖΞαβγδεζηθκλμνξοπρστυχ", ch) > 0 Then
                yuuShiftX = 0.26 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.12 * (mainFontPoint * fontMagni)

            ElseIf InStr("Ιι", ch) > 0 Then
                yuuShiftX = 0.42 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.12 * (mainFontPoint * fontMagni)

            Else
                ' Characters outside the listed groups get no horizontal shift in this family,
                ' only the vertical one.
                yuuShiftX = 0.0 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.12 * (mainFontPoint * fontMagni)
            End If

        End If

        'フォント設定
        Dim fontM As New Font(mainFontName, CSng(mainFontPoint * fontMagni))

        ' Must come before the brush is created, because the brush reads brashColor_R,
        ' brashColor_G and brashColor_B.
        setBrashColor(ch)

        Dim hbrush As New SolidBrush(Color.FromArgb(255, brashColor_R, brashColor_G, brashColor_B))
        ' Next the origin is moved to the character's cell. X counts columns from the right, so mm
        ' = lineSize lands at leftMargin and each step down in mm moves one column pitch further
        ' right. Y starts at topMargin for nn = 1 and adds one row pitch, scaled by fontMagni, per
        ' row. All the offsets computed above are added to that cell origin.
        Dim strForm As New StringFormat(StringFormatFlags.DirectionVertical) '縦書きにする指示

        '描画単位をピクセルに変更
        g.PageUnit = GraphicsUnit.Pixel
        '座標変換をセット（座標を移動、拡大する）
        g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + userNormalXX + addXX - mainFontSize * (fontMagni - 1) + yuuShiftX, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + userNormalYY + addYY - yAdd + yuuShiftY)
        g.ScaleTransform(1.0!, 1.0!)
        ' A 270-degree clockwise rotation turns the axes 90 degrees to the left. Combined with the
        ' vertical StringFormat, this lays the glyph on its side. The draw position along the
        ' rotated axis comes from vX.
        g.RotateTransform(270.0!)   'RotateTransformメソッドで座標を左に90度回転する
        '文字列の描画
        g.DrawString(ch, fontM, hbrush, vX(ch, fontM, strForm), 0, strForm)
        ' g is shared, so the transform must be reset before the next character or the emphasis
        ' pass. If not, translations would pile up.
        g.ResetTransform()

        ' Emphasis draws the same glyph a second time over the first one, using a partly
        ' transparent brush.
        If xchkMainEmphasize = True Then


            ' Must match the first transform exactly so the second draw lands on top of the first.
            g.TranslateTransform(leftMargin + (lineSize - mm) * (mainFontSize + lineSpace) + xxOffset + userNormalXX + addXX - mainFontSize * (fontMagni - 1) + yuuShiftX, topMargin + (nn - 1) * (mainFontSize + characterSpace) * fontMagni + yyOffset + userNormalYY + addYY - yAdd + yuuShiftY)
            g.ScaleTransform(1.0!, 1.0!)
            g.RotateTransform(270.0!)   'RotateTransformメソッドで座標を左に90度回転する
            '文字列の描画


            hbrush.Dispose()
            ' The alpha runs from 0 to 255 as mainEmphasizeLevel goes from 0 to 10. For example,
            ' level 5 gives CInt(127.5) = 128. A level outside 0 to 10 gives an alpha outside the
            ' byte range, and Color.FromArgb throws.
            hbrush = New SolidBrush(Color.FromArgb(CInt(255 * mainEmphasizeLevel / 10), brashColor_R, brashColor_G, brashColor_B))
            g.DrawString(ch, fontM, hbrush, vX(ch, fontM, strForm), 0, strForm)
            g.ResetTransform()
        End If
        '後始末
        prevCh = ""

        ' The format, brush and font are created anew on every call, so each is disposed here.
        strForm.Dispose()
        hbrush.Dispose()

        fontM.Dispose()
        ' Puts back the font name that a Cyrillic branch may have swapped.
        mainFontName = bkDF
    End Sub


End Module
