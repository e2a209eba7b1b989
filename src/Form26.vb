''' <summary>
''' Shows xchkaozoraSaveFlag in a check box. Only Button1 writes the box back, so any other way of
''' closing keeps the old value.
''' </summary>
Public Class Form26

    Private Sub Form26_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.chkAozoraSaveFlag.Checked = xchkaozoraSaveFlag
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        xchkaozoraSaveFlag = Me.chkAozoraSaveFlag.Checked
        Me.Close()
    End Sub

End Class
