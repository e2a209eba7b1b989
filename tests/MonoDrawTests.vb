' Mono points of the page and the note pop-ups.
Public Class MonoDrawTests

    ' A click on a TXT note calls writeTXT with the note's name; a Shift_JIS file reads as on Windows.
    <Fact>
    Public Sub TxtNoteInShiftJisShowsItsText()
        UI.Run(Sub()
                   UI.StartProgram()
                   Dim f15 = DraroDor.My.MyProject.Forms.Form15
                   currentFilePath = UI.WriteText("t.txt", "本文")
                   File.WriteAllText(Path.Combine(Path.GetDirectoryName(currentFilePath), "n.txt"), "吾輩は猫である" & vbCrLf & "名前はまだ無い", Text.Encoding.GetEncoding(932))
                   writeTXT("n.txt", 10, 10)
                   UI.Pump()
                   Assert.True(f15.Visible)
                   Assert.Equal(vbCrLf & "吾輩は猫である" & vbCrLf & "名前はまだ無い", f15.TextBox1.Text)
                   f15.Close()
               End Sub)
    End Sub

End Class
