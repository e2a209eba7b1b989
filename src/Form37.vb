' Shown at the end of a page or file, this dialog offers a move to the previous or next file in
' the same folder or the same archive. On load it turns off auto-move and places itself relative
' to Form1. It then shows either the end message or the auto-continue choices, and enables each
' pair of buttons from the list counts and the current file's index. It also precomputes the
' neighbour paths used as tooltips. The button handlers find the current index again, pass the
' neighbour to callFileNewOpen or fileArchive, and close the form. The radio buttons write
' autoContinue and folderOrArchive, which the next load reads back.
Imports System.IO


Public Class Form37

    Private Sub Form37_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Auto-move is switched off on every load, and the pause button is refreshed so it matches
        ' the new state.
        autoMoveEnabled = False
        setAutoMovePauseButton()

        If quickButtonMode = False Then

            ' Outside quick-button mode, if neither list holds more than one file there is nothing
            ' to continue to. The form closes itself and Form17 shows pageEndMessage, centred on
            ' Form1. For example, with Form1 at Left 100 and Width 800 and Form17 Width 200, x =
            ' 100 + 400 - 100 = 400.
            If folderFileCount <= 1 And archiveFileCount <= 1 Then
                Me.Close()
                Form17.Show()
                Form17.Label1.Text = pageEndMessage
                Form17.DesktopLocation = New Point(Form1.Left + Form1.Width / 2 - Form17.Width / 2, Form1.Top + Form1.Height / 2 - Form17.Height / 2)
                Exit Sub
            End If
        End If
        ' On the normal path, Form17 is closed so only this dialog remains on screen.
        Form17.Close()

        HitCancel = False
        Dim i As Integer
        ' continueMode picks the placement: 2 puts it near Form1's bottom-left, buttonSize + 12
        ' above the bottom edge; 1 puts it near the top-left. Any other value centres it on Form1
        ' and clamps x to the screen. Only the bottom edge is clamped for y. For example, with
        ' Form1.Left = -50, Form1.Width = 300 and Me.Width = 400, x = -50 + 150 - 200 = -100,
        ' which becomes 0.
        Select Case continueMode
            Case 2
                Me.DesktopLocation = New Point(Form1.Left + 120, Form1.Bottom - Me.Height - buttonSize - 12)
            Case 1
                Me.DesktopLocation = New Point(Form1.Left + 8, Form1.Top + 30)
            Case Else
                Dim x As Integer = Form1.Left + Form1.Width / 2 - Me.Width / 2
                If x < 0 Then x = 0
                If x > screenSizeX - Me.Width Then x = screenSizeX - Me.Width
                Dim y As Integer = Form1.Top + Form1.Height / 2 - Me.Height / 2
                If y > screenSizeY - Me.Height Then y = screenSizeY - Me.Height
                Me.DesktopLocation = New Point(x, y)
        End Select

        lblMessage.Text = pageEndMessage
        ' An empty message turns the dialog into a chooser: the group box is shown and its radio
        ' buttons mirror autoContinue and folderOrArchive. A non-empty message is drawn white on
        ' grey, and the cancel button and group box are hidden.
        If pageEndMessage = "" Then
            Label3.Visible = False
            GroupBox1.Show()
            If autoContinue = False Then
                rbnNo.Checked = True
                rbnFolder.Checked = False
                rbnArchive.Checked = False
            Else
                If folderOrArchive = True Then
                    rbnNo.Checked = False
                    rbnFolder.Checked = True
                    rbnArchive.Checked = False
                Else
                    rbnNo.Checked = False
                    rbnFolder.Checked = False
                    rbnArchive.Checked = True
                End If
            End If
        Else
            Label3.Visible = True
            lblMessage.ForeColor = Color.White
            lblMessage.BackColor = Color.DarkGray
            Panel1.BackColor = Color.DarkGray
            btnCansel.Hide()
            GroupBox1.Hide()
        End If

        ' Folder navigation is disabled when the list has at most one file or has reached
        ' folderMax. i is reset to 0 so the label code below has a defined value.
        If folderFileCount <= 1 Or folderFileCount >= folderMax Then
            btnFolderBack.Enabled = False
            btnFolderNext.Enabled = False
            btnFolderSelect.Enabled = False
            btnFolderBack.BackColor = SystemColors.Control
            btnFolderNext.BackColor = SystemColors.Control
            btnFolderSelect.BackColor = SystemColors.Control
            btnFolderBack.ForeColor = Color.Silver
            btnFolderNext.ForeColor = Color.Silver
            btnFolderSelect.ForeColor = Color.Silver
            i = 0
        Else
            btnFolderBack.Enabled = True
            btnFolderNext.Enabled = True
            btnFolderSelect.Enabled = True
            btnFolderBack.BackColor = Color.White
            btnFolderNext.BackColor = Color.White
            btnFolderSelect.BackColor = Color.Gainsboro
            btnFolderBack.ForeColor = Color.Black
            btnFolderNext.ForeColor = Color.Black
            btnFolderSelect.ForeColor = Color.Black

            ' Linear search for newOpenFilePath. If it is absent, the loop finishes with i =
            ' folderFileCount. For example, with 5 files i ends at 5, so i + 1 = 6 > 5 disables
            ' the buttons and the label shows "??".
            For i = 0 To folderFileCount - 1
                If folderFileList(i) = newOpenFilePath Then
                    Exit For
                End If
            Next i

            btnFolderNext.ForeColor = Color.Black
            btnFolderBack.ForeColor = Color.Black
            ' Grey text only marks the ends (Back at the first file, Next at the last). The
            ' buttons stay enabled, and the MouseDown handlers check the ends themselves.
            If i <= 0 Then
                btnFolderBack.ForeColor = Color.DarkGray
            End If
            If i >= folderFileCount - 1 Then
                btnFolderNext.ForeColor = Color.DarkGray
            End If
            If i + 1 > folderFileCount Then
                btnFolderBack.Enabled = False
                btnFolderSelect.Enabled = False
                btnFolderNext.Enabled = False
            End If
        End If

        ' The header shows plain text for an empty list, a too-many notice, or the one-based
        ' position. For example, i = 2 of 10 gives "3/10".
        If folderFileCount = 0 Then
            Label1.Text = "同じフォルダ内の 続きのファイル "
        Else
            If folderFileCount >= folderMax Then
                Label1.Text = "同じフォルダ内のファイル数が多過ぎます "
            Else
                If i + 1 > folderFileCount Then
                    Label1.Text = "同じフォルダ内の 続きのファイル     ?? /" + folderFileCount.ToString + " "
                Else
                    Label1.Text = "同じフォルダ内の 続きのファイル     " + (i + 1).ToString + "/" + folderFileCount.ToString + " "
                End If
            End If
        End If

        ' Next gets keyboard focus when it is usable. The archive check below runs later, so
        ' archive Next wins if both are enabled.
        If btnFolderNext.Enabled = True Then
            btnFolderNext.Select()
        End If

        ' The archive buttons are also disabled whenever Form1's archive-file menu item is
        ' disabled, whatever the counts.
        If Form1.書庫内ファイルAToolStripMenuItem.Enabled = False Or archiveFileCount <= 1 Or archiveFileCount >= archiveMax Then
            btnArchiveBack.Enabled = False
            btnArchiveNext.Enabled = False
            btnArchiveSelect.Enabled = False
            btnArchiveBack.BackColor = SystemColors.Control
            btnArchiveNext.BackColor = SystemColors.Control
            btnArchiveSelect.BackColor = SystemColors.Control
            btnArchiveBack.ForeColor = Color.Silver
            btnArchiveNext.ForeColor = Color.Silver
            btnArchiveSelect.ForeColor = Color.Silver
            i = 0
        Else
            btnArchiveBack.Enabled = True
            btnArchiveNext.Enabled = True
            btnArchiveSelect.Enabled = True
            btnArchiveBack.BackColor = Color.White
            btnArchiveNext.BackColor = Color.White
            btnArchiveSelect.BackColor = Color.Gainsboro
            btnArchiveBack.ForeColor = Color.Black
            btnArchiveNext.ForeColor = Color.Black
            btnArchiveSelect.ForeColor = Color.Black

            ' Same search as for the folder, but matched against currentFilePath instead of
            ' newOpenFilePath. An absent file again leaves i = archiveFileCount.
            For i = 0 To archiveFileCount - 1
                If archiveFileList(i) = currentFilePath Then
                    Exit For
                End If
            Next i

            btnArchiveNext.ForeColor = Color.Black
            btnArchiveBack.ForeColor = Color.Black
            If i <= 0 Then
                btnArchiveBack.ForeColor = Color.DarkGray
            End If
            If i >= archiveFileCount - 1 Then
                btnArchiveNext.ForeColor = Color.DarkGray
            End If
            If i + 1 > archiveFileCount Then
                btnArchiveBack.Enabled = False
                btnArchiveSelect.Enabled = False
                btnArchiveNext.Enabled = False
            End If
        End If

        If archiveFileCount = 0 Then
            Label2.ForeColor = Color.DarkGray
            Label2.Text = "同じ書庫内の 続きのファイル "
        Else
            Label2.ForeColor = Color.Black
            If archiveFileCount >= archiveMax Then
                Label2.Text = "同じ書庫内ののファイル数が多過ぎます "
            Else
                If i + 1 > archiveFileCount Then
                    Label2.Text = "同じ書庫内の 続きのファイル        ?? /" + archiveFileCount.ToString + " "
                Else
                    Label2.Text = "同じ書庫内の 続きのファイル        " + (i + 1).ToString + "/" + archiveFileCount.ToString + " "
                End If
            End If
        End If

        If btnArchiveNext.Enabled = True Then
            btnArchiveNext.Select()
        End If

        ' Neighbour paths for the tooltips. Next is filled only when the current file is not last,
        ' using the first match. A file that is not in the list leaves it empty. For example, in
        ' [a, b, c] with b current, the next file is c.
        fileFolderNext = ""
        If folderFileCount > 0 Then
            If folderFileList(folderFileCount - 1) <> newOpenFilePath Then
                Dim j As Integer
                For j = 0 To folderFileCount - 1
                    If folderFileList(j) = newOpenFilePath Then
                        fileFolderNext = folderFileList(j + 1)
                        Exit For
                    End If
                Next
            End If
        End If

        ' The Back search does not exit early, so the last match sets the value. In [a, b, c] with
        ' b current it is a. When the current file is first, the value stays empty.
        fileFolderBack = ""
        If folderFileCount > 0 Then
            If folderFileList(0) <> newOpenFilePath Then
                Dim j As Integer
                For j = 0 To folderFileCount - 1
                    If folderFileList(j) = newOpenFilePath Then
                        fileFolderBack = folderFileList(j - 1)
                    End If
                Next
            End If
        End If

        fileArchiveNext = ""
        If archiveFileCount > 0 Then
            If archiveFileList(archiveFileCount - 1) <> currentFilePath Then
                Dim j As Integer
                For j = 0 To archiveFileCount - 1
                    If archiveFileList(j) = currentFilePath Then
                        fileArchiveNext = archiveFileList(j + 1)
                    End If
                Next
            End If
        End If

        fileArchiveBack = ""
        If archiveFileCount > 0 Then
            If archiveFileList(0) <> currentFilePath Then
                Dim j As Integer
                For j = 0 To archiveFileCount - 1
                    If archiveFileList(j) = currentFilePath Then
                        fileArchiveBack = archiveFileList(j - 1)
                    End If
                Next
            End If
        End If

        ' Zero delays and balloon style make the file-name hint appear immediately on hover.
        ToolTip1.InitialDelay = 0
        ToolTip1.ReshowDelay = 0
        ToolTip1.IsBalloon = True

        ToolTip1.SetToolTip(btnFolderNext, Path.GetFileName(fileFolderNext))
        ToolTip1.SetToolTip(btnFolderBack, Path.GetFileName(fileFolderBack))
        ToolTip1.SetToolTip(btnArchiveNext, Path.GetFileName(fileArchiveNext))
        ToolTip1.SetToolTip(btnArchiveBack, Path.GetFileName(fileArchiveBack))

    End Sub

    ''' <summary>
    ''' Cancel restores Form1's picture boxes to top 0 and shows the track bar. HitCancel records
    ''' that the dialog was cancelled, and menuOK is cleared.
    ''' </summary>
    Private Sub btnCansel_Click(sender As Object, e As EventArgs) Handles btnCansel.Click

        menuOK = 0

        Form1.PictureBox1.Top = 0
        Form1.PictureBox7.Top = Form1.PictureBox1.Top
        Form1.PictureBox8.Top = Form1.PictureBox1.Top
        Form1.PictureBox9.Top = Form1.PictureBox1.Top
        Form1.TrackBar1.Visible = True
        HitCancel = True

        ' In touch-panel full-screen mode with a track bar that is not always visible, the bar is
        ' hidden again. A pending rewrite is flushed through wWritePage(startLine) and rewriteFlag
        ' is cleared so it runs once.
        If touchPanelMode = True And clickMenuAndBar = True Then
            If _bScreenMode = True And trackBaralwaysVisible = False Then
                Form1.hideTrackBar()
                If rewriteFlag Then
                    wWritePage(startLine)
                End If
                rewriteFlag = False
            End If
        End If

        Me.Close()

        Form17.Close()

    End Sub

    Private Sub btnFolderNext_MouseDown(sender As Object, e As MouseEventArgs) Handles btnFolderNext.MouseDown

        ' A right click only shows the next file's name and does not navigate.
        If e.Button = MouseButtons.Right Then
            ToolTip1.Show(Path.GetFileName(fileFolderNext), btnFolderNext)
            Exit Sub
        End If

        ' Nothing happens when the current file is already last, because the index + 1 below would
        ' run past the list.
        If folderFileList(folderFileCount - 1) = newOpenFilePath Then
            Exit Sub
        End If

        Dim i As Integer
        For i = 0 To folderFileCount - 1
            If folderFileList(i) = newOpenFilePath Then
                Exit For
            End If
        Next

        ' fileNewOpenReturnMode 2 after the open is reported as a cancellation. The dialog closes
        ' either way.
        callFileNewOpen(folderFileList(i + 1))
        If fileNewOpenReturnMode = 2 Then
            MessageBox.Show("キャンセルされました　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Me.Close()

    End Sub

    Private Sub btnFolderBack_MouseDown(sender As Object, e As MouseEventArgs) Handles btnFolderBack.MouseDown

        If e.Button = MouseButtons.Right Then
            ToolTip1.Show(Path.GetFileName(fileFolderBack), btnFolderBack)
            Exit Sub
        End If

        ' This mirrors the Next handler. Nothing happens at the first file, because index - 1
        ' would be -1.
        If folderFileList(0) = newOpenFilePath Then
            Exit Sub
        End If

        Dim i As Integer
        For i = 0 To folderFileCount - 1
            If folderFileList(i) = newOpenFilePath Then
                Exit For
            End If
        Next

        callFileNewOpen(folderFileList(i - 1))
        If fileNewOpenReturnMode = 2 Then
            MessageBox.Show("キャンセルされました　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' The current command is saved as previousCommand and replaced with "continue".
    ''' fileSelectFilterType is set to 2 before callFileNewOpen is called with an empty path rather
    ''' than a neighbour.
    ''' </summary>
    Private Sub btnFolderSelect_Click(sender As Object, e As EventArgs) Handles btnFolderSelect.Click

        previousCommand = currentCommand
        currentCommand = "continue"
        fileSelectFilterType = 2
        callFileNewOpen("")
        Me.Close()

    End Sub

    ''' <summary>
    ''' Same pattern for the archive: filter type 2 is set first, then fileArchive gets an empty
    ''' path.
    ''' </summary>
    Private Sub btnArchiveSelect_Click(sender As Object, e As EventArgs) Handles btnArchiveSelect.Click

        fileSelectFilterType = 2
        fileArchive("")
        Me.Close()

    End Sub

    Private Sub btnArchiveNext_MouseDown(sender As Object, e As MouseEventArgs) Handles btnArchiveNext.MouseDown

        If e.Button = MouseButtons.Right Then
            ToolTip1.Show(Path.GetFileName(fileArchiveNext), btnArchiveNext)
            Exit Sub
        End If

        ' Nothing happens when currentFilePath is the last entry. Unlike the folder handlers, no
        ' cancellation result is checked after fileArchive.
        If archiveFileList(archiveFileCount - 1) = currentFilePath Then
            Exit Sub
        End If

        Dim i As Integer
        For i = 0 To archiveFileCount - 1
            If archiveFileList(i) = currentFilePath Then
                Exit For
            End If
        Next

        fileArchive(archiveFileList(i + 1))
        Me.Close()

    End Sub

    Private Sub btnArchiveBack_MouseDown(sender As Object, e As MouseEventArgs) Handles btnArchiveBack.MouseDown

        If e.Button = MouseButtons.Right Then
            ToolTip1.Show(Path.GetFileName(fileArchiveBack), btnArchiveBack)
            Exit Sub
        End If

        ' Nothing happens when currentFilePath is the first entry, which keeps i - 1 in range.
        If archiveFileList(0) = currentFilePath Then
            Exit Sub
        End If

        Dim i As Integer
        For i = 0 To archiveFileCount - 1
            If archiveFileList(i) = currentFilePath Then
                Exit For
            End If
        Next

        fileArchive(archiveFileList(i - 1))
        Me.Close()

    End Sub

    'sw 設定チェック

    Private Sub rbnNo_click(sender As Object, e As EventArgs) Handles rbnNo.Click
        ' The radio handlers only write the flags that Form37_Load reads back on its next open. No
        ' clears autoContinue; Folder and Archive set it, and folderOrArchive True means folder.
        autoContinue = False
    End Sub

    Private Sub rbnFolder_click(sender As Object, e As EventArgs) Handles rbnFolder.Click
        autoContinue = True
        folderOrArchive = True
    End Sub

    Private Sub rbnArchive_click(sender As Object, e As EventArgs) Handles rbnArchive.Click
        autoContinue = True
        folderOrArchive = False
    End Sub


    ''' <summary>
    ''' Clicking the panel, the message or Label3 closes the dialog. This is the way to dismiss it
    ''' when the message variant hides the cancel button.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown

        Me.Close()

    End Sub

    Private Sub lblMessage_MouseDown(sender As Object, e As MouseEventArgs) Handles lblMessage.MouseDown

        Me.Close()

    End Sub

    Private Sub Label3_MouseDown(sender As Object, e As MouseEventArgs) Handles Label3.MouseDown

        Me.Close()

    End Sub

End Class
