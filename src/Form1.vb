' Declares the form's designer fields: paths for the settings file and program folder, the
' designer's component container, and two buttons and a picture box declared WithEvents.
Imports System.IO.Compression

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    '設定ファイルのパス
    Private iniFile As String
    'プログラム本体のあるフォルダのパス
    Private myDir As String

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class handle these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents btnSinglePageNext As System.Windows.Forms.Button
    Friend WithEvents btnSinglePageBack As System.Windows.Forms.Button
    Friend WithEvents pbxDrug As System.Windows.Forms.PictureBox

End Class
