Partial Module Module3
    ' 段階3: 外字・縦中横・注記・画像・割り注・小さい文字 (LP-INTERFACE.md)
    Private Sub lpPreAnnot(ByRef s As String)
    End Sub
    Private Function lpNoteAnnot(ByVal note As String) As Boolean
        Return False
    End Function
    Private Function lpCharAnnot() As Boolean
        Return False
    End Function
    Private Sub lpPostAnnot()
    End Sub
End Module
