Partial Module Module3
    ' 段階4: 字下げ・字上げ・字詰め・罫囲み・見出し・大きな文字・太字 (LP-INTERFACE.md)
    Private Sub lpPreBlock(ByRef s As String)
    End Sub
    Private Function lpNoteBlock(ByVal note As String) As Boolean
        Return False
    End Function
    Private Sub lpPostBlock()
    End Sub
    Private Sub lpEndBlock()
    End Sub
End Module
