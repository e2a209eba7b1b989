' Opens a CSV or text file named relative to the current document's folder and shows it in
' Form14's grid or Form15's text box. Both routines reject a path unless Exists returns 1 and
' IsInsideFolder confirms it stays under that folder. Both then size the font from xnumFontSize,
' place the window on the side of Form1 away from xx0, and record position and size in shared
' public variables.
Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.FileIO

Module Module8_CSVファイル

    'csv write
    Sub writeCSV(ByVal chuukiString As String, ByVal xx0 As Integer, ByVal yy0 As Integer)

        Form14.Hide()

        chuukiPicturePath = chuukiString
        ' The shared chuukiPicturePath ends up holding the full path built from currentFilePath's
        ' directory.
        chuukiPicturePath = System.IO.Path.GetDirectoryName(currentFilePath) & "\" & chuukiPicturePath

        If Exists(chuukiPicturePath) <> 1 Then
            MessageBox.Show("CSVファイル" & chuukiPicturePath & "が読み込めません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A name such as "..\x.csv" resolves outside the document folder and is refused here.
        If Not IsInsideFolder(System.IO.Path.GetDirectoryName(currentFilePath), chuukiPicturePath) Then
            MessageBox.Show("CSVファイル" & chuukiPicturePath & "が読み込めません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        Dim i, j, ii, jj, k, o, p As Integer
        Dim xx, yy As Integer

        i = 0
        j = 0
        k = 0


        ' The first pass only counts: i is the number of records and j the widest record's field
        ' count, so ragged rows still fit the grid.
        Using parser As New TextFieldParser(chuukiPicturePath, System.Text.Encoding.GetEncoding("Shift_JIS"))

            parser.TextFieldType = FieldType.Delimited
            parser.SetDelimiters(",")
            Dim line As String()

            While Not parser.EndOfData
                line = parser.ReadFields()

                i = i + 1
                k = 0

                For Each buf As String In line
                    k = k + 1

                Next

                If k > j Then j = k

            End While

        End Using


        ' An empty file still produces a 1 x 1 grid.
        If i = 0 Then i = 1
        If j = 0 Then j = 1
        Form14.DataGridView1.RowCount = i
        Form14.DataGridView1.ColumnCount = j

        Using parser As New TextFieldParser(chuukiPicturePath, System.Text.Encoding.GetEncoding("Shift_JIS"))

            parser.TextFieldType = FieldType.Delimited
            parser.SetDelimiters(",")

            Dim line As String()
            ii = 0
            While Not parser.EndOfData
                line = parser.ReadFields()

                jj = 0
                For Each buf As String In line
                    ' Rows shorter than j leave their trailing cells unset.
                    Form14.DataGridView1(jj, ii).Value = buf
                    jj = jj + 1

                Next
                ii = ii + 1

            End While

        End Using


        Dim tt As Single


        tt = Single.Parse(Str(xnumFontSize))
        Form14.DataGridView1.Font = New System.Drawing.Font(Form14.DataGridView1.Font.FontFamily.Name, tt)

        Form14.Show()

        ' The column widths and row heights summed below are measured after this autosize.
        Form14.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells


        o = 0
        For jj = 0 To j - 1
            o = o + Form14.DataGridView1.Columns(jj).Width
        Next jj

        p = 0
        For ii = 0 To i - 1
            p = p + Form14.DataGridView1.Rows(ii).Height
        Next ii

        ' Padding is added, then width is clamped to 123..Form1.Width and height to Form1.Height -
        ' 48; for example, columns totalling 300 give o = 324.
        o = o + 24
        p = p + 48

        If o > Form1.Width Then o = Form1.Width
        If o < 123 Then o = 123
        If p > Form1.Height - 48 Then p = Form1.Height - 48

        yy = Form1.Top

        ' The window goes on the opposite side from xx0: with Form1 1200 wide, xx0 = 900 puts it
        ' at Form1's left edge, and xx0 = 300 right-aligns it.
        If xx0 > Form1.Width / 2 Then
            xx = Form1.Left
        Else
            xx = Form1.Left + Form1.Width - o

        End If
        ' The placement is also kept in shared variables.
        xxPos_public = xx
        yyPos_public = yy

        widthSize_public = o
        heightSize_public = p

        Form14.Show()
        Form14.Location = New Point(CInt(xx), CInt(yy))

        Form14.Width = o
        Form14.Height = p

    End Sub


    'txt write
    Sub writeTXT(ByVal chuukiString As String, ByVal xx0 As Integer, ByVal yy0 As Integer)

        Form15.Hide()


        chuukiPicturePath = chuukiString
        chuukiPicturePath = System.IO.Path.GetDirectoryName(currentFilePath) & "\" & chuukiPicturePath

        If Exists(chuukiPicturePath) <> 1 Then
            MessageBox.Show("TXTァイル" & chuukiPicturePath & "が読み込めません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not IsInsideFolder(System.IO.Path.GetDirectoryName(currentFilePath), chuukiPicturePath) Then
            MessageBox.Show("TXTァイル" & chuukiPicturePath & "が読み込めません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Form15.TextBox1.Text = ""

        Dim fn As Integer

        fn = FreeFile()
        ' Code page 932 is the same Shift_JIS encoding the CSV reader uses.
        Dim sr As New IO.StreamReader(chuukiPicturePath, Text.Encoding.GetEncoding(932))

        Do Until sr.EndOfStream
            ' Each line is prefixed with vbCrLf, so the text always starts with an empty line.
            Form15.TextBox1.Text = Form15.TextBox1.Text + vbCrLf + sr.ReadLine()
        Loop

        sr.Close()

        Dim tt As Single


        tt = Single.Parse(Str(xnumFontSize))
        Form15.TextBox1.Font = New System.Drawing.Font(Form15.TextBox1.Font.FontFamily.Name, tt)

        Dim o, p As Integer

        o = 0
        p = 0

        ' The size is fixed at half of Form1; here it is only stored in the public variables and
        ' not applied to Form15.
        o = CInt(Form1.Width / 2)
        p = CInt(Form1.Height / 2)

        Dim xx, yy As Integer

        yy = Form1.Top
        If xx0 > Form1.Width / 2 Then
            xx = Form1.Left
        Else
            xx = Form1.Left + Form1.Width - o
        End If

        xxPos_public = xx
        yyPos_public = yy

        widthSize_public = o
        heightSize_public = p

        Form15.Show()

    End Sub


    ''' <summary>
    ''' GetFullPath resolves ".." segments, and the trailing separator stops "C:\dir2\x" from
    ''' matching root "C:\dir\". The comparison ignores case, and any exception returns False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal targetPath As String) As Boolean
        Try
            Dim root As String = System.IO.Path.GetFullPath(baseDir & "\")
            If Not root.EndsWith(IO.Path.DirectorySeparatorChar) Then root = root & IO.Path.DirectorySeparatorChar
            Dim full As String = System.IO.Path.GetFullPath(targetPath)
            Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function


End Module
