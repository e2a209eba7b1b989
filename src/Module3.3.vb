Partial Module Module3
    ' 段階2: ルビ・傍点・返り点 (LP-INTERFACE.md)
    Private Sub lpPreRuby(ByRef s As String)
    End Sub
    Private Function lpNoteRuby(ByVal note As String) As Boolean
        Return False
    End Function
    Private Function lpCharRuby() As Boolean
        Return False
    End Function
    Private Sub lpPostRuby()
    End Sub
End Module
