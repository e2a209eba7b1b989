''' <summary>
''' Dialog for choosing how automatic advancing works. On load it stops auto-advance and copies the
''' shared mode, control-button position and interval into its controls. The page and line buttons
''' turn auto-advance on, show cForm22 owned by Form1, set Form1.Timer2's period, call
''' wWritePage(startLine) and close. The none button hides cForm22 and turns auto-advance off. The
''' interval spinner and the radio buttons write to shared state as soon as they change.
''' </summary>
Public Class Form28

    Private Sub Form28_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' 自動送りは行わない
        autoMoveEnabled = False
        setAutoMovePauseButton()

        ' 位置
        Me.Top = 0
        Me.Left = 0

        ' ラベルさらに文字修正
        Select Case autoMoveMode
            Case 0
                Me.Label1.Text = "現在、「自動送りをしない」 に設定されています"
            Case 1
                Me.Label1.Text = "現在、「自動ページ送りをする」 に設定されています"
            Case 2
                Me.Label1.Text = "現在、「自動行送りをする」 に設定されています"
        End Select


        ' コントロールボタンの位置初期化

        rbnLeft.Checked = False
        rbnCenter.Checked = False
        rbnRight.Checked = False

        ' Position codes are 0 left, 1 right, 2 center, not in on-screen order; changeRadioButtons
        ' must use the same mapping.
        Select Case autoMoveButtonPosition
            Case 0 ' 左
                rbnLeft.Checked = True
            Case 1 ' 右
                rbnRight.Checked = True
            Case 2 ' 中央
                rbnCenter.Checked = True
        End Select

        ' 自動送りの間隔 初期化
        numAutoMoveInterval.Value = autoMoveInterval / 10

        btnAutoMoveNone.Focus()
    End Sub

    Private Sub btnAutoMovePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoMovePage.Click
        Form1.AddOwnedForm(cForm22)
        cForm22.Show()
        autoMoveMode = 1

        autoMoveEnabled = True
        autoMoveEnabled_beforeShift = True
        ' Only page mode resets autoMoveCount; line mode leaves it as it was.
        autoMoveCount = 0

        setAutoMovePauseButton()

        ' The timer period in milliseconds is autoMoveInterval × 100, so a setting of 20 gives
        ' 2000 ms.
        Form1.Timer2.Interval = autoMoveInterval * 100

        wWritePage(startLine)

        Me.Close()
    End Sub

    Private Sub btnAutoMoveLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoMoveLine.Click
        Form1.AddOwnedForm(cForm22)
        cForm22.Show()
        autoMoveMode = 2

        autoMoveEnabled = True
        autoMoveEnabled_beforeShift = True

        ' Only line mode sets the pause button image here.
        cForm22.btnPause.BackgroundImage = My.Resources.bar0

        setAutoMovePauseButton()

        Form1.Timer2.Interval = autoMoveInterval * 100

        wWritePage(startLine)

        Me.Close()

    End Sub

    Private Sub btnAutoMoveNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoMoveNone.Click
        cForm22.Hide()
        autoMoveMode = 0
        autoMoveEnabled = False
        autoMoveEnabled_beforeShift = False

        cForm22.Visible = False

        Me.Close()
    End Sub

    Private Sub numAutoMoveInterval_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numAutoMoveInterval.ValueChanged

        ' Skips changes while the form is hidden, so only edits made while it is shown reach the
        ' shared interval and the timer.
        If Me.Visible = False Then Exit Sub

        ' The stored setting is ten times the spinner value; for example, a spinner value of 2
        ' gives 20 and a 2000 ms timer.
        autoMoveInterval = numAutoMoveInterval.Value * 10

        Form1.Timer2.Interval = autoMoveInterval * 100

    End Sub

    Private Sub rbnLeft_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnLeft.Click
        changeRadioButtons()
    End Sub

    Private Sub rbnRight_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnRight.Click
        changeRadioButtons()
    End Sub

    Private Sub rbnCenter_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnCenter.Click
        changeRadioButtons()
    End Sub

    Public Sub changeRadioButtons()

        ' If no button is checked, the position falls through to 2 (center).
        If rbnLeft.Checked = True Then
            autoMoveButtonPosition = 0
        ElseIf rbnRight.Checked = True Then
            autoMoveButtonPosition = 1
        Else
            autoMoveButtonPosition = 2
        End If

    End Sub

End Class
