''' <summary>
''' On load, fills TextBox1 with fixed help text about proofreading mode's colour groups and their
''' matching order, joined with CRLF line breaks.
''' </summary>
Public Class Form16

    Private Sub Form16_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' setBrashColor の判定順に説明する
        TextBox1.Text = Join(New String() {
            "校正モードにすると、主フォントの文字を字種によって色分けして表示します。",
            "ロとロ(くち)、カと力(ちから)、ーと一(いち) のような紛らわしい文字や、",
            "外字・第二水準漢字の確認に使います。", "",
            "文字は次の順に調べ、最初に当てはまったグループの色になります。",
            "(機能設定の並びでは、後の指定が優先されます。)", "",
            "　１．下に指定した文字（２）",
            "　２．下に指定した文字（１）",
            "　３．shiftJISコード外文字 (JIS第一・第二水準と記号にない文字)",
            "　４．第二水準漢字 (弌 ～ 熙)",
            "　５．小書きひらかな・小書きカタカナ",
            "　　　ぁぃぅぇぉっゃゅょゎァィゥェォッャュョヮヵヶ",
            "　６．カタカナ (ァ ～ ヶ と ""ー"")",
            "　７．半角文字", "",
            "どれにも当てはまらない文字は、主フォントの色で表示されます。",
            "校正モードでないときは、すべて主フォントの色です。"}, vbCrLf)
        ' Zero start and length put the caret at the top of the text with nothing highlighted.
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0
    End Sub

End Class
