''' <summary>
''' Joins Form1's owned forms on load and appears without becoming the active window.
''' </summary>
Public Class Form17

    ' 通知のみ：表示しても Form1 からフォーカスを奪わない
    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Private Sub Form17_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form1.AddOwnedForm(Me)
    End Sub

End Class
