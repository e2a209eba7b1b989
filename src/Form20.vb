' Holds the settings dialog for exporting rendered pages as image files, and runs that export for
' one page or a range of pages. setAll copies the shared save settings (folder, name, format, JPEG
' quality, confirm flag, single or serial mode and page range) into the controls. btnOk_Click
' copies them back and hides the form, which keeps the instance so setAll can refresh it later.
' btnExcute_Click reads the same controls, then renders each page with wWritePage and writes it
' with savePage, asking Form21 at intervals whether and how far to go on. The page spinners are
' zero-based or one-based depending on the display mode, and every handler converts between the
' two.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class Form20
    Inherits System.Windows.Forms.Form

    Private Sub Form20_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームがロードされるときに発生します

        setAll()
        ' Places the dialog at the top-left corner of the screen each time it loads.
        Me.Top = 0
        Me.Left = 0
    End Sub

    ''' <summary>
    ''' Public so other code can refill a hidden, reused instance from the shared settings before
    ''' showing it again.
    ''' </summary>
    Public Sub setAll()

        ' An empty folder setting falls back to the user's desktop, both here and in
        ' btnInit_Click.
        If saveFolder = "" Then
            saveFolder = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        End If
        txtSaveFolder.Text = saveFolder
        txtSaveName.Text = saveName

        optBMP.Checked = False
        optGIF.Checked = False
        optJPG.Checked = False
        optPNG.Checked = False

        ' A saveType other than the four known codes leaves every format button unchecked and
        ' grpQuality as it was, because the buttons are all cleared first.
        Select Case saveType
            Case "BMP"
                optBMP.Checked = True
                grpQuality.Enabled = False
            Case "GIF"
                optGIF.Checked = True
                grpQuality.Enabled = False
            Case "JPG"
                optJPG.Checked = True
                grpQuality.Enabled = True
            Case "PNG"
                optPNG.Checked = True
                grpQuality.Enabled = False
        End Select


        optLow.Checked = False
        optMid.Checked = False
        optHigh.Checked = False
        optSuper.Checked = False

        ' Quality codes run 1 to 4 (low to super). Any other value leaves no quality button
        ' checked, and btnOk_Click then keeps the old saveQuality.
        Select Case saveQuality
            Case 1
                optLow.Checked = True
            Case 2
                optMid.Checked = True
            Case 3
                optHigh.Checked = True
            Case 4
                optSuper.Checked = True
        End Select

        chkSaveConfirm.Checked = saveConfirm

        ' True means single-page mode. The confirm box only matters there, while the range
        ' spinners and the all-pages button only matter in serial mode.
        If saveSingleOrSerial = True Then
            optSaveSingle.Checked = True
            optSaveSerial.Checked = False
            chkSaveConfirm.Enabled = True
            lblsave1.Enabled = False
            lblsave2.Enabled = False
            numStartPage.Enabled = False
            numEndPage.Enabled = False
            btnAllPage.Enabled = False
        Else
            optSaveSingle.Checked = False
            optSaveSerial.Checked = True
            chkSaveConfirm.Enabled = False
            lblsave1.Enabled = True
            lblsave2.Enabled = True
            numStartPage.Enabled = True
            numEndPage.Enabled = True
            btnAllPage.Enabled = True
        End If
        Dim eP As Integer = getEndPage()
        ' And binds tighter than Or, so this reads as leftOrRight Or (autoLeftOrRight And
        ' hanreiExist). When it is true the spinners count from 0 and show stored page numbers
        ' minus one. With eP = 20 and saveStartPage = 5, the spinner shows 4 and btnOk_Click
        ' stores 4 + 1 = 5 again.
        If leftOrRight Or autoLeftOrRight And hanreiExist Then
            numStartPage.Minimum = 0
            numStartPage.Maximum = eP - 1

            numEndPage.Minimum = 0
            numEndPage.Maximum = eP - 1

            numStartPage.Value = eP - 1
            ' A stored page at or beyond the last page is not copied, so the spinner stays at the
            ' last page set just above.
            If saveStartPage < eP Then
                numStartPage.Value = saveStartPage - 1
            End If
            numEndPage.Value = eP - 1
            If saveEndPage < eP Then
                numEndPage.Value = saveEndPage - 1
            End If
        Else
            numStartPage.Minimum = 1
            numStartPage.Maximum = eP

            numEndPage.Minimum = 1
            numEndPage.Maximum = eP

            numStartPage.Value = eP
            If saveStartPage < eP Then
                numStartPage.Value = saveStartPage
            End If
            numEndPage.Value = eP
            If saveEndPage < eP Then
                numEndPage.Value = saveEndPage
            End If
        End If

        ' Shows the current render size. Form20_MouseEnter repeats this so the label catches size
        ' changes made while the form stays open.
        lblPicBoxSize.Text = "画像サイズ　" & pictureBoxSizeX.ToString & " x " & pictureBoxSizeY.ToString & " pixels"
    End Sub
    Private Sub btnGetFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnGetFolder.Click

        Dim fBD As New FolderBrowserDialog()

        '上部に表示する説明テキストを指定する
        fBD.Description = "フォルダを指定してください。"
        'ルートフォルダを指定する
        'デフォルトでDesktop
        fBD.RootFolder = Environment.SpecialFolder.Desktop
        '最初に選択するフォルダを指定する
        'RootFolder以下にあるフォルダである必要がある
        fBD.SelectedPath = "C:\Windows"
        'ユーザーが新しいフォルダを作成できるようにする
        'デフォルトでTrue
        fBD.ShowNewFolderButton = True

        'ダイアログを表示する
        If fBD.ShowDialog(Me) = DialogResult.OK Then
            txtSaveFolder.Text = fBD.SelectedPath
        End If

    End Sub

    Private Sub btnOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOk.Click

        ' Only stores the settings and hides the dialog. Nothing is saved to disk here.
        saveFolder = txtSaveFolder.Text
        saveName = txtSaveName.Text
        If optBMP.Checked Then
            saveType = "BMP"
        End If
        If optGIF.Checked Then
            saveType = "GIF"
        End If
        If optJPG.Checked Then
            saveType = "JPG"
        End If
        If optPNG.Checked Then
            saveType = "PNG"
        End If

        If optLow.Checked Then
            saveQuality = 1
        End If
        If optMid.Checked Then
            saveQuality = 2
        End If
        If optHigh.Checked Then
            saveQuality = 3
        End If
        If optSuper.Checked Then
            saveQuality = 4
        End If

        If chkSaveConfirm.Checked Then
            saveConfirm = True
        Else
            saveConfirm = False
        End If

        ' Converts the spinners back to one-based page numbers, mirroring the offset that setAll
        ' applies.
        If leftOrRight Or autoLeftOrRight And hanreiExist Then
            saveStartPage = numStartPage.Value + 1
            saveEndPage = numEndPage.Value + 1
        Else
            saveStartPage = numStartPage.Value
            saveEndPage = numEndPage.Value
        End If

        If optSaveSingle.Checked Then
            saveSingleOrSerial = True
        Else
            saveSingleOrSerial = False
        End If
        Me.Hide()
    End Sub


    ''' <summary>
    ''' One handler serves all four format buttons, and only JPEG enables the quality group.
    ''' </summary>
    Private Sub optJPG_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJPG.Click, optBMP.Click, optGIF.Click, optPNG.Click
        If optJPG.Checked Then
            grpQuality.Enabled = True
        Else
            grpQuality.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Resets folder, name, format, quality, confirm and mode, but leaves the page range as it is.
    ''' setAll then redraws the controls.
    ''' </summary>
    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click

        If MessageBox.Show("「ページ出力」を初期化しますか？　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            saveFolder = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            saveName = ""
            saveType = "PNG"
            saveQuality = 3
            saveConfirm = True
            saveSingleOrSerial = True

            setAll()
        End If
    End Sub
    Private Sub btnExcute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExcute.Click
        ' Disabled so a second click cannot start a new export while this one runs. It is enabled
        ' again before each Exit Sub and at the end.
        btnExcute.Enabled = False
        saveFolder = txtSaveFolder.Text


        ' Any nonzero result from Exists for the folder aborts with an error, before any page is
        ' rendered.
        If Exists(saveFolder) Then

            MessageBox.Show("保存フォルダの指定に誤りがあります　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnExcute.Enabled = True
            Exit Sub

        Else

            saveName = txtSaveName.Text
            ' Clamps the start spinner to its mode's lowest page, then converts both spinners to
            ' one-based numbers exactly as btnOk_Click does.
            If leftOrRight Or autoLeftOrRight And hanreiExist Then
                If numStartPage.Value < 0 Then
                    numStartPage.Value = 0
                End If
                saveStartPage = numStartPage.Value + 1
                saveEndPage = numEndPage.Value + 1
            Else
                If numStartPage.Value < 1 Then
                    numStartPage.Value = 1
                End If
                saveStartPage = numStartPage.Value
                saveEndPage = numEndPage.Value
            End If

            If optBMP.Checked Then
                saveType = "BMP"
            End If
            If optGIF.Checked Then
                saveType = "GIF"
            End If
            If optJPG.Checked Then
                saveType = "JPG"
            End If
            If optPNG.Checked Then
                saveType = "PNG"
            End If

            If optLow.Checked Then
                saveQuality = 1
            End If
            If optMid.Checked Then
                saveQuality = 2
            End If
            If optHigh.Checked Then
                saveQuality = 3
            End If
            If optSuper.Checked Then
                saveQuality = 4
            End If

            If chkSaveConfirm.Checked Then
                saveConfirm = True
            Else
                saveConfirm = False
            End If

            Dim fName As String
            Dim continueFlag As Boolean
            If optSaveSingle.Checked Then
                ' Single mode saves the page currently rendered, with its own page label. With
                ' saveName "p", pageNumberString2 "012" and PNG, the name ends in "p012.png".
                fName = saveFolder & "\" & saveName & pageNumberString2 & "." & saveType.ToLower

                If saveConfirm Then
                    If MessageBox.Show("このページを保存しますか？　" & vbCrLf & vbCrLf & fName, "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.OK Then
                        btnExcute.Enabled = True
                        Exit Sub
                    End If
                End If

                ' A result other than -1 for the file path means a file with that name is there,
                ' so overwriting needs consent.
                If Exists(fName) <> -1 Then
                    If MessageBox.Show("同名のファイルが存在します　" & vbCrLf & "上書き保存しますか？　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.OK Then
                        btnExcute.Enabled = True
                        Exit Sub
                    End If
                End If

                continueFlag = savePage(fName)

            Else
                Dim allAlert As Boolean = False

                ' Serial mode rejects a start page after the end page before it renders anything.
                If saveStartPage > saveEndPage Then
                    MessageBox.Show("ページの指定に誤りがあります　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    btnExcute.Enabled = True
                    Exit Sub
                End If

                Dim startPageNumberString As String
                Dim endPageNumberString As String
                ' The page labels have 4 digits once the page count, Int(lastLine / lineSize) + 1,
                ' reaches 1000, and 3 digits below that. In zero-based mode the label is the
                ' stored page minus one, so stored page 7 gives "006" there and "007" otherwise.
                If leftOrRight Or autoLeftOrRight And hanreiExist Then
                    If Int(lastLine / lineSize) + 1 >= 1000 Then
                        startPageNumberString = Microsoft.VisualBasic.Right(("000" & (saveStartPage - 1).ToString), 4)
                        endPageNumberString = Microsoft.VisualBasic.Right(("000" & (saveEndPage - 1).ToString), 4)
                    Else
                        startPageNumberString = Microsoft.VisualBasic.Right(("00" & (saveStartPage - 1).ToString), 3)
                        endPageNumberString = Microsoft.VisualBasic.Right(("00" & (saveEndPage - 1).ToString), 3)
                    End If
                Else
                    If Int(lastLine / lineSize) + 1 >= 1000 Then
                        startPageNumberString = Microsoft.VisualBasic.Right(("000" & (saveStartPage.ToString)), 4)
                        endPageNumberString = Microsoft.VisualBasic.Right(("000" & (saveEndPage.ToString)), 4)
                    Else
                        startPageNumberString = Microsoft.VisualBasic.Right(("00" & (saveStartPage.ToString)), 3)
                        endPageNumberString = Microsoft.VisualBasic.Right(("00" & (saveEndPage.ToString)), 3)
                    End If
                End If
                ' Here fName is only the range text for the confirm prompt, with no folder, and it
                ' is rebuilt per page inside the loop.
                fName = saveName + startPageNumberString & "." & saveType.ToLower & " ～ " & saveName + endPageNumberString & "." & saveType.ToLower


                If MessageBox.Show(fName & "　" & vbCrLf & "を保存しますか？", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.OK Then
                    btnExcute.Enabled = True
                    Exit Sub
                End If

                Me.Cursor = Cursors.WaitCursor

                ' The first pause comes 10 indices after the start. With saveStartPage = 1 the
                ' loop runs from index 0 and stops for Form21 after index 10 has been saved.
                nextStopPage = saveStartPage - 1 + 10
                Dim lastSavedPage As Integer = saveStartPage - 1
                For saveThisPage = saveStartPage - 1 To saveEndPage - 1
                    If saveThisPage < 0 Then
                        startLine = 0
                    End If
                    ' Each index maps to a first line of index * lineSize. When that line is past
                    ' lastLine, startLine keeps its previous value.
                    If saveThisPage >= 0 And saveThisPage * lineSize <= lastLine Then
                        startLine = saveThisPage * lineSize
                    End If
                    wWritePage(startLine)

                    ' The file name uses pageNumberString2 as it stands after wWritePage has run
                    ' for this index.
                    fName = saveFolder & "\" & saveName & pageNumberString2 & "." & saveType.ToLower

                    ' Once the user agrees to overwrite, allAlert turns off the existence check
                    ' for the rest of the run. Refusing stops the whole run, and pages already
                    ' written stay on disk.
                    If allAlert = False Then
                        If Exists(fName) <> -1 Then
                            If MessageBox.Show("同名のファイルが存在します　" & vbCrLf & vbCrLf & "以降すべて、上書き保存しますか？　", "DraroDor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.OK Then
                                Me.Cursor = Cursors.Default
                                btnExcute.Enabled = True
                                Exit Sub
                            Else
                                allAlert = True
                            End If
                        End If
                    End If

                    continueFlag = savePage(fName)

                    ' A False result from savePage ends the loop and also skips the summary
                    ' message below.
                    If continueFlag = False Then
                        Exit For
                    End If

                    lastSavedPage = saveThisPage
                    ' Never pauses on the final index. Form21 is modal, and the pageStep it leaves
                    ' behind decides what follows: 0 stops the run, and any other value sets the
                    ' next pause that many indices ahead.
                    If saveThisPage = nextStopPage And saveThisPage < saveEndPage - 1 Then
                        Dim f As New Form21
                        f.ShowDialog()
                        If pageStep = 0 Then
                            Exit For
                        End If
                        nextStopPage = saveThisPage + pageStep
                    End If

                Next saveThisPage
                Me.Cursor = Cursors.Default

                ' After a full loop the VB counter has gone one past saveEndPage - 1, which makes
                ' it saveEndPage. After Exit For it holds the index where the run stopped. The end
                ' number shown here comes from the last index saved, in the numbering of the mode.
                If continueFlag = True Then
                    Dim endPageNumberString2 As String
                    ' Indices are zero-based, so in one-based mode the last index needs +1 to
                    ' become a page label. A run over pages 1 to 5 ends on index 4 and reports
                    ' "005". In zero-based mode it reports "004", which matches
                    ' endPageNumberString. After a Form21 stop, the label names the last page
                    ' actually saved.
                    If Not (leftOrRight Or autoLeftOrRight And hanreiExist) Then
                        lastSavedPage = lastSavedPage + 1
                    End If
                    If Int(lastLine / lineSize) + 1 >= 1000 Then
                        endPageNumberString2 = Microsoft.VisualBasic.Right(("000" & (lastSavedPage.ToString)), 4)
                    Else
                        endPageNumberString2 = Microsoft.VisualBasic.Right(("00" & (lastSavedPage.ToString)), 3)
                    End If
                    MessageBox.Show(saveName + startPageNumberString & "." & saveType.ToLower & " ～ " & saveName + endPageNumberString2 & "." & saveType.ToLower & "　" & vbCrLf & "を保存しました", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            btnExcute.Enabled = True
        End If

    End Sub

    Private Sub numEndPage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numEndPage.ValueChanged
        If numEndPage.Value > numEndPage.Maximum Then
            numEndPage.Value = numEndPage.Maximum
        End If
    End Sub

    Private Sub numStartPage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numStartPage.ValueChanged
        If numStartPage.Value > numStartPage.Maximum Then
            numStartPage.Value = numStartPage.Maximum
        End If
    End Sub

    Private Sub optSaveSingle_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSaveSingle.Click
        If optSaveSingle.Checked Then
            chkSaveConfirm.Enabled = True
            lblsave1.Enabled = False
            lblsave2.Enabled = False
            numStartPage.Enabled = False
            numEndPage.Enabled = False
            btnAllPage.Enabled = False
        Else
            chkSaveConfirm.Enabled = False
            lblsave1.Enabled = True
            lblsave2.Enabled = True
            numStartPage.Enabled = True
            numEndPage.Enabled = True
            btnAllPage.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Maximum is set before Value in each branch, because a NumericUpDown raises an error when
    ''' Value is set above the current Maximum. In zero-based mode a start value of 0 is the same as
    ''' saveStartPage = 1.
    ''' </summary>
    Private Sub btnAllPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllPage.Click

        If leftOrRight Or autoLeftOrRight And hanreiExist Then
            saveEndPage = getEndPage()
            numEndPage.Maximum = saveEndPage - 1
            numEndPage.Value = saveEndPage - 1
            saveStartPage = 1
            numStartPage.Maximum = saveEndPage - 1
            numStartPage.Value = 0
        Else
            saveEndPage = getEndPage()
            numEndPage.Maximum = saveEndPage
            numEndPage.Value = saveEndPage
            saveStartPage = 1
            numStartPage.Maximum = saveEndPage
            numStartPage.Value = 1
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the size label whenever the pointer enters the form, so it follows changes to
    ''' pictureBoxSizeX and pictureBoxSizeY.
    ''' </summary>
    Private Sub Form20_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        lblPicBoxSize.Text = "画像サイズ　" & pictureBoxSizeX.ToString & " x " & pictureBoxSizeY.ToString & " pixels"

    End Sub
End Class
