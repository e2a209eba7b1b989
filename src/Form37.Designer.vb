Imports System.Windows

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form37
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form37))
        Me.btnCansel = New System.Windows.Forms.Button()
        Me.pnlFolder = New System.Windows.Forms.Panel()
        Me.pnlArchive = New System.Windows.Forms.Panel()
        Me.btnArchiveNext = New System.Windows.Forms.Button()
        Me.btnArchiveSelect = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnArchiveBack = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFolderNext = New System.Windows.Forms.Button()
        Me.btnFolderSelect = New System.Windows.Forms.Button()
        Me.btnFolderBack = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbnArchive = New System.Windows.Forms.RadioButton()
        Me.rbnFolder = New System.Windows.Forms.RadioButton()
        Me.rbnNo = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlFolder.SuspendLayout()
        Me.pnlArchive.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCansel
        '
        Me.btnCansel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCansel.ForeColor = System.Drawing.Color.Black
        Me.btnCansel.Location = New System.Drawing.Point(347, 14)
        Me.btnCansel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCansel.Name = "btnCansel"
        Me.btnCansel.Size = New System.Drawing.Size(89, 32)
        Me.btnCansel.TabIndex = 0
        Me.btnCansel.Text = "閉じる"
        Me.btnCansel.UseVisualStyleBackColor = True
        '
        'pnlFolder
        '
        Me.pnlFolder.BackColor = System.Drawing.Color.White
        Me.pnlFolder.Controls.Add(Me.pnlArchive)
        Me.pnlFolder.Controls.Add(Me.Panel2)
        Me.pnlFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlFolder.Location = New System.Drawing.Point(0, 0)
        Me.pnlFolder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlFolder.Name = "pnlFolder"
        Me.pnlFolder.Size = New System.Drawing.Size(452, 192)
        Me.pnlFolder.TabIndex = 11
        '
        'pnlArchive
        '
        Me.pnlArchive.BackColor = System.Drawing.SystemColors.Control
        Me.pnlArchive.Controls.Add(Me.btnArchiveNext)
        Me.pnlArchive.Controls.Add(Me.btnArchiveSelect)
        Me.pnlArchive.Controls.Add(Me.Label2)
        Me.pnlArchive.Controls.Add(Me.btnArchiveBack)
        Me.pnlArchive.Location = New System.Drawing.Point(12, 101)
        Me.pnlArchive.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlArchive.Name = "pnlArchive"
        Me.pnlArchive.Size = New System.Drawing.Size(424, 75)
        Me.pnlArchive.TabIndex = 19
        '
        'btnArchiveNext
        '
        Me.btnArchiveNext.BackColor = System.Drawing.Color.White
        Me.btnArchiveNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArchiveNext.Location = New System.Drawing.Point(23, 34)
        Me.btnArchiveNext.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnArchiveNext.Name = "btnArchiveNext"
        Me.btnArchiveNext.Size = New System.Drawing.Size(120, 32)
        Me.btnArchiveNext.TabIndex = 11
        Me.btnArchiveNext.TabStop = False
        Me.btnArchiveNext.Text = "次のファイル"
        Me.btnArchiveNext.UseVisualStyleBackColor = False
        '
        'btnArchiveSelect
        '
        Me.btnArchiveSelect.BackColor = System.Drawing.Color.Gainsboro
        Me.btnArchiveSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArchiveSelect.Location = New System.Drawing.Point(151, 34)
        Me.btnArchiveSelect.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnArchiveSelect.Name = "btnArchiveSelect"
        Me.btnArchiveSelect.Size = New System.Drawing.Size(120, 32)
        Me.btnArchiveSelect.TabIndex = 12
        Me.btnArchiveSelect.TabStop = False
        Me.btnArchiveSelect.Text = "一 覧"
        Me.btnArchiveSelect.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 8)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(274, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "同じ書庫内の 他のファイルを表示           xx"
        '
        'btnArchiveBack
        '
        Me.btnArchiveBack.BackColor = System.Drawing.Color.White
        Me.btnArchiveBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArchiveBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnArchiveBack.Location = New System.Drawing.Point(279, 34)
        Me.btnArchiveBack.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnArchiveBack.Name = "btnArchiveBack"
        Me.btnArchiveBack.Size = New System.Drawing.Size(120, 32)
        Me.btnArchiveBack.TabIndex = 13
        Me.btnArchiveBack.TabStop = False
        Me.btnArchiveBack.Text = "前のファイル"
        Me.btnArchiveBack.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btnFolderNext)
        Me.Panel2.Controls.Add(Me.btnFolderSelect)
        Me.Panel2.Controls.Add(Me.btnFolderBack)
        Me.Panel2.Location = New System.Drawing.Point(12, 10)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 75)
        Me.Panel2.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "同じフォルダ内の 他のファイルを表示        xx"
        '
        'btnFolderNext
        '
        Me.btnFolderNext.BackColor = System.Drawing.Color.White
        Me.btnFolderNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFolderNext.Location = New System.Drawing.Point(23, 34)
        Me.btnFolderNext.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFolderNext.Name = "btnFolderNext"
        Me.btnFolderNext.Size = New System.Drawing.Size(120, 32)
        Me.btnFolderNext.TabIndex = 14
        Me.btnFolderNext.TabStop = False
        Me.btnFolderNext.Text = "次のファイル"
        Me.btnFolderNext.UseVisualStyleBackColor = False
        '
        'btnFolderSelect
        '
        Me.btnFolderSelect.BackColor = System.Drawing.Color.Gainsboro
        Me.btnFolderSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFolderSelect.Location = New System.Drawing.Point(151, 34)
        Me.btnFolderSelect.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFolderSelect.Name = "btnFolderSelect"
        Me.btnFolderSelect.Size = New System.Drawing.Size(120, 32)
        Me.btnFolderSelect.TabIndex = 15
        Me.btnFolderSelect.TabStop = False
        Me.btnFolderSelect.Text = "一 覧"
        Me.btnFolderSelect.UseVisualStyleBackColor = False
        '
        'btnFolderBack
        '
        Me.btnFolderBack.BackColor = System.Drawing.Color.White
        Me.btnFolderBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFolderBack.Location = New System.Drawing.Point(279, 34)
        Me.btnFolderBack.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFolderBack.Name = "btnFolderBack"
        Me.btnFolderBack.Size = New System.Drawing.Size(120, 32)
        Me.btnFolderBack.TabIndex = 16
        Me.btnFolderBack.TabStop = False
        Me.btnFolderBack.Text = "前のファイル"
        Me.btnFolderBack.UseVisualStyleBackColor = False
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.DimGray
        Me.lblMessage.Location = New System.Drawing.Point(156, 211)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(131, 20)
        Me.lblMessage.TabIndex = 12
        Me.lblMessage.Text = "先頭ページです"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbnArchive)
        Me.GroupBox1.Controls.Add(Me.rbnFolder)
        Me.GroupBox1.Controls.Add(Me.rbnNo)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox1.Location = New System.Drawing.Point(16, 200)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(308, 45)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "自動読み込みの設定"
        '
        'rbnArchive
        '
        Me.rbnArchive.AutoSize = True
        Me.rbnArchive.ForeColor = System.Drawing.Color.Black
        Me.rbnArchive.Location = New System.Drawing.Point(220, 18)
        Me.rbnArchive.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbnArchive.Name = "rbnArchive"
        Me.rbnArchive.Size = New System.Drawing.Size(73, 19)
        Me.rbnArchive.TabIndex = 2
        Me.rbnArchive.TabStop = True
        Me.rbnArchive.Text = "書庫内"
        Me.rbnArchive.UseVisualStyleBackColor = True
        '
        'rbnFolder
        '
        Me.rbnFolder.AutoSize = True
        Me.rbnFolder.ForeColor = System.Drawing.Color.Black
        Me.rbnFolder.Location = New System.Drawing.Point(115, 18)
        Me.rbnFolder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbnFolder.Name = "rbnFolder"
        Me.rbnFolder.Size = New System.Drawing.Size(86, 19)
        Me.rbnFolder.TabIndex = 1
        Me.rbnFolder.TabStop = True
        Me.rbnFolder.Text = "フォルダ内"
        Me.rbnFolder.UseVisualStyleBackColor = True
        '
        'rbnNo
        '
        Me.rbnNo.AutoSize = True
        Me.rbnNo.ForeColor = System.Drawing.Color.Black
        Me.rbnNo.Location = New System.Drawing.Point(16, 18)
        Me.rbnNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbnNo.Name = "rbnNo"
        Me.rbnNo.Size = New System.Drawing.Size(81, 19)
        Me.rbnNo.TabIndex = 0
        Me.rbnNo.TabStop = True
        Me.rbnNo.Text = "行わない"
        Me.rbnNo.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnCansel)
        Me.Panel1.Location = New System.Drawing.Point(0, 194)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(452, 59)
        Me.Panel1.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.DarkGray
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(425, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "✕"
        '
        'Form37
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(449, 242)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.pnlFolder)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximumSize = New System.Drawing.Size(467, 289)
        Me.MinimumSize = New System.Drawing.Size(467, 289)
        Me.Name = "Form37"
        Me.ShowInTaskbar = False
        Me.Text = "続きのファイル"
        Me.pnlFolder.ResumeLayout(False)
        Me.pnlArchive.ResumeLayout(False)
        Me.pnlArchive.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCansel As System.Windows.Forms.Button
    Friend WithEvents pnlFolder As System.Windows.Forms.Panel
    Friend WithEvents btnFolderNext As System.Windows.Forms.Button
    Friend WithEvents btnFolderSelect As System.Windows.Forms.Button
    Friend WithEvents btnFolderBack As System.Windows.Forms.Button
    Friend WithEvents btnArchiveNext As System.Windows.Forms.Button
    Friend WithEvents btnArchiveSelect As System.Windows.Forms.Button
    Friend WithEvents btnArchiveBack As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbnArchive As System.Windows.Forms.RadioButton
    Friend WithEvents rbnFolder As System.Windows.Forms.RadioButton
    Friend WithEvents rbnNo As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlArchive As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label3 As Label
End Class
