' Draws picture files found beside currentFilePath, either onto the shared page surface g or into
' the Form10 window. writePicture turns line and character positions into pixels from
' mainFontSize, the spacings and the margins, and scales by the percentage pictMagni. A missing
' file or any runtime error is written as annotation text at line mm instead. writeChuukiPicture
' sizes Form10 to the scaled picture, positions it beside Form1 and keeps the result in shared
' fields.
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.IO


Module Module5_画像

    '-------------------------------------------------------------------------------
    '	画像ファイルの読み込みと書き出し
    '
    '　input		fileName	読み込むファイルのファイル名
    '	input		mm			書き込む行位置（上側を0とした行数）/縦位置をmode整数値指定した時/0
    '　input		dd			書き込む文字位置（右側を0とした字数）/横位置をmode整数値指定した時/0
    '　input		mode=0			mode+100,mode+200:上下中央
    '　　　　　　　　mode=1			mode+100,mode+200:上
    '　　　　　　　　mode=2			mode+100,mode+200:中央
    '　　　　　　　　mode=3			mode+100,mode+200:下
    '				mode=100		右上
    '				mode=200		右中央
    '　input		pWidth	  写真の幅	（ドット単位）
    '　input		pHeight	  写真の高さ（ドット単位）
    '　input		注意：pHeightが0の時は、縦横比を保つ
    '-------------------------------------------------------------------------------
    Public Sub writePicture(fileName As String, mm As Integer, dd As Integer,
                             mode As Integer, pWidth As Integer, pHeight As Integer)

        Dim xx0 As Integer, yy1 As Integer
        Dim rWidth As Integer, rHeight As Integer, rLine As Integer, rWidth2 As Integer
        Dim bili_w As Decimal, bili_h As Decimal, bility As Decimal

        ' Exists must return 1 to continue; otherwise the message and the full path are written as
        ' annotations at line mm and nothing is drawn.
        If Exists(Path.GetDirectoryName(currentFilePath) & "\" & fileName) <> 1 Then
            writeChuukiCharacterRight("画像ファイル " & fileName & " が読み込めません" & "　", "$$", mm, 0)
            writeChuukiCharacterLeft(Path.GetDirectoryName(currentFilePath) & "\" & fileName, "$$", mm, 0)
            Exit Sub
        End If

        ' Any later runtime error, from loading or from drawing, jumps to READ_ERROR.
        On Error GoTo READ_ERROR

        Dim orgImage As Image = Image.FromFile((Path.GetDirectoryName(currentFilePath) & "\" & fileName).Replace("\", "/"))

        If mode = 0 Then
            '上下中央
            '　フルサイズ対応関連
            Dim rctA As Rectangle = Screen.PrimaryScreen.Bounds
            ' wa and wb are the space available: the screen or PictureBox1 when full size is
            ' checked, otherwise one column of lineLength characters high and lineSize lines wide,
            ' spacing included.
            Dim wa As Integer
            If _bScreenMode = True Then
                If xrbnFullSizeChecked = True Then
                    wa = rctA.Height
                Else
                    wa = (mainFontSize * lineLength) + (characterSpace * (lineLength - 1))
                End If
            Else
                If xrbnFullSizeChecked = True Then
                    wa = Form1.PictureBox1.Height
                Else
                    wa = (mainFontSize * lineLength) + (characterSpace * (lineLength - 1))
                End If
            End If

            Dim wb As Integer
            If xrbnFullSizeChecked = True Then
                wb = Form1.PictureBox1.Width
            Else
                wb = (mainFontSize * lineSize) + (lineSpace * (lineSize - 1))
            End If

            ' Each ratio is below 1 only when the scaled image overflows, and the smaller one is
            ' used, so 800x600 at pictMagni 100 into wb 400 and wa 600 gives 0.5 and 1, drawing
            ' 400x300.
            If wb < (orgImage.Width * pictMagni) / 100 Then
                bili_w = wb / ((orgImage.Width * pictMagni) / 100)
            Else
                bili_w = 1
            End If
            If wa < (orgImage.Height * pictMagni) / 100 Then
                bili_h = wa / ((orgImage.Height * pictMagni) / 100)
            Else
                bili_h = 1
            End If
            If bili_w > bili_h Then bility = bili_h Else bility = bili_w
            pWidth = (bility * orgImage.Width * pictMagni) / 100
            pHeight = (bility * orgImage.Height * pictMagni) / 100
            rLine = Int((pWidth + lineSpace) / (mainFontSize + lineSpace))
            rWidth = (mainFontSize + lineSpace) * (rLine + 1) - lineSpace
            rWidth2 = ((1 - mm) + dd) * (mainFontSize + lineSpace)
            ' The picture is centred on PictureBox1 and offset by leftMargin, then shifted one
            ' line pitch per unit of (1 - mm) + dd, so mm 1 and dd 0 give no shift.
            xx0 = leftMargin + rWidth2 + (Form1.PictureBox1.Width - pWidth) / 2

            If _bScreenMode = True Then
                rHeight = rctA.Height
                yy1 = (rHeight - pHeight) / 2
            Else
                rHeight = (mainFontSize * lineLength) + (characterSpace * (lineLength - 1))
                ' A picture taller than the text column is centred on PictureBox1 instead,
                ' ignoring topMargin.
                If (rHeight - pHeight) >= 0 Then
                    yy1 = topMargin + ((rHeight - pHeight)) / 2
                Else
                    yy1 = (Form1.PictureBox1.Height - pHeight) / 2
                End If
            End If

            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.DrawImage(orgImage, xx0, yy1, pWidth, pHeight)
            orgImage.Dispose()

            Exit Sub
        End If


        ' A zero pHeight keeps the aspect ratio: a 400x300 image drawn 200 wide becomes 150 high.
        If pHeight = 0 Then
            pHeight = (orgImage.Height * pWidth) / orgImage.Width
        Else

        End If

        ' rLine counts the line pitches the picture spans and rWidth covers rLine + 1 lines; with
        ' mainFontSize 20, lineSpace 10 and pWidth 200, rLine = Int(210/30) = 7 and rWidth = 30*8
        ' - 10 = 230.
        rLine = Int((pWidth + lineSpace) / (mainFontSize + lineSpace))
        rWidth = (mainFontSize + lineSpace) * (rLine + 1) - lineSpace
        ' Lines count from the right, so the block starts lineSize - mm + dd - rLine pitches after
        ' leftMargin, and xx0 centres the picture in it, here (230 - 200) / 2 = 15 pixels in.
        rWidth2 = leftMargin + (lineSize - mm + dd - rLine) * (mainFontSize + lineSpace)
        xx0 = rWidth2 + (rWidth - pWidth) / 2

        rHeight = (mainFontSize * lineLength) + (characterSpace * (lineLength - 1))

        ' The last digit picks top, centre or bottom and the tens digit gives an offset in
        ' character cells: mode 21 starts two cells below topMargin, and mode 23 ends one cell
        ' above the column bottom. Other last digits, as in 100 or 200, leave yy1 at 0.
        Select Case mode Mod 10
            Case 1
                '上
                yy1 = topMargin
                If (Int(mode / 10) <> 0) Then
                    yy1 = yy1 + Int(mode / 10) * (mainFontSize + characterSpace)
                End If
            Case 2
                '中央
                yy1 = topMargin + ((rHeight - pHeight) / 2)
            Case 3
                '下
                yy1 = topMargin + rHeight - pHeight
                If (Int(mode / 10) <> 0) Then
                    yy1 = yy1 - (Int(mode / 10) - 1) * (mainFontSize + characterSpace)
                End If
        End Select


        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.DrawImage(orgImage, xx0, yy1, pWidth, pHeight)
        orgImage.Dispose()

        Exit Sub

READ_ERROR:
        ' orgImage is Nothing when loading itself failed, so only a loaded image is disposed
        ' before the centred message is written.
        If orgImage IsNot Nothing Then orgImage.Dispose()
        writeChuukiCharacterCenter("画像ファイルに異常があります　" & Path.GetDirectoryName(currentFilePath) & "\" & fileName, "$$", mm, 0)

    End Sub

    '-------------------------------------------------------------------------------
    '	注記として中央に写真を表示
    '
    '　input		chuukiString	注記位置指定
    '　input		xx0				注記の横開始位置（ドット位置／左上隅を0）
    '　input		yy0				注記の縦開始位置（行位置，1スタート）
    '	input		mode			0:新規ウインドウ作成時　　	0以外:ウインドウを再表示
    '-------------------------------------------------------------------------------
    Public Sub writeChuukiPicture(chuukiString As String, xx0 As Integer, yy0 As Integer, mode As Integer)

        pict_chuukiString = chuukiString
        pict_xx0 = xx0
        pict_yy0 = yy0

        chuukiPicturePath = chuukiString
        chuukiPicturePath = Path.GetDirectoryName(currentFilePath) & "\" & chuukiPicturePath

        If Exists(chuukiPicturePath) <> 1 Then
            MessageBox.Show("画像ファイル" & chuukiPicturePath & "が読み込めません　",
                      "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim pWidthOrg As Integer, pHeightOrg As Integer
        ' Reading the size through Using blocks closes the file before it is opened again as a
        ' Bitmap for drawing.
        Using SrcImg As New IO.FileStream(chuukiPicturePath, IO.FileMode.Open, IO.FileAccess.Read)
            Using srcImage As Image = Image.FromStream(SrcImg)
                pWidthOrg = srcImage.Width
                pHeightOrg = srcImage.Height
            End Using
        End Using

        Dim pictWidth As Integer = pWidthOrg * pictMagni / 100
        Dim pictHeight As Integer = pHeightOrg * pictMagni / 100

        Form10.ClientSize = New System.Drawing.Size(pictWidth, pictHeight)
        Form10.PictureBox1.Top = 0
        Form10.PictureBox1.Left = 0
        Form10.PictureBox1.Width = pictWidth
        Form10.PictureBox1.Height = pictHeight

        Dim bmap As New Bitmap(Form10.PictureBox1.Width, Form10.PictureBox1.Height)
        ' This local g hides the shared g, so the drawing goes only into bmap, which PictureBox1
        ' then shows.
        Dim g As Graphics = Graphics.FromImage(bmap)
        Dim img As Object = New Bitmap(chuukiPicturePath.Replace("\", "/"))
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.DrawImage(img, 0, 0, pictWidth, pictHeight)
        img.Dispose()
        g.Dispose()

        Form10.PictureBox1.Image = bmap
        Form10.Text = Path.GetFileName(chuukiPicturePath)
        If pictWidth < (Form10.Width - 8) Then
            Form10.PictureBox1.Left = ((Form10.Width - 8 - pictWidth) / 2) - 3
        End If

        Dim xxPos As Integer, yyPos As Integer
        If mode = 0 Then
            ' A new window sits to the left of xx0 on Form1; if that runs off the screen it starts
            ' one line pitch to the right of that point instead. With xx0 100, Form1.Left 50,
            ' window width 300, mainFontSize 20 and lineSpace 10, this gives -150 and then 180.
            xxPos = xx0 + Form1.Left - Form10.Width
            If xxPos < 0 Then xxPos = xxPos + mainFontSize + lineSpace + Form10.Width
            yyPos = yy0 + Form1.Top
            ' The window is raised so that it ends within screenSizeY, but it never goes above 0.
            If yyPos + Form10.Height > screenSizeY Then
                yyPos = screenSizeY - Form10.Height
                If yyPos < 0 Then yyPos = 0
            End If

            Form10.FormBorderStyle = FormBorderStyle.FixedSingle
            xxPos_public = xxPos
            yyPos_public = yyPos
            Form10.Show()
        Else
            ' pict_xx0 and pict_yy0 still hold this call's xx0 and yy0 here, so a redisplay uses
            ' them directly as screen coordinates.
            xxPos = pict_xx0
            yyPos = pict_yy0
        End If

        Form10.Location = New Point(xxPos, yyPos)

        pict_xx0 = xxPos
        pict_yy0 = yyPos

    End Sub

End Module
