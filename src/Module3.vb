''' <summary>
''' Sorts one character into a numeric group stored in the shared chrGroup variable, testing rules
''' in order so earlier matches win.
''' </summary>
Module Module3

    '文字種の判定
    Private Sub checkChrGroup(ByVal ch As String)

        ' Tested before fHanOrZen, so this range gets 7 even if half-width.
        If ch > "㏾" And ch < "！" Then
            chrGroup = 7
        ElseIf fHanOrZen(ch) = 1 Then
            If ch = " " Then
                chrGroup = 0 '半角スペース
            Else
                chrGroup = 1 '半角文字
            End If
        Else
            If ch = "　" Then
                chrGroup = 2 '全角スペース
            ElseIf (ch >= "Ａ" And ch <= "Ｚ") Or (ch >= "ａ" And ch <= "ｚ") Then
                chrGroup = 3 '全角英字
            ElseIf (ch >= "Α" And ch <= "Ω") Or (ch >= "α" And ch <= "ω") _
                Or (ch >= "А" And ch <= "Я") Or (ch >= "а" And ch <= "я") Then
                ' Greek and Cyrillic share group 3 with full-width Latin.
                chrGroup = 3 'その他文字（ギリシャ、ロシア）
            ElseIf ch = "々" Or ch = "〆" Or ch = _
                "〇" Or ch = "仝" Or ch = "※" Or ch = "〓" Or ch = "〻" Or ch = "ヶ" Then
                ' Checked before the kana range because "ヶ" lies inside ぁ..ヾ and would otherwise
                ' get 5.
                chrGroup = 7 'その他文字
            ElseIf ch >= "ぁ" And ch <= "ヾ" Then
                chrGroup = 5 '全角ひらがな・かたかな
            Else
                ' Catches every full-width character not matched above, not only kanji.
                chrGroup = 6 '漢字
            End If
        End If

    End Sub
End Module
