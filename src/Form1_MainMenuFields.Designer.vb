Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents btnMark3 As Button
    Friend WithEvents btnMark4 As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 新規OToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 再読込RToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 履歴RToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 終了EToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ツールToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 検索ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents 機能設定SToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnMark1 As Button
    Friend WithEvents btnMark2 As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnFullScreenMode As Button
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ヘルプHToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents バージョン情報VToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents btnEnd As Button
    Friend WithEvents クリップボード読み込みCToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 入力者用ヘルプKToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents btnExternal As Button
    Friend WithEvents btnTop As Button
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents OpenFileDialog2 As OpenFileDialog
    Friend WithEvents 書庫内ファイルAToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialog3 As OpenFileDialog
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents 表示VToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents 画面モード切替ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents タスクトレイに入れるTToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 画像閲覧GToolStripMenuItem As ToolStripMenuItem
End Class
