' Converts an HTML file at currentFilePath into plain text with ［＃…］ annotations, ｜《》 ruby and
' line breaks, and writes it to tempFilePath in code page 932. HTMLProcess does all the work as a
' chain of passes over one string. It detects the encoding from the raw bytes and re-reads the
' file as text, then applies literal replacements and translates each tag in one scan. It then
' strips comments, pre blocks, styles, selected spans, scripts and decoration markers, and a final
' pass turns the remaining tags into line breaks. Marker characters (∮, ∃, ≡, ∫) carry layout
' hints between passes and are resolved at the end, so source text that contains them can be
' altered as well.
Option Explicit On
Imports System.IO
Imports System.Text
Module Module6

    ''' <summary>
    ''' Module-level copy of the scan position in the final tag pass, set at the top of each of its
    ''' iterations. Being module-level, it keeps its last value after HTMLProcess returns or throws.
    ''' </summary>
    Private ptrxxx As Integer
    ''' <summary>
    ''' Holds the "*tag*###*name*" pair built for the most recent tag in the final tag pass, for
    ''' example *p class= x *###*p*. Each tag overwrites it.
    ''' </summary>
    Private textxxx As String

    ''' <summary>
    ''' Has no declared return type, so it returns Object. Callers get 1 when the converted text was
    ''' written to tempFilePath, and 0 when the file is missing or any step inside the Try throws.
    ''' Every pass reads tempText and rebuilds it through result1, so each pass sees only what the
    ''' previous one produced. Their order matters: rp and title content must already be comments
    ''' before the comment pass, and the ruby cleanup relies on tags the tag scan re-emitted.
    ''' </summary>
    Public Function HTMLProcess()
        Dim tempText As String
        ' All four are Integer. The scan passes below share them: PTR marks the start of text not
        ' yet copied, aroundPTR the search position, PTR1 (or pn in the span passes) whether the
        ' pass is outside (0) or inside (1) an opened tag or block, and PTR2 the length of the
        ' current tempText. Each pass resets the ones it uses before it starts.
        Dim aroundPTR, PTR, PTR1, PTR2 As Integer
        ' Exists is expected to return 1 for a present file. Any other value shows the path in an
        ' error box and returns 0 before anything is read or written.
        If Exists(currentFilePath) <> 1 Then
            MessageBox.Show("ファイルが見つかりません　" + vbCrLf + vbCrLf + currentFilePath + "　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            HTMLProcess = 0
            Exit Function
        End If
        'ファイルからバイナリ読込() …………　ファイルの内容をそのまま読み込む
        Dim fs As FileStream = New FileStream(currentFilePath, FileMode.Open, FileAccess.Read)
        ' The upper bound is Length - 1, so the array holds exactly the file's bytes, and an empty
        ' file gives an empty array. These reads run before the Try, so an exception here, such as
        ' a length that does not fit in Integer, reaches the caller instead of the message box.
        Dim b(CType(fs.Length - 1, Integer)) As Byte
        ' The raw bytes serve only for encoding detection by GetCode; only the CodePage of its
        ' result is used. The text itself is read again below through a StreamReader.
        fs.Read(b, 0, b.Length)
        fs.Close()

        'コードを判別する()　……　文字コードを判別する
        Dim code As Encoding = GetCode(b)
        Dim line As String
        Try
            'ＨＴＭＬ読込
            Dim strTextBuilder As New StringBuilder()
            ' This compares the code page of the detected Encoding. Anything other than
            ' these three is read as Shift_JIS.
            Select Case code.CodePage
                Case 51932
                    line = "euc-jp"
                Case 50220
                    line = "iso-2022-jp"
                Case 65001
                    line = "utf-8"
                Case Else
                    line = "Shift_Jis"
            End Select
            ' The file is opened a second time by path and decoded with the encoding named in the
            ' Select above. The bytes read earlier are not reused.
            Dim src As New StreamReader(currentFilePath, System.Text.Encoding.GetEncoding(line))
            Do Until src.Peek < 0
                ' ReadLine accepts CR, LF or CRLF endings, and each line is re-terminated with
                ' vbCrLf, so every later pass can treat vbCrLf as the only line break. RTrim drops
                ' trailing spaces from each line, and the loop stops when Peek returns -1 at end
                ' of stream.
                strTextBuilder.Append(RTrim(src.ReadLine) & vbCrLf)
            Loop
            src.Close()
            ' Tag names are wrapped in * so the final pass can test membership with InStr on
            ' "*name*". "*p*" matches, but "*pre*" or "*b*" does not, because the delimiters stop
            ' prefix hits. A tag found here only guarantees that the output ends in a line break
            ' at that point.
            Dim neverEndTagList As String = "*p*/p*title*/title*center*/center*hr*ul*/ul*li*ol*/ol*dl*/dl*dt*dd*menu*/menu*table*/table*td*/td*td*/td*th*/th*caption*/caption*h1*h2*h3*h4*h5*h6*/h1*/h2*/h3*/h4*/h5*/h6*"
            ' Tags here make the final pass ensure a blank line, two line breaks, before what
            ' follows. hr is also in neverEndTagList, which is tested first, so hr only ever gets
            ' the single-break rule.
            Dim canEndTagList As String = "*blockquote*/blockquote*hr*t-pb*"

            ' Tabs go first, so the indentation handling further down only has to deal with
            ' spaces.
            strTextBuilder.Replace(vbTab, "")
            tempText = strTextBuilder.ToString
            ' Bare lowercase <h1> to <h5> openers are removed outright, so the heading branches of
            ' the tag scan only see heading tags that carry attributes or other casing. The
            ' closers stay and later act as line breaks through neverEndTagList.
            tempText = Replace(tempText, "<h1>", "")
            tempText = Replace(tempText, "<h2>", "")
            tempText = Replace(tempText, "<h3>", "")
            tempText = Replace(tempText, "<h4>", "")
            tempText = Replace(tempText, "<h5>", "")
            ' Ruby is rewritten into ｜base《reading》 form: the ruby opener becomes ｜, rt becomes
            ' 《》, and rp becomes an HTML comment so the comment pass removes its parentheses. For
            ' example, <ruby>漢字<rp>(</rp><rt>かんじ</rt><rp>)</rp></ruby> turns into
            ' ｜漢字<!--(-->《かんじ》<!--)--></ruby>. After the comment pass and the final tag pass it
            ' ends as ｜漢字《かんじ》.
            tempText = Replace(tempText, "<ruby>", "｜")
            tempText = Replace(tempText, "</rubyY>", "")
            tempText = Replace(tempText, "<RUBY>", "｜")
            tempText = Replace(tempText, "</RUBYY>", "")
            tempText = Replace(tempText, "<rt>", "《")
            tempText = Replace(tempText, "</rt>", "》")
            tempText = Replace(tempText, "<RT>", "《")
            tempText = Replace(tempText, "</RT>", "》")
            tempText = Replace(tempText, "<rp>", "<!--")
            tempText = Replace(tempText, "</rp>", "-->")
            tempText = Replace(tempText, "<RP>", "<!--")
            tempText = Replace(tempText, "</RP>", "-->")
            ' Title content is wrapped in a comment the same way, so the comment pass removes it
            ' before output.
            tempText = Replace(tempText, "<title>", "<!--")
            tempText = Replace(tempText, "</title>", "-->")
            tempText = Replace(tempText, "<TITLE>", "<!--")
            tempText = Replace(tempText, "</TITLE>", "-->")
            ' These class prefixes are replaced only up to the open quote of the class value, so a
            ' fragment such as "> is left behind. The tag scan turns that fragment into an empty
            ' tag, which the final pass discards, so only the inserted breaks and full-width
            ' spaces remain.
            tempText = Replace(tempText, "<div class=""novel_title", "<br><br><br>　　<")
            tempText = Replace(tempText, "<div class=""novel_subtitle", "<br><br>　　<")
            tempText = Replace(tempText, "<div class=""novel_writername", "　　 <")
            ' Closing the tag early leaves the rest of its attribute text inside the tag, where
            ' the tag scan ignores it. Only the appended <br> and line break take effect.
            tempText = Replace(tempText, "novel_view"">", "><br>" + vbCrLf)
            ' Class values ending in Body, Base, Block or Title, with the first letter in either
            ' case, get the same early close plus a ∮ placeholder. For example, <div
            ' class="mainBody"> becomes <div class="main>∮<br> and a line break. ∮ is ordinary
            ' text to every pass until it is deleted near the end, so it leaves no trace in the
            ' output.
            tempText = Replace(tempText, "Body"">", ">∮<br>" + vbCrLf)
            tempText = Replace(tempText, "Base"">", ">∮<br>" + vbCrLf)
            tempText = Replace(tempText, "Block"">", ">∮<br>" + vbCrLf)
            tempText = Replace(tempText, "Title"">", ">∮<br>" + vbCrLf)
            tempText = Replace(tempText, "body"">", ">∮<br>" + vbCrLf)
            tempText = Replace(tempText, "base"">", ">∮<br>" + vbCrLf)
            tempText = Replace(tempText, "block"">", ">∮<br>" + vbCrLf)
            tempText = Replace(tempText, "title"">", ">∮<br>" + vbCrLf)
            ' Whole opening tags of these classes are replaced, so only breaks remain of them,
            ' plus two full-width spaces for novel_pn.
            tempText = Replace(tempText, "<div class=""novel_pn"">", "<br><br>　　")
            tempText = Replace(tempText, "<div class=""novel_p"">", "<br>" + vbCrLf)
            tempText = Replace(tempText, "<div class=""novel_ex"">", "<br><br>")
            ' A span of any novel_ class is preceded by a break and two ∮ placeholders. The rest
            ' of its tag stays after the inserted "<" for the tag scan.
            tempText = Replace(tempText, "<span class=""novel_", "<br>∮∮<")
            ' Each <p> gains a <br> before it and a ∮ after it. The <p> itself survives to the
            ' final pass, where it is in neverEndTagList.
            tempText = Replace(tempText, "<p>", "<br><p>∮")
            tempText = Replace(tempText, "<div class=""entry_body"">", "<br><br>" + vbCrLf)

            ' Case variants of the br tag are folded to lowercase, so the literal <br> patterns in
            ' the next replacements and in join mode can match. The self-closing form with a space
            ' is reduced to <br>.
            tempText = Replace(tempText, "<BR", "<br")
            tempText = Replace(tempText, "<Br", "<br")
            tempText = Replace(tempText, "<br />", "<br>")
            ' Replace works left to right without overlap, so each pair gains one ∮: <br><br>
            ' becomes <br>∮<br>, while <br><br><br> becomes <br>∮<br><br>.
            tempText = Replace(tempText, "<br><br>", "<br>∮<br>")

            ' Line-joining mode removes single breaks so wrapped source lines run together.
            ' Blank-line breaks and breaks before a space or a NoJoinCharacters character survive.
            ' Double breaks are first parked as ∫∫ and protected single breaks as ≡; then every
            ' other <br> is deleted and both markers turn back into <br>. Any ≡ or ∫ already in
            ' the source also becomes <br> here.
            If xchkClipJoinFlag Then
                tempText = Replace(tempText, "<br>∮<br>", "∫∫")
                tempText = Replace(tempText, "<br><br>", "∫∫")
                ' After the previous steps, <br>∮<br><br> has become ∫∫<br>, and this line makes
                ' it ∫∫∫, which is three breaks after restoration. So a <br> right after a parked
                ' pair is kept rather than joined.
                tempText = Replace(tempText, "∫<br>", "∫∫")
                Dim lp1 As Integer
                Dim kk As String
                ' Loops once per character of NoJoinCharacters with a half-width and a full-width
                ' space appended; Mid is 1-based.
                For lp1 = 1 To Len(NoJoinCharacters + " 　")
                    kk = Mid(NoJoinCharacters + " 　", lp1, 1)
                    tempText = Replace(tempText, "<br>" + kk, "≡" + kk)
                Next
                tempText = Replace(tempText, "<br>", "")
                tempText = Replace(tempText, "≡", "<br>")
                tempText = Replace(tempText, "∫", "<br>")
            End If

            ' Only the exact form <sub class="kaeriten">X</sub>, with X one character of
            ' kaeritenCharacters, is rewritten to ［＃X］. The InStr test just skips the loop when no
            ' such tag exists, and other sub tags reach the tag scan unchanged.
            If InStr(tempText, "<sub class=""kaeriten"">") > 0 Then
                Dim lp1 As Integer
                Dim kk As String
                For lp1 = 1 To Len(kaeritenCharacters)
                    kk = Mid(kaeritenCharacters, lp1, 1)
                    tempText = Replace(tempText, "<sub class=""kaeriten"">" + kk + "</sub>", "［＃" + kk + "］")
                Next
            End If
            ' Same rewrite for the <small><sub>X</sub></small> form, entered only when <small>
            ' occurs at all.
            If InStr(tempText, "<small>") > 0 Then
                Dim lp1 As Integer
                Dim kk As String
                For lp1 = 1 To Len(kaeritenCharacters)
                    kk = Mid(kaeritenCharacters, lp1, 1)
                    tempText = Replace(tempText, "<small><sub>" + kk + "</sub></small>", "［＃" + kk + "］")
                Next
            End If

            ' result1 is the output buffer of every following pass. Before a pass reuses it, its
            ' content is copied into tempText and it is cleared by setting Length to 0.
            Dim result1 As New StringBuilder
            ' Set to "g" while a gothic font marker is open, so the next /font or /t-font can emit
            ' the matching </@> closer. Otherwise such a closer is re-emitted as an ordinary tag.
            Dim lineWork As String = ""
            ' Stacks of closing annotations for div, sup and sub, each with indices 0 to 10. A
            ' push increments the counter before storing, so slot 0 is never written and at most
            ' ten open levels fit; an eleventh indexes past the array and ends in the Catch. Every
            ' opener pushes, storing "" when its class is not recognised, so its closer emits
            ' nothing.
            Dim divStack(10) As String
            Dim ndivStack As Integer = 0
            Dim supStack(10) As String
            Dim nsupStack As Integer = 0
            Dim subStack(10) As String
            Dim nsubStack As Integer = 0
            Dim PTR11, PTR12 As Integer
            ' kyori is the current indent in characters and kyori2 the hanging-indent value. Both
            ' live across tags, so a br or t-pb tag with only indent= reuses the last start=
            ' value. marginLeft and chitsuki hold the burasage and chitsuki_ numbers.
            Dim kyori, kyori2 As Integer
            Dim marginLeft, chitsuki As Integer

            Dim workLine As String
            ' Tag scan: with PTR1 = 0 it copies text up to the next "<", and with PTR1 = 1 it
            ' reads to the next ">" and appends a translation of the tag. A recognised tag is
            ' replaced by annotation text and jumps to endp; any other tag is re-emitted in
            ' normalised form and jumps to nextChar.
            aroundPTR = 1
            PTR1 = 0
            PTR2 = Len(tempText)
            PTR = 1
            kyori = 0
            While aroundPTR <= PTR2
                If PTR1 = 0 Then
                    ' PTR11 keeps the position of this "<" into the next iteration, where the tag
                    ' text is cut out between it and the ">".
                    PTR11 = InStr(PTR, tempText, "<", CompareMethod.Binary)
                    If PTR11 = 0 Then
                        ' No further tag: the remainder is copied and the scan ends.
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    workLine = Mid(tempText, PTR, PTR11 - PTR)
                    workLine = Replace(workLine, vbCrLf + "                <", "<" + vbCrLf)
                    workLine = Replace(workLine, vbCrLf + "        <", "<" + vbCrLf)
                    workLine = Replace(workLine, vbCrLf + "    <", "<" + vbCrLf)
                    workLine = Replace(workLine, vbCrLf + "  <", "<" + vbCrLf)
                    workLine = Replace(workLine, vbCrLf + " <", "<" + vbCrLf)
                    result1.Append(workLine)
                    aroundPTR = PTR11
                    PTR1 = 1
                Else
                    ' A "<" with no later ">" ends the scan, and the text from that "<" on is not
                    ' copied to result1.
                    PTR12 = InStr(aroundPTR, tempText, ">", CompareMethod.Binary)
                    If PTR12 = 0 Then Exit While
                    PTR = PTR12 + 1
                    ' Takes the text between "<" and ">", lowercases it, trims spaces and
                    ' collapses each pair of spaces into one. It then turns double quotes into
                    ' spaces, so attribute values can be tested with plain InStr. Example: <DIV
                    ' class="jisage_3"> gives div class= jisage_3 with a trailing space. Because
                    ' re-emitted tags use this form, later passes see these tags in lowercase and
                    ' without quotes.
                    Dim kt As String = Mid(tempText, PTR11 + 1, PTR - PTR11 - 2).ToLower.Trim(" "c).Replace("  ", " ")
                    kt = Replace(kt, """", " ")
                    ' Ruby base openers in these four forms all become ｜. Their closers are
                    ' re-emitted, and the ruby cleanup after the tab step rewrites or drops them.
                    If kt = "!rb" Then
                        kt = "｜"
                    ElseIf kt = "rb" Then
                        kt = "｜"
                    ElseIf kt = "t-rb" Then
                        kt = "｜"
                    ElseIf kt = "t-r" Then
                        kt = "｜"
                    ElseIf kt = "t-right" Then
                        kt = "［＃地付き］≡"
                    Else
                        ' Any tag starting with h is checked here. A 大見, 中見 or 小見 anywhere in the
                        ' tag text wins over the tag level, and h1 to h4 map to size annotations.
                        ' Other h tags such as hr, h5 or h6 fall through to the later checks. The
                        ' ∃ prefix becomes a line break at the end unless a line already starts
                        ' there.
                        If Left(kt, 1) = "h" Then
                            If InStr(kt, "大見") <> 0 Then
                                kt = "∃［＃大見出し］≡"
                                GoTo endp
                            ElseIf InStr(kt, "中見") <> 0 Then
                                kt = "∃［＃中見出し］≡"
                                GoTo endp
                            ElseIf InStr(kt, "小見") <> 0 Then
                                kt = "∃［＃小見出し］≡"
                                GoTo endp
                            ElseIf Left(kt, 2) = "h1" Then
                                kt = "∃［＃３段階大きい文字］≡"
                                GoTo endp
                            ElseIf Left(kt, 2) = "h2" Then
                                kt = "∃［＃２段階大きい文字］≡"
                                GoTo endp
                            ElseIf Left(kt, 2) = "h3" Then
                                kt = "∃［＃１段階大きい文字］≡"
                                GoTo endp
                            ElseIf Left(kt, 2) = "h4" Then
                                kt = "∃［＃１段階大きい文字］≡"
                                GoTo endp
                            End If
                        End If
                        ' Every div pushes first, so a div with an unrecognised class still has an
                        ' entry and its </div> pops an empty string. The class checks run in order
                        ' and the first substring hit wins: a class containing both center and
                        ' right is treated as center.
                        If Left(kt, 4) = "div " Or kt = "div" Then
                            ndivStack = ndivStack + 1
                            divStack(ndivStack) = ""
                            If InStr(kt, "center") <> 0 Then
                                kt = "　　　　　　"
                                GoTo endp
                            ElseIf InStr(kt, "jisage_") <> 0 Then
                                ' Val reads the leading number after jisage_. If the tag contains
                                ' a % anywhere, that number is a percentage of lineLength, rounded
                                ' down by Int. For example, 50 with lineLength 40 gives Int(40 *
                                ' 50 / 100) = 20. The stacked closer ends the indent at the
                                ' matching </div>.
                                kyori = Val(Mid(kt, InStr(kt, "jisage_") + 7))
                                If InStr(kt, "%") <> 0 Then kyori = Int(lineLength * kyori / 100)
                                kt = "∃［＃ここから" + StrConv(kyori.ToString, 8) + "字下げ］<br>"
                                divStack(ndivStack) = "∃［＃ここで字下げ終わり］<br>"
                                GoTo endp
                            ElseIf InStr(kt, "burasage") <> 0 Then
                                ' The first-line indent is margin-left plus text-indent, and the
                                ' wrap indent is margin-left. If margin-left reads 3 and
                                ' text-indent reads -1, kyori = 2, so the annotation asks for 2 on
                                ' the first line and 3 on wrapped lines.
                                marginLeft = Val(Mid(kt, InStr(kt, "margin-left:") + 12))
                                kyori2 = Val(Mid(kt, InStr(kt, "text-indent:") + 12))
                                kyori = marginLeft + kyori2
                                kt = "∃［＃ここから" + StrConv(kyori.ToString, 8) + "字下げ、折り返して" + StrConv(marginLeft.ToString, 8) + "字下げ］<br>"
                                divStack(ndivStack) = "∃［＃ここで字下げ終わり］<br>"
                                GoTo endp
                            ElseIf InStr(kt, "chitsuki_") <> 0 Then
                                ' The number after chitsuki_ becomes a raise-from-bottom block
                                ' annotation, closed by the stacked end marker.
                                chitsuki = Val(Mid(kt, InStr(kt, "chitsuki_") + 9))
                                kt = "∃［＃ここから地から" + StrConv(chitsuki.ToString, 8) + "字上げ］<br>"
                                divStack(ndivStack) = "∃［＃ここで字上げ終わり］<br>"
                                GoTo endp
                            ElseIf InStr(kt, "right") <> 0 Then
                                ' right with no count gives a bottom-aligned block. It is tested
                                ' only after chitsuki_, so a tag with chitsuki_ takes that branch.
                                kt = "∃［＃ここから地付き］<br>"
                                divStack(ndivStack) = "∃［＃ここで地付き終わり］<br>"
                                GoTo endp
                            ElseIf InStr(kt, "futoji") <> 0 Then
                                kt = "∃［＃ここから太字］<br>"
                                divStack(ndivStack) = "∃［＃ここで太字終わり］<br>"
                                GoTo endp
                            ElseIf InStr(kt, "shatai") <> 0 Then
                                kt = "∃［＃ここから斜体］<br>"
                                divStack(ndivStack) = "∃［＃ここで斜体終わり］<br>"
                                GoTo endp
                            ElseIf InStr(kt, "keigakomi") <> 0 Then
                                kt = "∃［＃ここから罫囲み］<br>"
                                divStack(ndivStack) = "∃［＃ここで罫囲み終わり］<br>"
                                GoTo endp
                            End If
                        End If
                        ' A closing div pops the annotation stored by its opener. The clamp keeps
                        ' an unmatched </div> from indexing below 0; slot 0 holds Nothing, which
                        ' appends nothing. Ending an indent block also resets kyori and
                        ' marginLeft, so a later br without start= sees no indent. Both outcomes
                        ' of the last test reach endp.
                        If Left(kt, 4) = "/div" Then
                            If ndivStack < 0 Then ndivStack = 0
                            kt = divStack(ndivStack)
                            If kt = "∃［＃ここで字下げ終わり］<br>" Then
                                kyori = 0
                                marginLeft = 0
                            End If
                            ndivStack = ndivStack - 1
                            If ndivStack < 0 Then GoTo endp
                        Else
                            ' sup and sub use the same push-and-pop scheme as div. okurigana wraps
                            ' the content as ［＃（…）］, and an unrecognised class pushes "" so its
                            ' closer emits nothing.
                            If Left(kt, 4) = "sup " Or kt = "sup" Then
                                nsupStack = nsupStack + 1
                                supStack(nsupStack) = ""
                                If InStr(kt, "superscript") <> 0 Then
                                    kt = "［＃上付き小文字］"
                                    supStack(nsupStack) = "［＃上付き小文字終わり］"
                                    GoTo endp
                                ElseIf InStr(kt, "superscript") <> 0 Then
                                    kt = "［＃行右小書き］"
                                    supStack(nsupStack) = "［＃行右小書き終わり］"
                                    GoTo endp
                                ElseIf InStr(kt, "okurigana") <> 0 Then
                                    kt = "［＃（"
                                    supStack(nsupStack) = "）］"
                                    GoTo endp
                                End If
                            End If
                            If Left(kt, 4) = "/sup" Then
                                kt = supStack(nsupStack)
                                nsupStack = nsupStack - 1
                                If nsupStack < 0 Then GoTo endp
                            Else
                                If Left(kt, 4) = "sub " Or kt = "sub" Then
                                    nsubStack = nsubStack + 1
                                    subStack(nsubStack) = ""
                                    If InStr(kt, "subscript") <> 0 Then
                                        kt = "［＃下付き小文字］"
                                        subStack(nsubStack) = "［＃下付き小文字終わり］"
                                        GoTo endp
                                    ElseIf InStr(kt, "subscript") <> 0 Then
                                        kt = "［＃行左小書き］"
                                        subStack(nsubStack) = "［＃行左小書き終わり］"
                                        GoTo endp
                                    End If
                                End If
                                If Left(kt, 4) = "/sub" Then
                                    kt = subStack(nsubStack)
                                    nsubStack = nsubStack - 1
                                    If nsubStack < 0 Then GoTo endp
                                ElseIf kt = "center" Then
                                    kt = "　　　　　　"
                                ElseIf Left(kt, 3) = "br " Then
                                    If InStr(kt, "indent=") <> 0 Then
                                        kyori2 = Val(Mid(kt, InStr(kt, "indent=") + 7))
                                        If InStr(kt, "start=") <> 0 Then
                                            kyori = Val(Mid(kt, InStr(kt, "start=") + 6))
                                            If InStr(kt, "%") <> 0 Then kyori = Int(lineLength * kyori / 100)
                                        End If
                                        If kyori = 0 Then
                                            If kyori2 = 0 Then
                                                kt = "∃［＃ここで字下げ終わり］<br>"
                                            Else
                                                kt = "∃［＃ここから改行天付き、折り返して" + StrConv((-kyori2).ToString, 8) + "字下げ］<br>"
                                            End If
                                        Else
                                            kt = "∃［＃ここから" + StrConv(kyori.ToString, 8) + "字下げ］<br>"
                                        End If
                                    Else
                                        ' Without indent=, only start= matters. When start= is
                                        ' absent too, the previous kyori decides whether the
                                        ' indent is reopened or ended. The trailing <br> in every
                                        ' result keeps the line break of the tag.
                                        If InStr(kt, "start=") <> 0 Then
                                            kyori = Val(Mid(kt, InStr(kt, "start=") + 6))
                                            If InStr(kt, "%") <> 0 Then kyori = Int(lineLength * kyori / 100)
                                        End If
                                        If kyori = 0 Then
                                            kt = "∃［＃ここで字下げ終わり］<br>"
                                        Else
                                            kt = "∃［＃ここから" + StrConv(kyori.ToString, 8) + "字下げ］<br>"
                                        End If
                                    End If
                                ElseIf Left(kt, 4) = "img " Or Left(kt, 6) = "t-img " Then
                                    kt = "※［＃画像（" + kt + "）］"
                                Else
                                    ' Page-break tag: pbflag is set to 1 just above, so every
                                    ' branch adds 改ページ. Indent handling mirrors the br tag, except
                                    ' that a tag ending the indent puts the page break after the
                                    ' end marker and one starting an indent puts it before. A t-pb
                                    ' with neither attribute yields the page break alone.
                                    If Left(kt, 4) = "t-pb" Then
                                        Dim pbflag As Integer = 1
                                        If InStr(kt, "indent=") <> 0 Then
                                            kyori2 = Val(Mid(kt, InStr(kt, "indent=") + 7))
                                            If InStr(kt, "start=") <> 0 Then
                                                kyori = Val(Mid(kt, InStr(kt, "start=") + 6))
                                                If InStr(kt, "%") <> 0 Then kyori = Int(lineLength * kyori / 100)
                                                If kyori = 0 Then
                                                    If kyori2 = 0 Then
                                                        kt = "∃［＃ここで字下げ終わり］<br>"
                                                        If pbflag = 1 Then kt = kt + "∃［＃改ページ］<br>"
                                                        GoTo endp
                                                    End If
                                                    kt = "∃［＃ここから改行天付き、折り返して" + StrConv((-kyori2).ToString, 8) + "字下げ］<br>"
                                                    If pbflag = 1 Then kt = "∃［＃改ページ］" + kt
                                                    GoTo endp
                                                End If
                                                kt = "∃［＃ここから" + StrConv(kyori.ToString, 8) + "字下げ］<br>"
                                                If pbflag = 1 Then kt = "∃［＃改ページ］" + kt
                                                GoTo endp
                                            End If
                                            If kyori2 = 0 Then
                                                kt = "∃［＃ここで字下げ終わり］<br>"
                                                If pbflag = 1 Then kt = kt + "∃［＃改ページ］<br>"
                                                GoTo endp
                                            End If
                                            kt = "∃［＃ここから改行天付き、折り返して" + StrConv((-kyori2).ToString, 8) + "字下げ］<br>"
                                            If pbflag = 1 Then kt = "∃［＃改ページ］" + kt
                                            GoTo endp
                                        End If
                                        If InStr(kt, "start=") <> 0 Then
                                            kyori = Val(Mid(kt, InStr(kt, "start=") + 6))
                                            If InStr(kt, "%") <> 0 Then kyori = Int(lineLength * kyori / 100)
                                            If kyori = 0 Then
                                                kt = "∃［＃ここで字下げ終わり］<br>"
                                                If pbflag = 1 Then kt = kt + "∃［＃改ページ］<br>"
                                                GoTo endp
                                            End If
                                            kt = "∃［＃ここから" + StrConv(kyori.ToString, 8) + "字下げ］<br>"
                                            If pbflag = 1 Then kt = "∃［＃改ページ］" + kt
                                            GoTo endp
                                        End If
                                        If pbflag = 1 Then
                                            kt = "∃［＃改ページ］<br>"
                                            GoTo endp
                                        End If
                                    End If
                                    ' t-code tags with src= or sjis= are kept verbatim inside
                                    ' ※［＃…］. Other t-code tags fall through and are re-emitted.
                                    If Left(kt, 6) = "t-code" Then
                                        If InStr(kt, "src=") <> 0 Then
                                            kt = "※［＃" + kt + "］"
                                            GoTo endp
                                        End If
                                        If InStr(kt, "sjis=") <> 0 Then
                                            kt = "※［＃" + kt + "］"
                                            GoTo endp
                                        End If
                                    End If
                                    ' A bare hr becomes a line of dashes preceded by ∃. An hr with
                                    ' attributes falls through and is re-emitted, and it ends up
                                    ' as a single line break because its name is in
                                    ' neverEndTagList.
                                    If kt = "hr" Then
                                        kt = "∃――――――――――――――――――――――――――――――――――――――――<br>"
                                    Else
                                        ' Only a font tag mentioning ゴシック becomes a marker; other
                                        ' font tags are re-emitted and dropped later. The <@xyz>
                                        ' markers opened here and below are paired with </@> and
                                        ' turned into annotations by the decoration pass.
                                        If Left(kt, 5) = "font " Or Left(kt, 7) = "t-font " Then
                                            If InStr(kt, "ゴシック") <> 0 Then
                                                kt = "<@_gf>"
                                                lineWork = "g"
                                                GoTo endp
                                            End If
                                        End If
                                        If kt = "/font" Or kt = "/t-font" Then
                                            If lineWork = "g" Then
                                                kt = "</@>"
                                                lineWork = ""
                                                GoTo endp
                                            End If
                                        End If
                                        ' Emphasis classes map to three-letter codes. The first
                                        ' letter is l for the _after variants and r otherwise, and
                                        ' the rest names the mark. InStr matches substrings, so
                                        ' the longer names are tested first:
                                        ' white_sesame_dot_after contains sesame_dot_after, and
                                        ' both contain sesame_dot. Reordering these branches would
                                        ' change the result.
                                        If Left(kt, 7) = "strong " Or Left(kt, 3) = "em " Then
                                            If InStr(kt, "white_sesame_dot_after") <> 0 Then
                                                kt = "<@lws>"
                                                GoTo endp
                                            ElseIf InStr(kt, "sesame_dot_after") <> 0 Then
                                                kt = "<@lbs>"
                                                GoTo endp
                                            ElseIf InStr(kt, "black_circle_after") <> 0 Then
                                                kt = "<@lbc>"
                                                GoTo endp
                                            ElseIf InStr(kt, "white_circle_after") <> 0 Then
                                                kt = "<@lwc>"
                                                GoTo endp
                                            ElseIf InStr(kt, "black_up-pointing_triangle_after") <> 0 Then
                                                kt = "<@lbt>"
                                                GoTo endp
                                            ElseIf InStr(kt, "white_up-pointing_triangle_after") <> 0 Then
                                                kt = "<@lwt>"
                                                GoTo endp
                                            ElseIf InStr(kt, "bullseye_after") <> 0 Then
                                                kt = "<@lbe>"
                                                GoTo endp
                                            ElseIf InStr(kt, "fisheye_after") <> 0 Then
                                                kt = "<@lfe>"
                                                GoTo endp
                                            ElseIf InStr(kt, "white_sesame_dot") <> 0 Then
                                                kt = "<@rws>"
                                                GoTo endp
                                            ElseIf InStr(kt, "sesame_dot") <> 0 Then
                                                kt = "<@rbs>"
                                                GoTo endp
                                            ElseIf InStr(kt, "black_circle") <> 0 Then
                                                kt = "<@rbc>"
                                                GoTo endp
                                            ElseIf InStr(kt, "white_circle") <> 0 Then
                                                kt = "<@rwc>"
                                                GoTo endp
                                            ElseIf InStr(kt, "black_up-pointing_triangle") <> 0 Then
                                                kt = "<@rbt>"
                                                GoTo endp
                                            ElseIf InStr(kt, "white_up-pointing_triangle") <> 0 Then
                                                kt = "<@rwt>"
                                                GoTo endp
                                            ElseIf InStr(kt, "bullseye") <> 0 Then
                                                kt = "<@rbe>"
                                                GoTo endp
                                            ElseIf InStr(kt, "fisheye") <> 0 Then
                                                kt = "<@rfe>"
                                                GoTo endp
                                            End If
                                        End If
                                        ' Underline and overline apply only to em. Each specific
                                        ' style is tested before the plain underline or overline
                                        ' fallback, which maps to the solid code. Codes starting
                                        ' with l later become left-side (の左に) annotations.
                                        If Left(kt, 3) = "em " Then
                                            If InStr(kt, "underline_solid") <> 0 Then
                                                kt = "<@rus>"
                                                GoTo endp
                                            ElseIf InStr(kt, "underline_double") <> 0 Then
                                                kt = "<@rub>"
                                                GoTo endp
                                            ElseIf InStr(kt, "underline_dot") <> 0 Then
                                                kt = "<@rud>"
                                                GoTo endp
                                            ElseIf InStr(kt, "underline_dash") <> 0 Then
                                                kt = "<@ruh>"
                                                GoTo endp
                                            ElseIf InStr(kt, "underline_wave") <> 0 Then
                                                kt = "<@ruw>"
                                                GoTo endp
                                            ElseIf InStr(kt, "underline") <> 0 Then
                                                kt = "<@rus>"
                                                GoTo endp
                                            ElseIf InStr(kt, "overline_solid") <> 0 Then
                                                kt = "<@lus>"
                                                GoTo endp
                                            ElseIf InStr(kt, "overline_double") <> 0 Then
                                                kt = "<@lub>"
                                                GoTo endp
                                            ElseIf InStr(kt, "overline_dot") <> 0 Then
                                                kt = "<@lud>"
                                                GoTo endp
                                            ElseIf InStr(kt, "overline_dash") <> 0 Then
                                                kt = "<@luh>"
                                                GoTo endp
                                            ElseIf InStr(kt, "overline_wave") <> 0 Then
                                                kt = "<@luw>"
                                                GoTo endp
                                            ElseIf InStr(kt, "overline") <> 0 Then
                                                kt = "<@lus>"
                                                GoTo endp
                                            End If
                                        End If
                                        ' t-em with accent or dot both use the plain sesame code.
                                        If Left(kt, 5) = "t-em " Then
                                            If InStr(kt, "accent") <> 0 Then
                                                kt = "<@rbs>"
                                                GoTo endp
                                            ElseIf InStr(kt, "dot") <> 0 Then
                                                kt = "<@rbs>"
                                                GoTo endp
                                            End If
                                        End If
                                        ' All emphasis closers become the same </@>, so the
                                        ' decoration pass pairs each marker with the next closer
                                        ' regardless of type. b opens the gothic marker and u the
                                        ' solid underline.
                                        If kt = "/t-em" Then
                                            kt = "</@>"
                                        ElseIf kt = "/em" Then
                                            kt = "</@>"
                                        ElseIf kt = "/strong" Then
                                            kt = "</@>"
                                        ElseIf kt = "b" Then
                                            kt = "<@_gf>"
                                        ElseIf kt = "/b" Then
                                            kt = "</@>"
                                        ElseIf kt = "u" Then
                                            kt = "<@rus>"
                                        ElseIf kt = "/u" Then
                                            kt = "</@>"
                                        Else
                                            ' Anything not recognised is written back as <kt>, in
                                            ' lowercase with quotes turned into spaces. It jumps
                                            ' past endp so nothing is appended twice.
                                            result1.Append("<" + kt + ">")
                                            GoTo nextChar
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
' Recognised tags arrive here with kt already holding their replacement text.
endp:

                    result1.Append(kt)

nextChar:
                    ' The next text run starts just after the ">".
                    aroundPTR = PTR
                    PTR1 = 0
                End If
            End While

            tempText = result1.ToString
            result1.Length = 0

            ' コメントを削除する
            aroundPTR = 1
            ' Everything from "<!--" up to the next "-->" is removed, including the rp and title
            ' content converted earlier. A comment with no closing "-->" ends the pass, and the
            ' rest of the text is dropped.
            PTR1 = 0
            PTR2 = Len(tempText)
            PTR = 1
            While aroundPTR <= PTR2
                If PTR1 = 0 Then
                    PTR11 = InStr(PTR, tempText, "<!--", CompareMethod.Binary)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    result1.Append(Mid(tempText, PTR, PTR11 - PTR))
                    aroundPTR = PTR11
                    PTR1 = 1
                Else
                    PTR11 = InStr(aroundPTR, tempText, "-->", CompareMethod.Binary)
                    If PTR11 = 0 Then
                        Exit While
                    End If
                    ' Resumes after the three characters of "-->".
                    PTR = PTR11 + 3
                    aroundPTR = PTR
                    PTR1 = 0
                End If
            End While
            tempText = result1.ToString
            result1.Length = 0

            ' <pre> を<br>に書き換える
            aroundPTR = 1
            ' Each <pre> block is copied without its tags, and a <pre> with no </pre> runs to the
            ' end of the text. The search is for a literal lowercase <pre>, the form the tag scan
            ' gives a pre tag without attributes.
            PTR1 = 0
            PTR2 = Len(tempText)
            Dim PTR22 As Integer
            Dim work1 As String
            PTR = 1
            While aroundPTR <= PTR2
                If PTR1 = 0 Then
                    PTR11 = InStr(aroundPTR, tempText, "<pre>", CompareMethod.Binary)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    result1.Append(Mid(tempText, PTR, PTR11 - PTR))
                    aroundPTR = PTR11
                    PTR22 = PTR11 + 5 'Len("<pre>")
                    PTR1 = 1
                Else
                    PTR11 = InStr(aroundPTR, tempText, "</pre>", CompareMethod.Binary)
                    If PTR11 = 0 Then
                        work1 = Mid(tempText, PTR22)
                        aroundPTR = PTR2 + 1
                    Else
                        PTR = PTR11 + 6 'Len("</pre>")
                        aroundPTR = PTR
                        work1 = Mid(tempText, PTR22, PTR11 - PTR22)
                    End If
                    ' Without xchkPREflag, every line break inside the block becomes <br>. With
                    ' it, the block is joined like text in join mode: it starts with two <br>. A
                    ' CRLF becomes <br> when it is followed by another CRLF, a space or a
                    ' NoJoinCharacters character, or when it follows another CRLF. All other CRLFs
                    ' vanish.
                    If xchkPREflag = False Then
                        result1.Append(Replace(work1, vbCrLf, "<br>"))
                    Else
                        result1.Append("<br><br>")
                        Dim lp1 As Integer
                        Dim lw1, lw2 As String
                        For lp1 = 1 To Len(work1)
                            lw1 = Mid(work1, lp1, 2)

                            If lw1 = vbCrLf Then
                                lw2 = (Mid(work1, lp1 + 2, 1))
                                If lp1 <= (Len(work1) - 2) Then
                                    If InStr(NoJoinCharacters + " 　", lw2) <> 0 Or Mid(work1, lp1 + 2, 2) = vbCrLf Then
                                        result1.Append("<br>")
                                        GoTo cont5
                                    End If
                                End If
                                If lp1 >= 3 Then
                                    If Mid(work1, lp1 - 2, 2) = vbCrLf Then
                                        result1.Append("<br>")
                                    End If
                                End If
' Advances one extra position so the LF half of the CRLF is not examined again.
cont5:                          lp1 = lp1 + 1
                            Else
                                result1.Append(Mid(work1, lp1, 1))
                            End If
                        Next
                    End If
                    ' Every block ends with one more <br>, and the scan resumes after </pre>.
                    result1.Append("<br>")
                    PTR1 = 0
                End If
            End While
            tempText = result1.ToString
            result1.Length = 0
            ' end of <pre>

            ' スタイルシートを削除する
            aroundPTR = 1
            ' Style elements are cut from "<style" to the next "</style>" the same way as
            ' comments. An unclosed one drops the rest of the text.
            PTR1 = 0
            PTR2 = Len(tempText)
            PTR = 1
            While aroundPTR <= PTR2
                If PTR1 = 0 Then
                    PTR11 = InStr(PTR, tempText, "<style", CompareMethod.Binary)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    result1.Append(Mid(tempText, PTR, PTR11 - PTR))
                    aroundPTR = PTR11
                    PTR1 = 1
                Else
                    PTR11 = InStr(aroundPTR, tempText, "</style>", CompareMethod.Binary)
                    If PTR11 = 0 Then Exit While
                    PTR = PTR11 + 8 ' Len("</style>")
                    aroundPTR = PTR
                    PTR1 = 0
                End If
            End While
            tempText = result1.ToString
            result1.Length = 0

            ' 縦中横と割り注の部分には小タグがあるので、スキップする
            Dim pn As Integer = 0
            ' The span passes search a lowercased copy and copy from the original; ToLower keeps
            ' the length, so positions found in tempText1 index tempText. A span whose opening tag
            ' contains note loses both tags and keeps its content. Every other span tag is copied
            ' through, with the scan moved past its ">". Only the first </span> after the opener
            ' ends the block.
            aroundPTR = 1
            PTR1 = 0
            PTR2 = Len(tempText)
            Dim tempText1 As String = tempText.ToLower
            PTR = 1
            While aroundPTR <= PTR2
                If pn = 0 Then
                    PTR11 = InStr(PTR, tempText1, "<span class", CompareMethod.Text)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    Dim PTR111 As Integer = InStr(PTR11, tempText1, ">", CompareMethod.Text)
                    Dim lw = Mid(tempText1, PTR11, PTR111 - PTR11 + 1)
                    If InStr(lw, "note") = 0 Then
                        result1.Append(Mid(tempText, PTR, PTR111 - PTR + 1))
                        PTR = PTR111 + 1
                        Continue While
                    End If
                    result1.Append(Mid(tempText, PTR, PTR11 - PTR))

                    aroundPTR = PTR11
                    PTR22 = PTR111 + 1
                    pn = 1
                Else

                    ' The closer is searched in a fresh lowercase copy, so </SPAN> in any case
                    ' matches. With no closer, the content runs to the end of the text.
                    PTR11 = InStr(aroundPTR, tempText.ToLower, "</span>")
                    If PTR11 = 0 Then
                        work1 = Mid(tempText, PTR22)
                        aroundPTR = PTR2 + 1
                    Else
                        PTR = PTR11 + 7 'Len("</span>")
                        aroundPTR = PTR
                        work1 = Mid(tempText, PTR22, PTR11 - PTR22)
                    End If
                    result1.Append(work1)
                    pn = 0
                End If
            End While
            tempText = result1.ToString
            result1.Length = 0

            ' span class="warichu"は、()を含めて割り注とする

            aroundPTR = 1
            ' Example: a warichu span holding （注記） becomes ［＃割り注］注記［＃割り注終わり］. The parentheses are
            ' removed only when the content both starts with （ and ends with ）.
            pn = 0
            PTR2 = Len(tempText)
            tempText1 = tempText.ToLower
            PTR = 1
            While aroundPTR <= PTR2
                If pn = 0 Then
                    PTR11 = InStr(PTR, tempText1, "<span class", CompareMethod.Text)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    Dim PTR111 As Integer = InStr(PTR11, tempText1, ">", CompareMethod.Text)
                    Dim lw = Mid(tempText1, PTR11, PTR111 - PTR11 + 1)
                    If InStr(lw, "warichu") = 0 Then
                        result1.Append(Mid(tempText, PTR, PTR111 - PTR + 1))
                        PTR = PTR111 + 1
                        Continue While
                    End If
                    result1.Append(Mid(tempText, PTR, PTR11 - PTR))

                    aroundPTR = PTR11
                    PTR22 = PTR111 + 1
                    pn = 1
                Else

                    PTR11 = InStr(aroundPTR, tempText.ToLower, "</span>")
                    If PTR11 = 0 Then
                        work1 = Mid(tempText, PTR22)
                        aroundPTR = PTR2 + 1
                    Else
                        PTR = PTR11 + 7 'Len("</span>")
                        aroundPTR = PTR
                        work1 = Mid(tempText, PTR22, PTR11 - PTR22)
                    End If
                    If Left(work1, 1) = "（" And Right(work1, 1) = "）" Then

                        work1 = Mid(work1, 2)
                        work1 = Left(work1, Len(work1) - 1)
                    End If
                    result1.Append("［＃割り注］")
                    result1.Append(work1)
                    result1.Append("［＃割り注終わり］")
                    pn = 0
                End If
            End While

            tempText = result1.ToString
            result1.Length = 0

            ' Same span scan for futoji: the tags are dropped and the content is wrapped in bold
            ' start and end annotations.
            aroundPTR = 1
            pn = 0
            PTR2 = Len(tempText)
            tempText1 = tempText.ToLower
            PTR = 1
            While aroundPTR <= PTR2
                If pn = 0 Then
                    PTR11 = InStr(PTR, tempText1, "<span class", CompareMethod.Text)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    Dim PTR111 As Integer = InStr(PTR11, tempText1, ">", CompareMethod.Text)
                    Dim lw = Mid(tempText1, PTR11, PTR111 - PTR11 + 1)
                    If InStr(lw, "futoji") = 0 Then
                        result1.Append(Mid(tempText, PTR, PTR111 - PTR + 1))
                        PTR = PTR111 + 1
                        Continue While
                    End If
                    result1.Append(Mid(tempText, PTR, PTR11 - PTR))

                    aroundPTR = PTR11
                    PTR22 = PTR111 + 1
                    pn = 1
                Else

                    PTR11 = InStr(aroundPTR, tempText.ToLower, "</span>")
                    If PTR11 = 0 Then
                        work1 = Mid(tempText, PTR22)
                        aroundPTR = PTR2 + 1
                    Else
                        PTR = PTR11 + 7 'Len("</span>")
                        aroundPTR = PTR
                        work1 = Mid(tempText, PTR22, PTR11 - PTR22)
                    End If

                    result1.Append("［＃太字］")
                    result1.Append(work1)
                    result1.Append("［＃太字終わり］")
                    pn = 0
                End If
            End While

            tempText = result1.ToString
            result1.Length = 0

            ' Same span scan for shatai, wrapping the content in italic annotations.
            aroundPTR = 1
            pn = 0
            PTR2 = Len(tempText)
            tempText1 = tempText.ToLower
            PTR = 1
            While aroundPTR <= PTR2
                If pn = 0 Then
                    PTR11 = InStr(PTR, tempText1, "<span class", CompareMethod.Text)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    Dim PTR111 As Integer = InStr(PTR11, tempText1, ">", CompareMethod.Text)
                    Dim lw = Mid(tempText1, PTR11, PTR111 - PTR11 + 1)
                    If InStr(lw, "shatai") = 0 Then
                        result1.Append(Mid(tempText, PTR, PTR111 - PTR + 1))
                        PTR = PTR111 + 1
                        Continue While
                    End If
                    result1.Append(Mid(tempText, PTR, PTR11 - PTR))

                    aroundPTR = PTR11
                    PTR22 = PTR111 + 1
                    pn = 1
                Else

                    PTR11 = InStr(aroundPTR, tempText.ToLower, "</span>")
                    If PTR11 = 0 Then
                        work1 = Mid(tempText, PTR22)
                        aroundPTR = PTR2 + 1
                    Else
                        PTR = PTR11 + 7 'Len("</span>")
                        aroundPTR = PTR
                        work1 = Mid(tempText, PTR22, PTR11 - PTR22)
                    End If

                    result1.Append("［＃斜体］")
                    result1.Append(work1)
                    result1.Append("［＃斜体終わり］")
                    pn = 0
                End If
            End While

            tempText = result1.ToString
            result1.Length = 0
            ' Same span scan for keigakomi, wrapping the content in boxed annotations.
            aroundPTR = 1
            pn = 0
            PTR2 = Len(tempText)
            tempText1 = tempText.ToLower
            PTR = 1
            While aroundPTR <= PTR2
                If pn = 0 Then
                    PTR11 = InStr(PTR, tempText1, "<span class", CompareMethod.Text)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    Dim PTR111 As Integer = InStr(PTR11, tempText1, ">", CompareMethod.Text)
                    Dim lw = Mid(tempText1, PTR11, PTR111 - PTR11 + 1)
                    If InStr(lw, "keigakomi") = 0 Then
                        result1.Append(Mid(tempText, PTR, PTR111 - PTR + 1))
                        PTR = PTR111 + 1
                        Continue While
                    End If
                    result1.Append(Mid(tempText, PTR, PTR11 - PTR))

                    aroundPTR = PTR11
                    PTR22 = PTR111 + 1
                    pn = 1
                Else

                    PTR11 = InStr(aroundPTR, tempText.ToLower, "</span>")
                    If PTR11 = 0 Then
                        work1 = Mid(tempText, PTR22)
                        aroundPTR = PTR2 + 1
                    Else
                        PTR = PTR11 + 7 'Len("</span>")
                        aroundPTR = PTR
                        work1 = Mid(tempText, PTR22, PTR11 - PTR22)
                    End If

                    result1.Append("［＃罫囲み］")
                    result1.Append(work1)
                    result1.Append("［＃罫囲み終わり］")
                    pn = 0
                End If
            End While

            tempText = result1.ToString
            result1.Length = 0

            ' end of 割り注

            ' スクリプトを削除する
            aroundPTR = 1
            ' Script elements are cut from "<script" to the next "</script>", like styles.
            PTR1 = 0
            PTR2 = Len(tempText)
            PTR = 1
            While aroundPTR <= PTR2
                If PTR1 = 0 Then
                    PTR11 = InStr(PTR, tempText, "<script", CompareMethod.Binary)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    result1.Append(Mid(tempText, PTR, PTR11 - PTR))

                    aroundPTR = PTR11
                    PTR1 = 1
                Else
                    PTR11 = InStr(aroundPTR, tempText, "</script>", CompareMethod.Binary)
                    If PTR11 = 0 Then Exit While
                    PTR = PTR11 + 9 'Len("</script>")
                    aroundPTR = PTR
                    PTR1 = 0
                End If
            End While
            tempText = result1.ToString
            result1.Length = 0

            ' 装飾を処理する

            aroundPTR = 1
            ' Decoration pass: each <@xyz> marker from the tag scan is paired with the next </@>.
            ' The enclosed text is written once and then repeated inside an annotation chosen by
            ' xyz; lp holds the three code letters after "<@".
            PTR1 = 0
            PTR2 = Len(tempText)
            PTR = 1
            Dim lp As String

            While aroundPTR <= PTR2
                If PTR1 = 0 Then
                    aroundPTR = InStr(PTR, tempText, "<@")
                    lp = Mid(tempText, aroundPTR + 2, 3)
                    If aroundPTR = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    result1.Append(Mid(tempText, PTR, aroundPTR - PTR))

                    PTR1 = 1
                Else
                    PTR11 = InStr(aroundPTR, tempText, "</@>")
                    ' With no closer left, the pass ends and the text from the marker onward is
                    ' not copied.
                    If PTR11 = 0 Then Exit While
                    PTR = PTR11 + 4 'Len("</@>")
                    ' The marker is six characters and the closer four, so the enclosed text
                    ' starts at aroundPTR + 6 and is PTR - aroundPTR - 10 long. Example:
                    ' <@rus>abc</@> at position 1 has its closer at 10, so PTR = 14. Mid(…, 7, 3)
                    ' = abc, giving abc［＃「abc」に傍線］.
                    Dim workLine2 As String = Mid(tempText, aroundPTR + 6, (PTR - aroundPTR - 10))
                    ' Only the quoted copy gets "<" changed to "<@"; the plain copy keeps the text
                    ' as it was.
                    Dim workLine3 As String = Replace(workLine2, "<", "<@")
                    ' Enclosed text of 100 or more characters, counted after that change, is
                    ' written without any annotation.
                    If Len(workLine3) < 100 Then

                        ' Unknown codes fall back to the plain sesame-dot annotation.
                        Select Case lp
                            Case "rus"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に傍線］")
                            Case "rub"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に二重傍線］")
                            Case "rud", "ruh"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に鎖線］")
                            Case "ruw"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に波線］")
                            Case "lus"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に傍線］")
                            Case "lub"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に二重傍線］")
                            Case "lud", "luh"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に鎖線］")
                            Case "luw"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に波線］")
                            Case "rbs"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に傍点］")
                            Case "rws"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に白ゴマ傍点］")
                            Case "rbc"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に黒丸傍点］")
                            Case "rwc"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に白丸傍点］")
                            Case "rbt"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に黒三角傍点］")
                            Case "rwt"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に白三角傍点］")
                            Case "rbe"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に二重丸傍点］")
                            Case "rfe"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に蛇の目傍点］")
                            Case "lbs"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に傍点］")
                            Case "lws"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に白ゴマ傍点］")
                            Case "lbc"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に黒丸傍点］")
                            Case "lwc"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に白丸傍点］")
                            Case "lbt"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に黒三角傍点］")
                            Case "lwt"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に白三角傍点］")
                            Case "lbe"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に二重丸傍点］")
                            Case "lfe"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」の左に蛇の目傍点］")
                            Case "_gf"
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」はゴシック体］")
                            Case Else
                                result1.Append(workLine2 + "［＃「" + workLine3 + "」に傍点］")
                        End Select
                    Else
                        result1.Append(workLine2)
                    End If
                    aroundPTR = PTR
                    PTR1 = 0
                End If
            End While
            tempText = result1.ToString
            ' Runs of <big> are replaced longest first, so six nested openers become one 6-level
            ' annotation instead of six 1-level ones. The </big> closers are left for the final
            ' pass, which drops them.
            If InStr(tempText, "<big>") <> 0 Then
                tempText = Replace(tempText, "<big><big><big><big><big><big>", "［＃６段階大きい文字］≡")
                tempText = Replace(tempText, "<big><big><big><big><big>", "［＃５段階大きい文字］≡")
                tempText = Replace(tempText, "<big><big><big><big>", "［＃４段階大きい文字］≡")
                tempText = Replace(tempText, "<big><big><big>", "［＃３段階大きい文字］≡")
                tempText = Replace(tempText, "<big><big>", "［＃２段階大きい文字］≡")
                tempText = Replace(tempText, "<big>", "［＃１段階大きい文字］≡")
            End If

            ' From here on, line breaks come only from <br>, the two tag lists of the final pass
            ' and the ∃ marker.
            tempText = Replace(tempText, vbCrLf, "")                               '＊＊＊＊＊＊＊＊＊　注　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
            ' Applied widest first, these five replacements remove any run of up to 31 spaces
            ' before "<" (16 + 8 + 4 + 2 + 1). A run of 32 leaves one space.
            tempText = Replace(tempText, "                <", "<")
            tempText = Replace(tempText, "        <", "<")                         ' <で始まる行は改行が欠落する
            tempText = Replace(tempText, "    <", "<")
            tempText = Replace(tempText, "  <", "<")                               ' このため、先頭を空白としている
            tempText = Replace(tempText, " <", "<")

            ' <t-tab> runs are handled like <big>, longest first up to ten. Eleven in a row become
            ' a 10 annotation followed by a 1 annotation.
            If InStr(tempText, "<t-tab>") <> 0 Then
                tempText = Replace(tempText, "<t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab>", "［＃１０字下げ］≡")
                tempText = Replace(tempText, "<t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab>", "［＃９字下げ］≡")
                tempText = Replace(tempText, "<t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab>", "［＃８字下げ］≡")
                tempText = Replace(tempText, "<t-tab><t-tab><t-tab><t-tab><t-tab><t-tab><t-tab>", "［＃７字下げ］≡")
                tempText = Replace(tempText, "<t-tab><t-tab><t-tab><t-tab><t-tab><t-tab>", "［＃６字下げ］≡")
                tempText = Replace(tempText, "<t-tab><t-tab><t-tab><t-tab><t-tab>", "［＃５字下げ］≡")
                tempText = Replace(tempText, "<t-tab><t-tab><t-tab><t-tab>", "［＃４字下げ］≡")
                tempText = Replace(tempText, "<t-tab><t-tab><t-tab>", "［＃３字下げ］≡")
                tempText = Replace(tempText, "<t-tab><t-tab>", "［＃２字下げ］≡")
                tempText = Replace(tempText, "<t-tab>", "［＃１字下げ］≡")
            End If
            ' Ruby cleanup on tags the tag scan re-emitted: <!> followed by （ opens the reading
            ' and drops the （, and ）<!/rb> or ）</t-rb> closes it. Leftover <!> tags are then
            ' removed.
            tempText = Replace(tempText, "<!>（", "《")
            tempText = Replace(tempText, "）<!/rb>", "》")
            tempText = Replace(tempText, "）</t-rb>", "》")
            tempText = Replace(tempText, "〓</t-code>", "</t-code>")
            tempText = Replace(tempText, "<!>", "")
            ' Each doubled 《, 》 or ｜ is reduced to one. Replace makes a single non-overlapping
            ' pass, so three in a row become two.
            tempText = Replace(tempText, "《《", "《")
            tempText = Replace(tempText, "》》", "》")
            tempText = Replace(tempText, "｜｜", "｜")

            ' Final pass: every remaining tag is removed. A br tag becomes CRLF. A tag in
            ' neverEndTagList ensures the output ends with a line break, and a tag in
            ' canEndTagList ensures it ends with a blank line. Any other tag disappears without
            ' trace.
            result1.Length = 0
            PTR2 = Len(tempText)
            PTR1 = 0
            PTR = 1
            Dim pn1, pn2 As String
            Dim c, d As Integer
            aroundPTR = 1
            While aroundPTR <= PTR2
                ptrxxx = aroundPTR
                If PTR1 = 0 Then
                    PTR11 = InStr(aroundPTR, tempText, "<", CompareMethod.Binary)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR))
                        Exit While
                    End If
                    PTR1 = 1
                    PTR12 = PTR11 - 1
                    If (PTR12 - PTR + 1) >= 1 Then result1.Append(Mid(tempText, PTR, PTR12 - PTR + 1))
                    aroundPTR = PTR11 + 1
                Else
                    PTR12 = InStr(aroundPTR, tempText, ">", CompareMethod.Binary)
                    If PTR11 = 0 Then
                        result1.Append(Mid(tempText, PTR11))
                        Exit While
                    End If
                    PTR1 = 0
                    PTR = PTR12 + 1
                    ' pn1 is the whole tag text and pn2 its first word, or the sentinel **** when
                    ' there is no space, which matches nothing in the lists. Example: <p class= x
                    ' > gives *p class= x * and *p*, and the *p* hit makes it a line-break tag.
                    pn1 = LTrim(Mid(tempText, PTR11 + 1, PTR12 - PTR11 - 1))
                    aroundPTR = PTR12 + 1
                    If InStr(pn1, " ", CompareMethod.Binary) <> 0 Then
                        pn2 = Left(pn1, InStr(pn1, " ", CompareMethod.Binary) - 1)
                    Else
                        pn2 = "****"
                    End If
                    pn1 = "*" + pn1 + "*"
                    pn2 = "*" + pn2 + "*"
                    textxxx = pn1 + "###" + pn2

                    If pn1 = "*br*" Or pn2 = "*br*" Then
                        result1.Append(vbCrLf)
                        GoTo contx1
                    End If

                    If InStr(neverEndTagList, pn1, CompareMethod.Binary) <> 0 Or InStr(neverEndTagList, pn2, CompareMethod.Binary) <> 0 Then
                        ' Output of two characters or fewer gets no line break, so tags at the
                        ' very start add no leading breaks. Otherwise CRLF is appended only if the
                        ' output does not already end with one, so consecutive tags of this kind
                        ' never stack blank lines.
                        If result1.Length > 2 Then
                            c = result1.Length
                            d = c - 2
                            If (result1(d) = vbCr) And (result1(d + 1) = vbLf) Then

                            Else
                                result1.Append(vbCrLf)
                            End If
                        End If
                        GoTo contx1
                    End If

                    If InStr(canEndTagList, pn1, CompareMethod.Binary) <> 0 Or InStr(canEndTagList, pn2, CompareMethod.Binary) <> 0 Then
                        ' First ensures a line break, then ensures the last four characters are
                        ' CRLF CRLF. Example: output abc gains CRLF; its last four (b, c, CR, LF)
                        ' are not a double break, so a second CRLF follows, leaving one blank
                        ' line.
                        If result1.Length <> 0 Then
                            If result1.Length > 2 Then
                                c = result1.Length
                                d = c - 2
                                If (result1(d) = vbCr) And (result1(d + 1) = vbLf) Then
                                Else
                                    result1.Append(vbCrLf)
                                End If
                            End If
                            If result1.Length > 4 Then
                                c = result1.Length
                                d = c - 4
                                If (result1(d) = vbCr) And (result1(d + 1) = vbLf) And (result1(d + 2) = vbCr) And (result1(d + 3) = vbLf) Then
                                Else
                                    result1.Append(vbCrLf)
                                End If
                            End If
                        End If
                        GoTo contx1
                    End If    ' 頭と尻を要とするタグは、改行を挿入する
contx1:
                End If
            End While
            tempText = result1.ToString
            ' 特殊文字の変換
            tempText = Replace(tempText, "&nbsp;", " ")
            ' Entities are decoded only after all tags are gone, so a decoded < or > cannot start
            ' a tag. &amp; comes last, so &amp;lt; ends as &lt; rather than <.
            tempText = Replace(tempText, "&lt;", "<")
            tempText = Replace(tempText, "&gt;", ">")
            tempText = Replace(tempText, "&quot;", """")
            tempText = Replace(tempText, "&amp;", "&")
            ' The ∮ placeholders are deleted. Then each ≡ after ］ is dropped along with the line
            ' break that follows it.
            tempText = Replace(tempText, "∮", "")
            tempText = Replace(tempText, "］≡" + vbCrLf, "］")
            tempText = Replace(tempText, "］≡", "］")
            ' ∃ asks for what follows to start a new line. At the very start or right after a line
            ' break it is simply removed, and anywhere else it becomes CRLF, so it never creates a
            ' blank line.
            If Left(tempText, 1) = "∃" Then tempText = Mid(tempText, 2)
            tempText = Replace(tempText, vbCrLf + "∃", vbCrLf)
            tempText = Replace(tempText, "∃", vbCrLf)
            ' The output replaces any earlier content of tempFilePath and is encoded with code
            ' page 932, whatever the source encoding was.
            Dim sw As StreamWriter = New StreamWriter(tempFilePath, False, System.Text.Encoding.GetEncoding(932))
            ' 東青で処理できるSJIS
            If tempText = "" Then tempText = " "
            ' An empty result has been turned into one space just above, so the written file is
            ' never empty.
            sw.Write(tempText)
            sw.Close()
            ' Success returns 1 and clears clipboardMode.
            HTMLProcess = 1
            clipboardMode = False
        Catch
            ' Any exception inside the Try ends here with this message and a result of 0; one
            ' example is an eleventh nested div, sup or sub overflowing its stack array.
            ' tempFilePath is opened only near the end, so a failure in an earlier pass leaves it
            ' untouched.
            MessageBox.Show("このHTMLファイルは表示できません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            HTMLProcess = 0
        End Try
    End Function


End Module
