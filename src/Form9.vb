''' <summary>
''' Shows an about box that is owned by Form1, centred over it on load, and labelled with the
''' version string. Its link opens a web page.
''' </summary>
Public Class Form9

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        'リンク先
        LinkLabel1.LinkVisited = True
        ' Uses xdg-open when the path separator is "/" and the shell otherwise.
        If IO.Path.DirectorySeparatorChar = "/" Then System.Diagnostics.Process.Start("xdg-open", "http://www.freeware-site.example/apps") Else System.Diagnostics.Process.Start("http://www.freeware-site.example/apps")    'リンク先

    End Sub

    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Form1.AddOwnedForm(Me)
        ' Integer division centres the form over its owner.
        Me.Location = New Point(Owner.Location.X + ((Owner.Width - Me.Width) \ 2),
                                Owner.Location.Y + ((Owner.Height - Me.Height) \ 2))

        lblDraroDorTitle.Text = "DraroDor ver" + draroDorVersion
    End Sub
End Class
