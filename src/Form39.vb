''' <summary>
''' Notice shown after the shared font size changes. Once either stop flag is set, SetVisibleCore
''' keeps it hidden, and Button1 saves the two check boxes into those flags.
''' </summary>
Public Class Form39

    ' 「今回は」「次回から」のどちらかが選ばれていれば、Show しても表示しない
    Protected Overrides Sub SetVisibleCore(value As Boolean)
        ' Turning value to False before the base call keeps the form hidden even though Show was
        ' called.
        If value And (fontSizeCallStopOnce Or fontSizeCallStopEver) Then value = False
        If value Then
            ' fontSizeCall：1 ヘルプ、2 履歴・お気に入り、3 検索、4 テキスト参照
            Label1.Text = "「" & Choose(fontSizeCall, "ヘルプ", "履歴・お気に入り", "検索", "テキスト参照") & "」のフォントサイズを変更しました。" & vbCrLf & vbCrLf &
                "フォントサイズは、ヘルプ、履歴・お気に入り、検索、" & vbCrLf & "テキスト参照 で共用しています。" & vbCrLf &
                "(機能設定の「フォントサイズ」でも変更できます)"
        End If
        ' The base call runs in both cases, so a hide request still goes through.
        MyBase.SetVisibleCore(value)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        fontSizeCallStopOnce = chkStopOnce.Checked
        fontSizeCallStopEver = chkStopEver.Checked
        Me.Close()
    End Sub

End Class
