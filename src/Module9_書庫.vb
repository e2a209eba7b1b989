Imports System.Runtime.InteropServices
''' <summary>
''' Archives are unpacked into one of two work folders beside the application, chosen in turn by
''' ArchiveNum. LZH and RAR go through unlha32 and unrar32, and ZIP goes through
''' System.IO.Compression. Callers learn of a failure from an empty return, and the LZH and RAR
''' paths also set archiveError to 1.
''' </summary>
Module Module9_書庫

    '--------------------------------------------------------------------------------
    'RAR書庫

    Private Declare Function UnrarGetVersion Lib "unrar32" Alias "UnrarGetVersion" () As UInt16
    ''' <summary>
    ''' This is checked before each RAR extraction; True means the DLL is busy, and the extraction
    ''' is refused.
    ''' </summary>
    Private Declare Function UnrarGetRunning Lib "unrar32" Alias "UnrarGetRunning" () As Boolean
    Private Declare Function UnrarCheckArchive Lib "unrar32" Alias "UnrarCheckArchive" (ByVal szFileName As String, ByVal iMode As Integer) As Boolean
    ''' <summary>
    ''' Called with window handle 0, a command line and an empty output buffer of size 0; only a
    ''' return of 0 is read as success.
    ''' </summary>
    Private Declare Function Unrar Lib "unrar32" Alias "Unrar" (ByVal hwnd As Integer, ByVal szCmdLine As String, ByVal szOutput As String, ByVal dwSize As Integer) As Integer


    'LZH書庫
    Private Declare Function UnlhaGetVersion Lib "unlha32" Alias "UnlhaGetVersion" () As UInt16
    ''' <summary>
    ''' This is checked before each LZH extraction, the same way UnrarGetRunning is checked for RAR.
    ''' </summary>
    Private Declare Function UnlhaGetRunning Lib "unlha32" Alias "UnlhaGetRunning" () As Boolean
    Private Declare Function UnlhaCheckArchive Lib "unlha32" Alias "UnlhaCheckArchive" (ByVal szFileName As String, ByVal iMode As Integer) As Boolean
    Private Declare Function Unlha Lib "unlha32" Alias "Unlha" (ByVal hwnd As Integer, ByVal szCmdLine As String, ByVal szOutput As String, ByVal dwSize As Integer) As Integer


    '--------------------------------------------------------------------------------
    '''<summary>
    '''書庫を作業フォルダに展開する
    '''</summary>
    '''<param name="archiveFile">Archive File Path</param>
    '''<returns>Result</returns>
    Function extractArchiveFolder(ByVal archiveFile As String) As String

        Dim extractDir As String

        ' ArchiveNum flips on every call, so the calls alternate between $archive0$ and
        ' $archive1$. With ArchiveNum 0, this call wipes $archive0$ and the next call wipes
        ' $archive1$, so the previous call's folder stays untouched until then.
        If ArchiveNum = 0 Then
            extractDir = GetAppPath() & "\" & "$archive0$"

            If System.IO.Directory.Exists(extractDir) Then
                Try
                    ' Deletion errors are ignored, so files that could not be removed stay in the
                    ' folder.
                    DeleteDirectory(extractDir)
                Catch

                End Try
            End If

            ArchiveNum = 1

        Else
            extractDir = GetAppPath() & "\" & "$archive1$"

            If System.IO.Directory.Exists(extractDir) Then
                Try
                    DeleteDirectory(extractDir)
                Catch

                End Try
            End If

            ArchiveNum = 0
        End If

        ' This runs whether or not the deletion succeeded, and a folder that already exists is
        ' left as it is.
        System.IO.Directory.CreateDirectory(extractDir)

        ' This is reset before each extraction, because the LZH and RAR helpers only ever set it
        ' to 1.
        archiveError = 0

        ' Only the last four characters are compared, without regard to case; "Book.ZIP" matches
        ' ".zip".
        Select Case LCase(Right(archiveFile, 4))
            ' An extension other than these three matches no case, so the function returns
            ' Nothing, even though the folder has already been recreated and ArchiveNum flipped.
            Case ".lzh"

                Call LhaExtractArchive(archiveFile, extractDir)
                If archiveError = 0 Then
                    extractArchiveFolder = extractDir
                Else
                    extractArchiveFolder = ""
                End If
                Exit Function

            ' The ZIP path does not use archiveError; success depends only on whether
            ' ExtractToDirectory throws.
            Case ".zip"
                ' ZIP書庫を展開する

                Form44.Label1.Text = archiveFile + "  "
                Form44.StartPosition = FormStartPosition.CenterScreen
                ' Form44 is shown modelessly as a progress dialog that names the archive.
                Form44.Show()
                ' The extraction below blocks the UI thread, so the labels are painted now or the
                ' dialog would stay blank.
                Form44.Label1.Refresh()
                Form44.Label2.Refresh()

                ' ExtractToDirectory throws when an entry's target file already exists, so files
                ' left behind by a failed deletion can send control to the Catch branch.
                Try
                    ' Entry names are decoded as Shift_JIS.
                    System.IO.Compression.ZipFile.ExtractToDirectory(archiveFile, extractDir, System.Text.Encoding.GetEncoding("shift_jis"))
                    extractArchiveFolder = extractDir

                Catch ex As Exception
                    ' 展開失敗
                    Form44.Close()
                    ' An empty string tells the caller that nothing was extracted.
                    extractArchiveFolder = ""
                    MessageBox.Show("書庫を展開できませんでした", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try


                ' This line runs after both the success and the failure branch, so the progress
                ' dialog is closed whatever the outcome.
                Form44.Close()

            Case ".rar"

                Call rarExtractArchive(archiveFile, extractDir)

                If archiveError = 0 Then
                    extractArchiveFolder = extractDir
                Else
                    extractArchiveFolder = ""
                End If
                Exit Function

        End Select

    End Function

    ''' <summary>
    ''' Any exception from Delete propagates to the caller; extractArchiveFolder catches and ignores
    ''' it.
    ''' </summary>
    Sub DeleteDirectory(ByVal dir As String)
        Dim di As New System.IO.DirectoryInfo(dir)

        ' Read-only attributes are cleared first because a recursive Delete fails on read-only
        ' entries.
        RemoveReadonlyAttribute(di)

        di.Delete(True)
    End Sub

    ''' <summary>
    ''' The tree is walked depth first: first the folder's own attribute, then its files, then each
    ''' subfolder through recursion.
    ''' </summary>
    Sub RemoveReadonlyAttribute(ByVal dirInfo As System.IO.DirectoryInfo)
        'ReadOnly属性がついているときははずす
        If (dirInfo.Attributes And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then
            ' Setting Normal drops every other attribute as well, not only ReadOnly.
            dirInfo.Attributes = IO.FileAttributes.Normal
        End If

        'ディレクトリ内のすべてのファイルについて
        For Each fi As System.IO.FileInfo In dirInfo.GetFiles()
            'ReadOnly属性がついているときははずす
            If (fi.Attributes And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then
                fi.Attributes = IO.FileAttributes.Normal
            End If
        Next

        'ディレクトリ内のすべてのサブディレクトリについて、再帰的に呼び出す
        For Each dic As System.IO.DirectoryInfo In dirInfo.GetDirectories()
            RemoveReadonlyAttribute(dic)
        Next
    End Sub


    '--------------------------------------------------------------------------------
    Sub rarExtractArchive(archiveFile As String, extractDir As String)


        ' The file is checked before any DLL call, so a missing file gets its own message rather
        ' than a DLL error.
        If IO.File.Exists(archiveFile) = False Then
            MessageBox.Show("ファイルが見つかりません　" + vbCrLf + vbCrLf + archiveFile + "　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End If


        Dim res As Integer

        'バージョン取得
        Try
            ' This is the first call into unrar32. Any exception here, including a DLL that cannot
            ' be loaded, is reported as not installed.
            Dim version As UInt16 = UnrarGetVersion()
            ' The version is only written to the console; no minimum version is required.
            Console.WriteLine("バージョン：{0}", version)
        Catch
            MessageBox.Show("unrar32.dll がインストールされていません　" + vbCrLf + "書庫を展開できませんでした　" + vbCrLf + vbCrLf + "RARファイルの直接読み込みには、unrar32.dll が必要です　" + vbCrLf + "Vectorなどのサイトから入手、インストールしてください　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End Try

        'ロード済みか確認
        If UnrarGetRunning() Then
            MessageBox.Show("DLLが既に動作中です　" + vbCrLf + "書庫を展開できませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End If

        'RAR書庫の確認
        If Not UnrarCheckArchive(archiveFile, 0) Then
            ' Mode 0 is passed to the check, and a False result stops the extraction before the
            ' command line is built.
            MessageBox.Show("対応書庫ではありません　" + vbCrLf + "書庫を展開できませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End If

        'コマンドラインを作成
        'RAR書庫のファイルパスにスペースが入る場合の対応
        If archiveFile.IndexOf(" "c) > 0 Then
            ' The path is wrapped in double quotes so the DLL reads it as one argument; for
            ' example, C:\My Books\a.rar becomes "C:\My Books\a.rar".
            archiveFile = """" & archiveFile & """"

        End If
        '展開先のフォルダのパスの末尾に'\'がない場合は追加する
        If Not extractDir.EndsWith("\") Then
            ' The backslash is added before the quoting step, so it ends up inside the quotes.
            extractDir += "\"

        End If
        '展開先のフォルダのパスにスペースが入る場合の対応
        If extractDir.IndexOf(" "c) > 0 Then
            extractDir = """" & extractDir & """"
        End If

        '書庫を展開する
        res = Unrar(0, String.Format("-x {0} {1} *", archiveFile, extractDir), "", 0) ' Mono: Nothing の ByRef 文字列は戻りで落ちる
        ' The command is -x, then the archive, the destination and * for all entries; nothing
        ' further is done on success.
        If res = 0 Then

        Else
            MessageBox.Show("書庫を展開できませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End If


    End Sub


    '--------------------------------------------------------------------------------
    Sub LhaExtractArchive(archiveFile As String, extractDir As String)

        ' The checks run in the same order as in rarExtractArchive: the file exists, the DLL
        ' loads, the DLL is not busy, and the archive is accepted.
        If IO.File.Exists(archiveFile) = False Then
            MessageBox.Show("ファイルが見つかりません　" + vbCrLf + vbCrLf + archiveFile + "　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End If


        Dim res As Integer

        'バージョン取得
        Try
            ' The same load check applies to unlha32 here as for unrar32.
            Dim version As UInt16 = UnlhaGetVersion()
            Console.WriteLine("バージョン：{0}", version)
        Catch
            MessageBox.Show("unlha32.dll がインストールされていません　" + vbCrLf + "書庫を展開できませんでした　" + vbCrLf + vbCrLf + "LZHファイルの直接読み込みには、unlha32.dll が必要です　" + vbCrLf + "Vectorなどのサイトから入手、インストールしてください　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End Try

        'ロード済みか確認
        If UnlhaGetRunning() Then
            MessageBox.Show("DLLが既に動作中です　" + vbCrLf + "書庫を展開できませんでした　", "DraroDor　", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End If

        'LZH書庫の確認
        If Not UnlhaCheckArchive(archiveFile, 0) Then
            MessageBox.Show("対応書庫ではありません　" + vbCrLf + "書庫を展開できませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End If

        'コマンドラインを作成
        'LZH書庫のファイルパスにスペースが入る場合の対応
        If archiveFile.IndexOf(" "c) > 0 Then
            ' Quoting follows the same rule as on the RAR path.
            archiveFile = """" & archiveFile & """"

        End If
        '展開先のフォルダのパスの末尾に'\'がない場合は追加する
        If Not extractDir.EndsWith("\") Then
            extractDir += "\"

        End If
        '展開先のフォルダのパスにスペースが入る場合の対応
        If extractDir.IndexOf(" "c) > 0 Then
            extractDir = """" & extractDir & """"
        End If

        '書庫を展開する
        res = Unlha(0, String.Format("x {0} {1} *", archiveFile, extractDir), "", 0) ' Mono: Nothing の ByRef 文字列は戻りで落ちる
        ' The LZH command uses x without a leading dash, followed by the archive, the destination
        ' and *.
        If res = 0 Then

        Else
            MessageBox.Show("書庫を展開できませんでした　", "DraroDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            archiveError = 1
            Exit Sub
        End If


    End Sub


End Module
