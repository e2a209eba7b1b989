<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form20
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form20))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnInit = New System.Windows.Forms.Button()
        Me.txtSaveName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSaveFolder = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnGetFolder = New System.Windows.Forms.Button()
        Me.optLow = New System.Windows.Forms.RadioButton()
        Me.optMid = New System.Windows.Forms.RadioButton()
        Me.optHigh = New System.Windows.Forms.RadioButton()
        Me.optSuper = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpQuality = New System.Windows.Forms.GroupBox()
        Me.optBMP = New System.Windows.Forms.RadioButton()
        Me.optPNG = New System.Windows.Forms.RadioButton()
        Me.optJPG = New System.Windows.Forms.RadioButton()
        Me.optGIF = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblPicBoxSize = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAllPage = New System.Windows.Forms.Button()
        Me.chkSaveConfirm = New System.Windows.Forms.CheckBox()
        Me.numEndPage = New System.Windows.Forms.NumericUpDown()
        Me.numStartPage = New System.Windows.Forms.NumericUpDown()
        Me.lblsave2 = New System.Windows.Forms.Label()
        Me.lblsave1 = New System.Windows.Forms.Label()
        Me.optSaveSerial = New System.Windows.Forms.RadioButton()
        Me.optSaveSingle = New System.Windows.Forms.RadioButton()
        Me.btnExcute = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grpQuality.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numEndPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStartPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(347, 374)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(67, 26)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "閉じる"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnInit
        '
        Me.btnInit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInit.Location = New System.Drawing.Point(12, 374)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(104, 26)
        Me.btnInit.TabIndex = 10
        Me.btnInit.Text = "ページ出力初期化"
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'txtSaveName
        '
        Me.txtSaveName.Location = New System.Drawing.Point(17, 91)
        Me.txtSaveName.Name = "txtSaveName"
        Me.txtSaveName.Size = New System.Drawing.Size(369, 19)
        Me.txtSaveName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "名称"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(63, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "保存ファイル名は「名称」にページ番号を付加したものになります"
        '
        'txtSaveFolder
        '
        Me.txtSaveFolder.Location = New System.Drawing.Point(17, 41)
        Me.txtSaveFolder.Name = "txtSaveFolder"
        Me.txtSaveFolder.Size = New System.Drawing.Size(369, 19)
        Me.txtSaveFolder.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "保存フォルダ"
        '
        'btnGetFolder
        '
        Me.btnGetFolder.Location = New System.Drawing.Point(349, 19)
        Me.btnGetFolder.Name = "btnGetFolder"
        Me.btnGetFolder.Size = New System.Drawing.Size(37, 21)
        Me.btnGetFolder.TabIndex = 13
        Me.btnGetFolder.Text = "参照"
        Me.btnGetFolder.UseVisualStyleBackColor = True
        '
        'optLow
        '
        Me.optLow.AutoSize = True
        Me.optLow.Location = New System.Drawing.Point(68, 10)
        Me.optLow.Name = "optLow"
        Me.optLow.Size = New System.Drawing.Size(35, 16)
        Me.optLow.TabIndex = 3
        Me.optLow.Text = "40"
        Me.optLow.UseVisualStyleBackColor = True
        '
        'optMid
        '
        Me.optMid.AutoSize = True
        Me.optMid.Location = New System.Drawing.Point(102, 10)
        Me.optMid.Name = "optMid"
        Me.optMid.Size = New System.Drawing.Size(35, 16)
        Me.optMid.TabIndex = 4
        Me.optMid.Text = "60"
        Me.optMid.UseVisualStyleBackColor = True
        '
        'optHigh
        '
        Me.optHigh.AutoSize = True
        Me.optHigh.Checked = True
        Me.optHigh.Location = New System.Drawing.Point(136, 10)
        Me.optHigh.Name = "optHigh"
        Me.optHigh.Size = New System.Drawing.Size(35, 16)
        Me.optHigh.TabIndex = 5
        Me.optHigh.TabStop = True
        Me.optHigh.Text = "80"
        Me.optHigh.UseVisualStyleBackColor = True
        '
        'optSuper
        '
        Me.optSuper.AutoSize = True
        Me.optSuper.Location = New System.Drawing.Point(168, 10)
        Me.optSuper.Name = "optSuper"
        Me.optSuper.Size = New System.Drawing.Size(41, 16)
        Me.optSuper.TabIndex = 6
        Me.optSuper.Text = "100"
        Me.optSuper.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 12)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "画質レベル"
        '
        'grpQuality
        '
        Me.grpQuality.Controls.Add(Me.Label5)
        Me.grpQuality.Controls.Add(Me.optSuper)
        Me.grpQuality.Controls.Add(Me.optHigh)
        Me.grpQuality.Controls.Add(Me.optMid)
        Me.grpQuality.Controls.Add(Me.optLow)
        Me.grpQuality.Location = New System.Drawing.Point(70, 12)
        Me.grpQuality.Name = "grpQuality"
        Me.grpQuality.Size = New System.Drawing.Size(210, 30)
        Me.grpQuality.TabIndex = 15
        Me.grpQuality.TabStop = False
        '
        'optBMP
        '
        Me.optBMP.AutoSize = True
        Me.optBMP.Location = New System.Drawing.Point(17, 82)
        Me.optBMP.Name = "optBMP"
        Me.optBMP.Size = New System.Drawing.Size(47, 16)
        Me.optBMP.TabIndex = 9
        Me.optBMP.Text = "BMP"
        Me.optBMP.UseVisualStyleBackColor = True
        '
        'optPNG
        '
        Me.optPNG.AutoSize = True
        Me.optPNG.Location = New System.Drawing.Point(17, 42)
        Me.optPNG.Name = "optPNG"
        Me.optPNG.Size = New System.Drawing.Size(46, 16)
        Me.optPNG.TabIndex = 7
        Me.optPNG.Text = "PNG"
        Me.optPNG.UseVisualStyleBackColor = True
        '
        'optJPG
        '
        Me.optJPG.AutoSize = True
        Me.optJPG.Checked = True
        Me.optJPG.Location = New System.Drawing.Point(17, 22)
        Me.optJPG.Name = "optJPG"
        Me.optJPG.Size = New System.Drawing.Size(45, 16)
        Me.optJPG.TabIndex = 2
        Me.optJPG.TabStop = True
        Me.optJPG.Text = "JPG"
        Me.optJPG.UseVisualStyleBackColor = True
        '
        'optGIF
        '
        Me.optGIF.AutoSize = True
        Me.optGIF.Location = New System.Drawing.Point(17, 62)
        Me.optGIF.Name = "optGIF"
        Me.optGIF.Size = New System.Drawing.Size(41, 16)
        Me.optGIF.TabIndex = 8
        Me.optGIF.Text = "GIF"
        Me.optGIF.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtSaveName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtSaveFolder)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnGetFolder)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 130)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(403, 129)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "保存設定"
        '
        'lblPicBoxSize
        '
        Me.lblPicBoxSize.AutoSize = True
        Me.lblPicBoxSize.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPicBoxSize.ForeColor = System.Drawing.Color.DimGray
        Me.lblPicBoxSize.Location = New System.Drawing.Point(34, 26)
        Me.lblPicBoxSize.Name = "lblPicBoxSize"
        Me.lblPicBoxSize.Size = New System.Drawing.Size(64, 13)
        Me.lblPicBoxSize.TabIndex = 18
        Me.lblPicBoxSize.Text = "画像サイズ"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAllPage)
        Me.GroupBox2.Controls.Add(Me.chkSaveConfirm)
        Me.GroupBox2.Controls.Add(Me.numEndPage)
        Me.GroupBox2.Controls.Add(Me.numStartPage)
        Me.GroupBox2.Controls.Add(Me.lblsave2)
        Me.GroupBox2.Controls.Add(Me.lblsave1)
        Me.GroupBox2.Controls.Add(Me.optSaveSerial)
        Me.GroupBox2.Controls.Add(Me.optSaveSingle)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 265)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(403, 92)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "保存範囲"
        '
        'btnAllPage
        '
        Me.btnAllPage.Location = New System.Drawing.Point(349, 53)
        Me.btnAllPage.Name = "btnAllPage"
        Me.btnAllPage.Size = New System.Drawing.Size(37, 21)
        Me.btnAllPage.TabIndex = 20
        Me.btnAllPage.Text = "全頁"
        Me.btnAllPage.UseVisualStyleBackColor = True
        '
        'chkSaveConfirm
        '
        Me.chkSaveConfirm.AutoSize = True
        Me.chkSaveConfirm.Location = New System.Drawing.Point(172, 23)
        Me.chkSaveConfirm.Name = "chkSaveConfirm"
        Me.chkSaveConfirm.Size = New System.Drawing.Size(112, 16)
        Me.chkSaveConfirm.TabIndex = 19
        Me.chkSaveConfirm.Text = "保存時に確認する"
        Me.chkSaveConfirm.UseVisualStyleBackColor = True
        '
        'numEndPage
        '
        Me.numEndPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numEndPage.Location = New System.Drawing.Point(250, 53)
        Me.numEndPage.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numEndPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numEndPage.Name = "numEndPage"
        Me.numEndPage.Size = New System.Drawing.Size(55, 22)
        Me.numEndPage.TabIndex = 9
        Me.numEndPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numEndPage.Value = New Decimal(New Integer() {9999, 0, 0, 0})
        '
        'numStartPage
        '
        Me.numStartPage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numStartPage.Location = New System.Drawing.Point(166, 53)
        Me.numStartPage.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numStartPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numStartPage.Name = "numStartPage"
        Me.numStartPage.Size = New System.Drawing.Size(55, 22)
        Me.numStartPage.TabIndex = 8
        Me.numStartPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numStartPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblsave2
        '
        Me.lblsave2.AutoSize = True
        Me.lblsave2.Location = New System.Drawing.Point(308, 58)
        Me.lblsave2.Name = "lblsave2"
        Me.lblsave2.Size = New System.Drawing.Size(35, 12)
        Me.lblsave2.TabIndex = 7
        Me.lblsave2.Text = "ページ"
        '
        'lblsave1
        '
        Me.lblsave1.AutoSize = True
        Me.lblsave1.Location = New System.Drawing.Point(227, 58)
        Me.lblsave1.Name = "lblsave1"
        Me.lblsave1.Size = New System.Drawing.Size(17, 12)
        Me.lblsave1.TabIndex = 6
        Me.lblsave1.Text = "～"
        '
        'optSaveSerial
        '
        Me.optSaveSerial.AutoSize = True
        Me.optSaveSerial.Location = New System.Drawing.Point(17, 55)
        Me.optSaveSerial.Name = "optSaveSerial"
        Me.optSaveSerial.Size = New System.Drawing.Size(134, 16)
        Me.optSaveSerial.TabIndex = 1
        Me.optSaveSerial.Text = "連続ページを一括保存"
        Me.optSaveSerial.UseVisualStyleBackColor = True
        '
        'optSaveSingle
        '
        Me.optSaveSingle.AutoSize = True
        Me.optSaveSingle.Checked = True
        Me.optSaveSingle.Location = New System.Drawing.Point(17, 22)
        Me.optSaveSingle.Name = "optSaveSingle"
        Me.optSaveSingle.Size = New System.Drawing.Size(132, 16)
        Me.optSaveSingle.TabIndex = 0
        Me.optSaveSingle.TabStop = True
        Me.optSaveSingle.Text = "表示中のページを保存"
        Me.optSaveSingle.UseVisualStyleBackColor = True
        '
        'btnExcute
        '
        Me.btnExcute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcute.Location = New System.Drawing.Point(259, 374)
        Me.btnExcute.Name = "btnExcute"
        Me.btnExcute.Size = New System.Drawing.Size(82, 26)
        Me.btnExcute.TabIndex = 4
        Me.btnExcute.Text = "保存開始"
        Me.btnExcute.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(8, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(259, 12)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "保存される画像サイズは、画面の表示領域と同じです"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(427, 368)
        Me.Panel1.TabIndex = 20
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.grpQuality)
        Me.GroupBox3.Controls.Add(Me.optBMP)
        Me.GroupBox3.Controls.Add(Me.optPNG)
        Me.GroupBox3.Controls.Add(Me.optJPG)
        Me.GroupBox3.Controls.Add(Me.optGIF)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(403, 112)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "画像形式"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lblPicBoxSize)
        Me.Panel2.Location = New System.Drawing.Point(118, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(274, 49)
        Me.Panel2.TabIndex = 16
        '
        'Form20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(426, 409)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnInit)
        Me.Controls.Add(Me.btnExcute)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form20"
        Me.ShowInTaskbar = False
        Me.Text = "ページ出力"
        Me.grpQuality.ResumeLayout(False)
        Me.grpQuality.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numEndPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStartPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents txtSaveName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSaveFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnGetFolder As System.Windows.Forms.Button
    Friend WithEvents optLow As System.Windows.Forms.RadioButton
    Friend WithEvents optMid As System.Windows.Forms.RadioButton
    Friend WithEvents optHigh As System.Windows.Forms.RadioButton
    Friend WithEvents optSuper As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grpQuality As System.Windows.Forms.GroupBox
    Friend WithEvents optBMP As System.Windows.Forms.RadioButton
    Friend WithEvents optPNG As System.Windows.Forms.RadioButton
    Friend WithEvents optJPG As System.Windows.Forms.RadioButton
    Friend WithEvents optGIF As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExcute As System.Windows.Forms.Button
    Friend WithEvents optSaveSerial As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveSingle As System.Windows.Forms.RadioButton
    Friend WithEvents lblsave2 As System.Windows.Forms.Label
    Friend WithEvents lblsave1 As System.Windows.Forms.Label
    Friend WithEvents numEndPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents numStartPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPicBoxSize As System.Windows.Forms.Label
    Friend WithEvents chkSaveConfirm As System.Windows.Forms.CheckBox
    Friend WithEvents btnAllPage As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
