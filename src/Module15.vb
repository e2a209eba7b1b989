''' <summary>
''' Rewrites one input line through a fixed sequence of optional steps, each controlled by shared
''' flags and settings. The steps are surrogate-pair handling, up to ten find-and-replace pairs,
''' accent notation, conversions of runs of ！ and ？, trimming of over-long lines of one repeated
''' character, and mapping of certain ［＃…］ notes to configured strings or page-break notes. Every
''' step reads and reassigns the same buff, so each later step sees the output of the earlier ones.
''' </summary>
Module Module15_行分割前処理


    ''' <summary>
    ''' Returns the final buff as an Object holding the String.
    ''' </summary>
    Public Function preLineProcess(ByVal buff As String) As Object

        'サロゲートペア
        If unicodeFileFlag = True Then
            ' StringInfo counts text elements, so a surrogate pair (or a combining sequence) makes
            ' the count smaller than the UTF-16 length and triggers sarrogatePairProcess.
            Dim ssi As New System.Globalization.StringInfo(buff)
            If buff.Length <> ssi.LengthInTextElements Then buff = sarrogatePairProcess(buff)
        End If

        '文字置換(前)
        ' preLineProcess()関数内で replフラグで分岐処理する事。
        If replFlag1 = True Then buff = Replace(buff, replStringBefore1, replStringAfter1)
        ' The pairs run in order, so a later pair can match text produced by an earlier one.
        If replFlag2 = True Then buff = Replace(buff, replStringBefore2, replStringAfter2)
        If replFlag3 = True Then buff = Replace(buff, replStringBefore3, replStringAfter3)
        If replFlag4 = True Then buff = Replace(buff, replStringBefore4, replStringAfter4)
        If replFlag5 = True Then buff = Replace(buff, replStringBefore5, replStringAfter5)
        If replFlag6 = True Then buff = Replace(buff, replStringBefore6, replStringAfter6)
        If replFlag7 = True Then buff = Replace(buff, replStringBefore7, replStringAfter7)
        If replFlag8 = True Then buff = Replace(buff, replStringBefore8, replStringAfter8)
        If replFlag9 = True Then buff = Replace(buff, replStringBefore9, replStringAfter9)
        If replFlag10 = True Then buff = Replace(buff, replStringBefore10, replStringAfter10)

        If nonAozora = False Then

            'アクセント
            If InStr(buff, "／") <> 0 Then
                ' A trailing ＼ after ″ or ゛ is dropped; accentProcess then runs only with doAccent
                ' set and a 〔 present.
                buff = Replace(buff, "／″＼", "／″")
                buff = Replace(buff, "／゛＼", "／゛")
            End If

            If InStr(buff, "〔") > 0 Then
                If doAccent = True Then buff = accentProcess(buff)
            End If

        End If

        If xchkReplace3 = True Then
            buff = Replace(buff, "<<", "⋘")
            buff = Replace(buff, ">>", "⋙")
        End If

        ' The two InStr positions are combined with a bitwise Or, which is nonzero whenever either
        ' mark occurs.
        If xchkReplace5 = True Then

            '！と？の連続
            If (InStr(buff, "！") Or InStr(buff, "？")) <> 0 Then
                ' Runs of four to nine ！ and three to six ？ are hidden behind ≡…≡ placeholders,
                ' longest first, so the pair replacements below touch only shorter runs. Five ！
                ' thus become one placeholder, while ten become the nine-mark placeholder plus one
                ' ！.
                If InStr(buff, "！！！！") <> 0 Then
                    buff = Replace(buff, "！！！！！！！！！", "≡‡９≡")
                    buff = Replace(buff, "！！！！！！！！", "≡‡８≡")
                    buff = Replace(buff, "！！！！！！！", "≡‡７≡")
                    buff = Replace(buff, "！！！！！！", "≡‡６≡")
                    buff = Replace(buff, "！！！！！", "≡‡５≡")
                    buff = Replace(buff, "！！！！", "≡‡４≡")
                End If
                If InStr(buff, "？？？") <> 0 Then
                    buff = Replace(buff, "？？？？？？", "≡¶６≡")
                    buff = Replace(buff, "？？？？？", "≡¶５≡")
                    buff = Replace(buff, "？？？？", "≡¶４≡")
                    buff = Replace(buff, "？？？", "≡¶３≡")
                End If
                ' Three ！ are replaced before two, so they become "!!!" rather than "!!" plus a
                ' leftover mark.
                buff = Replace(buff, "！！！", "!!!")
                buff = Replace(buff, "！！", "!!")
                buff = Replace(buff, "！？", "!?")
                buff = Replace(buff, "？！", "?!")
                buff = Replace(buff, "？？", "??")

                ' The placeholders are turned back into the full-width runs they hid.
                If InStr(buff, "≡") <> 0 Then
                    buff = Replace(buff, "≡‡９≡", "！！！！！！！！！")
                    buff = Replace(buff, "≡‡８≡", "！！！！！！！！")
                    buff = Replace(buff, "≡‡７≡", "！！！！！！！")
                    buff = Replace(buff, "≡‡６≡", "！！！！！！")
                    buff = Replace(buff, "≡‡５≡", "！！！！！")
                    buff = Replace(buff, "≡‡４≡", "！！！！")
                    buff = Replace(buff, "≡¶６≡", "？？？？？？")
                    buff = Replace(buff, "≡¶５≡", "？？？？？")
                    buff = Replace(buff, "≡¶４≡", "？？？？")
                    buff = Replace(buff, "≡¶３≡", "？？？")
                End If
            End If
        End If

        '行長さ
        If Len(buff) > lineLength Then
            ' Only a line made entirely of one character from NoOrikaeshiCharacters is cut, to
            ' lineLength copies or to twice as many when fHanOrZen returns 1. Other long lines are
            ' left unchanged here.
            If xchkShikirisen = True Then
                If InStr(NoOrikaeshiCharacters, Left(buff, 1)) <> 0 Then
                    '折り返し禁則文字である
                    Dim wString As String
                    Dim wChar As String
                    wString = Left(buff, 1)
                    wChar = Left(buff, 1)
                    If buff = StrDup(Len(buff), wChar) Then
                        '同じ文字だけならば折り返し禁則文字を無視する（行長さを優先)
                        If fHanOrZen(wString) = 1 Then
                            'HAN
                            buff = StrDup(lineLength * 2, wChar)
                        Else
                            buff = StrDup(lineLength, wChar)
                        End If

                    End If
                End If
            End If
        End If

        ' Surrounding spaces are ignored; the replacement adds a page-break note and a trailing
        ' space.
        If Trim(buff) = "［＃本文終わり］" Then
            buff = "［＃本文終わり］［＃改ページ］ "
        End If

        If warichuuKakkoFlag = True Then
            ' Both the short and the ここから forms of each marker map to the same configured string.
            buff = Replace(buff, "［＃割り注］", WarichuuKakkoL)
            buff = Replace(buff, "［＃割り注終わり］", WarichuuKakkoR)
            buff = Replace(buff, "［＃ここから割り注］", WarichuuKakkoL)
            buff = Replace(buff, "［＃ここで割り注終わり］", WarichuuKakkoR)
        End If

        If chiisaimojiKakkoFlag = True Then
            ' The 小さ check skips all fourteen replacements on most lines. Every size level in both
            ' spellings maps to the same opening string, so the level is not kept.
            If InStr(buff, "小さ") <> 0 Then
                buff = Replace(buff, "［＃１段階小さい文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃２段階小さい文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃３段階小さい文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃４段階小さい文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃５段階小さい文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃６段階小さい文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃小さい文字終わり］", chiisaimojiKakkoR)

                buff = Replace(buff, "［＃１段階小さな文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃２段階小さな文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃３段階小さな文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃４段階小さな文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃５段階小さな文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃６段階小さな文字］", chiisaimojiKakkoL)
                buff = Replace(buff, "［＃小さな文字終わり］", chiisaimojiKakkoR)
            End If
        End If

        If kaiPageOnly = True Then
            ' 改丁 and 改見開き are reduced to 改ページ only when kaiPageOnly is set and wPageMode is 0.
            If wPageMode = 0 Then
                buff = Replace(buff, "［＃改丁］", "［＃改ページ］")
                buff = Replace(buff, "［＃改見開き］", "［＃改ページ］")
            End If
        End If

        Return buff
    End Function

End Module
