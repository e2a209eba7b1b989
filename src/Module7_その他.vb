' Provides shared helpers for the program: building asterisk-delimited font-name lists, rewriting
' text markup (turning parenthesised kana into 《》 ruby, stripping 《》 and ［＃…］ spans), and mapping
' between viewer positions and source text through the shared line() and chuuki() arrays.
' toCharacter and toLine convert between line indexes and 1-based character offsets, and the
' start-line and bookmark save/load pair is built on them. Width helpers count characters as one
' or two columns. The remaining routines hide or close windows, report the OS family, and choose
' Form1's cursor and magnifier button image from mode flags and the pointer position.
Imports VB = Microsoft.VisualBasic
Module Module7_その他
    Public Sub makeAutoAdjustFontList()
        ' Each name is written with a leading "*" and each group ends in a run of "*", so in the
        ' joined strings every name sits between asterisks.
        fontNames01 = "*ＭＳ ゴシック" +
                            "*ＭＳ 明朝" +
                            "*HG創英角ｺﾞｼｯｸUB" +
                            "*HG創英角ﾎﾟｯﾌﾟ体" +
                            "*HG明朝E" +
                            "*HGｺﾞｼｯｸE" +
                            "*UD デジタル 教科書体 N-B" +
                            "*UD デジタル 教科書体 N-R" +
                            "*BIZ UDゴシック B" +
                            "*BIZ UDゴシック R" +
                            "*BIZ UD明朝 M" +
                            "********"
        fontNames02 = "*TGothic-GT01" +
                            "*TKaisho-GT01" +
                            "*TMincho-GT01" +
                            "*MogaGo" +
                            "*MogaGo90" +
                            "*MogaGo90B" +
                            "*MogaGoB" +
                            "*MogaHMin" +
                            "*MogaHMin90" +
                            "*MogaHMin90B" +
                            "*MogaHMinB" +
                            "*MogaMin" +
                            "*MogaMin90" +
                            "*MogaMin90B" +
                            "*MogaMinB" +
                            "******"
        fontNames03 = "*EPSON ゴシック W6" +
                            "*EPSON ゴシック W7" +
                            "*EPSON 太丸ゴシック体Ｂ" +
                            "*EPSON 太角ゴシック体Ｂ" +
                            "*HG教科書体" +
                            "*HG明朝B" +
                            "*HG行書体" +
                            "*HG重ね角ｺﾞｼｯｸH" +
                            "*HGｺﾞｼｯｸM" +
                            "*江戸勘亭流" +
                            "*ＤＦ平成ゴシック体W5" +
                            "*ＤＦ平成明朝体W3" +
                            "*ＤＦ平成明朝体W7" +
                            "*ＤＦ特太ゴシック体" +
                            "*ＤＦ行書体" +
                            "*ARゴシック体M" +
                            "*ARゴシック体S" +
                            "*ARペン楷書体L" +
                            "*ARマッチ体B" +
                            "*ARマーカー体E" +
                            "*AR丸ゴシック体E" +
                            "*AR丸ゴシック体M" +
                            "*AR勘亭流H" +
                            "*AR悠々ゴシック体E" +
                            "*AR教科書体M" +
                            "*AR明朝体L" +
                            "*AR明朝体U" +
                            "*AR楷書体M" +
                            "*AR浪漫明朝体U" +
                            "*AR顏眞楷書体H" +
                            "*MoboGo" +
                            "*MoboGo90" +
                            "*MoboGo90B" +
                            "*MoboGoB" +
                            "*CRＣ＆Ｇブーケ" +
                            "*CRＣ＆Ｇ半古印" +
                            "*****"
        fontNames04 = "*HGひげ文字" +
                            "****"
        fontNames05 = "*イワタ中明朝体V3" +
                            "*イワタ中細明朝体V3" +
                            "*イワタ太明朝体V3" +
                            "*イワタ特太明朝体V3" +
                            "*イワタ細明朝体V3" +
                            "****"
        fontNames06 = "*イワタ中ゴシック体V3" +
                            "*イワタ中丸ゴシック体V3" +
                            "*イワタ中太ゴシック体V3" +
                            "*イワタ太ゴシック体V3" +
                            "*イワタ特太ゴシック体V3" +
                            "*id-懐映体" +
                            "***"
        ' This group holds no names, only its asterisk run; groups 16, 25, 26, 29 and 32 are built
        ' the same way, and groups 11, 18 and 24 are asterisks alone.
        fontNames07 = "" +
                            "****"
        fontNames08 = "*小塚明朝 Pr6N B" +
                            "*小塚明朝 Pr6N EL" +
                            "*小塚明朝 Pr6N H" +
                            "*小塚明朝 Pr6N L" +
                            "*小塚明朝 Pr6N M" +
                            "*小塚明朝 Pr6N R" +
                            "*小塚ゴシック Pr6N EL" +
                            "*小塚ゴシック Pr6N L" +
                            "*梅明朝" +
                            "*梅明朝S3" +
                            "*TT-JTC淡斎古印体「舞」" +
                            "*TT-仙草M" +
                            "*むつき現代明朝スモール" +
                            "*むつき現代明朝ラージ" +
                            "*****"
        fontNames09 = "*小塚ゴシック Pr6N B" +
                            "*小塚ゴシック Pr6N H" +
                            "*小塚ゴシック Pr6N M" +
                            "*小塚ゴシック Pr6N R" +
                            "*TT-JTCウインR8" +
                            "*TT-JTCウインS3" +
                            "*TT-JTCウインS6" +
                            "*TT-JTCウインS8" +
                            "*TT-JTC淡斎草書「濃」" +
                            "*梅ゴシック" +
                            "*梅ゴシックC4" +
                            "*梅ゴシックC5" +
                            "*梅ゴシックO5" +
                            "*梅ゴシックS4" +
                            "*梅ゴシックS5" +
                            "******"
        fontNames10 = "*TT-JTCウインM7" +
                            "*TT-JTCウインM8" +
                            "*TT-JTCナミキ中太楷書" +
                            "*TT-新井行明" +
                            "*TT-曲水B" +
                            "*TT-ｳｲﾝｸｽ-J1-JTCｳｲﾝM1" +
                            "*TT-ｳｲﾝｸｽ-J5-JTCｳｲﾝM5" +
                            "*TT-ｳｲﾝｸｽ-J9-JTCｳｲﾝM9" +
                            "*TT-ｳｲﾝｸｽ-V1-JTCｳｲﾝM1" +
                            "*TT-ｳｲﾝｸｽ-V5-JTCｳｲﾝM5" +
                            "*TT-ｳｲﾝｸｽ-V9-JTCｳｲﾝM9" +
                            "*麗流隷書" +
                            "*******"
        fontNames11 = "*****"
        fontNames12 = "*JJS游明朝体 Pr6N M" +
                            "*JJS游明朝体 Pr6N R" +
                            "*錦源明朝 Light" +
                            "*JJS游ゴシック体 Pr6N R" +
                            "***"
        fontNames13 = "*JJS游ゴシック体 Pr6N B" +
                            "*JJS游ゴシック体 Pr6N M" +
                            "****"
        fontNames14 = "*源ノ明朝" +
                            "*源ノ明朝 ExtraLight" +
                            "*源ノ明朝 Heavy" +
                            "*源ノ明朝 Light" +
                            "*源ノ明朝 Medium" +
                            "*源ノ明朝 SemiBold" +
                            "*源ノ角ゴシック JP ExtraLight" +
                            "*源ノ角ゴシック JP Light" +
                            "*メイリオ" +
                            "****"
        fontNames15 = "*はれのそら明朝" +
                            "*三番明朝" +
                            "**"
        fontNames16 = "" +
                            "****"
        fontNames17 = "*アプリ明朝" +
                            "*アプリ明朝OLD" +
                            "*アプリ明朝UD" +
                            "*****"
        fontNames18 = "****"
        fontNames19 = "*はんなり明朝" +
                            "****"
        fontNames20 = "*游明朝" +
                            "*游明朝 Demibold" +
                            "*游明朝 Light" +
                            "*游ゴシック" +
                            "*游ゴシック Light" +
                            "****"
        fontNames21 = "*游ゴシック Medium" +
                            "****"
        fontNames22 = "*07やさしさアンチック" +
                            "***"
        fontNames23 = "*しっぽり明朝" +
                            "*元陽明朝" +
                            "*元陽明朝90" +
                            "*元陽明朝Orthodox" +
                            "*元陽明朝Orthodox90" +
                            "**"
        fontNames24 = "**"
        fontNames25 = "" +
                            "****"
        fontNames26 = "" +
                            "****"
        fontNames27 = "*JJS游明朝体 Pr6N D" +
                            "******"
        fontNames28 = "*IPA明朝" +
                            "*IPAゴシック" +
                            "*ヒラギノ明朝体2等幅" +
                            "*ヒラギノ明朝体3等幅" +
                            "*ヒラギノ明朝体4等幅" +
                            "*ヒラギノ明朝体5等幅" +
                            "*ヒラギノ明朝体6等幅" +
                            "*ヒラギノ明朝体7等幅" +
                            "*ヒラギノ明朝体8等幅" +
                            "*ヒラギノ角ゴ2等幅" +
                            "*ヒラギノ角ゴ3等幅" +
                            "*ヒラギノ角ゴ4等幅" +
                            "*ヒラギノ角ゴ5等幅" +
                            "*ヒラギノ角ゴ6等幅" +
                            "*ヒラギノ角ゴ7等幅" +
                            "*ヒラギノ角ゴ8等幅" +
                            "******"
        fontNames29 = "" +
                            "****"
        fontNames30 = "*源暎こぶり明朝" +
                            "*源暎こぶり明朝 TTF" +
                            "****"
        fontNames31 = "*源ノ角ゴシック JP Bold" +
                            "*源ノ角ゴシック JP Heavy" +
                            "*源ノ角ゴシック JP Medium" +
                            "*源ノ角ゴシック JP Normal" +
                            "*****"
        fontNames32 = "" +
                            "***********"

        ' Joins all 32 groups in order, so the end run of one group is followed directly by the
        ' leading "*" of the next group's first name.
        fontNamesAll = fontNames01 +
                                    fontNames02 +
                                    fontNames03 +
                                    fontNames04 +
                                    fontNames05 +
                                    fontNames06 +
                                    fontNames07 +
                                    fontNames08 +
                                    fontNames09 +
                                    fontNames10 +
                                    fontNames11 +
                                    fontNames12 +
                                    fontNames13 +
                                    fontNames14 +
                                    fontNames15 +
                                    fontNames16 +
                                    fontNames17 +
                                    fontNames18 +
                                    fontNames19 +
                                    fontNames20 +
                                    fontNames21 +
                                    fontNames22 +
                                    fontNames23 +
                                    fontNames24 +
                                    fontNames25 +
                                    fontNames26 +
                                    fontNames27 +
                                    fontNames28 +
                                    fontNames29 +
                                    fontNames30 +
                                    fontNames31 +
                                    fontNames32

        ' Only groups 01 to 06 go into the ruby list, so a name from group 07 onward appears in
        ' fontNamesAll but not in fontNamesRuby.
        fontNamesRuby = fontNames01 +
                                    fontNames02 +
                                    fontNames03 +
                                    fontNames04 +
                                    fontNames05 +
                                    fontNames06
    End Sub

    Public Function kakkoRubyReplace(ByVal orgline As String)
        'ＡＢＣＤ　１２３４･・・などを
        '半角文字　abcd　1234　半角スペースなどに変換して最後に	＝＜NBSP>
        'に変換する。
        '基本的に見た目の横幅が同じであれば置換する。
        '例：１の場合abcd、ローマ数字は置換不能（文字数が一致しない）
        'おまけで（）のまえに漢字がある場合は（）をルビと解釈して《》に変換する。
        Dim rstr As String
        Dim searchStart As Integer
        Dim searchEnd As Integer
        Dim searchFirst As Integer
        Dim searchSecond As Integer
        Dim orgstr As String
        Dim mStr As String
        Dim myp As Integer
        Dim cnt As Integer
        Dim punch As String
        Dim ii As Integer
        Dim zenkaku As String
        Dim hankaku As String
        ' Characters in this set may not come directly before "（" when a conversion is to happen:
        ' if the preceding character is one of them, the parentheses are kept.
        zenkaku = " 　、。，．・：；？！〕｝〉》」』】≫…‥―" & vbTab
        ' The text inside the parentheses must consist only of characters from this set (kana,
        ' full-width Latin letters, some marks and spaces) to be turned into ruby.
        hankaku = "ぁあぃいぅうぇえぉおかがきぎくぐけげこごさざしじすずせぜそぞただちぢっつづてでとどなにぬねのはばぱひびぴふぶぷへべぺほぼぽまみむめもゃやゅゆょよらりるれろゎわゐゑをん"
        hankaku = hankaku & "ァアィイゥウェエォオカガキギクグケゲコゴサザシジスズセゼソゾタダチヂッツヅテデトドナニヌネノハバパヒビピフブプヘベペホボポマミムメモャヤュユョヨラリルレロヮワヰヱヲンヴ"
        hankaku = hankaku & "ａｂｃｄｅｆｇｈｉｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚ"
        hankaku = hankaku & "ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ"
        hankaku = hankaku & "ー・ヽヾゝゞ丶／″＼" & "　 " & vbTab

        orgstr = orgline
        rstr = ""

        searchStart = 0
        searchEnd = 0
        searchFirst = 0
        searchSecond = 0
        ' Throughout the loop rstr is a character-for-character copy of orgstr up to the current
        ' position, so an index found in orgstr also points at the same character in rstr. An
        ' empty orgline makes the first InStr return 0 and the function returns "".
        Do While Not searchStart > Len(orgstr)
            searchEnd = searchStart
            searchStart = searchStart + 1
            ' Finds the next "（" after the last copied "）"; if there is none, the rest of the line
            ' is appended unchanged and the scan ends.
            searchStart = InStr(searchStart, orgstr, "（")
            If searchStart = 0 Then
                rstr = rstr & Mid(orgstr, searchEnd + 1)
                Exit Do
            End If


            ' Copies everything up to and including the "（", so searchEnd then marks the "（"
            ' position in both strings.
            rstr = rstr & Mid(orgstr, searchEnd + 1, searchStart - searchEnd)
            searchEnd = searchStart
            searchStart = searchStart + 1

            ' If another "（" comes before the matching "）", the text up to that inner "（" is
            ' copied and it becomes the opening bracket. For "ア（イ（ウ）" only "（ウ）" is tested.
            searchFirst = InStr(searchStart, orgstr, "（")
            searchStart = InStr(searchStart, orgstr, "）")
            If searchFirst > 0 And searchFirst < searchStart Then
                rstr = rstr & Mid(orgstr, searchEnd + 1, searchFirst - searchEnd)
                searchEnd = searchFirst
            End If

            ' An opening bracket with no "）" after it leaves the remainder unchanged and ends the
            ' scan.
            If searchStart = 0 Then
                rstr = rstr & Mid(orgstr, searchEnd + 1)
                Exit Do
            End If

            ' Copies through the "）"; searchEnd is now the "（" index and searchStart the "）" index
            ' in both orgstr and rstr.
            rstr = rstr & Mid(orgstr, searchEnd + 1, searchStart - searchEnd)

            'rstr="（漢字）"か調べる。
            If searchEnd > 1 Then
                If (InStr(zenkaku, Mid(orgstr, searchEnd - 1, 1)) = 0) Then
                    mStr = Mid(orgstr, searchEnd + 1, searchStart - searchEnd - 1)
                    myp = 1
                    ' Each inner character is checked in turn; the first one outside hankaku ends
                    ' the test. The brackets are replaced only when the last character passes.
                    ' Example: "漢字（かんじ）" becomes "漢字《かんじ》", "字（注）" stays as is, and "字（）" stays
                    ' because the loop never runs for empty content.
                    Do While Not myp > Len(mStr)
                        If InStr(hankaku, Mid(mStr, myp, 1)) <> 0 Then
                            If myp = Len(mStr) Then
                                '漢字だけの場合
                                Mid(rstr, searchEnd, 1) = "《"
                                Mid(rstr, searchStart, 1) = "》"
                                cnt = cnt + 1
                            End If
                        Else
                            Exit Do
                        End If
                        myp = myp + 1
                    Loop
                End If
            End If
        Loop

        Return (rstr)
    End Function

    ''' <summary>
    ''' Builds a new string one character at a time, so c1 is only ever compared with a single
    ''' character; a c1 longer than one character never matches. c2 may be any length, including "".
    ''' Empty str gives "".
    ''' </summary>
    Public Function xReplace(ByVal str As String,
                    ByVal c1 As String,
                    ByVal c2 As String) As String
        'strの中にあるC1をC2に全部変換
        '文字数が変わってもOK
        Dim r As String
        Dim myChar As String
        Dim myL As Integer

        r = ""
        For myL = 1 To Len(str)
            myChar = Mid(str, myL, 1)
            If myChar = c1 Then
                r = r & c2
            Else
                r = r & myChar
            End If
        Next
        Return r
    End Function

    'ルビを削除する
    Public Function removeRuby(ByVal str) As String
        '《》で囲まれたところをすべて削除
        Dim i As Integer
        Dim flag As Integer
        Dim myR As String

        flag = 0
        myR = ""
        For i = 1 To Len(str)
            If Mid(str, i, 1) = "《" Then
                flag = 1
            Else
                If Mid(str, i, 1) = "》" Then
                    flag = 0
                Else
                    If flag = 1 Then
                        GoTo nextLine
                    End If
                    myR = myR & Mid(str, i, 1)
                End If
            End If

nextLine:
        Next

        Return (myR)
    End Function

    'コメントを削除する
    Public Function removeChuuki(ByVal str) As String
        '[＃]で囲まれたところをすべて削除
        Dim i As Integer
        Dim flag As Integer
        Dim myR As String

        flag = 0
        myR = ""
        For i = 1 To Len(str)
            If Mid(str, i, 2) = "［＃" Then
                flag = 1
                i = i + 1
            Else
                If flag = 1 Then
                    If Mid(str, i, 1) = "］" Then
                        flag = 0
                        GoTo nextLine
                    End If
                    If flag = 1 Then
                        GoTo nextLine
                    End If
                End If
                myR = myR & Mid(str, i, 1)
            End If

nextLine:
        Next i

        Return (myR)
    End Function

    'その位置にある縦中横を探す
    Public Function getTatechuuyokoPtr(ByVal ll, ByVal cc) As Integer
        '返り値は縦中横配列の添字
        '見つからなかった場合は-1を返す

        Dim i As Integer
        Dim myS As Integer
        Dim myE As Integer

        myS = line(ll).chuukiTopIndex
        myE = line(ll + 1).chuukiTopIndex

        For i = myS To myE - 1
            If chuuki(i).endPos = cc Then
                If chuuki(i).mode = 2 Then
                    Return (i)
                End If
            End If
        Next

        Return (-1)
    End Function

    'メンクーコマンドかを返す
    Public Function isMenkuten(ByVal str As String) As Boolean
        '正しい形式のメンクーコマンドならTrueを返す
        '名称がなくても可　例01-01 ★01-01-中央寄せ★
        '必ず改ページが入る。

        If Len(str) < 5 Or Len(str) > 7 Then
            Return (False)
        End If
        If Left(str, 1) <> "1" And Left(str, 1) <> "2" Then
            Return (False)
        End If
        If Mid(str, 2, 1) <> "-" Then
            Return (False)
        End If
        If InStr(Mid(str, 3), "-") = 0 Then
            Return (False)
        End If

        Return (True)
    End Function

    'リールビュー上の表示位置をアオゾラ文庫の位置に変換する
    Public Function viewYYPosition(ByVal ll As Integer, ByVal mm As Integer) As Integer
        'mm=表示位置
        'll=表示行
        Dim myL As Integer
        Dim i As Integer
        Dim str01 As String
        Dim ruby As Integer
        Dim in012 As Integer
        Dim myTotal As Integer
        Dim teraPos As Integer

        If ll < 0 Then ll = 0

        'まず表示行をセット
        str01 = selectVeiwerLineString(ll)

        myTotal = 0
        ' Only the first matching note at a position is counted, because the inner loop exits on
        ' the first match.
        For teraPos = 1 To mm
            ruby = 1
            For i = line(ll).chuukiTopIndex To line(ll).chuukiTopIndex + line(ll).chuukiNum - 1
                If (teraPos = chuuki(i).topPos And chuuki(i).mode <> 0) Then
                    ruby = Len(chuuki(i).dataStr)
                    Exit For
                End If
            Next
            'ルビがあれば無視
            myTotal = myTotal + ruby
            If myTotal >= mm Then
                Exit For
            End If
        Next

        Return (teraPos)

    End Function

    '指定行を読む
    Public Function selectVeiwerLineString(ByVal ll As Integer) As String
        '指定行のデータを読む

        Dim tStr As String
        Dim myS As String
        Dim ini As Integer
        Dim ruby As String
        Dim i As Integer

        If ll < 0 Then ll = 0

        tStr = ""
        For ini = 1 To Len(line(ll).dataStr)
            myS = Mid(line(ll).dataStr, ini, 1)

            '縦中横またはルビがある場合
            ruby = ""
            For i = line(ll).chuukiTopIndex To line(ll).chuukiTopIndex + line(ll).chuukiNum - 1
                If (ini = chuuki(i).topPos And chuuki(i).mode <> 0) Then
                    ruby = chuuki(i).dataStr
                    Exit For
                End If
            Next

            If ruby = "" Then
                tStr = tStr & myS
            Else
                ' When the anchoring character is a full-width or half-width space, the note text
                ' takes its place instead of following it. So a space at a note position
                ' contributes only the note's length, the same way viewYYPosition counts it.
                If myS = "　" Or myS = " " Then
                    tStr = tStr & ruby
                Else
                    tStr = tStr & myS & ruby
                End If
            End If
        Next ini

        If nonAozora = False Then
            '／″の後ろの半角スペースを復活
            tStr = Replace(tStr, "／″", "／″＼")
        End If
        Return (tStr)
    End Function

    Public Function accumlativeLineLength(ByVal lll As Integer) As Integer
        'バッファの先頭からlll行までの文字数を返す
        Dim i As Integer

        If buffTopLineNumber >= lll Then
            Exit Function
        End If

        accumlativeLineLength = 0
        For i = buffTopLineNumber To lll - 1
            accumlativeLineLength = accumlativeLineLength + Len(line(i).dataStr)
        Next
    End Function

    ''' <summary>
    ''' Starting from the character offset baseB + hotPos, it walks backward and adds one
    ''' lineChrCount value per step until the sum reaches the length of kakkoString. It returns the
    ''' number of steps taken. If the sum never gets there, the loop ends and Len(kakkoString)+1 is
    ''' returned; an empty kakkoString returns 1.
    ''' </summary>
    Public Function posLength(ByVal kakkoString As String, ByVal hotPos As Integer) As Integer
        '表示行に（）の中が何行にわたっているか？
        'kakkoString=スタートからの文字列
        'hotPos=（の位置
        Dim i As Integer
        Dim cnt As Integer

        cnt = 0

        cnt = 0

        Dim baseB As Integer

        baseB = accumlativeLineLength(lPtr)

        For i = 1 To Len(kakkoString)
            cnt = cnt + lineChrCount(baseB + hotPos - i + 1)
            If cnt >= Len(kakkoString) Then
                Exit For
            End If
        Next

        Return (i)
    End Function

    ''' <summary>
    ''' Returns 0 for anything that is not exactly one character. Characters in the "｡" to "ﾟ" range
    ''' count as 1. Other characters below "Ⅰ" count as 1 only when their Asc value is between 0 and
    ''' 255. Everything else counts as 2.
    ''' </summary>
    Public Function fHanOrZen(ByVal myString As String) As Integer
        '半角文字なら1、全角文字なら2

        If Len(myString) = 1 Then
            If myString >= "｡" And myString <= "ﾟ" Then
                Return (1)
            ElseIf myString < "Ⅰ" Then
                If Asc(myString) >= 0 And Asc(myString) <= 255 Then
                    Return (1)
                Else
                    Return (2)
                End If
            Else
                Return (2)
            End If
        Else
            Return (0)
        End If
    End Function

    ''' <summary>
    ''' Uses the same per-character classification as fHanOrZen, added up over the string. For
    ''' example, "Aあ" gives 1 + 2 = 3. An empty string gives 0.
    ''' </summary>
    Public Function fCountStringBytes(ByVal str As String) As Integer
        ' 半角文字数 (1バイト) として文字列の長さを返す

        Dim i As Integer
        Dim myChar As String
        fCountStringBytes = 0
        For i = 1 To Len(str)
            myChar = Mid(str, i, 1)
            If myChar >= "｡" And myChar <= "ﾟ" Then
                fCountStringBytes = fCountStringBytes + 1
            ElseIf myChar < "Ⅰ" Then
                'Asc(2byte)だと一部の漢字を半角としていまう
                If Asc(myChar) >= 0 And Asc(myChar) <= 255 Then
                    fCountStringBytes = fCountStringBytes + 1
                Else
                    fCountStringBytes = fCountStringBytes + 2
                End If
            Else
                fCountStringBytes = fCountStringBytes + 2
            End If
        Next

    End Function

    ''' <summary>
    ''' Counts runs of exactly two consecutive one-column characters, judged by fHanOrZen, so any
    ''' half-width character counts, not only digits. Runs of one or of three or more add nothing.
    ''' Example: "あ12い345う67" gives 2. When xchkTateChuuYokoNum is False the result is 0 without
    ''' scanning.
    ''' </summary>
    Public Function count2KetaHankaku(ByVal str As String)
        'strの中に連続する半角数字が2つあったときcount+1を返す
        Dim i As Integer
        Dim count As Integer

        count2KetaHankaku = 0

        If xchkTateChuuYokoNum = False Then
            Exit Function
        End If

        count = 0
        For i = 1 To Len(str)
            If fHanOrZen(Mid(str, i, 1)) = 1 Then
                count = count + 1
            Else
                If count = 2 Then
                    count2KetaHankaku = count2KetaHankaku + 1
                End If
                count = 0
            End If
        Next i

        ' A run that reaches the end of the string has no following two-column character to close
        ' it, so it is checked here after the loop.
        If count = 2 Then
            count2KetaHankaku = count2KetaHankaku + 1
        End If

    End Function

    ''' <summary>
    ''' GetAttr raises an error for a path that does not exist, and On Error sends that case to L0,
    ''' which returns -1. Otherwise the Directory bit decides between 0 and 1.
    ''' </summary>
    Public Function Exists(ByVal strPathName As String) As Integer
        'strPathName : ファイル名 (フォルダ名) のパス
        'Return Integer 0:フォルダ 1:ファイル -1:存在なし

        On Error GoTo L0
        If GetAttr(strPathName) And FileAttribute.Directory Then
            Exists = 0      'フォルダだった場合 0 をセット
        Else
            Exists = 1      'ファイルだった場合 1 をセット
        End If
        Exit Function

