' Three buttons each store a different code in Module1.shioriFlag and close the dialog. Before
' closing, if touch-panel mode with click menu is on, the screen-mode flag is set and the track
' bar is not always visible, each hides Form1's track bar. If a rewrite is pending, it then
' redraws from Module1.startLine. The load handler places the dialog against Form1's lower right.
Option Explicit On
Public Class Form11

    '******************************************************************************
    '
    '　機能：「消去」ボタンのクリックイベントが発生した場合の処理
    '
    '　備考：
    '
    '******************************************************************************
    Private Sub btnDeleteShiori_Click(sender As Object, e As EventArgs) Handles btnDeleteShiori.Click
        ' shioriFlag tells the buttons apart: 2 here, 1 for set, 0 for cancel.
        Module1.shioriFlag = 2
        If Module1.touchPanelMode = True And Module1.clickMenuAndBar = True Then
            If Module1._bScreenMode = True And Module1.trackBaralwaysVisible = False Then
                Form1.hideTrackBar()
                ' rewriteFlag is cleared right after, so a pending redraw from startLine runs
                ' once, and only when the track bar is hidden here.
                If Module1.rewriteFlag = True Then Module17.wWritePage(Module1.startLine)
                Module1.rewriteFlag = False
            End If
        End If
        Me.Close()
    End Sub
    '******************************************************************************
    '
    '　機能：「設定」ボタンのクリックイベントが発生した場合の処理
    '
    '　備考：
    '
    '******************************************************************************
    Private Sub btnSetShiori_Click(sender As Object, e As EventArgs) Handles btnSetShiori.Click
        Module1.shioriFlag = 1
        If Module1.touchPanelMode = True And Module1.clickMenuAndBar = True Then
            If Module1._bScreenMode = True And Module1.trackBaralwaysVisible = False Then
                Form1.hideTrackBar()
                If Module1.rewriteFlag = True Then Module17.wWritePage(Module1.startLine)
                Module1.rewriteFlag = False
            End If
        End If
        Me.Close()
    End Sub
    '******************************************************************************
    '
    '　機能：「しおり消去」画面のキャンセルボタンのクリックイベントが発生した場合の処理
    '
    '　引数：sender  ：コントロールの有無
    '　　　：e　　　 ：イベントハンドラ
    '
    '　戻値：なし
    '******************************************************************************
    Private Sub btnCansel_Click(sender As Object, e As EventArgs) Handles btnCansel.Click
        Module1.shioriFlag = 0
        If Module1.touchPanelMode = True And Module1.clickMenuAndBar = True Then
            If Module1._bScreenMode = True And Module1.trackBaralwaysVisible = False Then
                Form1.hideTrackBar()
                If Module1.rewriteFlag = True Then Module17.wWritePage(Module1.startLine)
                Module1.rewriteFlag = False
            End If
        End If
        Me.Close()
    End Sub

    Private Sub Form11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Form11を表示直後の位置
        Dim x As Integer = Form1.Right - Me.Width - 4
        ' Example: Form1.Right 1000 and Width 300 give x 696; with screenSizeX 900, 996 exceeds
        ' it, so x becomes 600.
        If x + Me.Width > screenSizeX Then
            x = screenSizeX - Me.Width
        End If
        ' Lifts the dialog above a buttonSize-high strip plus 12 pixels at Form1's bottom.
        Dim y As Integer = Form1.Bottom - Me.Height - buttonSize - 12
        Me.DesktopLocation = New Point(x, y)
    End Sub


End Class
