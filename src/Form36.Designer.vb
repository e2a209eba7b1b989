<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form36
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form36))
        Me.btnAll = New System.Windows.Forms.Button()
        Me.btnNonFavourite = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnMarked = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnAll
        '
        Me.btnAll.Location = New System.Drawing.Point(12, 12)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(142, 26)
        Me.btnAll.TabIndex = 3
        Me.btnAll.Text = "すべての履歴を消去"
        Me.btnAll.UseVisualStyleBackColor = True
        '
        'btnNonFavourite
        '
        Me.btnNonFavourite.ForeColor = System.Drawing.Color.Navy
        Me.btnNonFavourite.Location = New System.Drawing.Point(12, 44)
        Me.btnNonFavourite.Name = "btnNonFavourite"
        Me.btnNonFavourite.Size = New System.Drawing.Size(142, 26)
        Me.btnNonFavourite.TabIndex = 2
        Me.btnNonFavourite.Text = "マークがないものを消去"
        Me.btnNonFavourite.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(12, 116)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(142, 26)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "消去しない"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnMarked
        '
        Me.btnMarked.ForeColor = System.Drawing.Color.Navy
        Me.btnMarked.Location = New System.Drawing.Point(12, 76)
        Me.btnMarked.Name = "btnMarked"
        Me.btnMarked.Size = New System.Drawing.Size(142, 26)
        Me.btnMarked.TabIndex = 1
        Me.btnMarked.Text = "「　」のついたものを消去"
        Me.btnMarked.UseVisualStyleBackColor = True
        '
        'Form36
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(167, 154)
        Me.Controls.Add(Me.btnMarked)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnNonFavourite)
        Me.Controls.Add(Me.btnAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form36"
        Me.ShowInTaskbar = False
        Me.Text = "履歴の一括消去"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnAll As System.Windows.Forms.Button
    Friend WithEvents btnNonFavourite As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnMarked As System.Windows.Forms.Button
End Class
