' Rewrites a string so that each text element Char.IsSurrogate flags becomes an inline marker
' holding the hexadecimal values of all its UTF-16 code units, while every other element is copied
' unchanged. The text elements are visited in order with a TextElementEnumerator, and each one is
' appended to the result as soon as it has been handled.
Imports System
Imports System.Runtime.CompilerServices
Imports System.Globalization


Module Module5

    '------------------------------------------------------------------------------
    '　サロゲートペアの処理
    '
    '　Inp:		Buff	入力文字
    '　Rtn:		　	戻り文字
    '------------------------------------------------------------------------------
    Public Function sarrogatePairProcess(Buff As String) As String
        Dim strInfo As StringInfo
        Dim textElementEnum As TextElementEnumerator
        Dim textElementElement As String
        Dim strRtn As String
        Dim ch As Char
        Dim iCode As UInt16


        strInfo = New StringInfo(Buff)
        textElementEnum = StringInfo.GetTextElementEnumerator(Buff)
        strRtn = ""

        While textElementEnum.MoveNext()
            'サロゲートペアマクロの時は、最後のIf文を除く
            'サロゲートペアマクロ用処理
            If Char.IsSurrogate(textElementEnum.Current) Then
                textElementElement = "※［＃sarrogate pair:"
                For Each ch In textElementEnum.Current
                    iCode = Convert.ToUInt16(ch)
                    ' Each code unit gives four uppercase hex digits, so an element made of D842
                    ' and DFB7 becomes ※［＃sarrogate pair:D842DFB7］.
                    textElementElement &= String.Format("{0:X4}", iCode)
                Next
                textElementElement &= "］"
            Else
                textElementElement = textElementEnum.Current
            End If
            strRtn &= textElementElement
        End While

        Return strRtn

    End Function

End Module