L0:
        Exists = -1
        Exit Function
    End Function

    Public Function toCharacter(ByVal lineNum As Integer) As Integer

        Try

            toCharacter = 0
            If lineNum = Nothing Then
                toCharacter = 1
            Else

                Dim i As Integer
                For i = 0 To lineNum - 1
                    toCharacter = toCharacter + line(i).dataStr.Length
                Next
                toCharacter = toCharacter + 1
            End If
        Catch
            toCharacter = 1
        End Try

    End Function

    Public Function toLine(ByVal characterNum As Integer) As Integer

        Dim sumMoji As Integer
        sumMoji = 0

        toLine = 0

        If characterNum = 1 Then
            toLine = 0
            Exit Function
        End If

        lastLine = lastLine

        Do While sumMoji < characterNum

            sumMoji = sumMoji + line(toLine).dataStr.Length
            ' Stops at lastLine even if the sum is still short, so after the final decrement the
            ' result never goes past lastLine.
            If toLine >= lastLine Then
                toLine = toLine + 1
                Exit Do
            End If

            toLine = toLine + 1

        Loop
        toLine = toLine - 1

        If toLine > 0 Then
            '同じレベルを見つける　00100-00104を下に置くとき、今の00100-00104が00100-00105であればその一つ前を返す
            Dim tL_mae As Integer
            ' tL_mae is the first index of the lineSize block that holds line toLine-1. Example:
            ' lineSize 5 and toLine 8 give tL_mae 5.
            tL_mae = Int((toLine - 1) / lineSize) * lineSize

            Dim i As Object
            ' Walks back from toLine to tL_mae+1 and stops at the first line before i that is not
            ' empty.
            For i = toLine To tL_mae + 1 Step -1
                If line(i - 1).dataStr <> "" Then
                    Exit For
                End If
            Next
            ' When no non-empty line is found, the For loop ends with i one step below its bound,
            ' which equals tL_mae. So when lines tL_mae to toLine-1 are all empty, the result
            ' moves to the start of the block.
            If i = tL_mae Then
                toLine = i
            End If

        End If

        Exit Function

    End Function

    ''' <summary>
    ''' Stores the start line and the four bookmarks as character offsets, which toLine can turn
    ''' back into line indexes later. A bookmark value of -1 means it is unset and is kept as -1.
    ''' </summary>
    Public Sub saveStartlineAndShioi()
        startCharacterPos = toCharacter(startLine)
        Dim i As Integer
        For i = 0 To 3
            If shiori(i) = -1 Then
                shioriCharacterPos(i) = -1
            Else
                shioriCharacterPos(i) = toCharacter(shiori(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reverse of saveStartlineAndShioi: each stored offset is turned back into a line with toLine,
    ''' and -1 stays -1.
    ''' </summary>
    Public Sub loadStartlineAndShiori()
        startLine = toLine(startCharacterPos)
        Dim i As Integer
        For i = 0 To 3
            If shioriCharacterPos(i) = -1 Then
                shiori(i) = -1
            Else
                shiori(i) = toLine(shioriCharacterPos(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Does everything hideAndCloseWindows2 does and also hides cForm24 and cForm25.
    ''' </summary>
    Public Sub hideAndCloseWindows()
        Call hideAndCloseWindows2()
        cForm24.Hide()
        cForm25.Hide()
    End Sub

    ''' <summary>
    ''' The c-prefixed instances are only hidden, so they stay in existence; the others are closed.
    ''' </summary>
    Public Sub hideAndCloseWindows2()
        cForm2.Hide()
        cform31.Hide()
        Form3.Close()
        Form4.Close()
        cForm5.Hide()
        Form6.Close()
        Form7.Close()
        Form8.Close()
        Form9.Close()
        Form10.Close()
        Form11.Close()
        cForm12.Hide()
        Form14.Close()
        Form15.Close()
        Form17.Close()
        Form18.Close()
        Form19.Close()
        cForm20.Hide()
        Form21.Close()
        Form23.Close()
        Form28.Close()
    End Sub

    ''' <summary>
    ''' True for "Vista" and for "new". "new" also covers NT 5.x versions with a minor number of 2
    ''' or more, and NT majors of 7 and above.
    ''' </summary>
    Public Function isVista() As Boolean

        If WindowsVersion() = "Vista" Or WindowsVersion() = "new" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function isXP() As Boolean

        If WindowsVersion() = "XP" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Maps Environment.OSVersion to a short label. Any NT version not matched by a specific case
    ''' falls through to "new". Platforms other than the three handled, such as Unix, return "（不明）".
    ''' </summary>
    Public Function WindowsVersion() As String
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32Windows
                ' Windows 95/98/Me系のOSの場合

                Return "old"

            Case PlatformID.Win32NT
                ' Windows NT系のOSの場合

                Select Case Environment.OSVersion.Version.Major

                    Case 3
                        ' Windows NT 3.1
                        Return "NT"
                    Case 4
                        ' Windows NT 4.0
                        Return "NT"

                    ' A minor version other than 0 or 1 returns nothing here, so it falls out of
                    ' the Select and gets "new".
                    Case 5 'Windows 2000/XP

                        If Environment.OSVersion.Version.Minor = 0 Then
                            ' Windows 2000
                            Return "2000"
                        ElseIf Environment.OSVersion.Version.Minor = 1 Then
                            ' Windows XP
                            Return "XP"
                        End If

                    Case 6 'Windows Vista以降

                        If Environment.OSVersion.Version.Minor = 0 Then
                            ' Windows Vista
                            Return "Vista"
                        End If

                End Select

                Return "new"
            Case PlatformID.Win32S
                ' Win32s（Windows 3.1 上で動作）の場合

                Return "Win32s"
        End Select

        Return "（不明）"
    End Function

    ''' <summary>
    ''' Picks the "off" magnifier button image for buttonSize 20, 40 or 60, and a fourth image for
    ''' any other size. It then recomputes the cursor and moves focus back to PictureBox1.
    ''' </summary>
    Public Sub resetMouseCursor()

        If buttonSize = 20 Then
            Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_off
        ElseIf buttonSize = 40 Then
            Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_off_L
        ElseIf buttonSize = 60 Then
            Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_off_L3
        Else
            Form1.btnLupe.BackgroundImage = My.Resources.button_lupe_off_L15
        End If
        changeMouseCursor()

        Form1.PictureBox1.Focus()

    End Sub

    ' アイコンのデータからカーソルを作る (Handle のカーソルは Mono では使えない)
    Private Function iconCursor(ByVal ic As Icon) As Cursor
        Dim ms As New System.IO.MemoryStream
        ' Position must be reset to 0 after saving, or the Cursor constructor would read from the
        ' end of the stream.
        ic.Save(ms) : ms.Position = 0
        Return New Cursor(ms)
    End Function

    ''' <summary>
    ''' The cursor is chosen in a fixed order of priority: auto-hide, then magnifier mode, then
    ''' touch-panel mode, then mouse mode. Each earlier case exits before the later ones are tested.
    ''' </summary>
    Public Sub changeMouseCursor()

        Dim gPos As Point = Cursor.Position
        Dim mPos As Point = Form1.PointToClient(gPos)
        Dim posX As Integer = mPos.X
        Dim posY As Integer = mPos.Y
        Dim formSize As Size = Form1.ClientSize

        If cursorAutoHide = True And cursorHideFlag = True Then
            Form1.Cursor = iconCursor(My.Resources.invisible)
            Exit Sub
        End If

        If lupeMode = True Then
            If touchPanelMode = True And mousePointerInvisible = True Then
                Form1.Cursor = Nothing
            Else
                Form1.Cursor = iconCursor(My.Resources.lupe)
            End If
            Exit Sub
        End If

        If touchPanelMode = True Then 'タッチパネルモード
            If mousePointerInvisible = True Then
                Form1.Cursor = iconCursor(My.Resources.invisible)
                Exit Sub
            End If

            ' In touch-panel mode the client area is split at its horizontal middle. Example: with
            ' a width of 800, an X of 300 gets the left icon.
            If posX < formSize.Width / 2 Then
                Form1.Cursor = iconCursor(My.Resources.left)
            Else
                Form1.Cursor = iconCursor(My.Resources.right)
            End If

        Else
            'マウス操作モード
            'ボタンのある付近ならポインタ
            If posY <= cForm22.btnPause.Height Then
                Form1.Cursor = Cursors.Default
                Exit Sub
            End If

            If wPageMode = 0 Then
                If posX < Form1.PictureBox1.Left + leftMargin Then
                    Form1.Cursor = iconCursor(My.Resources.leftside)
                ElseIf posX >= Form1.PictureBox1.Right - leftMargin Then
                    Form1.Cursor = iconCursor(My.Resources.rightside)
                Else
                    Form1.Cursor = Cursors.Default
                End If
            Else
                ' When wPageMode is nonzero the left edge zone is measured from PictureBox7, while
                ' the right edge zone is still measured from PictureBox1.
                If posX < Form1.PictureBox7.Left + leftMargin Then
                    Form1.Cursor = iconCursor(My.Resources.leftside)
                ElseIf posX >= Form1.PictureBox1.Right - leftMargin Then
                    Form1.Cursor = iconCursor(My.Resources.rightside)
                Else
                    Form1.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub
End Module
