''' <summary>
''' Shows xchkUrlSaveFlag in a check box. Only Button1 writes the box back, so any other way of
''' closing keeps the old value.
''' </summary>
Public Class Form27

    Private Sub Form27_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.chkUrlSaveFlag.Checked = xchkUrlSaveFlag
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        xchkUrlSaveFlag = Me.chkUrlSaveFlag.Checked
        Me.Close()
    End Sub

End Class
