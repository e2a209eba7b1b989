''' <summary>
''' Shows one image at a time, scaled to fit the screen. Clicks move thisNumber through
''' graphicFileList and wrap at both ends, then call dispPicture again, which records the shown path
''' in lastGraphicFilePath.
''' </summary>
Public Class Form18
    ' 画像参照。クリックで graphicFileList の前後の画像へ（左：次、右：前）

    Private Sub Form18_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form1.AddOwnedForm(Me)
    End Sub

    ' 画像を画面に収まる大きさで表示し、画面中央に置く
    Public Sub dispPicture(path As String)
        Dim img As Image
        Using fs As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' Copying into a new Bitmap keeps the image usable after the stream closes.
            img = New Bitmap(Image.FromStream(fs))
        End Using
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = img

        ' The scale never exceeds 1, so small images are not enlarged. For example, 3200x1800 on a
        ' 1920x1080 screen gives min(0.595, 0.573) = 0.573.
        Dim r As Double = Math.Min(1, Math.Min((screenSizeX - 16) / img.Width, (screenSizeY - 48) / img.Height))
        Me.ClientSize = New Size(CInt(img.Width * r), CInt(img.Height * r))
        Me.Location = New Point(Math.Max(0, (screenSizeX - Me.Width) \ 2), Math.Max(0, (screenSizeY - Me.Height) \ 2))
        Me.Text = System.IO.Path.GetFileName(path)
        lastGraphicFilePath = path
    End Sub

    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        If graphicFileListSize < 1 Then Exit Sub
        If e.Button = MouseButtons.Left Then
            thisNumber = (thisNumber + 1) Mod graphicFileListSize
        ElseIf e.Button = MouseButtons.Right Then
            ' Adding the size first keeps the value non-negative: from 0 with 5 files, (0 - 1 + 5)
            ' Mod 5 = 4.
            thisNumber = (thisNumber - 1 + graphicFileListSize) Mod graphicFileListSize
        Else
            Exit Sub
        End If
        dispPicture(graphicFileList(thisNumber))
    End Sub

End Class
