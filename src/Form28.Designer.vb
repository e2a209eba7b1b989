<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form28
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form28))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.numAutoMoveInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAutoMoveNone = New System.Windows.Forms.Button()
        Me.btnAutoMoveLine = New System.Windows.Forms.Button()
        Me.btnAutoMovePage = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbnLeft = New System.Windows.Forms.RadioButton()
        Me.rbnRight = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbnCenter = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.numAutoMoveInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(51, 248)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(247, 13)
        Me.Label1.TabIndex = 415
        Me.Label1.Text = "現在、「自動送りをしない」 に設定されています"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(16, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(203, 12)
        Me.Label12.TabIndex = 414
        Me.Label12.Text = "になります  (見開き表示の時は、その２倍)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(16, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(317, 12)
        Me.Label9.TabIndex = 413
        Me.Label9.Text = "ページ送りの間隔は、行送りの間隔に １ページの行数を掛けたもの"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 12)
        Me.Label10.TabIndex = 410
        Me.Label10.Text = "行送りの間隔"
        '
        'numAutoMoveInterval
        '
        Me.numAutoMoveInterval.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numAutoMoveInterval.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numAutoMoveInterval.Location = New System.Drawing.Point(149, 21)
        Me.numAutoMoveInterval.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numAutoMoveInterval.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.numAutoMoveInterval.Name = "numAutoMoveInterval"
        Me.numAutoMoveInterval.Size = New System.Drawing.Size(48, 20)
        Me.numAutoMoveInterval.TabIndex = 412
        Me.numAutoMoveInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numAutoMoveInterval.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(203, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 411
        Me.Label11.Text = "秒／行"
        '
        'btnAutoMoveNone
        '
        Me.btnAutoMoveNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAutoMoveNone.Location = New System.Drawing.Point(242, 289)
        Me.btnAutoMoveNone.Name = "btnAutoMoveNone"
        Me.btnAutoMoveNone.Size = New System.Drawing.Size(109, 26)
        Me.btnAutoMoveNone.TabIndex = 0
        Me.btnAutoMoveNone.Text = "自動送りをしない"
        Me.btnAutoMoveNone.UseVisualStyleBackColor = True
        '
        'btnAutoMoveLine
        '
        Me.btnAutoMoveLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAutoMoveLine.Location = New System.Drawing.Point(127, 289)
        Me.btnAutoMoveLine.Name = "btnAutoMoveLine"
        Me.btnAutoMoveLine.Size = New System.Drawing.Size(109, 26)
        Me.btnAutoMoveLine.TabIndex = 2
        Me.btnAutoMoveLine.Text = "自動行送り"
        Me.btnAutoMoveLine.UseVisualStyleBackColor = True
        '
        'btnAutoMovePage
        '
        Me.btnAutoMovePage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAutoMovePage.Location = New System.Drawing.Point(12, 289)
        Me.btnAutoMovePage.Name = "btnAutoMovePage"
        Me.btnAutoMovePage.Size = New System.Drawing.Size(109, 26)
        Me.btnAutoMovePage.TabIndex = 1
        Me.btnAutoMovePage.Text = "自動ページ送り"
        Me.btnAutoMovePage.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 12)
        Me.Label4.TabIndex = 418
        Me.Label4.Text = "ボタンの位置"
        '
        'rbnLeft
        '
        Me.rbnLeft.AutoSize = True
        Me.rbnLeft.Location = New System.Drawing.Point(150, 20)
        Me.rbnLeft.Name = "rbnLeft"
        Me.rbnLeft.Size = New System.Drawing.Size(47, 16)
        Me.rbnLeft.TabIndex = 419
        Me.rbnLeft.TabStop = True
        Me.rbnLeft.Text = "左上"
        Me.rbnLeft.UseVisualStyleBackColor = True
        '
        'rbnRight
        '
        Me.rbnRight.AutoSize = True
        Me.rbnRight.Location = New System.Drawing.Point(262, 20)
        Me.rbnRight.Name = "rbnRight"
        Me.rbnRight.Size = New System.Drawing.Size(47, 16)
        Me.rbnRight.TabIndex = 420
        Me.rbnRight.TabStop = True
        Me.rbnRight.Text = "右上"
        Me.rbnRight.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbnCenter)
        Me.GroupBox1.Controls.Add(Me.rbnRight)
        Me.GroupBox1.Controls.Add(Me.rbnLeft)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(339, 51)
        Me.GroupBox1.TabIndex = 421
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "一時停止ボタン"
        '
        'rbnCenter
        '
        Me.rbnCenter.AutoSize = True
        Me.rbnCenter.Location = New System.Drawing.Point(206, 20)
        Me.rbnCenter.Name = "rbnCenter"
        Me.rbnCenter.Size = New System.Drawing.Size(47, 16)
        Me.rbnCenter.TabIndex = 421
        Me.rbnCenter.TabStop = True
        Me.rbnCenter.Text = "中央"
        Me.rbnCenter.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.numAutoMoveInterval)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(339, 118)
        Me.GroupBox2.TabIndex = 422
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "自動送りの間隔"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(260, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 416
        Me.Label6.Text = "(0.5～60)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(16, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(318, 12)
        Me.Label5.TabIndex = 415
        Me.Label5.Text = "［一時停止］ボタンの横の［Ｓ］［Ｆ］ボタンでも、０.１ずつ増減できます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(29, 199)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(316, 12)
        Me.Label2.TabIndex = 423
        Me.Label2.Text = "ショートカットキーの「自動ページ送り」「自動行送り」は、キーを押す"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(29, 213)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 12)
        Me.Label3.TabIndex = 424
        Me.Label3.Text = "たびに ON/OFF が切り替わります"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(364, 283)
        Me.Panel1.TabIndex = 425
        '
        'Form28
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 324)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnAutoMoveNone)
        Me.Controls.Add(Me.btnAutoMoveLine)
        Me.Controls.Add(Me.btnAutoMovePage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form28"
        Me.ShowInTaskbar = False
        Me.Text = "自動ページ・行送り"
        CType(Me.numAutoMoveInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents numAutoMoveInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnAutoMoveNone As System.Windows.Forms.Button
    Friend WithEvents btnAutoMoveLine As System.Windows.Forms.Button
    Friend WithEvents btnAutoMovePage As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbnRight As System.Windows.Forms.RadioButton
    Friend WithEvents rbnLeft As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbnCenter As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
