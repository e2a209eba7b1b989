''' <summary>
''' Lets the user choose between mouse mode and touch-panel mode. On load it pauses auto movement,
''' places itself relative to Form1 and copies the shared touchPanelMode flag into the two radio
''' buttons. Clicking either radio button only recolors the labels. Button1 commits the choice to
''' touchPanelMode and cForm2's checkbox, refreshes buttons and tooltips, hides the track bar in
''' screen mode, and closes. A second button, shown only before initialization, closes the dialog
''' and calls callSetting.
''' </summary>
Public Class Form30
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If rbnTouchPanelMode.Checked Then
            touchPanelMode = True
        Else
            touchPanelMode = False
        End If
        ' Keeps the checkbox on cForm2 in step with the shared flag, so both forms show the same
        ' mode.
        cForm2.chkTouchPanelMode.Checked = touchPanelMode
        setButtons()
        setToolTip()
        ' In screen mode, when the track bar is not set to stay visible, it is hidden. If
        ' rewriteFlag was set, the page is redrawn from startLine. The flag is then cleared so the
        ' redraw happens once.
        If _bScreenMode = True And trackBaralwaysVisible = False Then
            Form1.hideTrackBar()
            If rewriteFlag = True Then
                wWritePage(startLine)
            End If
            rewriteFlag = False
        End If
        ' The earlier block has already cleared rewriteFlag under the same screen condition, so
        ' this pass repeats hideTrackBar but never rewrites the page a second time.
        If touchPanelMode = True And clickMenuAndBar = True Then
            If _bScreenMode = True And trackBaralwaysVisible = False Then
                Form1.hideTrackBar()
                If rewriteFlag = True Then
                    wWritePage(startLine)
                End If
                rewriteFlag = False
            End If
        End If
        Me.Close()
    End Sub

    Private Sub Form30_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The settings button is offered only while initializedFlag is False.
        If initializedFlag = True Then
            btnCallSetting.Visible = False
        Else
            btnCallSetting.Visible = True
        End If

        ' Auto movement is switched off while the dialog is open, and the pause button is
        ' refreshed to match.
        autoMoveEnabled = False
        setAutoMovePauseButton()

        ' Once initialized, the dialog sits 80 px right of the picture box's left edge and 110 px
        ' below Form1's top. Otherwise its bottom sits buttonSize+12 px above Form1's bottom; with
        ' Bottom 700, Height 200 and buttonSize 40, Top is 448.
        If initializedFlag = True Then
            Me.Location = New System.Drawing.Point(Form1.Left + Form1.PictureBox1.Left + 80, Form1.Top + 110)
        Else
            Me.Location = New System.Drawing.Point(Form1.Left + Form1.PictureBox1.Left, Form1.Bottom - Me.Height - buttonSize - 12)
        End If

        If touchPanelMode Then
            rbnMouseMode.Checked = False
            rbnTouchPanelMode.Checked = True
        Else
            rbnMouseMode.Checked = True
            rbnTouchPanelMode.Checked = False
        End If
        ' Labels 1, 2, 3 and 5 belong to touch mode, and labels 8 and 9 to mouse mode; the
        ' inactive group is dimmed. This mapping must match rbnMouseMode_click.
        If rbnTouchPanelMode.Checked Then
            Label1.ForeColor = System.Drawing.Color.Black
            Label2.ForeColor = System.Drawing.Color.Black
            Label3.ForeColor = System.Drawing.Color.Black
            Label5.ForeColor = System.Drawing.Color.Black
            Label8.ForeColor = System.Drawing.Color.DimGray
            Label9.ForeColor = System.Drawing.Color.DimGray
        Else
            Label1.ForeColor = System.Drawing.Color.DimGray
            Label2.ForeColor = System.Drawing.Color.DimGray
            Label3.ForeColor = System.Drawing.Color.DimGray
            Label5.ForeColor = System.Drawing.Color.DimGray
            Label8.ForeColor = System.Drawing.Color.Black
            Label9.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks on both radio buttons and reads the state after the click. Nothing is
    ''' committed until Button1 is pressed.
    ''' </summary>
    Private Sub rbnMouseMode_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnMouseMode.Click, rbnTouchPanelMode.Click
        If rbnTouchPanelMode.Checked Then
            Label1.ForeColor = System.Drawing.Color.Black
            Label2.ForeColor = System.Drawing.Color.Black
            Label3.ForeColor = System.Drawing.Color.Black
            Label5.ForeColor = System.Drawing.Color.Black
            Label8.ForeColor = System.Drawing.Color.DimGray
            Label9.ForeColor = System.Drawing.Color.DimGray
        Else
            Label1.ForeColor = System.Drawing.Color.DimGray
            Label2.ForeColor = System.Drawing.Color.DimGray
            Label3.ForeColor = System.Drawing.Color.DimGray
            Label5.ForeColor = System.Drawing.Color.DimGray
            Label8.ForeColor = System.Drawing.Color.Black
            Label9.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    Private Sub btnCallSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCallSetting.Click
        Me.Close()
        callSetting()
    End Sub
End Class
