''' <summary>
''' Scans buff for segments enclosed in 〔 and 〕 and, within each segment, replaces letter-plus-mark
''' sequences such as "e'" or "AE&amp;" with the matching accented Latin character. If at least one
''' replacement changed the segment, its bracket characters are removed; otherwise the segment is
''' kept with its brackets. The search resumes just past the rewritten segment, whose length may
''' have shrunk, so text that was already converted is not rescanned. The loop stops and returns the
''' text built so far once no further opening bracket, or no closing bracket after it, is found. For
''' example, "x〔e'〕y" becomes "xéy", while "x〔zz〕y" is left unchanged.
''' </summary>
Module Module13

    '   アクセント記号のテキスト
    '   入力用文字列からテキストを作成
    '--------------------------------------------------------------------------------
    Public Function accentProcess(ByVal buff)

        Dim fc As Integer = 1
        Dim ec As Integer = 1

        Do
            fc = InStr(ec, buff, "〔")
            If fc = 0 Then accentProcess = buff : Exit Function
            ec = InStr(fc, buff, "〕")
            If ec = 0 Then accentProcess = buff : Exit Function

            Dim dat As String = Mid(buff, fc, ec - fc + 1)

            Dim dat2 As String = dat
            dat = Replace(dat, "!@", "¡")
            dat = Replace(dat, "?@", "¿")
            dat = Replace(dat, "A`", "À")
            dat = Replace(dat, "A'", "Á")
            dat = Replace(dat, "A^", "Â")
            dat = Replace(dat, "A~", "Ã")
            dat = Replace(dat, "A:", "Ä")
            dat = Replace(dat, "A&", "Å")
            dat = Replace(dat, "AE&", "Æ")
            dat = Replace(dat, "C,", "Ç")
            dat = Replace(dat, "E`", "È")
            dat = Replace(dat, "E'", "É")
            dat = Replace(dat, "E^", "Ê")
            dat = Replace(dat, "E:", "Ë")
            dat = Replace(dat, "I`", "Ì")
            dat = Replace(dat, "I'", "Í")
            dat = Replace(dat, "I^", "Î")
            dat = Replace(dat, "I:", "Ï")
            dat = Replace(dat, "N~", "Ñ")
            dat = Replace(dat, "O`", "Ò")
            dat = Replace(dat, "O'", "Ó")
            dat = Replace(dat, "O^", "Ô")
            dat = Replace(dat, "O~", "Õ")
            dat = Replace(dat, "O:", "Ö")
            dat = Replace(dat, "O/", "Ø")
            dat = Replace(dat, "U`", "Ù")
            dat = Replace(dat, "U'", "Ú")
            dat = Replace(dat, "U^", "Û")
            dat = Replace(dat, "U:", "Ü")
            dat = Replace(dat, "Y'", "Ý")
            dat = Replace(dat, "s&", "ß")
            dat = Replace(dat, "a`", "à")
            dat = Replace(dat, "a'", "á")
            dat = Replace(dat, "a^", "â")
            dat = Replace(dat, "a~", "ã")
            dat = Replace(dat, "a:", "ä")
            dat = Replace(dat, "a&", "å")
            dat = Replace(dat, "ae&", "æ")
            dat = Replace(dat, "c,", "ç")
            dat = Replace(dat, "e`", "è")
            dat = Replace(dat, "e'", "é")
            dat = Replace(dat, "e^", "ê")
            dat = Replace(dat, "e:", "ë")
            dat = Replace(dat, "i`", "ì")
            dat = Replace(dat, "i'", "í")
            dat = Replace(dat, "i^", "î")
            dat = Replace(dat, "i:", "ï")
            dat = Replace(dat, "n~", "ñ")
            dat = Replace(dat, "o`", "ò")
            dat = Replace(dat, "o'", "ó")
            dat = Replace(dat, "o^", "ô")
            dat = Replace(dat, "o~", "õ")
            dat = Replace(dat, "o:", "ö")
            dat = Replace(dat, "o/", "ø")
            dat = Replace(dat, "u`", "ù")
            dat = Replace(dat, "u'", "ú")
            dat = Replace(dat, "u^", "û")
            dat = Replace(dat, "u:", "ü")
            dat = Replace(dat, "y'", "ý")
            dat = Replace(dat, "y:", "ÿ")
            dat = Replace(dat, "A_", "Ā")
            dat = Replace(dat, "a_", "ā")
            dat = Replace(dat, "E_", "Ē")
            dat = Replace(dat, "e_", "ē")
            dat = Replace(dat, "I_", "Ī")
            dat = Replace(dat, "i_", "ī")
            dat = Replace(dat, "O_", "Ō")
            dat = Replace(dat, "o_", "ō")
            dat = Replace(dat, "OE&", "Œ")
            dat = Replace(dat, "oe&", "œ")
            dat = Replace(dat, "U_", "Ū")
            dat = Replace(dat, "u_", "ū")

            If dat <> dat2 Then
                dat = Replace(dat, "〔", "")
                dat = Replace(dat, "〕", "")
            End If

            buff = Left(buff, fc - 1) & dat & Mid(buff, ec + 1)
            ec = fc + Len(dat)
        Loop
    End Function

End Module
