''' <summary>
''' Dialog for external-program entries: seven rows of command, parameter and key boxes mirror the
''' shared execute array entries 0 to 6. Seven radio buttons pick which entry's key is shown on
''' Form1's btnExternal. Every closing path (btnEnd and the seven run buttons) first copies the
''' boxes into execute through setExecuteItem, gives focus back to Form1.PictureBox1 and hides the
''' form instead of closing it, so its controls keep their values for the next show. Each run button
''' then calls executeProgram with its zero-based row index, while initExternal goes the other way,
''' writing defaults into execute and then into the boxes.
''' </summary>
Public Class Form12

    Private Sub btnEnd_Click(sender As System.Object, e As System.EventArgs) Handles btnEnd.Click

        ' In touch-panel mode with menu and bar clicking on and the track bar not pinned visible,
        ' closing hides Form1's track bar and calls wWritePage(startLine) if rewriteFlag is set.
        ' rewriteFlag is cleared only inside this branch, so outside it a pending rewrite stays
        ' pending. Unlike the run buttons, this path does not test trackBarAutoHide.
        If touchPanelMode = True And clickMenuAndBar = True Then
            If _bScreenMode = True And trackBaralwaysVisible = False Then
                Form1.hideTrackBar()
                If rewriteFlag = True Then
                    wWritePage(startLine)
                End If
                rewriteFlag = False
            End If
        End If


        setExecuteItem()
        Form1.PictureBox1.Focus()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Copies all seven rows from the controls into execute(0) to execute(6), then sets QBNumber
    ''' and the btnExternal caption from the checked radio button, and finally stores the checkbox
    ''' in trackBarAutoHide. Callers run it before hiding the form so the shared state matches what
    ''' the user last saw.
    ''' </summary>
    Public Sub setExecuteItem()
        'パラメータをプロジェクトフォームに反映
        execute(0).command = txtExcuteCommand1.Text
        execute(0).parameter = txtExecuteParameter1.Text
        execute(0).key = cmbExecuteKey1.Text

        execute(1).command = txtExcuteCommand2.Text
        execute(1).parameter = txtExecuteParameter2.Text
        execute(1).key = cmbExecuteKey2.Text

        execute(2).command = txtExcuteCommand3.Text
        execute(2).parameter = txtExecuteParameter3.Text
        execute(2).key = cmbExecuteKey3.Text

        execute(3).command = txtExcuteCommand4.Text
        execute(3).parameter = txtExecuteParameter4.Text
        execute(3).key = cmbExecuteKey4.Text

        execute(4).command = txtExcuteCommand5.Text
        execute(4).parameter = txtExecuteParameter5.Text
        execute(4).key = cmbExecuteKey5.Text

        execute(5).command = txtExcuteCommand6.Text
        execute(5).parameter = txtExecuteParameter6.Text
        execute(5).key = cmbExecuteKey6.Text

        execute(6).command = txtExcuteCommand7.Text
        execute(6).parameter = txtExecuteParameter7.Text
        execute(6).key = cmbExecuteKey7.Text

        ' QBNumber is one-based while execute is zero-based, so rbnQB3 gives QBNumber 3 and the
        ' caption of execute(2). The seven tests are independent: if several were checked the last
        ' one would win, and if none is checked QBNumber and the caption keep their previous
        ' values.
        If rbnQB1.Checked = True Then
            QBNumber = 1
            Form1.btnExternal.Text = execute(0).key
        End If
        If rbnQB2.Checked = True Then
            QBNumber = 2
            Form1.btnExternal.Text = execute(1).key
        End If
        If rbnQB3.Checked = True Then
            QBNumber = 3
            Form1.btnExternal.Text = execute(2).key
        End If
        If rbnQB4.Checked = True Then
            QBNumber = 4
            Form1.btnExternal.Text = execute(3).key
        End If
        If rbnQB5.Checked = True Then
            QBNumber = 5
            Form1.btnExternal.Text = execute(4).key
        End If
        If rbnQB6.Checked = True Then
            QBNumber = 6
            Form1.btnExternal.Text = execute(5).key
        End If
        If rbnQB7.Checked = True Then
            QBNumber = 7
            Form1.btnExternal.Text = execute(6).key
        End If

        ' Stored last, so it affects only the next run-button click; the current click has already
        ' tested the older value.
        trackBarAutoHide = chkTrackBarAutoHide.Checked
    End Sub

    Private Sub btnExecute1_Click(sender As System.Object, e As System.EventArgs) Handles btnExecute1.Click

        ' trackBarAutoHide is read before setExecuteItem copies the checkbox into it, so this test
        ' sees the value saved at the previous close or by initExternal, not a change just made in
        ' the checkbox.
        If trackBarAutoHide = True Then
            If touchPanelMode = True And clickMenuAndBar = True Then
                If _bScreenMode = True And trackBaralwaysVisible = False Then
                    Form1.hideTrackBar()
                    If rewriteFlag = True Then
                        wWritePage(startLine)
                    End If
                    rewriteFlag = False
                End If
            End If
        End If

        ' Saving before executeProgram means execute(0) already holds the text now in row 1,
        ' including edits not yet saved, when the program is started.
        setExecuteItem()
        Form1.PictureBox1.Focus()
        Me.Hide()
        ' Index is zero-based: button 1 runs execute(0).
        executeProgram(0)
    End Sub

    ''' <summary>
    ''' Same steps as btnExecute1_Click, for row 2 and execute(1).
    ''' </summary>
    Private Sub btnExecute2_Click(sender As System.Object, e As System.EventArgs) Handles btnExecute2.Click

        If trackBarAutoHide = True Then
            If touchPanelMode = True And clickMenuAndBar = True Then
                If _bScreenMode = True And trackBaralwaysVisible = False Then
                    Form1.hideTrackBar()
                    If rewriteFlag = True Then
                        wWritePage(startLine)
                    End If
                    rewriteFlag = False
                End If
            End If
        End If

        setExecuteItem()
        Form1.PictureBox1.Focus()
        Me.Hide()
        executeProgram(1)
    End Sub

    Private Sub btnExecute3_Click(sender As System.Object, e As System.EventArgs) Handles btnExecute3.Click

        If trackBarAutoHide = True Then
            If touchPanelMode = True And clickMenuAndBar = True Then
                If _bScreenMode = True And trackBaralwaysVisible = False Then
                    Form1.hideTrackBar()
                    If rewriteFlag = True Then
                        wWritePage(startLine)
                    End If
                    rewriteFlag = False
                End If
            End If
        End If

        setExecuteItem()
        Form1.PictureBox1.Focus()
        Me.Hide()
        executeProgram(2)
    End Sub

    Private Sub btnExecute4_Click(sender As System.Object, e As System.EventArgs) Handles btnExecute4.Click

        If trackBarAutoHide = True Then
            If touchPanelMode = True And clickMenuAndBar = True Then
                If _bScreenMode = True And trackBaralwaysVisible = False Then
                    Form1.hideTrackBar()
                    If rewriteFlag = True Then
                        wWritePage(startLine)
                    End If
                    rewriteFlag = False
                End If
            End If
        End If

        setExecuteItem()
        Form1.PictureBox1.Focus()
        Me.Hide()
        executeProgram(3)
    End Sub

    Private Sub btnExecute5_Click(sender As System.Object, e As System.EventArgs) Handles btnExecute5.Click

        If trackBarAutoHide = True Then
            If touchPanelMode = True And clickMenuAndBar = True Then
                If _bScreenMode = True And trackBaralwaysVisible = False Then
                    Form1.hideTrackBar()
                    If rewriteFlag = True Then
                        wWritePage(startLine)
                    End If
                    rewriteFlag = False
                End If
            End If
        End If

        setExecuteItem()
        Form1.PictureBox1.Focus()
        Me.Hide()
        executeProgram(4)
    End Sub

    Private Sub btnExecute6_Click(sender As System.Object, e As System.EventArgs) Handles btnExecute6.Click

        If trackBarAutoHide = True Then
            If touchPanelMode = True And clickMenuAndBar = True Then
                If _bScreenMode = True And trackBaralwaysVisible = False Then
                    Form1.hideTrackBar()
                    If rewriteFlag = True Then
                        wWritePage(startLine)
                    End If
                    rewriteFlag = False
                End If
            End If
        End If

        setExecuteItem()
        Form1.PictureBox1.Focus()
        Me.Hide()
        executeProgram(5)
    End Sub

    ''' <summary>
    ''' Last row; runs execute(6), the highest index this form fills.
    ''' </summary>
    Private Sub btnExecute7_Click(sender As System.Object, e As System.EventArgs) Handles btnExecute7.Click

        If trackBarAutoHide = True Then
            If touchPanelMode = True And clickMenuAndBar = True Then
                If _bScreenMode = True And trackBaralwaysVisible = False Then
                    Form1.hideTrackBar()
                    If rewriteFlag = True Then
                        wWritePage(startLine)
                    End If
                    rewriteFlag = False
                End If
            End If
        End If

        setExecuteItem()
        Form1.PictureBox1.Focus()
        Me.Hide()
        executeProgram(6)
    End Sub

    Private Sub Form12_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Places the dialog at the top-left corner of the screen when it first loads; because the
        ' buttons only hide it, later shows keep any position the user moved it to.
        Me.Top = 0
        Me.Left = 0
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        ' Button2 (Cancel) is the default, so pressing Enter keeps the current settings; only OK
        ' resets them.
        If MessageBox.Show( _
            "外部プログラムの設定を初期化しますか？　", _
            "DraroDor", _
            MessageBoxButtons.OKCancel, _
            MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2 _
            ) = System.Windows.Forms.DialogResult.OK Then
            initExternal()
        End If
    End Sub

    ''' <summary>
    ''' Writes the defaults straight into the shared execute array, then copies them into the seven
    ''' rows, refills each key list, selects the first radio button and turns auto-hide on, so
    ''' shared state and controls agree without a setExecuteItem call.
    ''' </summary>
    Public Sub initExternal()
        Dim i As Integer

        ' executeMax is set to 5, so this loop blanks only entries 0 to 4; entries 5 and 6 are
        ' overwritten below, and entry 4 is the one left empty.
        executeMax = 5
        For i = 0 To executeMax - 1
            execute(i).command = ""
            execute(i).parameter = ""
            execute(i).key = ""
        Next

        ' The %-codes in the parameters, and in the commands of rows 6 and 7, are stored here as
        ' literal text; this form does not expand them.
        execute(0).command = "explorer.exe"
        execute(0).parameter = "%d"
        execute(0).key = "E"

        execute(1).command = "notepad.exe"
        execute(1).parameter = "%f"
        execute(1).key = "N"

        ' Rows 3 and 4 name fixed install paths under Program Files.
        execute(2).command = "c:\Program Files\TeraPad\TeraPad.exe"
        execute(2).parameter = "/jl=%l %f"
        execute(2).key = "T"

        execute(3).command = "c:\Program Files\Mery\Mery.exe"
        execute(3).parameter = "/l %e %f"
        execute(3).key = "M"

        ' Rows 6 and 7 keep the whole target in command, a web search address, and leave parameter
        ' empty.
        execute(5).command = "http://www.google.co.jp/search?q=%c"
        execute(5).parameter = ""
        execute(5).key = "C"

        execute(6).command = "http://www.google.co.jp/search?q=%s"
        execute(6).parameter = ""
        execute(6).key = "S"



        txtExcuteCommand1.Text = execute(0).command
        txtExecuteParameter1.Text = execute(0).parameter
        cmbExecuteKey1.Text = execute(0).key

        txtExcuteCommand2.Text = execute(1).command
        txtExecuteParameter2.Text = execute(1).parameter
        cmbExecuteKey2.Text = execute(1).key

        txtExcuteCommand3.Text = execute(2).command
        txtExecuteParameter3.Text = execute(2).parameter
        cmbExecuteKey3.Text = execute(2).key

        txtExcuteCommand4.Text = execute(3).command
        txtExecuteParameter4.Text = execute(3).parameter
        cmbExecuteKey4.Text = execute(3).key

        txtExcuteCommand5.Text = execute(4).command
        txtExecuteParameter5.Text = execute(4).parameter
        cmbExecuteKey5.Text = execute(4).key

        txtExcuteCommand6.Text = execute(5).command
        txtExecuteParameter6.Text = execute(5).parameter
        cmbExecuteKey6.Text = execute(5).key

        txtExcuteCommand7.Text = execute(6).command
        txtExecuteParameter7.Text = execute(6).parameter
        cmbExecuteKey7.Text = execute(6).key

        ' 27 choices: a blank for no key, then A to Z, so each loop 0 To 26 visits every element.
        Dim comboItems() As Object = {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
        Dim cnt As Integer

        ' Clearing first keeps repeated initExternal calls from stacking duplicate letters in each
        ' list.
        cmbExecuteKey1.Items.Clear()
        For cnt = 0 To 26
            cmbExecuteKey1.Items.Add(comboItems(cnt))
        Next

        cmbExecuteKey2.Items.Clear()
        For cnt = 0 To 26
            cmbExecuteKey2.Items.Add(comboItems(cnt))
        Next

        cmbExecuteKey3.Items.Clear()
        For cnt = 0 To 26
            cmbExecuteKey3.Items.Add(comboItems(cnt))
        Next

        cmbExecuteKey4.Items.Clear()
        For cnt = 0 To 26
            cmbExecuteKey4.Items.Add(comboItems(cnt))
        Next

        cmbExecuteKey5.Items.Clear()
        For cnt = 0 To 26
            cmbExecuteKey5.Items.Add(comboItems(cnt))
        Next

        cmbExecuteKey6.Items.Clear()
        For cnt = 0 To 26
            cmbExecuteKey6.Items.Add(comboItems(cnt))
        Next

        cmbExecuteKey7.Items.Clear()
        For cnt = 0 To 26
            cmbExecuteKey7.Items.Add(comboItems(cnt))
        Next

        ' Selects the first row as the quick button; with QBNumber 1 the caption becomes
        ' execute(0).key, which is E after this reset.
        QBNumber = 1
        rbnQB1.Checked = True
        rbnQB2.Checked = False
        rbnQB3.Checked = False
        rbnQB4.Checked = False
        rbnQB5.Checked = False
        rbnQB6.Checked = False
        rbnQB7.Checked = False
        Form1.btnExternal.Text = execute(QBNumber - 1).key

        ' Sets both the shared flag and its checkbox so the next setExecuteItem reads back the
        ' same value.
        trackBarAutoHide = True
        chkTrackBarAutoHide.Checked = True
    End Sub

    Private Sub rbnQB1_click(sender As System.Object, e As System.EventArgs) Handles rbnQB1.Click

    End Sub
End Class
