<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form35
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form35))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSetHome4 = New System.Windows.Forms.Button()
        Me.btnClearHome4 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblHome4 = New System.Windows.Forms.Label()
        Me.btnSetHome3 = New System.Windows.Forms.Button()
        Me.btnClearHome3 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblHome3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSetHome2 = New System.Windows.Forms.Button()
        Me.btnClearHome1 = New System.Windows.Forms.Button()
        Me.btnClearHome2 = New System.Windows.Forms.Button()
        Me.btnSetHome1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblHome2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblHome1 = New System.Windows.Forms.Label()
        Me.lblThisUrl = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(333, 421)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(67, 26)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnSetHome4)
        Me.Panel1.Controls.Add(Me.btnClearHome4)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.btnSetHome3)
        Me.Panel1.Controls.Add(Me.btnClearHome3)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnSetHome2)
        Me.Panel1.Controls.Add(Me.btnClearHome1)
        Me.Panel1.Controls.Add(Me.btnClearHome2)
        Me.Panel1.Controls.Add(Me.btnSetHome1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lblThisUrl)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.MinimumSize = New System.Drawing.Size(414, 247)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(414, 415)
        Me.Panel1.TabIndex = 12
        '
        'btnSetHome4
        '
        Me.btnSetHome4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetHome4.Location = New System.Drawing.Point(253, 368)
        Me.btnSetHome4.Name = "btnSetHome4"
        Me.btnSetHome4.Size = New System.Drawing.Size(97, 26)
        Me.btnSetHome4.TabIndex = 22
        Me.btnSetHome4.Text = "ホーム４ に設定"
        Me.btnSetHome4.UseVisualStyleBackColor = True
        '
        'btnClearHome4
        '
        Me.btnClearHome4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearHome4.Location = New System.Drawing.Point(356, 368)
        Me.btnClearHome4.Name = "btnClearHome4"
        Me.btnClearHome4.Size = New System.Drawing.Size(44, 26)
        Me.btnClearHome4.TabIndex = 23
        Me.btnClearHome4.Text = "消去"
        Me.btnClearHome4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.lblHome4)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 318)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(388, 44)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ホームボタン2"
        '
        'lblHome4
        '
        Me.lblHome4.AutoSize = True
        Me.lblHome4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHome4.Location = New System.Drawing.Point(12, 18)
        Me.lblHome4.Name = "lblHome4"
        Me.lblHome4.Size = New System.Drawing.Size(46, 12)
        Me.lblHome4.TabIndex = 14
        Me.lblHome4.Text = "http://"
        '
        'btnSetHome3
        '
        Me.btnSetHome3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetHome3.Location = New System.Drawing.Point(253, 286)
        Me.btnSetHome3.Name = "btnSetHome3"
        Me.btnSetHome3.Size = New System.Drawing.Size(97, 26)
        Me.btnSetHome3.TabIndex = 19
        Me.btnSetHome3.Text = "ホーム３ に設定"
        Me.btnSetHome3.UseVisualStyleBackColor = True
        '
        'btnClearHome3
        '
        Me.btnClearHome3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearHome3.Location = New System.Drawing.Point(356, 286)
        Me.btnClearHome3.Name = "btnClearHome3"
        Me.btnClearHome3.Size = New System.Drawing.Size(44, 26)
        Me.btnClearHome3.TabIndex = 20
        Me.btnClearHome3.Text = "消去"
        Me.btnClearHome3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lblHome3)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 236)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(388, 44)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ホームボタン2"
        '
        'lblHome3
        '
        Me.lblHome3.AutoSize = True
        Me.lblHome3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHome3.Location = New System.Drawing.Point(12, 18)
        Me.lblHome3.Name = "lblHome3"
        Me.lblHome3.Size = New System.Drawing.Size(46, 12)
        Me.lblHome3.TabIndex = 14
        Me.lblHome3.Text = "http://"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(204, 12)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "現在のページをホームボタンに設定します。"
        '
        'btnSetHome2
        '
        Me.btnSetHome2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetHome2.Location = New System.Drawing.Point(253, 204)
        Me.btnSetHome2.Name = "btnSetHome2"
        Me.btnSetHome2.Size = New System.Drawing.Size(97, 26)
        Me.btnSetHome2.TabIndex = 9
        Me.btnSetHome2.Text = "ホーム２ に設定"
        Me.btnSetHome2.UseVisualStyleBackColor = True
        '
        'btnClearHome1
        '
        Me.btnClearHome1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearHome1.Location = New System.Drawing.Point(356, 122)
        Me.btnClearHome1.Name = "btnClearHome1"
        Me.btnClearHome1.Size = New System.Drawing.Size(44, 26)
        Me.btnClearHome1.TabIndex = 11
        Me.btnClearHome1.Text = "消去"
        Me.btnClearHome1.UseVisualStyleBackColor = True
        '
        'btnClearHome2
        '
        Me.btnClearHome2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearHome2.Location = New System.Drawing.Point(356, 204)
        Me.btnClearHome2.Name = "btnClearHome2"
        Me.btnClearHome2.Size = New System.Drawing.Size(44, 26)
        Me.btnClearHome2.TabIndex = 12
        Me.btnClearHome2.Text = "消去"
        Me.btnClearHome2.UseVisualStyleBackColor = True
        '
        'btnSetHome1
        '
        Me.btnSetHome1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetHome1.Location = New System.Drawing.Point(258, 122)
        Me.btnSetHome1.Name = "btnSetHome1"
        Me.btnSetHome1.Size = New System.Drawing.Size(92, 26)
        Me.btnSetHome1.TabIndex = 8
        Me.btnSetHome1.Text = "ホーム１ に設定"
        Me.btnSetHome1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lblHome2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 154)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(388, 44)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ホームボタン2"
        '
        'lblHome2
        '
        Me.lblHome2.AutoSize = True
        Me.lblHome2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHome2.Location = New System.Drawing.Point(12, 18)
        Me.lblHome2.Name = "lblHome2"
        Me.lblHome2.Size = New System.Drawing.Size(46, 12)
        Me.lblHome2.TabIndex = 14
        Me.lblHome2.Text = "http://"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblHome1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(388, 44)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ホームボタン１"
        '
        'lblHome1
        '
        Me.lblHome1.AutoSize = True
        Me.lblHome1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHome1.Location = New System.Drawing.Point(12, 18)
        Me.lblHome1.Name = "lblHome1"
        Me.lblHome1.Size = New System.Drawing.Size(46, 12)
        Me.lblHome1.TabIndex = 13
        Me.lblHome1.Text = "http://"
        '
        'lblThisUrl
        '
        Me.lblThisUrl.AutoSize = True
        Me.lblThisUrl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblThisUrl.Location = New System.Drawing.Point(24, 19)
        Me.lblThisUrl.Name = "lblThisUrl"
        Me.lblThisUrl.Size = New System.Drawing.Size(46, 12)
        Me.lblThisUrl.TabIndex = 10
        Me.lblThisUrl.Text = "http://"
        '
        'Form35
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 459)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(428, 329)
        Me.Name = "Form35"
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "ホームボタンの設定"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblThisUrl As System.Windows.Forms.Label
    Friend WithEvents btnSetHome2 As System.Windows.Forms.Button
    Friend WithEvents btnSetHome1 As System.Windows.Forms.Button
    Friend WithEvents btnClearHome1 As System.Windows.Forms.Button
    Friend WithEvents btnClearHome2 As System.Windows.Forms.Button
    Friend WithEvents lblHome2 As System.Windows.Forms.Label
    Friend WithEvents lblHome1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSetHome4 As System.Windows.Forms.Button
    Friend WithEvents btnClearHome4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHome4 As System.Windows.Forms.Label
    Friend WithEvents btnSetHome3 As System.Windows.Forms.Button
    Friend WithEvents btnClearHome3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHome3 As System.Windows.Forms.Label
End Class
