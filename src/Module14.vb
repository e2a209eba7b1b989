''' <summary>
''' Rewrites the ［＃…］ notes in one line. When a note gives a Unicode value, or a hyphenated code
''' that is found in kutenUnicodeTable, the note is removed and the character just before it is
''' replaced with the decoded character. Other notes are copied back. A single loop consumes
''' orgString from the left and appends to wrtString. GoTo labels steer it: STR_GAIJI_KUTEN falls
''' back from the Unicode path to the code-table path, STR_GAIJI_REPLACE_NEXT re-emits the note, and
''' STR_GAIJI_LOOP_END skips that re-emission. Some codes are never converted, and two are swapped
''' for other values while the shared extraReplaceFlag is set.
''' </summary>
Module Module14
    Function stringGaijiReplace(ByVal orgString As String) As String

        ' An empty 《》 pair goes directly after the ［＃一］, ［＃二］ and ［＃レ］ notes and after any note
        ' ending in a closing parenthesis. These pairs sit outside the brackets, so the loop below
        ' copies them through as plain text.
        orgString = Replace(orgString, "［＃一］", "［＃一］《》")
        orgString = Replace(orgString, "［＃二］", "［＃二］《》")
        orgString = Replace(orgString, "［＃レ］", "［＃レ］《》")
        orgString = Replace(orgString, "）］", "）］《》")

        ' Only a pair at the very end of the line is removed. For example, "字［＃レ］" becomes
        ' "字［＃レ］《》" above and is trimmed back here, while pairs in the middle stay.
        If Right(orgString, 2) = "《》" Then orgString = Left(orgString, Len(orgString) - 2)

        ' The 割 test is a cheap pre-check. These pairs are added after the line-end trim, so a
        ' line ending in a split-note marker keeps its 《》.
        If InStr(orgString, "割") <> 0 Then
            '割り注対応
            orgString = Replace(orgString, "は割り注］", "は割り注］《》")
            orgString = Replace(orgString, "割り注終わり］", "割り注終わり］《》")
        End If

        ' The first character goes to the output before scanning, so a note always has a preceding
        ' output character to overwrite. A note starting at the very first character is not found,
        ' because only its "＃" onward remains, so it is copied unchanged.
        Dim wrtString As String = Left(orgString, 1)
        orgString = Mid(orgString, 2)

        ' A line with no note opener left is returned as it is.
        If InStr(orgString, "［＃") = 0 Then
            wrtString = wrtString & orgString
            stringGaijiReplace = wrtString
            Exit Function
        End If

        ' Each pass handles the first note in the remaining text: orgString shrinks and wrtString
        ' grows. When no opener or no closing bracket is left, the rest is appended and the
        ' function returns.
        Do
            Dim wIP As Integer
            wIP = InStr(orgString, "［＃")
            If wIP = 0 Then
                wrtString = wrtString & orgString
                stringGaijiReplace = wrtString
                Exit Function
            End If

            Dim wStr As String
            Dim wIP2 As Integer
            ' The closing bracket is searched from the opener onward, so an earlier stray ］ is
            ' ignored.
            wIP2 = InStr(wIP, orgString, "］")
            If wIP2 = 0 Then
                wrtString = wrtString & orgString
                stringGaijiReplace = wrtString
                Exit Function
            End If

            Dim wIP3 As Integer
            wIP3 = InStr(wIP + 2, orgString, "［＃")

            ' A second opener before the closing bracket means nesting. Everything before the
            ' inner opener, including the outer "［＃", is copied as text, and the next pass starts
            ' at the inner note. For "［＃a［＃b］" the output gets "［＃a" and "［＃b］" is parsed next.
            If wIP3 > 0 And wIP3 < wIP2 Then
                wrtString = wrtString & Left(orgString, wIP3 - 1)
                orgString = Mid(orgString, wIP3)
            Else
                ' wStr holds the note from "［＃" up to but not including "］". The text before the
                ' note goes to the output, and orgString continues after the bracket.
                wStr = Mid(orgString, wIP, wIP2 - wIP)

                wrtString = wrtString & Left(orgString, wIP - 1)
                orgString = Right(orgString, Len(orgString) - wIP2)

                ' Guards the Left(wrtString, Len - 1) calls below, which overwrite the last output
                ' character.
                If wrtString = "" Then
                    GoTo STR_GAIJI_REPLACE_NEXT
                End If

                ' The original-case text is kept for the code-table path; the lowered copy is used
                ' only to detect a Unicode value.
                Dim saveWStr As String
                saveWStr = wStr
                wStr = wStr.ToLower

                ' These steps reduce the spellings to the keyword "unicode" followed by digits. A
                ' note with both "u+" and "unicode" loses "unicode", then "u+" or "ucs-" is
                ' renamed. For example, "unicode u+4e00" becomes "u+4e00" and then "unicode4e00".
                If InStr(wStr, "u+") <> 0 And InStr(wStr, "unicode") <> 0 Then
                    wStr = wStr.Replace("unicode", "")
                End If
                If InStr(wStr, "u+ucs-") <> 0 And InStr(wStr, "unicode") <> 0 Then
                    wStr = wStr.Replace("unicode", "")
                End If


                If InStr(wStr, "u+") <> 0 And InStr(wStr, "unicode") = 0 Then
                    wStr = wStr.Replace("u+", "unicode")
                End If
                If InStr(wStr, "ucs-") <> 0 And InStr(wStr, "unicode") = 0 Then
                    wStr = wStr.Replace("ucs-", "unicode")
                End If


                If InStr(wStr, "unicode") <> 0 Then
                    ' Colons of either width are removed so a form like "unicode:4e00" has its
                    ' digits right after the keyword.
                    wStr = wStr.Replace(":", "")
                    wStr = wStr.Replace("：", "")
                    ' Takes up to five characters after the keyword and any leading spaces,
                    ' prefixed with &H. For example, "unicode4e00、…" gives "&H4e00、".
                    Dim wKutenValue As String = "&H" & Left(LTrim(Mid(wStr, InStr(wStr.ToLower, "unicode") + 7)), 5).ToLower
                    ' At most four hex digits are accepted. A seven-character value passes only
                    ' when its fifth character is not a hex digit, and is then cut to six, so
                    ' "&H4e00、" becomes "&H4e00". Five hex digits, as in "&H20b9f", skip this
                    ' block and fall through to the code-table path.
                    If Len(wKutenValue) <= 6 Or InStr("0123456789abcdefABCDEF", Right(wKutenValue, 1)) = 0 Then

                        If Len(wKutenValue) = 7 Then wKutenValue = Left(wKutenValue, 6)

                        '特殊処理部
                        If wKutenValue = "&H300a" Then
                            ' Two values are swapped for others before conversion, and the shared
                            ' extraReplaceFlag is set. This function never resets it.
                            wKutenValue = "&H22de"
                            extraReplaceFlag = True
                        End If
                        If wKutenValue = "&H300b" Then
                            wKutenValue = "&H22df"
                            extraReplaceFlag = True
                        End If

                        Dim wCharUnicode As Integer
                        wCharUnicode = Val(wKutenValue)

                        ' A zero from Val, such as when no digits follow the keyword, also falls
                        ' back to the code-table path.
                        If wCharUnicode = 0 Then GoTo STR_GAIJI_KUTEN
                        ' Val reads a four-digit &H string as a 16-bit value, so codes from 8000
                        ' upward arrive negative, and adding 65536 restores them. For example, -1
                        ' from "&Hffff" becomes 32767 + 32766 + 2 = 65535, which still fits
                        ' Convert.ToChar.
                        If (wCharUnicode < 0) Then wCharUnicode = 32767 + (32767 + wCharUnicode) + 2

                        ' Listed codes are not converted and the note is written back instead. The
                        ' ranges are string comparisons on the lower-case value.
                        Select Case wKutenValue
                            Case "&H007c", "&H0023"
                                GoTo STR_GAIJI_REPLACE_NEXT
                            Case "&H31f0" To "&H31ff"
                                GoTo STR_GAIJI_REPLACE_NEXT
                            Case "&H3094" To "&H3096"
                                GoTo STR_GAIJI_REPLACE_NEXT
                            Case "&H30f7" To "&H30fa"
                                GoTo STR_GAIJI_REPLACE_NEXT
                            Case "&H0000", "&Hffff", "&H300a", "&H300b", "&Hff5c"
                                GoTo STR_GAIJI_REPLACE_NEXT
                            Case Else
                        End Select
                        ' These four code points replace the preceding character with two ASCII
                        ' marks; any other code replaces it with the single decoded character.
                        If wCharUnicode = &H203C Then  '!!
                            wrtString = Left(wrtString, Len(wrtString) - 1) & "!!"
                        ElseIf wCharUnicode = &H2047 Then '??
                            wrtString = Left(wrtString, Len(wrtString) - 1) & "??"
                        ElseIf wCharUnicode = &H2048 Then '?!
                            wrtString = Left(wrtString, Len(wrtString) - 1) & "?!"
                        ElseIf wCharUnicode = &H2049 Then '!?
                            wrtString = Left(wrtString, Len(wrtString) - 1) & "!?"
                        Else
                            wrtString = Left(wrtString, Len(wrtString) - 1) & Convert.ToChar(wCharUnicode)
                        End If
                        ' Jumping past the copy-back drops the note, leaving only the converted
                        ' character.
                        GoTo STR_GAIJI_LOOP_END
                    End If
                Else
                    'ユニコード指定がなければ、区点コード
                End If
' The note must contain a hyphen to be read as a code like "1-85-54"; the original-case text is
' restored first.
STR_GAIJI_KUTEN:
                wStr = saveWStr
                If InStr(wStr, "-") <> 0 Then
                    Dim wNo As Integer
                    ' When 水準 is present, the digits and hyphens right after it are taken, so
                    ' "第3水準1-85-54" yields "1-85-54".
                    wNo = InStr(wStr, "水準")
                    Dim wRet As String
                    If wNo > 0 Then
                        wNo = wNo + 2
                        Dim wC As String
                        wC = Mid(wStr, wNo, 1)
                        wRet = ""
                        Do While (wC >= "0" And wC <= "9") Or wC = "-"
                            wRet = wRet & wC
                            wNo = wNo + 1
                            wC = Mid(wStr, wNo, 1)
                        Loop
                    Else
                        'ヒットしない場合
                        wRet = ""
                        ' Without 水準, runs of digits and hyphens are collected, and the first run
                        ' isMenkuten accepts is used. The loop goes one past the end so the empty
                        ' Mid result closes the last run, which is still tested.
                        Dim wKutenStr As String = ""
                        wNo = 1
                        Dim wC As String
                        Do While wNo <= Len(wStr) + 1
                            wC = Mid(wStr, wNo, 1)
                            wNo = wNo + 1
                            If (wC >= "0" And wC <= "9") Or wC = "-" Then
                                wKutenStr = wKutenStr & wC
                            Else
                                If isMenkuten(wKutenStr) Then
                                    wRet = wKutenStr
                                    Exit Do
                                End If
                                wKutenStr = ""
                            End If

                        Loop
                    End If

                    ' Leading zeros after hyphens are dropped and the code is wrapped in slashes.
                    ' For example, "1-05-04" is looked up as "/1-5-4/", matching a whole
                    ' slash-delimited entry.
                    If wRet <> "" Then
                        'ヒット後処理
                        wRet = Replace(wRet, "-0", "-")
                        wRet = "/" & wRet & "/"
                        If InStr(kutenUnicodeTable, wRet) > 0 Then
                            Dim wNo1 As Integer, wNo2 As Integer, wNo3 As Integer
                            Dim wKutenValue As String
                            ' The field read is the one right after the matched code: wNo2 is the
                            ' slash closing the match and wNo3 the next slash.
                            wNo1 = InStr(kutenUnicodeTable, wRet)
                            wNo2 = InStr(wNo1 + 1, kutenUnicodeTable, "/")
                            wNo3 = InStr(wNo2 + 1, kutenUnicodeTable, "/")
                            wKutenValue = Left(Mid(kutenUnicodeTable, wNo2 + 1, wNo3 - wNo2 - 1), 5)
                            ' A non-hex fifth character is cut off. A value still five long (five
                            ' hex digits) or shorter than four is not converted, and the note is
                            ' copied back.
                            If Len(wKutenValue) = 5 And InStr("0123456789aAbBcCdDeEfF", Right(wKutenValue, 1)) = 0 Then
                                wKutenValue = Left(wKutenValue, 4)
                            End If
                            wKutenValue = wKutenValue.ToLower

                            If Len(wKutenValue) = 4 Then

                                Dim wCharUnicode As Integer

                                ' From here the steps repeat the Unicode path: the same two swaps,
                                ' the 65536 correction, the excluded codes and the two-mark cases.
                                ' Unlike that path, there is no zero check before the Select,
                                ' which lists &H0000 itself.
                                wKutenValue = "&H" & wKutenValue

                                '特殊処理部
                                If wKutenValue = "&H300a" Then
                                    wKutenValue = "&H22de"
                                    extraReplaceFlag = True
                                End If
                                If wKutenValue = "&H300b" Then
                                    wKutenValue = "&H22df"
                                    extraReplaceFlag = True
                                End If

                                wCharUnicode = Val(wKutenValue)

                                If wCharUnicode < 0 Then
                                    wCharUnicode = 32767 + (32767 + wCharUnicode) + 2
                                End If
                                '削除する文字の判定
                                Select Case wKutenValue
                                    Case "&H007c", "&H0023"
                                        GoTo STR_GAIJI_REPLACE_NEXT
                                    Case "&H31f0" To "&H31ff"
                                        GoTo STR_GAIJI_REPLACE_NEXT
                                    Case "&H3094" To "&H3096"
                                        GoTo STR_GAIJI_REPLACE_NEXT
                                    Case "&H30f7" To "&H30fa"
                                        GoTo STR_GAIJI_REPLACE_NEXT
                                    Case "&H0000", "&Hffff", "&H300a", "&H300b", "&Hff5c"
                                        GoTo STR_GAIJI_REPLACE_NEXT
                                    Case Else
                                End Select
                                If wCharUnicode = &H203C Then  '!!
                                    wrtString = Left(wrtString, Len(wrtString) - 1) & "!!"
                                ElseIf wCharUnicode = &H2047 Then '??
                                    wrtString = Left(wrtString, Len(wrtString) - 1) & "??"
                                ElseIf wCharUnicode = &H2048 Then '?!
                                    wrtString = Left(wrtString, Len(wrtString) - 1) & "?!"
                                ElseIf wCharUnicode = &H2049 Then '!?
                                    wrtString = Left(wrtString, Len(wrtString) - 1) & "!?"
                                Else
                                    wrtString = Left(wrtString, Len(wrtString) - 1) & Convert.ToChar(wCharUnicode)
                                End If
                                GoTo STR_GAIJI_LOOP_END
                            End If
                        Else
                            'ヒットしない
                        End If

                    Else
                        'ヒットしない場合
                    End If
                Else
                    'ハイフンがない場合
                End If

STR_GAIJI_REPLACE_NEXT:
                ' Reached for excluded codes and unresolved notes; the note text is written back
                ' with its closing bracket. After an excluded code on the Unicode path, wStr is
                ' the lowered, normalised copy; on other paths it is the original text.
                wrtString = wrtString & wStr & "］"
            End If
STR_GAIJI_LOOP_END:
        Loop

    End Function


End Module
