Partial Module Module2
    Public mainHankakuAdjust As Decimal   ' MS明朝/ゴシック用の半角補正（常に0）

    Public Enum HANKAKUorZENKAKU    ' fHanOrZen の戻り値
        Other = 0
        Hankaku = 1
        Zenkaku = 2
    End Enum

    ' 文字コード判別: ESCあり(8bitなし)=ISO-2022-JP、UTF-8として正しい=UTF-8、EUC-JPとして正しい=EUC-JP、他はShift_JIS
    Public Function GetCode(ByVal bytes As Byte()) As System.Text.Encoding
        Dim n As Integer = bytes.Length, i As Integer, k As Integer, b As Integer
        Dim esc As Boolean = False, hi As Boolean = False, u As Boolean = True, e As Boolean = True
        i = 0
        ' First pass tests UTF-8. Lead bytes C2–DF, E0–EF and F0–F4 need 1, 2 or 3 continuation
        ' bytes in 80–BF, so E3 81 82 passes, while a lone 82 gives k = -1.
        Do While i < n     'UTF-8
            b = bytes(i) : i += 1
            If b = &H1B Then esc = True
            If b >= &H80 Then
                hi = True
                k = If(b >= &HC2 And b <= &HDF, 1, If(b >= &HE0 And b <= &HEF, 2, If(b >= &HF0 And b <= &HF4, 3, -1)))
                ' A sequence that runs past the end of the array also fails UTF-8.
                If k < 0 Or i + k > n Then u = False : Exit Do
                For k = k To 1 Step -1
                    If bytes(i) < &H80 Or bytes(i) > &HBF Then u = False
                    i += 1
                Next
                If Not u Then Exit Do
            End If
        Loop
        If esc And Not hi Then Return System.Text.Encoding.GetEncoding(50220)
        ' Input with no byte of 80 or above and no ESC, including an empty array, is treated as
        ' Shift_JIS.
        If Not hi Then Return System.Text.Encoding.GetEncoding(932)
        If u Then Return System.Text.Encoding.UTF8
        i = 0
        ' This pass runs only when high bytes exist and UTF-8 failed. 8F takes two trail bytes,
        ' and 8E or A1–FE takes one, each in A1–FE.
        Do While i < n     'EUC-JP
            b = bytes(i) : i += 1
            If b >= &H80 Then
                k = If(b = &H8F, 2, If(b = &H8E Or (b >= &HA1 And b <= &HFE), 1, -1))
                If k < 0 Or i + k > n Then e = False : Exit Do
                For k = k To 1 Step -1
                    If bytes(i) < &HA1 Or bytes(i) > &HFE Then e = False
                    i += 1
                Next
                If Not e Then Exit Do
            End If
        Loop
        ' Any EUC-JP failure, including a truncated sequence, falls back to code page 932.
        Return System.Text.Encoding.GetEncoding(If(e, 51932, 932))
    End Function

    ' UTF-8/UTF-16 のテキストなら True（無い・空・開けないファイルと、SJIS に変換して読む HTML は False）
    Public Function isUnicode(ByVal path As String) As Boolean
        ' An extension found by a substring search of htmlExtension returns False before the file
        ' is read.
        If System.IO.Path.GetExtension(path) <> "" AndAlso InStr(htmlExtension, System.IO.Path.GetExtension(path).ToLower()) <> 0 Then Return False
        Try
            Dim b As Byte() = System.IO.File.ReadAllBytes(path)
            ' An FF FE or FE FF byte order mark is enough. Otherwise GetCode must pick UTF-8, and
            ' a read error gives False.
            If b.Length >= 2 AndAlso ((b(0) = &HFF And b(1) = &HFE) Or (b(0) = &HFE And b(1) = &HFF)) Then Return True
            Return b.Length > 0 AndAlso GetCode(b).CodePage = 65001
        Catch
            Return False
        End Try
    End Function

    ' JISchr に Shift_JIS の文字をコード順に並べる（1バイト、81-84区、第一水準、第二水準 弌～熙）
    Public Sub setJISCode()
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sb As New System.Text.StringBuilder
        Dim c As Integer, s As String
        ' Values up to 7E and A1–DF are single bytes. Larger values are lead/trail pairs whose
        ' trail byte lies in 40–FC, skipping 7F.
        For c = &H20 To &HEAA4
            If c <= &H7E Or (c >= &HA1 And c <= &HDF) Then
                sb.Append(enc.GetString(New Byte() {CByte(c)}))
            ElseIf c >= &H8140 And (c And &HFF) >= &H40 And (c And &HFF) <> &H7F And (c And &HFF) <= &HFC And (c <= &H84FC Or (c >= &H889F And c <= &H9872) Or (c >= &H989F And (c < &HA000 Or c >= &HE000))) Then
                s = enc.GetString(New Byte() {CByte(c >> 8), CByte(c And &HFF)})
                ' A decoded "?" is treated as an unmapped code and left out.
                If s <> "?" Then sb.Append(s)
            End If
        Next
        JISchr = sb.ToString
    End Sub
End Module
