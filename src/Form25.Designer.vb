<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form25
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form25))
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.btnDeleteOne = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.btnFore = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnJump = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnHomePage2 = New System.Windows.Forms.Button()
        Me.btnHomePage1 = New System.Windows.Forms.Button()
        Me.btnHomePageOption = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblDeleteKaigyou = New System.Windows.Forms.Label()
        Me.btnDeleteKaigyou = New System.Windows.Forms.Button()
        Me.btnKakkoRuby = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNonAozora = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnNonAozora = New System.Windows.Forms.Button()
        Me.btnHomePage3 = New System.Windows.Forms.Button()
        Me.btnHomePage4 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblKakkoRuby = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(736, 23)
        Me.ComboBox1.TabIndex = 0
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.BackColor = System.Drawing.Color.White
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen.Location = New System.Drawing.Point(552, 335)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(112, 25)
        Me.btnOpen.TabIndex = 1
        Me.btnOpen.Text = "DraroDorで読む"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(670, 335)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(59, 25)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "閉じる"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.Location = New System.Drawing.Point(68, 29)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(64, 26)
        Me.btnDeleteAll.TabIndex = 5
        Me.btnDeleteAll.Text = "全消去"
        Me.btnDeleteAll.UseVisualStyleBackColor = True
        '
        'btnDeleteOne
        '
        Me.btnDeleteOne.Location = New System.Drawing.Point(5, 29)
        Me.btnDeleteOne.Name = "btnDeleteOne"
        Me.btnDeleteOne.Size = New System.Drawing.Size(64, 26)
        Me.btnDeleteOne.TabIndex = 6
        Me.btnDeleteOne.Text = "個別消去"
        Me.btnDeleteOne.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.White
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(438, 335)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(112, 25)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "テキストとして保存"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(-4, 61)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(737, 268)
        Me.WebBrowser1.TabIndex = 8
        '
        'btnFore
        '
        Me.btnFore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFore.Location = New System.Drawing.Point(614, 29)
        Me.btnFore.Name = "btnFore"
        Me.btnFore.Size = New System.Drawing.Size(50, 26)
        Me.btnFore.TabIndex = 10
        Me.btnFore.Text = ">"
        Me.btnFore.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(565, 29)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(50, 26)
        Me.btnBack.TabIndex = 9
        Me.btnBack.Text = "<"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnJump
        '
        Me.btnJump.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnJump.Location = New System.Drawing.Point(670, 29)
        Me.btnJump.Name = "btnJump"
        Me.btnJump.Size = New System.Drawing.Size(59, 26)
        Me.btnJump.TabIndex = 11
        Me.btnJump.Text = "移動"
        Me.btnJump.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(5, 365)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "名前を付けて保存"
        '
        'btnHomePage2
        '
        Me.btnHomePage2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHomePage2.Location = New System.Drawing.Point(381, 29)
        Me.btnHomePage2.Name = "btnHomePage2"
        Me.btnHomePage2.Size = New System.Drawing.Size(59, 26)
        Me.btnHomePage2.TabIndex = 15
        Me.btnHomePage2.Text = "ホーム２"
        Me.btnHomePage2.UseVisualStyleBackColor = True
        '
        'btnHomePage1
        '
        Me.btnHomePage1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHomePage1.Location = New System.Drawing.Point(323, 29)
        Me.btnHomePage1.Name = "btnHomePage1"
        Me.btnHomePage1.Size = New System.Drawing.Size(59, 26)
        Me.btnHomePage1.TabIndex = 14
        Me.btnHomePage1.Text = "ホーム１"
        Me.btnHomePage1.UseVisualStyleBackColor = True
        '
        'btnHomePageOption
        '
        Me.btnHomePageOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHomePageOption.Location = New System.Drawing.Point(255, 29)
        Me.btnHomePageOption.Name = "btnHomePageOption"
        Me.btnHomePageOption.Size = New System.Drawing.Size(69, 26)
        Me.btnHomePageOption.TabIndex = 16
        Me.btnHomePageOption.Text = "ホーム設定"
        Me.btnHomePageOption.UseVisualStyleBackColor = True
        '
        'lblDeleteKaigyou
        '
        Me.lblDeleteKaigyou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDeleteKaigyou.AutoSize = True
        Me.lblDeleteKaigyou.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.lblDeleteKaigyou.ForeColor = System.Drawing.Color.DimGray
        Me.lblDeleteKaigyou.Location = New System.Drawing.Point(58, 5)
        Me.lblDeleteKaigyou.Name = "lblDeleteKaigyou"
        Me.lblDeleteKaigyou.Size = New System.Drawing.Size(29, 12)
        Me.lblDeleteKaigyou.TabIndex = 18
        Me.lblDeleteKaigyou.Text = "無効"
        '
        'btnDeleteKaigyou
        '
        Me.btnDeleteKaigyou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteKaigyou.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDeleteKaigyou.Location = New System.Drawing.Point(92, 2)
        Me.btnDeleteKaigyou.Name = "btnDeleteKaigyou"
        Me.btnDeleteKaigyou.Size = New System.Drawing.Size(35, 19)
        Me.btnDeleteKaigyou.TabIndex = 17
        Me.btnDeleteKaigyou.Text = "設定"
        Me.btnDeleteKaigyou.UseVisualStyleBackColor = True
        '
        'btnKakkoRuby
        '
        Me.btnKakkoRuby.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKakkoRuby.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKakkoRuby.Location = New System.Drawing.Point(74, 2)
        Me.btnKakkoRuby.Name = "btnKakkoRuby"
        Me.btnKakkoRuby.Size = New System.Drawing.Size(35, 19)
        Me.btnKakkoRuby.TabIndex = 17
        Me.btnKakkoRuby.Text = "設定"
        Me.btnKakkoRuby.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "（ルビ）："
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "改行除去："
        '
        'lblNonAozora
        '
        Me.lblNonAozora.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNonAozora.AutoSize = True
        Me.lblNonAozora.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.lblNonAozora.ForeColor = System.Drawing.Color.DimGray
        Me.lblNonAozora.Location = New System.Drawing.Point(82, 5)
        Me.lblNonAozora.Name = "lblNonAozora"
        Me.lblNonAozora.Size = New System.Drawing.Size(29, 12)
        Me.lblNonAozora.TabIndex = 18
        Me.lblNonAozora.Text = "無効"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 12)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "青空文庫処理："
        '
        'btnNonAozora
        '
        Me.btnNonAozora.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNonAozora.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNonAozora.Location = New System.Drawing.Point(116, 2)
        Me.btnNonAozora.Name = "btnNonAozora"
        Me.btnNonAozora.Size = New System.Drawing.Size(35, 19)
        Me.btnNonAozora.TabIndex = 17
        Me.btnNonAozora.Text = "設定"
        Me.btnNonAozora.UseVisualStyleBackColor = True
        '
        'btnHomePage3
        '
        Me.btnHomePage3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHomePage3.Location = New System.Drawing.Point(439, 29)
        Me.btnHomePage3.Name = "btnHomePage3"
        Me.btnHomePage3.Size = New System.Drawing.Size(59, 26)
        Me.btnHomePage3.TabIndex = 22
        Me.btnHomePage3.Text = "ホーム３"
        Me.btnHomePage3.UseVisualStyleBackColor = True
        '
        'btnHomePage4
        '
        Me.btnHomePage4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHomePage4.Location = New System.Drawing.Point(497, 29)
        Me.btnHomePage4.Name = "btnHomePage4"
        Me.btnHomePage4.Size = New System.Drawing.Size(59, 26)
        Me.btnHomePage4.TabIndex = 23
        Me.btnHomePage4.Text = "ホーム４"
        Me.btnHomePage4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblNonAozora)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnNonAozora)
        Me.Panel1.Location = New System.Drawing.Point(7, 336)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(156, 23)
        Me.Panel1.TabIndex = 25
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Panel2.Controls.Add(Me.lblKakkoRuby)
        Me.Panel2.Controls.Add(Me.btnKakkoRuby)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(307, 336)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(114, 23)
        Me.Panel2.TabIndex = 26
        '
        'lblKakkoRuby
        '
        Me.lblKakkoRuby.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblKakkoRuby.AutoSize = True
        Me.lblKakkoRuby.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.lblKakkoRuby.ForeColor = System.Drawing.Color.DimGray
        Me.lblKakkoRuby.Location = New System.Drawing.Point(40, 5)
        Me.lblKakkoRuby.Name = "lblKakkoRuby"
        Me.lblKakkoRuby.Size = New System.Drawing.Size(29, 12)
        Me.lblKakkoRuby.TabIndex = 20
        Me.lblKakkoRuby.Text = "無効"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblDeleteKaigyou)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.btnDeleteKaigyou)
        Me.Panel3.Location = New System.Drawing.Point(169, 336)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(132, 23)
        Me.Panel3.TabIndex = 27
        '
        'Form25
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 381)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnHomePage4)
        Me.Controls.Add(Me.btnHomePage3)
        Me.Controls.Add(Me.btnHomePageOption)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnHomePage1)
        Me.Controls.Add(Me.btnJump)
        Me.Controls.Add(Me.btnHomePage2)
        Me.Controls.Add(Me.btnFore)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnDeleteOne)
        Me.Controls.Add(Me.btnDeleteAll)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.ComboBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(652, 420)
        Me.Name = "Form25"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "URLを開く"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents btnOpen As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnDeleteAll As Button
    Friend WithEvents btnDeleteOne As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents btnSave As Button
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents btnFore As Button
    Friend WithEvents btnBack As Button
    Friend WithEvents btnJump As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents btnHomePage2 As Button
    Friend WithEvents btnHomePage1 As Button
    Friend WithEvents btnHomePageOption As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lblDeleteKaigyou As Label
    Friend WithEvents btnDeleteKaigyou As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents lblNonAozora As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnNonAozora As Button
    Friend WithEvents btnHomePage3 As Button
    Friend WithEvents btnHomePage4 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents btnKakkoRuby As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblKakkoRuby As Label
    Friend WithEvents Panel3 As Panel
End Class
