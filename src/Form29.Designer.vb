<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form29
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pbxFontSizeDown = New System.Windows.Forms.PictureBox()
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.pbxFontSizeUp = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pbxFontSizeDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxFontSizeUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxFontSizeDown
        '
        Me.pbxFontSizeDown.Image = My.Resources.Resources.fontSizeDownButton
        Me.pbxFontSizeDown.Location = New System.Drawing.Point(0, 0)
        Me.pbxFontSizeDown.Name = "pbxFontSizeDown"
        Me.pbxFontSizeDown.Size = New System.Drawing.Size(24, 24)
        Me.pbxFontSizeDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxFontSizeDown.TabIndex = 0
        Me.pbxFontSizeDown.TabStop = False
        '
        'lblFontSize
        '
        Me.lblFontSize.Location = New System.Drawing.Point(24, 0)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(32, 24)
        Me.lblFontSize.TabIndex = 1
        Me.lblFontSize.Text = "0"
        Me.lblFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbxFontSizeUp
        '
        Me.pbxFontSizeUp.Image = My.Resources.Resources.fontSizeUpButton
        Me.pbxFontSizeUp.Location = New System.Drawing.Point(56, 0)
        Me.pbxFontSizeUp.Name = "pbxFontSizeUp"
        Me.pbxFontSizeUp.Size = New System.Drawing.Size(24, 24)
        Me.pbxFontSizeUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxFontSizeUp.TabIndex = 2
        Me.pbxFontSizeUp.TabStop = False
        '
        'Form29
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(80, 24)
        Me.Controls.Add(Me.pbxFontSizeDown)
        Me.Controls.Add(Me.lblFontSize)
        Me.Controls.Add(Me.pbxFontSizeUp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form29"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DraroDor"
        CType(Me.pbxFontSizeDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxFontSizeUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbxFontSizeDown As System.Windows.Forms.PictureBox
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents pbxFontSizeUp As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
