<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form30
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
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form30))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rbnTouchPanelMode = New System.Windows.Forms.RadioButton()
        Me.rbnMouseMode = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCallSetting = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(354, 253)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 26)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "決定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(98, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(307, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "「画面の左半のタップで次ページへ、右半のタップで前ページへ」  "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(98, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(273, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "「上下余白のタップでメニューやクイックボタンを表示」  など"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(70, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(273, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "タッチパネルによる操作に適した設定にすることができます。"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(70, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(328, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "設定の変更は、メニュー 「ツール」 - 「機能設定」 からでも可能です。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(98, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "これに設定すると左下のクイックボタンが"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label4.Location = New System.Drawing.Point(288, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "緑色"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(322, 205)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "に変わります。"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.rbnTouchPanelMode)
        Me.Panel1.Controls.Add(Me.rbnMouseMode)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(-2, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(438, 247)
        Me.Panel1.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(98, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(241, 12)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "「左クリックで次ページへ、右クリックで前ページへ」  "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(98, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(316, 12)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "「上下余白へのマウスカーソル移動でメニューやボタンを表示」  など"
        '
        'rbnTouchPanelMode
        '
        Me.rbnTouchPanelMode.AutoSize = True
        Me.rbnTouchPanelMode.Location = New System.Drawing.Point(72, 146)
        Me.rbnTouchPanelMode.Name = "rbnTouchPanelMode"
        Me.rbnTouchPanelMode.Size = New System.Drawing.Size(129, 16)
        Me.rbnTouchPanelMode.TabIndex = 17
        Me.rbnTouchPanelMode.TabStop = True
        Me.rbnTouchPanelMode.Text = "タッチパネルに対応する"
        Me.rbnTouchPanelMode.UseVisualStyleBackColor = True
        '
        'rbnMouseMode
        '
        Me.rbnMouseMode.AutoSize = True
        Me.rbnMouseMode.Location = New System.Drawing.Point(72, 74)
        Me.rbnMouseMode.Name = "rbnMouseMode"
        Me.rbnMouseMode.Size = New System.Drawing.Size(206, 16)
        Me.rbnMouseMode.TabIndex = 16
        Me.rbnMouseMode.TabStop = True
        Me.rbnMouseMode.Text = "主として、マウスとキーボードで操作する"
        Me.rbnMouseMode.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.infomation
        Me.PictureBox1.Location = New System.Drawing.Point(20, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'btnCallSetting
        '
        Me.btnCallSetting.Location = New System.Drawing.Point(12, 253)
        Me.btnCallSetting.Name = "btnCallSetting"
        Me.btnCallSetting.Size = New System.Drawing.Size(164, 26)
        Me.btnCallSetting.TabIndex = 16
        Me.btnCallSetting.Text = "「機能設定」で 詳細を設定する"
        Me.btnCallSetting.UseVisualStyleBackColor = True
        '
        'Form30
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(433, 291)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCallSetting)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form30"
        Me.ShowInTaskbar = False
        Me.Text = "タッチパネル対応オプション"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rbnTouchPanelMode As System.Windows.Forms.RadioButton
    Friend WithEvents rbnMouseMode As System.Windows.Forms.RadioButton
    Friend WithEvents btnCallSetting As System.Windows.Forms.Button
End Class
