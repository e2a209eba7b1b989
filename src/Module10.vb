' Draws the picture box's current page image onto a solid background and writes it to a file. It
' also works out the last page number of the current text from its line count. savePage reads the
' shared settings saveType, saveQuality and the backColor_R, backColor_G and backColor_B values.
' getEndPage reads lastLine and lineSize.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Module Module10

    '   名前を付けてpageフォルダへページファイルを保存
    Public Function savePage(ByVal saveFileName As String) As Boolean
        Dim scr As Image = Form1.PictureBox1.Image
        Dim bmp As New Bitmap(scr.Width, scr.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)

        ' Clearing to the opaque background colour before drawing means transparent or uncovered
        ' areas of the screen image are saved in that colour instead of being left transparent.
        g.Clear(Color.FromArgb(255, backColor_R, backColor_G, backColor_B))
        g.DrawImage(scr, scr.GetBounds(GraphicsUnit.Pixel))

        Try
            ' Backslashes become forward slashes before any Save call. Any exception from Save is
            ' caught below, shown in a message box and reported as False.
            saveFileName = saveFileName.Replace("\", "/")
            Select Case saveType
                Case "JPG"
                    '   JPGの画質の値
                    Dim qty_V As Long
                    ' saveQuality 1 to 4 maps to JPEG quality 40, 60, 80 or 100, so 3 gives 80.
                    Select Case saveQuality
                        Case 1 : qty_V = 40
                        Case 2 : qty_V = 60
                        Case 3 : qty_V = 80
                        Case 4 : qty_V = 100
                    End Select

                    ' Finds the installed JPEG codec by matching its format GUID, because the Save
                    ' overload that takes encoder parameters needs a codec object rather than an
                    ' ImageFormat.
                    Dim myJpgEncoder As System.Drawing.Imaging.ImageCodecInfo = Nothing
                    For Each myICI As System.Drawing.Imaging.ImageCodecInfo In _
                        System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
                        If myICI.FormatID = System.Drawing.Imaging.ImageFormat.Jpeg.Guid Then
                            myJpgEncoder = myICI
                            Exit For
                        End If
                    Next
                    Dim myEncoder As System.Drawing.Imaging.Encoder = _
                        System.Drawing.Imaging.Encoder.Quality
                    Dim myEncoderParameter As New System.Drawing.Imaging.EncoderParameter _
                        (myEncoder, qty_V)
                    Dim myEncoderParameters As New System.Drawing.Imaging. _
                        EncoderParameters(1)
                    myEncoderParameters.Param(0) = myEncoderParameter

                    bmp.Save(saveFileName, myJpgEncoder, myEncoderParameters)
                Case "BMP"
                    bmp.Save(saveFileName, ImageFormat.Bmp)
                Case "PNG"
                    bmp.Save(saveFileName, ImageFormat.Png)
                Case "GIF"
                    bmp.Save(saveFileName, ImageFormat.Gif)
            End Select
            savePage = True
        Catch ex As Exception
            MessageBox.Show("ページ画像を保存できませんでした" & vbCrLf & "保存フォルダを変更して再実行してみて下さい  ", "DraroDor",
                            MessageBoxButtons.OK, MessageBoxIcon.Hand)
            savePage = False
        End Try

        ' The graphics object and bitmap are released on both the success and the failure path,
        ' because the Try block catches every exception.
        g.Dispose()
        bmp.Dispose()
    End Function

    '   現在のテキストファイルの最後のページ番号を返す
    '--------------------------------------------------------------------------
    Public Function getEndPage()
        Dim sLine As Integer = lastLine - 1
        Dim s As Integer
        ' Rounds (sLine - lineSize) up to a multiple of lineSize. Int floors toward negative
        ' infinity, so short texts give s of zero or less.
        If Int((sLine - lineSize) / lineSize) = (sLine - lineSize) / lineSize Then
            s = Int((sLine - lineSize) / lineSize) * lineSize
        Else
            s = Int((sLine - lineSize) / lineSize) * lineSize + lineSize
        End If

        If s >= 0 Then
            sLine = s
            ' With lineSize 10 and lastLine 25, sLine is 24 and (24-10)/10 = 1.4 is not whole, so
            ' s = 20. Then 20+10 = 30 exceeds 25, so sLine stays 20 and the result is Int(20/10)+1
            ' = 3.
            If sLine + lineSize <= lastLine Then sLine = sLine + lineSize
            getEndPage = Int(sLine / lineSize) + 1
        Else
            ' Reached when lastLine is so small that s is negative; for example, lastLine 0 gives
            ' s = -10, and page 1 is returned.
            getEndPage = 1
        End If
    End Function

End Module
