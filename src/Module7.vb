''' <summary>
''' Computes per-character drawing offsets for a range of fonts and writes them into the shared
''' yuuShiftX and yuuShiftY, which are not declared in this module. Each Sub takes one character, a
''' point size and a magnification. It picks a case by whether fHanOrZen(ch) returns 1 and by which
''' literal character list contains ch (via InStr). Every offset is a fixed fraction times
''' mainFontPoint * fontMagni, so at 10 pt and magnification 1 a factor of 0.06 means 0.6. Nothing
''' here calls these Subs, so the caller chooses one per font. No Sub resets both values first, so
''' any unassigned or added axis builds on what was already there.
''' </summary>
Module Module7

    ''' <summary>
    ''' The result comes in tiers. When fHanOrZen(ch) returns 1, it depends only on fontName.
    ''' Otherwise a run of plain If blocks assigns yuuShiftY, and later font-specific blocks adjust
    ''' it. Because these are Ifs and not ElseIf, a character found in two lists keeps the later
    ''' value: ヵ is in both the 0.13 and the 0.15 list, so at 10 pt and magnification 1 it ends at
    ''' 1.5, not 1.3.
    ''' </summary>
    Sub yuuFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal, ByVal fontName As String)

        If fHanOrZen(ch) = 1 Then '全角

            ' InStr returns 0 when JJS is absent, so any font name without it takes this branch. X
            ' is cleared and Y becomes -0.06 of the scaled size, e.g. -0.63 at 10.5 pt and
            ' magnification 1.
            If InStr(fontName, "JJS") = 0 Then '「JJ」以外

                yuuShiftX = 0
                yuuShiftY = -0.06 * (mainFontPoint * fontMagni)

            Else

                ' Reached only for names containing JJS. A name that also contains 教科書 gets X of
                ' -0.02; any other JJS name gets 0.14. Y is -0.06 in both cases.
                If InStr(fontName, "教科書") = 0 Then '「教科書」以外

                    yuuShiftX = 0.14 * (mainFontPoint * fontMagni)
                    yuuShiftY = -0.06 * (mainFontPoint * fontMagni)

                Else

                    yuuShiftX = -0.02 * (mainFontPoint * fontMagni)
                    yuuShiftY = -0.06 * (mainFontPoint * fontMagni)

                End If

            End If

        Else

            '記号類
            If InStr("＋♂♀￠￡％＃＆￥＠", ch) <> 0 Then
                ' InStr(list, ch) matches ch as a substring, so ch is expected to be one
                ' character. A character found in none of the lists in this run keeps the
                ' yuuShiftY it had before the call.
                yuuShiftY = 0.08 * (mainFontPoint * fontMagni)
            End If
            If InStr("ヽヾ", ch) <> 0 Then
                ' ヽヾ get the largest offset in this run, 0.25 of the scaled size.
                yuuShiftY = 0.25 * (mainFontPoint * fontMagni)
            End If
            If InStr("ゝゞ", ch) <> 0 Then
                yuuShiftY = 0.09 * (mainFontPoint * fontMagni)
            End If

            '平仮名
            If InStr("Ｊ", ch) <> 0 Then
                yuuShiftY = -0.04 * (mainFontPoint * fontMagni)
            End If
            If InStr("あすなまもろを", ch) <> 0 Then
                yuuShiftY = -0.02 * (mainFontPoint * fontMagni)
            End If
            If InStr("ざぼ", ch) <> 0 Then
                yuuShiftY = -0.01 * (mainFontPoint * fontMagni)
            End If
            If InStr("ぽ", ch) <> 0 Then
                ' Writing zero still matters here: it replaces any earlier value for ぽ, which
                ' would otherwise carry over from before the call.
                yuuShiftY = 0 * (mainFontPoint * fontMagni)
            End If
            If InStr("さだとぷよるん", ch) <> 0 Then
                yuuShiftY = 0.015 * (mainFontPoint * fontMagni)
            End If
            If InStr("か", ch) <> 0 Then
                yuuShiftY = 0.02 * (mainFontPoint * fontMagni)
            End If
            If InStr("しじぜでぶみゆアザメヤ", ch) <> 0 Then
                yuuShiftY = 0.03 * (mainFontPoint * fontMagni)
            End If
            If InStr("ーおがごせづぬはぱびぴふほめクグノホヲ一", ch) <> 0 Then
                yuuShiftY = 0.05 * (mainFontPoint * fontMagni)
            End If
            If InStr("ゴ", ch) <> 0 Then
                yuuShiftY = 0.07 * (mainFontPoint * fontMagni)
            End If
            If InStr("こてにのジフＩ", ch) <> 0 Then
                yuuShiftY = 0.08 * (mainFontPoint * fontMagni)
            End If
            If InStr("ぁぅぇょゎいひォシスゼムモレ１２３４５６７８９０ＡＢＣＤＥＦＧＨＫＬＭＮＯＰＲＳＴＵＶＷＸＹＺ", ch) <> 0 Then
                ' Full-width digits and most full-width capitals share 0.1. Ｉ and Ｊ are not in
                ' this list, so they keep the values set by their own blocks above.
                yuuShiftY = 0.1 * (mainFontPoint * fontMagni)
            End If
            If InStr("ゃィエヵツヨヒビピヱ＊〃", ch) <> 0 Then
                yuuShiftY = 0.13 * (mainFontPoint * fontMagni)
            End If
            If InStr("ぉゅつべァゥヵヶャヮヶセソニバパマユルロ", ch) <> 0 Then
                ' This later block overwrites ヵ, which the 0.13 list above had already set.
                yuuShiftY = 0.15 * (mainFontPoint * fontMagni)
            End If
            If InStr("コ", ch) <> 0 Then
                yuuShiftY = 0.17 * (mainFontPoint * fontMagni)
            End If
            If InStr("っョン", ch) <> 0 Then
                yuuShiftY = 0.175 * (mainFontPoint * fontMagni)
            End If
            If InStr("ぃェぺッヘベペ", ch) <> 0 Then
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)
            End If
            If InStr("ハへ", ch) <> 0 Then
                yuuShiftY = 0.23 * (mainFontPoint * fontMagni)
            End If
            If InStr("ュ", ch) <> 0 Then
                yuuShiftY = 0.26 * (mainFontPoint * fontMagni)
            End If

            ' The Demibold adjustment is added, not assigned. For あ at 10 pt and magnification 1,
            ' the -0.2 from the run above plus 0.2 here gives 0.
            If InStr(fontName, "游明朝 Demibold") > 0 Then
                '平仮名
                If InStr("あぃぉかけぐごすざぞつてぢでどなねのふぼぽもやろを", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.02 * (mainFontPoint * fontMagni)
                End If
                If InStr("っ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.04 * (mainFontPoint * fontMagni)
                End If
            End If

            ' For names without JJS, these assignments replace whatever the symbol and kana runs
            ' set. The ElseIf chain means only one of the ｊ, ｆ, ｂｄｈｋｌ or ｉ cases applies.
            If InStr(fontName, "JJS") = 0 Then '「JJ」以外

                If InStr("ｊ", ch) <> 0 Then
                    yuuShiftY = -0.03 * (mainFontPoint * fontMagni)
                ElseIf InStr("ｆ", ch) <> 0 Then
                    yuuShiftY = 0.04 * (mainFontPoint * fontMagni)
                ElseIf InStr("ｂｄｈｋｌ", ch) <> 0 Then
                    yuuShiftY = 0.05 * (mainFontPoint * fontMagni)
                ElseIf InStr("ｉ", ch) <> 0 Then
                    yuuShiftY = 0.1 * (mainFontPoint * fontMagni)
                Else
                    ' Letters outside the four groups above arrive here. ｇｐｑ get 0.2, ｔｙ get 0.23,
                    ' and the thirteen letters in the last list get 0.4, e.g. 4 for ａ at 10 pt.
                    If InStr("ｇｐｑ", ch) <> 0 Then
                        yuuShiftY = 0.2 * (mainFontPoint * fontMagni)
                    End If
                    If InStr("ｔｙ", ch) <> 0 Then
                        yuuShiftY = 0.23 * (mainFontPoint * fontMagni)
                    ElseIf InStr("ａｃｅｍｎｏｒｓｕｖｗｘｚ", ch) <> 0 Then
                        yuuShiftY = 0.4 * (mainFontPoint * fontMagni)
                    Else
                    End If
                End If

            Else
                '「JJ」の場合
                If InStr(fontName, "JJS游明朝体 Pr6N D") = 0 Then
                    yuuShiftX = 0.0 * (mainFontPoint * fontMagni)
                Else
                    yuuShiftX = 0.06 * (mainFontPoint * fontMagni)
                End If

                If fHanOrZen(ch) = 1 Then
                    yuuShiftX = yuuShiftX + 0.1 * (mainFontPoint * fontMagni)
                Else
                    ' On JJS names these amounts are added to the yuuShiftY left by the symbol and
                    ' kana runs. If ch matched none of those runs, they are added to the caller's
                    ' prior value. For ａ at 10 pt, which is in none of the earlier lists, the
                    ' result is the prior value plus 2.8.
                    If InStr("々", ch) <> 0 Then
                        yuuShiftY = yuuShiftY + 0.04 * (mainFontPoint * fontMagni)
                    ElseIf InStr("ｇｊｐｑｙ", ch) <> 0 Then
                        ' Adding 0.0 leaves yuuShiftY unchanged for ｇｊｐｑｙ, but it also ends the
                        ' chain, so these letters never reach the later groups.
                        yuuShiftY = yuuShiftY + 0.0 * (mainFontPoint * fontMagni)
                    ElseIf InStr("ｂｄｆｈｋｌ", ch) <> 0 Then
                        yuuShiftY = yuuShiftY + 0.08 * (mainFontPoint * fontMagni)
                    ElseIf InStr("ｉ", ch) <> 0 Then
                        yuuShiftY = yuuShiftY + 0.12 * (mainFontPoint * fontMagni)
                    ElseIf InStr("ａｃｅｍｎｏｒｓｔｕｖｗｘｚ", ch) <> 0 Then
                        ' Here ｔ shares the 0.28 group with the other letters. In the non-JJS
                        ' branch, ｔ is paired with ｙ at 0.23 instead.
                        yuuShiftY = yuuShiftY + 0.28 * (mainFontPoint * fontMagni)
                    Else
                    End If
                End If

            End If

        End If

    End Sub


    ''' <summary>
    ''' A single ElseIf chain chooses the offsets, so only the first list containing ch applies.
    ''' Characters found in no list fall through to the kana handling at the bottom.
    ''' </summary>
    Sub genMinFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        ' Every path starts from this X base of 0.02 of the scaled size. The fHanOrZen = 1 branch
        ' below replaces it with 0.22.
        yuuShiftX = 0.02 * (mainFontPoint * fontMagni)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.22 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.06 * (mainFontPoint * fontMagni)

        Else
            '半角時
            If InStr("ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＲＳＴＵＶＷＸＹＺ", ch) <> 0 Then
                yuuShiftY = 0.06 * (mainFontPoint * fontMagni)
            ElseIf InStr("ａｃｅｈｍｎｏｒｓｔｕｖｗｘｚ", ch) <> 0 Then
                ' Lower-case letters split into 0.24, 0.07 and 0.1 groups. ｈ sits with the short
                ' letters here, whereas yuuFontShift groups it with ｂｄｋｌ.
                yuuShiftY = 0.24 * (mainFontPoint * fontMagni)
            ElseIf InStr("ｂｄｆｉｋｌ", ch) <> 0 Then
                yuuShiftY = 0.07 * (mainFontPoint * fontMagni)
            ElseIf InStr("ｇｊｐｑｙ", ch) <> 0 Then
                yuuShiftY = 0.1 * (mainFontPoint * fontMagni)
            ElseIf InStr("１２３４５６７８９０", ch) <> 0 Then
                yuuShiftY = 0.04 * (mainFontPoint * fontMagni)
            ElseIf InStr("ー", ch) <> 0 Then
                yuuShiftY = 0.08 * (mainFontPoint * fontMagni)
            ElseIf InStr("々", ch) <> 0 Then
                yuuShiftY = 0.1 * (mainFontPoint * fontMagni)
            ElseIf InStr("ヽヾゝゞ", ch) <> 0 Then
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)
            ElseIf InStr("一", ch) <> 0 Then
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            Else

                ' Y is cleared so no prior value leaks in on this path. Kana then get a base of
                ' 0.03, and the chain below adds a per-character amount on top of it.
                yuuShiftY = 0

                ' And binds tighter than Or, so this tests two closed ranges, ぁ..ゖ or ァ..ヺ. Under
                ' the default Option Compare Binary, the comparison is by character code.
                If ch >= "ぁ" And ch <= "ゖ" Or ch >= "ァ" And ch <= "ヺ" Then
                    yuuShiftY = 0.03 * (mainFontPoint * fontMagni)
                End If

                ' Small kana shift X by -0.04 from the 0.02 base and add to Y. For ぁ at 10 pt and
                ' magnification 1, that gives X = 0.2 - 0.4 = -0.2 and Y = 0.3 + 1.1 = 1.4.
                If InStr("ぁぅぇぉゎ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.11 * (mainFontPoint * fontMagni)
                ElseIf InStr("ゅょヮ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.14 * (mainFontPoint * fontMagni)
                ElseIf InStr("ぃっァォヵヶ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.16 * (mainFontPoint * fontMagni)
                ElseIf InStr("ゃゥッャ", ch) <> 0 Then
                    ' From here on, the small-kana branches assign X = -0.04 instead of adding it
                    ' to the base, so ゃ ends at X = -0.4 rather than -0.2 at 10 pt. Y still adds
                    ' to the 0.03 base, giving 2.1.
                    yuuShiftX = -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.18 * (mainFontPoint * fontMagni)
                ElseIf InStr("ィェョ", ch) <> 0 Then
                    yuuShiftX = -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.22 * (mainFontPoint * fontMagni)
                ElseIf InStr("ュ", ch) <> 0 Then
                    yuuShiftX = -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.25 * (mainFontPoint * fontMagni)


                ElseIf InStr("うぼぽガ", ch) <> 0 Then
                    ' The remaining kana change only Y, relative to the 0.03 base. For example,
                    ' うぼぽガ end at -0.01 of the scaled size.
                    yuuShiftY = yuuShiftY + -0.04 * (mainFontPoint * fontMagni)

                ElseIf InStr("ぎげぢほり", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + -0.02 * (mainFontPoint * fontMagni)

                ElseIf InStr("あかごさだちにはぴみもオカキネビピプワヰ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.01 * (mainFontPoint * fontMagni)

                ElseIf InStr("ぜてでとのふぶぷよをアイクケソチヂヌフラリ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.03 * (mainFontPoint * fontMagni)

                ElseIf InStr("えこせそづんセツヒべぺゴベペホマムメモ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.05 * (mainFontPoint * fontMagni)

                ElseIf InStr("シスノヤヨルロ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.075 * (mainFontPoint * fontMagni)

                ElseIf InStr("い", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.09 * (mainFontPoint * fontMagni)

                ElseIf InStr("エコニバパレヱン", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.1 * (mainFontPoint * fontMagni)

                ElseIf InStr("つへ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.12 * (mainFontPoint * fontMagni)

                ElseIf InStr("ハヘユ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.14 * (mainFontPoint * fontMagni)
                Else
                End If

            End If
        End If

    End Sub


    ''' <summary>
    ''' This follows the same pattern as genMinFontShift, but without an X base or a kana Y base.
    ''' Outside the fHanOrZen = 1 branch, X changes only for small kana, which add -0.04 to whatever
    ''' yuuShiftX already held.
    ''' </summary>
    Sub genGoFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.14 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.06 * (mainFontPoint * fontMagni)

        Else
            '半角時
            If InStr("ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＲＳＴＵＶＷＸＹＺ", ch) <> 0 Then
                yuuShiftY = 0.06 * (mainFontPoint * fontMagni)
            ElseIf InStr("ａｃｅｈｍｎｏｒｓｔｕｖｗｘｚ", ch) <> 0 Then
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            ElseIf InStr("ｂｄｆｉｋｌ", ch) <> 0 Then
                yuuShiftY = 0.07 * (mainFontPoint * fontMagni)
            ElseIf InStr("ｇｊｐｑｙ", ch) <> 0 Then
                yuuShiftY = 0.1 * (mainFontPoint * fontMagni)
            ElseIf InStr("１２３４５６７８９０", ch) <> 0 Then
                yuuShiftY = 0.04 * (mainFontPoint * fontMagni)
            ElseIf InStr("ー", ch) <> 0 Then
                yuuShiftY = 0.02 * (mainFontPoint * fontMagni)
            ElseIf InStr("々", ch) <> 0 Then
                yuuShiftY = 0.1 * (mainFontPoint * fontMagni)
            ElseIf InStr("ヽヾゝゞ", ch) <> 0 Then
                yuuShiftY = 0.17 * (mainFontPoint * fontMagni)
            Else

                ' Y restarts at 0, so each branch's amount is the final Y. For ぁ at 10 pt, Y is
                ' 1.1 and X drops by 0.4 from its prior value.
                yuuShiftY = 0

                If InStr("ぁぅぇぉゅょゎッャョヮ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.11 * (mainFontPoint * fontMagni)
                ElseIf InStr("ァ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.13 * (mainFontPoint * fontMagni)
                ElseIf InStr("ぃゥェォヵヶ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.14 * (mainFontPoint * fontMagni)
                ElseIf InStr("っゃュ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.16 * (mainFontPoint * fontMagni)
                ElseIf InStr("ィ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.18 * (mainFontPoint * fontMagni)


                ElseIf InStr("ズ", ch) <> 0 Then
                    ' The first matching list wins in this chain. り appears in both the 0.01 list
                    ' and the 0.075 list, and ends with 0.01.
                    yuuShiftY = yuuShiftY + -0.06 * (mainFontPoint * fontMagni)
                ElseIf InStr("ガゴゼヅ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + -0.04 * (mainFontPoint * fontMagni)

                ElseIf InStr("ぎげぢぼぽゆゲヂロ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + -0.02 * (mainFontPoint * fontMagni)

                ElseIf InStr("えかきけただちにのはぴみやよりをんチネビピプモユラワ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.01 * (mainFontPoint * fontMagni)

                ElseIf InStr("あさぜてでとふぶぷもよれわイエオクケコサシスソヂツニヌヒブプムヨルレヰ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.03 * (mainFontPoint * fontMagni)

                ElseIf InStr("いせそづべぺキセハヘベペマメヤヱン", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.05 * (mainFontPoint * fontMagni)

                ElseIf InStr("へりノフ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.075 * (mainFontPoint * fontMagni)

                ElseIf InStr("つコ", ch) <> 0 Then
                    ' つ and コ get the largest amount here, 0.1, apart from the small kana.
                    yuuShiftY = yuuShiftY + 0.1 * (mainFontPoint * fontMagni)
                Else
                End If

            End If
        End If

    End Sub


    ''' <summary>
    ''' Both axes are written only on the fHanOrZen = 1 branch (0.12 and -0.12). Elsewhere Y is
    ''' cleared to 0, and X is written only for small kana; every other character keeps its earlier
    ''' X.
    ''' </summary>
    Sub kodukaFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.12 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.12 * (mainFontPoint * fontMagni)

        Else
            '半角時
            yuuShiftY = 0
            yuuShiftY = 0

            ' X is assigned -0.02 in each small-kana case rather than accumulated, so repeated
            ' calls give the same X. ィ gets Y of 0.1, while the other small kana get 0.15 to 0.22.
            If InStr("ィ", ch) <> 0 Then
                yuuShiftX = -0.02 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.1 * (mainFontPoint * fontMagni)
            ElseIf InStr("ゃゅょォヵヶ", ch) <> 0 Then
                yuuShiftX = -0.02 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.15 * (mainFontPoint * fontMagni)
            ElseIf InStr("ぁぅぇぉゎァゥッャョヮ", ch) <> 0 Then
                yuuShiftX = -0.02 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.18 * (mainFontPoint * fontMagni)
            ElseIf InStr("ぃっ", ch) <> 0 Then
                yuuShiftX = -0.02 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)
            ElseIf InStr("ェュ", ch) <> 0 Then
                yuuShiftX = -0.02 * (mainFontPoint * fontMagni)
                yuuShiftY = 0.22 * (mainFontPoint * fontMagni)


            ElseIf InStr("ぼぽ", ch) <> 0 Then
                ' ぼぽ are the only characters given a negative Y on this branch.
                yuuShiftY = -0.05 * (mainFontPoint * fontMagni)

            ElseIf InStr("ぶぷべ", ch) <> 0 Then
                yuuShiftY = 0.02 * (mainFontPoint * fontMagni)

            ElseIf InStr("ーえおがくげさしじずたとでどなぬにはふみめやりをんアウオべスフホムメリレヰン", ch) <> 0 Then
                ' ー is part of this 0.03 list, whereas most of the other Subs test it in a branch
                ' of its own.
                yuuShiftY = 0.03 * (mainFontPoint * fontMagni)

            ElseIf InStr("いせてひるシツノモル", ch) <> 0 Then
                yuuShiftY = 0.06 * (mainFontPoint * fontMagni)

            ElseIf InStr("このマヨ", ch) <> 0 Then
                yuuShiftY = 0.08 * (mainFontPoint * fontMagni)

            ElseIf InStr("コロユヱ", ch) <> 0 Then
                yuuShiftY = 0.1 * (mainFontPoint * fontMagni)

            ElseIf InStr("エハゞ", ch) <> 0 Then
                yuuShiftY = 0.12 * (mainFontPoint * fontMagni)

            ElseIf InStr("つへヘヾ一", ch) <> 0 Then
                ' The iteration marks are split across groups: ヾ gets 0.15 here, ゞ gets 0.12
                ' above, and ヽゝ get 0.2 below.
                yuuShiftY = 0.15 * (mainFontPoint * fontMagni)

            ElseIf InStr("ヽゝ", ch) <> 0 Then
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)
            Else
            End If

        End If

    End Sub


    ''' <summary>
    ''' The fHanOrZen = 1 branch writes only Y (-0.1) and leaves X as it was. On the other branch,
    ''' the Greek test is a separate If ahead of the ElseIf chain. A Greek capital therefore gets
    ''' its X and still falls through to the final Else, where Y becomes 0.
    ''' </summary>
    Sub genneiFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            ' 全角時
            yuuShiftY = -0.1 * (mainFontPoint * fontMagni)

        Else
            '半角時
            If InStr("ΑΒΓΔΕΖΗ", ch) <> 0 Then
                ' X is set to one whole scaled size, e.g. 10 at 10 pt and magnification 1,
                ' replacing any earlier X.
                yuuShiftX = 1 * (mainFontPoint * fontMagni)
            End If

            If InStr("ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＲＳＴＵＶＷＸＹＺ", ch) <> 0 Then
                yuuShiftY = 0.06 * (mainFontPoint * fontMagni)
            ElseIf InStr("ａｃｅｈｍｎｏｒｓｔｕｖｗｘｚ", ch) <> 0 Then
                ' Unlike the other Subs, the short lower-case letters and ｇｊｐｑｙ get negative Y
                ' here (-0.05 and -0.2).
                yuuShiftY = -0.05 * (mainFontPoint * fontMagni)
            ElseIf InStr("ｂｄｆｉｋｌ", ch) <> 0 Then
                yuuShiftY = 0.07 * (mainFontPoint * fontMagni)
            ElseIf InStr("ｇｊｐｑｙ", ch) <> 0 Then
                yuuShiftY = -0.2 * (mainFontPoint * fontMagni)
            ElseIf InStr("１２３４５６７８９０", ch) <> 0 Then
                yuuShiftY = 0.04 * (mainFontPoint * fontMagni)
            ElseIf InStr("々", ch) <> 0 Then
                yuuShiftY = -0.04 * (mainFontPoint * fontMagni)
            ElseIf InStr("ー", ch) <> 0 Then
                yuuShiftY = 0.02 * (mainFontPoint * fontMagni)
            ElseIf InStr("一", ch) <> 0 Then
                yuuShiftY = 0.17 * (mainFontPoint * fontMagni)
            ElseIf InStr("ヽヾゝゞ", ch) <> 0 Then
                yuuShiftY = 0.17 * (mainFontPoint * fontMagni)
            Else

                yuuShiftY = 0

                ' Small kana add -0.04 to the X already held, so the result depends on the value
                ' from before the call.
                If InStr("ィゥ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.1 * (mainFontPoint * fontMagni)
                ElseIf InStr("ょ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.12 * (mainFontPoint * fontMagni)
                ElseIf InStr("ゃゅヶ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.13 * (mainFontPoint * fontMagni)
                ElseIf InStr("ぁぃぅぇぉっゎァォヵッョヮ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.15 * (mainFontPoint * fontMagni)
                ElseIf InStr("ェ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.19 * (mainFontPoint * fontMagni)
                ElseIf InStr("ャュ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.22 * (mainFontPoint * fontMagni)


                ElseIf InStr("もらガ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + -0.04 * (mainFontPoint * fontMagni)

                ElseIf InStr("ぎけげちぢぼぽゆビン", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + -0.02 * (mainFontPoint * fontMagni)

                ElseIf InStr("ただり", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + -0.01 * (mainFontPoint * fontMagni)

                ElseIf InStr("かきさそづとはぴみやよをんキサチネヒピプモラワ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.01 * (mainFontPoint * fontMagni)

                ElseIf InStr("せにふぶぷもよれわイオクケシスソヂツニヌフヘムヤユヨルレヰ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.03 * (mainFontPoint * fontMagni)

                ElseIf InStr("のるセハバパべぺベペマメヱン", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.05 * (mainFontPoint * fontMagni)

                ElseIf InStr("いこてでひりコノ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.075 * (mainFontPoint * fontMagni)

                ElseIf InStr("エへロ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.12 * (mainFontPoint * fontMagni)

                ElseIf InStr("つ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.16 * (mainFontPoint * fontMagni)

                ElseIf InStr("ヘ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.18 * (mainFontPoint * fontMagni)

                Else
                End If

            End If
        End If

    End Sub


    ''' <summary>
    ''' There are only two cases: fHanOrZen = 1 writes Y = -0.06, and 一 on the other branch writes Y
    ''' = 0.2. X is never touched, and every other character keeps both prior values.
    ''' </summary>
    Sub shipporiFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)


        If fHanOrZen(ch) = 1 Then
            ' 全角時
            yuuShiftY = -0.06 * (mainFontPoint * fontMagni)

        Else
            '半角時
            If InStr("一", ch) <> 0 Then
                yuuShiftY = 0.2 * (mainFontPoint * fontMagni)
            Else

            End If
        End If

    End Sub


    ''' <summary>
    ''' Besides its parameters, this Sub reads mainFontName. On the fHanOrZen = 1 branch, X is set
    ''' to 0.2 only when that shared name contains 三番明朝; otherwise X is left as it was.
    ''' </summary>
    Sub gennyouFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            ' 全角時
            If InStr(mainFontName, "三番明朝") <> 0 Then
                yuuShiftX = 0.2 * (mainFontPoint * fontMagni)
                yuuShiftY = -0.12 * (mainFontPoint * fontMagni)
            Else
                yuuShiftY = -0.12 * (mainFontPoint * fontMagni)
            End If

        Else
            '半角時
            If InStr("ΑΒΓΔΕΖΗ", ch) <> 0 Then
                yuuShiftX = 1 * (mainFontPoint * fontMagni)
            End If

            If InStr("ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＲＳＴＵＶＷＸＹＺ", ch) <> 0 Then
                yuuShiftY = 0.06 * (mainFontPoint * fontMagni)
            ElseIf InStr("ａｃｅｍｎｏｒｓｔｕｖｗｘｚ", ch) <> 0 Then
                yuuShiftY = 0.3 * (mainFontPoint * fontMagni)
            ElseIf InStr("ｂｄｆｈｉｊｋｌ", ch) <> 0 Then
                yuuShiftY = 0.14 * (mainFontPoint * fontMagni)
            ElseIf InStr("ｇｐｑｙ", ch) <> 0 Then
                yuuShiftY = 0.3 * (mainFontPoint * fontMagni)
            ElseIf InStr("１２３４５６７８９０", ch) <> 0 Then
                yuuShiftY = 0.04 * (mainFontPoint * fontMagni)
            ElseIf InStr("々", ch) <> 0 Then
                yuuShiftY = 0.08 * (mainFontPoint * fontMagni)
            ElseIf InStr("ー", ch) <> 0 Then
                yuuShiftY = 0.02 * (mainFontPoint * fontMagni)
            ElseIf InStr("ヽヾゝゞ", ch) <> 0 Then
                yuuShiftY = 0.17 * (mainFontPoint * fontMagni)
            ElseIf InStr("〃", ch) <> 0 Then
                ' 〃 has its own branch here, at 0.24.
                yuuShiftY = 0.24 * (mainFontPoint * fontMagni)
            Else

                ' Y restarts at 0 and the chain adds to it. Small kana also add -0.04 to whatever
                ' X held before the call.
                yuuShiftY = 0

                If InStr("ょィゥ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.1 * (mainFontPoint * fontMagni)
                ElseIf InStr("", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.12 * (mainFontPoint * fontMagni)
                ElseIf InStr("ゃゅヶャ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.13 * (mainFontPoint * fontMagni)
                ElseIf InStr("ぁぅぇぉゎァォヵョヮ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.15 * (mainFontPoint * fontMagni)
                ElseIf InStr("ッ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    ' ッ and っ are separate characters, so they fall into different groups here
                    ' (0.2 and 0.22).
                    yuuShiftY = yuuShiftY + 0.2 * (mainFontPoint * fontMagni)
                ElseIf InStr("ぃっェュ", ch) <> 0 Then
                    yuuShiftX = yuuShiftX + -0.04 * (mainFontPoint * fontMagni)
                    yuuShiftY = yuuShiftY + 0.22 * (mainFontPoint * fontMagni)


                ElseIf InStr("ごぼガゾ", ch) <> 0 Then
                    ' Y amounts in this chain run from -0.04 to 0.2. At 10 pt and magnification 1,
                    ' ご ends at -0.4 and へ at 2.
                    yuuShiftY = yuuShiftY + -0.04 * (mainFontPoint * fontMagni)

                ElseIf InStr("ぎけげちぢぽもらビ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + -0.02 * (mainFontPoint * fontMagni)

                ElseIf InStr("ただ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + -0.01 * (mainFontPoint * fontMagni)

                ElseIf InStr("きさそちづぬぴりキサチネピプラ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.01 * (mainFontPoint * fontMagni)

                ElseIf InStr("かしじせはほまむめやゆよれわをイオカジヒフヤヰワヲ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.03 * (mainFontPoint * fontMagni)

                ElseIf InStr("おとにふぶぷみるんクケソヌバパ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.05 * (mainFontPoint * fontMagni)

                ElseIf InStr("いこてでのひりシセツノマミムメモヨルレ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.075 * (mainFontPoint * fontMagni)

                ElseIf InStr("ハベペヱ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.1 * (mainFontPoint * fontMagni)

                ElseIf InStr("スべヘロ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.12 * (mainFontPoint * fontMagni)

                ElseIf InStr("つぺエコニン", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.16 * (mainFontPoint * fontMagni)

                ElseIf InStr("へヘユ", ch) <> 0 Then
                    yuuShiftY = yuuShiftY + 0.2 * (mainFontPoint * fontMagni)
                Else
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Both axes are written only when fHanOrZen returns 1 (0.12 and -0.06 of the scaled size). The
    ''' other branch is empty, so both shared values keep their prior contents.
    ''' </summary>
    Sub apuriFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.12 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.06 * (mainFontPoint * fontMagni)

        Else
            '半角時
        End If

    End Sub


    ''' <summary>
    ''' On the fHanOrZen = 1 branch X is 0.3 and Y is -0.1, e.g. 3 and -1 at 10 pt; nothing is
    ''' written otherwise.
    ''' </summary>
    Sub yasashisaFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.3 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.1 * (mainFontPoint * fontMagni)

        Else
            '半角時
        End If

    End Sub


    ''' <summary>
    ''' This matches yasashisaFontShift except that Y is -0.12, e.g. -1.2 at 10 pt.
    ''' </summary>
    Sub harenosoraFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.3 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.12 * (mainFontPoint * fontMagni)

        Else
            '半角時
        End If

    End Sub

    ''' <summary>
    ''' Only X is written, and only on the fHanOrZen = 1 branch; this Sub never changes Y.
    ''' </summary>
    Sub hannariFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.2 * (mainFontPoint * fontMagni)
        Else
            '半角時
        End If

    End Sub


    ''' <summary>
    ''' Applies 0.1 and -0.08 of the scaled size when fHanOrZen returns 1, e.g. 1.05 and -0.84 at
    ''' 10.5 pt; other characters leave both values unchanged.
    ''' </summary>
    Sub mutsukiFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.1 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.08 * (mainFontPoint * fontMagni)

        Else
            '半角時
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with 0.16 and -0.08, e.g. 1.6 and -0.8 at 10 pt.
    ''' </summary>
    Sub iwataFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.16 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.08 * (mainFontPoint * fontMagni)

        Else
            '半角時
        End If

    End Sub


    ''' <summary>
    ''' Same pattern with 0.06 and -0.06, so X and Y move by equal amounts of opposite sign.
    ''' </summary>
    Sub hiraginoFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.06 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.06 * (mainFontPoint * fontMagni)

        Else
            '半角時
        End If

    End Sub



    ''' <summary>
    ''' Among apuriFontShift through ipaFontShift, this is the only Sub whose other branch also
    ''' writes X (0.05). Y is written only when fHanOrZen returns 1.
    ''' </summary>
    Sub kingenFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = 0.36 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.04 * (mainFontPoint * fontMagni)

        Else
            '半角時
            yuuShiftX = 0.05 * (mainFontPoint * fontMagni)
        End If

    End Sub


    ''' <summary>
    ''' X moves by -0.1 on the fHanOrZen = 1 branch, a negative X where most of the other font Subs
    ''' use a positive one; Y is -0.04.
    ''' </summary>
    Sub ipaFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If fHanOrZen(ch) = 1 Then
            '全角時
            yuuShiftX = -0.1 * (mainFontPoint * fontMagni)
            yuuShiftY = -0.04 * (mainFontPoint * fontMagni)

        Else
            '半角時
        End If

    End Sub


    ''' <summary>
    ''' This Sub does not call fHanOrZen. Only the six small kana listed set Y, through independent
    ''' Ifs whose lists do not overlap, and X is never written.
    ''' </summary>
    Sub bizFontShift(ByVal ch As String, ByVal mainFontPoint As Decimal, ByVal fontMagni As Decimal)

        If InStr("っャ", ch) <> 0 Then
            yuuShiftY = 0.02 * (mainFontPoint * fontMagni)
        End If

        If InStr("ゃェッ", ch) <> 0 Then
            yuuShiftY = 0.04 * (mainFontPoint * fontMagni)
        End If

        If InStr("ュ", ch) <> 0 Then
            yuuShiftY = 0.08 * (mainFontPoint * fontMagni)
        End If


    End Sub


End Module
