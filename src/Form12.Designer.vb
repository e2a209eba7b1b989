<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form12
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form12))
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbExecuteKey5 = New System.Windows.Forms.ComboBox()
        Me.cmbExecuteKey4 = New System.Windows.Forms.ComboBox()
        Me.cmbExecuteKey3 = New System.Windows.Forms.ComboBox()
        Me.cmbExecuteKey2 = New System.Windows.Forms.ComboBox()
        Me.cmbExecuteKey1 = New System.Windows.Forms.ComboBox()
        Me.txtExcuteCommand5 = New System.Windows.Forms.TextBox()
        Me.txtExcuteCommand4 = New System.Windows.Forms.TextBox()
        Me.txtExcuteCommand3 = New System.Windows.Forms.TextBox()
        Me.txtExcuteCommand2 = New System.Windows.Forms.TextBox()
        Me.txtExcuteCommand1 = New System.Windows.Forms.TextBox()
        Me.パラメータ = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.実行プログラム = New System.Windows.Forms.Label()
        Me.txtExecuteParameter5 = New System.Windows.Forms.TextBox()
        Me.txtExecuteParameter4 = New System.Windows.Forms.TextBox()
        Me.txtExecuteParameter3 = New System.Windows.Forms.TextBox()
        Me.txtExecuteParameter2 = New System.Windows.Forms.TextBox()
        Me.txtExecuteParameter1 = New System.Windows.Forms.TextBox()
        Me.btnExecute1 = New System.Windows.Forms.Button()
        Me.btnExecute2 = New System.Windows.Forms.Button()
        Me.btnExecute3 = New System.Windows.Forms.Button()
        Me.btnExecute4 = New System.Windows.Forms.Button()
        Me.btnExecute5 = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.txtExcuteCommand6 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbExecuteKey6 = New System.Windows.Forms.ComboBox()
        Me.btnExecute6 = New System.Windows.Forms.Button()
        Me.txtExecuteParameter6 = New System.Windows.Forms.TextBox()
        Me.txtExcuteCommand7 = New System.Windows.Forms.TextBox()
        Me.txtExecuteParameter7 = New System.Windows.Forms.TextBox()
        Me.cmbExecuteKey7 = New System.Windows.Forms.ComboBox()
        Me.btnExecute7 = New System.Windows.Forms.Button()
        Me.rbnQB1 = New System.Windows.Forms.RadioButton()
        Me.rbnQB2 = New System.Windows.Forms.RadioButton()
        Me.rbnQB3 = New System.Windows.Forms.RadioButton()
        Me.rbnQB4 = New System.Windows.Forms.RadioButton()
        Me.rbnQB5 = New System.Windows.Forms.RadioButton()
        Me.rbnQB6 = New System.Windows.Forms.RadioButton()
        Me.rbnQB7 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkTrackBarAutoHide = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.DimGray
        Me.Label37.Location = New System.Drawing.Point(38, 441)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(359, 12)
        Me.Label37.TabIndex = 61
        Me.Label37.Text = "クリップボードの場合、フルパス名・ファイル名・ディレクトリ名はNULLになります"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(38, 425)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(355, 12)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "HTMLファイルの場合、論理行番号は一時ファイルの論理行番号になります"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(38, 283)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(186, 12)
        Me.Label26.TabIndex = 59
        Me.Label26.Text = "パラメータおよびURLで使用できる引数"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(52, 304)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 108)
        Me.Label25.TabIndex = 58
        Me.Label25.Text = "%f" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "%n" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "%d" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "%l" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "%m" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "%e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "%e数字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "%s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "%c"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(27, 255)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(0, 12)
        Me.Label24.TabIndex = 57
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(185, 304)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(323, 108)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "表示中のファイルのフルパス名" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示中のファイルのファイル名" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示中のファイルのディレクトリ名" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示ページの先頭行の論理行番号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示ページの中央行の論理行番号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示ページの末尾行の論理行番号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示ページの末尾行の論理行番号＋数値　(数" & _
            "字は 1～9 の１字)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "検索中の文字列" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリップボード内のテキスト(50文字まで)"
        '
        'cmbExecuteKey5
        '
        Me.cmbExecuteKey5.FormattingEnabled = True
        Me.cmbExecuteKey5.Location = New System.Drawing.Point(382, 130)
        Me.cmbExecuteKey5.Name = "cmbExecuteKey5"
        Me.cmbExecuteKey5.Size = New System.Drawing.Size(36, 20)
        Me.cmbExecuteKey5.TabIndex = 22
        '
        'cmbExecuteKey4
        '
        Me.cmbExecuteKey4.FormattingEnabled = True
        Me.cmbExecuteKey4.Location = New System.Drawing.Point(382, 105)
        Me.cmbExecuteKey4.Name = "cmbExecuteKey4"
        Me.cmbExecuteKey4.Size = New System.Drawing.Size(37, 20)
        Me.cmbExecuteKey4.TabIndex = 17
        '
        'cmbExecuteKey3
        '
        Me.cmbExecuteKey3.FormattingEnabled = True
        Me.cmbExecuteKey3.Location = New System.Drawing.Point(382, 80)
        Me.cmbExecuteKey3.Name = "cmbExecuteKey3"
        Me.cmbExecuteKey3.Size = New System.Drawing.Size(37, 20)
        Me.cmbExecuteKey3.TabIndex = 12
        '
        'cmbExecuteKey2
        '
        Me.cmbExecuteKey2.FormattingEnabled = True
        Me.cmbExecuteKey2.Location = New System.Drawing.Point(382, 55)
        Me.cmbExecuteKey2.Name = "cmbExecuteKey2"
        Me.cmbExecuteKey2.Size = New System.Drawing.Size(37, 20)
        Me.cmbExecuteKey2.TabIndex = 7
        '
        'cmbExecuteKey1
        '
        Me.cmbExecuteKey1.FormattingEnabled = True
        Me.cmbExecuteKey1.Location = New System.Drawing.Point(382, 30)
        Me.cmbExecuteKey1.Name = "cmbExecuteKey1"
        Me.cmbExecuteKey1.Size = New System.Drawing.Size(37, 20)
        Me.cmbExecuteKey1.TabIndex = 2
        '
        'txtExcuteCommand5
        '
        Me.txtExcuteCommand5.Location = New System.Drawing.Point(19, 130)
        Me.txtExcuteCommand5.Name = "txtExcuteCommand5"
        Me.txtExcuteCommand5.Size = New System.Drawing.Size(251, 19)
        Me.txtExcuteCommand5.TabIndex = 20
        '
        'txtExcuteCommand4
        '
        Me.txtExcuteCommand4.Location = New System.Drawing.Point(19, 105)
        Me.txtExcuteCommand4.Name = "txtExcuteCommand4"
        Me.txtExcuteCommand4.Size = New System.Drawing.Size(251, 19)
        Me.txtExcuteCommand4.TabIndex = 15
        '
        'txtExcuteCommand3
        '
        Me.txtExcuteCommand3.Location = New System.Drawing.Point(19, 80)
        Me.txtExcuteCommand3.Name = "txtExcuteCommand3"
        Me.txtExcuteCommand3.Size = New System.Drawing.Size(251, 19)
        Me.txtExcuteCommand3.TabIndex = 10
        '
        'txtExcuteCommand2
        '
        Me.txtExcuteCommand2.Location = New System.Drawing.Point(19, 55)
        Me.txtExcuteCommand2.Name = "txtExcuteCommand2"
        Me.txtExcuteCommand2.Size = New System.Drawing.Size(251, 19)
        Me.txtExcuteCommand2.TabIndex = 5
        '
        'txtExcuteCommand1
        '
        Me.txtExcuteCommand1.Location = New System.Drawing.Point(19, 30)
        Me.txtExcuteCommand1.Name = "txtExcuteCommand1"
        Me.txtExcuteCommand1.Size = New System.Drawing.Size(251, 19)
        Me.txtExcuteCommand1.TabIndex = 0
        '
        'パラメータ
        '
        Me.パラメータ.AutoSize = True
        Me.パラメータ.Location = New System.Drawing.Point(275, 15)
        Me.パラメータ.Name = "パラメータ"
        Me.パラメータ.Size = New System.Drawing.Size(49, 12)
        Me.パラメータ.TabIndex = 45
        Me.パラメータ.Text = "パラメータ"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(96, 304)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(78, 108)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "または  %F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "または  %N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "または  %D" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "または  %L" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "または  %M" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "または  %E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "または  %E数字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ま" & _
            "たは  %S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "または　%C"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(371, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(49, 12)
        Me.Label31.TabIndex = 43
        Me.Label31.Text = "起動キー"
        '
        '実行プログラム
        '
        Me.実行プログラム.AutoSize = True
        Me.実行プログラム.Location = New System.Drawing.Point(21, 15)
        Me.実行プログラム.Name = "実行プログラム"
        Me.実行プログラム.Size = New System.Drawing.Size(173, 12)
        Me.実行プログラム.TabIndex = 42
        Me.実行プログラム.Text = "実行プログラムのパス名 または URL"
        '
        'txtExecuteParameter5
        '
        Me.txtExecuteParameter5.Location = New System.Drawing.Point(276, 130)
        Me.txtExecuteParameter5.Name = "txtExecuteParameter5"
        Me.txtExecuteParameter5.Size = New System.Drawing.Size(100, 19)
        Me.txtExecuteParameter5.TabIndex = 21
        '
        'txtExecuteParameter4
        '
        Me.txtExecuteParameter4.Location = New System.Drawing.Point(276, 105)
        Me.txtExecuteParameter4.Name = "txtExecuteParameter4"
        Me.txtExecuteParameter4.Size = New System.Drawing.Size(100, 19)
        Me.txtExecuteParameter4.TabIndex = 16
        '
        'txtExecuteParameter3
        '
        Me.txtExecuteParameter3.Location = New System.Drawing.Point(276, 80)
        Me.txtExecuteParameter3.Name = "txtExecuteParameter3"
        Me.txtExecuteParameter3.Size = New System.Drawing.Size(100, 19)
        Me.txtExecuteParameter3.TabIndex = 11
        '
        'txtExecuteParameter2
        '
        Me.txtExecuteParameter2.Location = New System.Drawing.Point(276, 55)
        Me.txtExecuteParameter2.Name = "txtExecuteParameter2"
        Me.txtExecuteParameter2.Size = New System.Drawing.Size(100, 19)
        Me.txtExecuteParameter2.TabIndex = 6
        '
        'txtExecuteParameter1
        '
        Me.txtExecuteParameter1.Location = New System.Drawing.Point(276, 30)
        Me.txtExecuteParameter1.Name = "txtExecuteParameter1"
        Me.txtExecuteParameter1.Size = New System.Drawing.Size(100, 19)
        Me.txtExecuteParameter1.TabIndex = 1
        '
        'btnExecute1
        '
        Me.btnExecute1.Location = New System.Drawing.Point(466, 28)
        Me.btnExecute1.Name = "btnExecute1"
        Me.btnExecute1.Size = New System.Drawing.Size(63, 21)
        Me.btnExecute1.TabIndex = 4
        Me.btnExecute1.Text = "実行"
        Me.btnExecute1.UseVisualStyleBackColor = True
        '
        'btnExecute2
        '
        Me.btnExecute2.Location = New System.Drawing.Point(466, 53)
        Me.btnExecute2.Name = "btnExecute2"
        Me.btnExecute2.Size = New System.Drawing.Size(63, 21)
        Me.btnExecute2.TabIndex = 9
        Me.btnExecute2.Text = "実行"
        Me.btnExecute2.UseVisualStyleBackColor = True
        '
        'btnExecute3
        '
        Me.btnExecute3.Location = New System.Drawing.Point(466, 78)
        Me.btnExecute3.Name = "btnExecute3"
        Me.btnExecute3.Size = New System.Drawing.Size(63, 21)
        Me.btnExecute3.TabIndex = 14
        Me.btnExecute3.Text = "実行"
        Me.btnExecute3.UseVisualStyleBackColor = True
        '
        'btnExecute4
        '
        Me.btnExecute4.Location = New System.Drawing.Point(466, 103)
        Me.btnExecute4.Name = "btnExecute4"
        Me.btnExecute4.Size = New System.Drawing.Size(63, 21)
        Me.btnExecute4.TabIndex = 19
        Me.btnExecute4.Text = "実行"
        Me.btnExecute4.UseVisualStyleBackColor = True
        '
        'btnExecute5
        '
        Me.btnExecute5.Location = New System.Drawing.Point(466, 128)
        Me.btnExecute5.Name = "btnExecute5"
        Me.btnExecute5.Size = New System.Drawing.Size(63, 21)
        Me.btnExecute5.TabIndex = 24
        Me.btnExecute5.Text = "実行"
        Me.btnExecute5.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(468, 477)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(67, 26)
        Me.btnEnd.TabIndex = 0
        Me.btnEnd.Text = "閉じる"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'txtExcuteCommand6
        '
        Me.txtExcuteCommand6.Location = New System.Drawing.Point(19, 155)
        Me.txtExcuteCommand6.Name = "txtExcuteCommand6"
        Me.txtExcuteCommand6.Size = New System.Drawing.Size(251, 19)
        Me.txtExcuteCommand6.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(21, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 10)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "WEB検索用URL"
        '
        'cmbExecuteKey6
        '
        Me.cmbExecuteKey6.FormattingEnabled = True
        Me.cmbExecuteKey6.Location = New System.Drawing.Point(382, 155)
        Me.cmbExecuteKey6.Name = "cmbExecuteKey6"
        Me.cmbExecuteKey6.Size = New System.Drawing.Size(36, 20)
        Me.cmbExecuteKey6.TabIndex = 27
        '
        'btnExecute6
        '
        Me.btnExecute6.Location = New System.Drawing.Point(466, 153)
        Me.btnExecute6.Name = "btnExecute6"
        Me.btnExecute6.Size = New System.Drawing.Size(63, 21)
        Me.btnExecute6.TabIndex = 29
        Me.btnExecute6.Text = "実行"
        Me.btnExecute6.UseVisualStyleBackColor = True
        '
        'txtExecuteParameter6
        '
        Me.txtExecuteParameter6.Location = New System.Drawing.Point(276, 155)
        Me.txtExecuteParameter6.Name = "txtExecuteParameter6"
        Me.txtExecuteParameter6.Size = New System.Drawing.Size(100, 19)
        Me.txtExecuteParameter6.TabIndex = 26
        '
        'txtExcuteCommand7
        '
        Me.txtExcuteCommand7.Location = New System.Drawing.Point(19, 198)
        Me.txtExcuteCommand7.Name = "txtExcuteCommand7"
        Me.txtExcuteCommand7.Size = New System.Drawing.Size(251, 19)
        Me.txtExcuteCommand7.TabIndex = 30
        '
        'txtExecuteParameter7
        '
        Me.txtExecuteParameter7.Location = New System.Drawing.Point(276, 198)
        Me.txtExecuteParameter7.Name = "txtExecuteParameter7"
        Me.txtExecuteParameter7.Size = New System.Drawing.Size(100, 19)
        Me.txtExecuteParameter7.TabIndex = 31
        '
        'cmbExecuteKey7
        '
        Me.cmbExecuteKey7.FormattingEnabled = True
        Me.cmbExecuteKey7.Location = New System.Drawing.Point(382, 198)
        Me.cmbExecuteKey7.Name = "cmbExecuteKey7"
        Me.cmbExecuteKey7.Size = New System.Drawing.Size(36, 20)
        Me.cmbExecuteKey7.TabIndex = 32
        '
        'btnExecute7
        '
        Me.btnExecute7.Location = New System.Drawing.Point(466, 197)
        Me.btnExecute7.Name = "btnExecute7"
        Me.btnExecute7.Size = New System.Drawing.Size(63, 21)
        Me.btnExecute7.TabIndex = 34
        Me.btnExecute7.Text = "実行"
        Me.btnExecute7.UseVisualStyleBackColor = True
        '
        'rbnQB1
        '
        Me.rbnQB1.AutoSize = True
        Me.rbnQB1.Checked = True
        Me.rbnQB1.Location = New System.Drawing.Point(435, 33)
        Me.rbnQB1.Name = "rbnQB1"
        Me.rbnQB1.Size = New System.Drawing.Size(14, 13)
        Me.rbnQB1.TabIndex = 3
        Me.rbnQB1.TabStop = True
        Me.rbnQB1.UseVisualStyleBackColor = True
        '
        'rbnQB2
        '
        Me.rbnQB2.AutoSize = True
        Me.rbnQB2.Location = New System.Drawing.Point(435, 58)
        Me.rbnQB2.Name = "rbnQB2"
        Me.rbnQB2.Size = New System.Drawing.Size(14, 13)
        Me.rbnQB2.TabIndex = 8
        Me.rbnQB2.UseVisualStyleBackColor = True
        '
        'rbnQB3
        '
        Me.rbnQB3.AutoSize = True
        Me.rbnQB3.Location = New System.Drawing.Point(435, 83)
        Me.rbnQB3.Name = "rbnQB3"
        Me.rbnQB3.Size = New System.Drawing.Size(14, 13)
        Me.rbnQB3.TabIndex = 13
        Me.rbnQB3.UseVisualStyleBackColor = True
        '
        'rbnQB4
        '
        Me.rbnQB4.AutoSize = True
        Me.rbnQB4.Location = New System.Drawing.Point(435, 108)
        Me.rbnQB4.Name = "rbnQB4"
        Me.rbnQB4.Size = New System.Drawing.Size(14, 13)
        Me.rbnQB4.TabIndex = 18
        Me.rbnQB4.UseVisualStyleBackColor = True
        '
        'rbnQB5
        '
        Me.rbnQB5.AutoSize = True
        Me.rbnQB5.Location = New System.Drawing.Point(435, 133)
        Me.rbnQB5.Name = "rbnQB5"
        Me.rbnQB5.Size = New System.Drawing.Size(14, 13)
        Me.rbnQB5.TabIndex = 23
        Me.rbnQB5.UseVisualStyleBackColor = True
        '
        'rbnQB6
        '
        Me.rbnQB6.AutoSize = True
        Me.rbnQB6.Location = New System.Drawing.Point(435, 158)
        Me.rbnQB6.Name = "rbnQB6"
        Me.rbnQB6.Size = New System.Drawing.Size(14, 13)
        Me.rbnQB6.TabIndex = 28
        Me.rbnQB6.UseVisualStyleBackColor = True
        '
        'rbnQB7
        '
        Me.rbnQB7.AutoSize = True
        Me.rbnQB7.Location = New System.Drawing.Point(435, 201)
        Me.rbnQB7.Name = "rbnQB7"
        Me.rbnQB7.Size = New System.Drawing.Size(14, 13)
        Me.rbnQB7.TabIndex = 33
        Me.rbnQB7.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(424, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 12)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "クイックボタン"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(12, 477)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(123, 26)
        Me.btnClear.TabIndex = 85
        Me.btnClear.Text = "外部プログラム 初期化"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.chkTrackBarAutoHide)
        Me.Panel1.Controls.Add(Me.実行プログラム)
        Me.Panel1.Controls.Add(Me.txtExecuteParameter1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtExecuteParameter2)
        Me.Panel1.Controls.Add(Me.rbnQB7)
        Me.Panel1.Controls.Add(Me.txtExecuteParameter3)
        Me.Panel1.Controls.Add(Me.rbnQB6)
        Me.Panel1.Controls.Add(Me.txtExecuteParameter4)
        Me.Panel1.Controls.Add(Me.rbnQB5)
        Me.Panel1.Controls.Add(Me.txtExecuteParameter5)
        Me.Panel1.Controls.Add(Me.rbnQB4)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.rbnQB3)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.rbnQB2)
        Me.Panel1.Controls.Add(Me.パラメータ)
        Me.Panel1.Controls.Add(Me.rbnQB1)
        Me.Panel1.Controls.Add(Me.txtExcuteCommand1)
        Me.Panel1.Controls.Add(Me.btnExecute7)
        Me.Panel1.Controls.Add(Me.txtExcuteCommand2)
        Me.Panel1.Controls.Add(Me.cmbExecuteKey7)
        Me.Panel1.Controls.Add(Me.txtExcuteCommand3)
        Me.Panel1.Controls.Add(Me.txtExecuteParameter7)
        Me.Panel1.Controls.Add(Me.txtExcuteCommand4)
        Me.Panel1.Controls.Add(Me.txtExcuteCommand7)
        Me.Panel1.Controls.Add(Me.txtExcuteCommand5)
        Me.Panel1.Controls.Add(Me.txtExecuteParameter6)
        Me.Panel1.Controls.Add(Me.cmbExecuteKey1)
        Me.Panel1.Controls.Add(Me.btnExecute6)
        Me.Panel1.Controls.Add(Me.cmbExecuteKey2)
        Me.Panel1.Controls.Add(Me.cmbExecuteKey6)
        Me.Panel1.Controls.Add(Me.cmbExecuteKey3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmbExecuteKey4)
        Me.Panel1.Controls.Add(Me.txtExcuteCommand6)
        Me.Panel1.Controls.Add(Me.cmbExecuteKey5)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.btnExecute5)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.btnExecute4)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.btnExecute3)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.btnExecute2)
        Me.Panel1.Controls.Add(Me.btnExecute1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 471)
        Me.Panel1.TabIndex = 86
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(55, 251)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(231, 12)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "（タッチパネル対応モードで全画面モードの場合）"
        '
        'chkTrackBarAutoHide
        '
        Me.chkTrackBarAutoHide.AutoSize = True
        Me.chkTrackBarAutoHide.Location = New System.Drawing.Point(40, 234)
        Me.chkTrackBarAutoHide.Name = "chkTrackBarAutoHide"
        Me.chkTrackBarAutoHide.Size = New System.Drawing.Size(365, 16)
        Me.chkTrackBarAutoHide.TabIndex = 85
        Me.chkTrackBarAutoHide.Text = "外部プログラムを起動したとき、自動的にトラックバーやクイックボタンを消す"
        Me.chkTrackBarAutoHide.UseVisualStyleBackColor = True
        '
        'Form12
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(547, 512)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.Label24)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form12"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "外部プログラム"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbExecuteKey5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExecuteKey4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExecuteKey3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExecuteKey2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExecuteKey1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtExcuteCommand5 As System.Windows.Forms.TextBox
    Friend WithEvents txtExcuteCommand4 As System.Windows.Forms.TextBox
    Friend WithEvents txtExcuteCommand3 As System.Windows.Forms.TextBox
    Friend WithEvents txtExcuteCommand2 As System.Windows.Forms.TextBox
    Friend WithEvents txtExcuteCommand1 As System.Windows.Forms.TextBox
    Friend WithEvents パラメータ As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents 実行プログラム As System.Windows.Forms.Label
    Friend WithEvents txtExecuteParameter5 As System.Windows.Forms.TextBox
    Friend WithEvents txtExecuteParameter4 As System.Windows.Forms.TextBox
    Friend WithEvents txtExecuteParameter3 As System.Windows.Forms.TextBox
    Friend WithEvents txtExecuteParameter2 As System.Windows.Forms.TextBox
    Friend WithEvents txtExecuteParameter1 As System.Windows.Forms.TextBox
    Friend WithEvents btnExecute1 As System.Windows.Forms.Button
    Friend WithEvents btnExecute2 As System.Windows.Forms.Button
    Friend WithEvents btnExecute3 As System.Windows.Forms.Button
    Friend WithEvents btnExecute4 As System.Windows.Forms.Button
    Friend WithEvents btnExecute5 As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents txtExcuteCommand6 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbExecuteKey6 As System.Windows.Forms.ComboBox
    Friend WithEvents btnExecute6 As System.Windows.Forms.Button
    Friend WithEvents txtExecuteParameter6 As System.Windows.Forms.TextBox
    Friend WithEvents txtExcuteCommand7 As System.Windows.Forms.TextBox
    Friend WithEvents txtExecuteParameter7 As System.Windows.Forms.TextBox
    Friend WithEvents cmbExecuteKey7 As System.Windows.Forms.ComboBox
    Friend WithEvents btnExecute7 As System.Windows.Forms.Button
    Friend WithEvents rbnQB1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnQB2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnQB3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnQB4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnQB5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnQB6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnQB7 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkTrackBarAutoHide As System.Windows.Forms.CheckBox
End Class
