''' <summary>
''' Shows firstRightClickFlag in a check box. Only Button1 stores the box back into the flag.
''' </summary>
Public Class Form40

    Private Sub Form40_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.chkFirstRightClickFlag.Checked = firstRightClickFlag
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        firstRightClickFlag = Me.chkFirstRightClickFlag.Checked
        Me.Close()
    End Sub

End Class
