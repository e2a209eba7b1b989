''' <summary>
''' Checks that starting the program shows its main form, leaves menuOK at 0 and draws something in
''' PictureBox1.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheStartScreen()
        UI.Run(Sub()
                   Dim f = UI.StartProgram()
                   Assert.True(f.Visible)
                   Assert.Equal(0, menuOK)
                   Dim bmp = New Bitmap(f.PictureBox1.Width, f.PictureBox1.Height)
                   f.PictureBox1.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                   Dim colours As New HashSet(Of Integer)
                   ' Every fourth pixel each way is sampled; a blank picture would give a single
                   ' colour and fail the count.
                   For x = 0 To bmp.Width - 1 Step 4
                       For y = 0 To bmp.Height - 1 Step 4
                           colours.Add(bmp.GetPixel(x, y).ToArgb())
                       Next
                   Next
                   Assert.True(colours.Count > 1, "the start screen is drawn")
               End Sub)
    End Sub
End Class
