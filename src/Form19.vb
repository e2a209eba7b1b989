''' <summary>
''' Shows a text file in TextBox1 and lets the user change its font size between 8 and 30 points.
''' The size and the window position are kept in shared variables: closing saves them, and loading
''' restores the position. Each up or down click first changes xnumFontSize. It then sets
''' fontSizeCall to 4 and shows Form39. Next it rereads the file named by Form1.OpenFileDialog1,
''' redraws the text at the new size and enables or disables the two buttons.
''' </summary>
Public Class Form19

    Public Sub form19_formclosing(ByVal sender As System.Object, _
          ByVal e As System.Windows.Forms.FormClosingEventArgs) _
          Handles MyBase.FormClosing

        ' Saving size and position on close lets the next load put the window back where it was.
        helpWidth = Me.Width
        helpHeight = Me.Height
        showText_left = Me.Left
        showText_top = Me.Top

    End Sub


    Private Sub Form19_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Form1.AddOwnedForm(Me)

        Me.Left = showText_left
        Me.Top = showText_top

        ' StrConv with vbWide shows the digits full-width, so 12 appears as １２.
        Label1.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString, vbWide) & " point"


    End Sub


    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click

        ' Clamps at 30, so a click at 30 still reloads the file but leaves the size unchanged.
        If xnumFontSize >= 30 Then
        Else
            xnumFontSize = xnumFontSize + 1
        End If

        ' The size has already changed here, so if the file check below fails, the new size stays
        ' in effect.
        fontSizeCall = 4
        Form39.Show()

        Dim myFilePath As String = Form1.OpenFileDialog1.FileName

        ' Any result from Exists other than 1 shows an error and leaves the text box unchanged.
        If Exists(myFilePath) <> 1 Then
            MessageBox.Show("テキストファイル" & myFilePath & "が読み込めません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Code page 932 is Shift_JIS.
        Dim sr As New IO.StreamReader(myFilePath, System.Text.Encoding.GetEncoding(932))
        Dim myText As String = ""
        Do Until sr.EndOfStream
            ' Each line is prefixed with CRLF, so the text starts with an empty line: a file with
            ' lines a and b becomes CRLF a CRLF b.
            myText = myText & vbCrLf & sr.ReadLine()
        Loop

        sr.Close()


        'テキストボックスに読み込む

        Dim num_now As Single = Single.Parse(Str(xnumFontSize))

        Dim fon As System.Drawing.Font = New System.Drawing.Font(TextBox1.Font.FontFamily.Name, num_now)
        TextBox1.Font = fon

        TextBox1.Text = myText

        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0

        Me.Show()
        Me.Text = System.IO.Path.GetFileName(myFilePath)
        lastTextFilePath = myFilePath

        Form1.AddOwnedForm(Me)
        Label1.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString, vbWide) & " point"

        ' The buttons follow the limits: from 9, a down click gives 8 and disables btnDown.
        If xnumFontSize <= 8 Then
            btnDown.Enabled = False
        Else
            btnDown.Enabled = True
        End If

        If xnumFontSize >= 30 Then
            btnUp.Enabled = False
        Else
            btnUp.Enabled = True
        End If


    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click

        ' Clamps at 8, mirroring the 30 limit in btnUp_Click.
        If xnumFontSize <= 8 Then
        Else
            xnumFontSize = xnumFontSize - 1
        End If

        fontSizeCall = 4
        Form39.Show()

        Dim myFilePath As String = Form1.OpenFileDialog1.FileName

        If Exists(myFilePath) <> 1 Then
            MessageBox.Show("テキストファイル" & myFilePath & "が読み込めません　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim sr As New IO.StreamReader(myFilePath, System.Text.Encoding.GetEncoding(932))
        Dim myText As String = ""
        Do Until sr.EndOfStream
            myText = myText & vbCrLf & sr.ReadLine()
        Loop
        sr.Close()


        'テキストボックスに読み込む
        Dim num_now As Single = Single.Parse(Str(xnumFontSize))

        Dim fon As System.Drawing.Font = New System.Drawing.Font(TextBox1.Font.FontFamily.Name, num_now)
        TextBox1.Font = fon

        TextBox1.Text = myText

        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0

        Me.Show()
        Me.Text = System.IO.Path.GetFileName(myFilePath)
        lastTextFilePath = myFilePath


        Form1.AddOwnedForm(Me)
        Label1.Text = "フォントサイズの変更  " & StrConv(xnumFontSize.ToString, vbWide) & " point"

        If xnumFontSize <= 8 Then
            btnDown.Enabled = False
        Else
            btnDown.Enabled = True
        End If

        If xnumFontSize >= 30 Then
            btnUp.Enabled = False
        Else
            btnUp.Enabled = True
        End If


    End Sub

End Class
