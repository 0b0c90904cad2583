' Uploads the generated site output over FTP, copies the same tree into a local export folder, and
' supplies small conversion and escaping helpers for the form. LoadFtp sends folders under dyn\ to
' fixed remote paths: the full set when rdbFull is checked, otherwise only the update marker files
' plus the data folder. LoadFtpImg sends numbered files from Html\. LocalExport rebuilds the
' remote layout on disk. Every FTP step uses the shared FTPCommand in the same order: FTPSetting,
' AddLocalFilePath, Upload, then Clear. CsvWrite appends UTF-8 text to a file.
Imports System.IO
Imports System.Text
Imports AllaDex.Soft.Development.dream_tools.Dream.FTP

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "■□■ メンバー変数 ■□■"

#End Region

#Region "■□■ FTP処理 ■□■"
    ''' <summary>
    ''' Returns True only if every upload step in the chosen mode returns True. The mirror argument
    ''' is not passed on; each FTPSetting call here passes False.
    ''' </summary>
    Private Function LoadFtp(ByVal sv As String, ByVal nm As String, ByVal ps As String, ByVal mirror As Boolean, ByVal ts As Integer) As Boolean
        Try
            ' Full mode sends the admin page, release and secure folders as whole directories.
            ' Later, after the data upload, it also sends src\p and src\s.
            If rdbFull.Checked = True Then


                FTPCommand.FTPSetting(sv, nm, ps, _
                                      "/secure/admin_page", _
                         gPath & "dyn\admin_page", False, ts)
                FTPCommand.AddLocalFilePath(gPath & "dyn\admin_page")
                ' The first failed upload returns False at once, so the remote folders after it in
                ' the sequence are left as they were.
                If Not FTPCommand.Upload Then
                    Return False
                End If
                ' Clear resets FTPCommand so the next FTPSetting starts with an empty list of
                ' queued paths.
                FTPCommand.Clear()

                FTPCommand.FTPSetting(sv, nm, ps, _
                                      "/htdocs/c", _
                         gPath & "dyn\release", False, ts)
                FTPCommand.AddLocalFilePath(gPath & "dyn\release")
                If Not FTPCommand.Upload Then
                    Return False
                End If
                FTPCommand.Clear()

                FTPCommand.FTPSetting(sv, nm, ps, _
                                      "/secure/c", _
                         gPath & "dyn\secure", False, ts)
                FTPCommand.AddLocalFilePath(gPath & "dyn\secure")
                If Not FTPCommand.Upload Then
                    Return False
                End If
                FTPCommand.Clear()

            Else
                '---update.ini
                FTPCommand.FTPSetting(sv, nm, ps, _
                                      "/htdocs/c/p/settings", _
                         gPath & "dyn\release\p\settings", False, ts)
                ' Unlike full mode, this queues a single file while the local base is its folder.
                ' Only the two update.ini files and updatedate.txt are sent.
                FTPCommand.AddLocalFilePath(gPath & "dyn\release\p\settings\update.ini")
                If Not FTPCommand.Upload Then
                    Return False
                End If
                FTPCommand.Clear()

                FTPCommand.FTPSetting(sv, nm, ps, _
                                       "/htdocs/c/s/settings", _
                          gPath & "dyn\release\s\settings", False, ts)
                FTPCommand.AddLocalFilePath(gPath & "dyn\release\s\settings\update.ini")
                If Not FTPCommand.Upload Then
                    Return False
                End If
                FTPCommand.Clear()

                FTPCommand.FTPSetting(sv, nm, ps, _
                                      "/htdocs/c/s/parts", _
                         gPath & "dyn\release\s\parts", False, ts)
                FTPCommand.AddLocalFilePath(gPath & "dyn\release\s\parts\updatedate.txt")
                If Not FTPCommand.Upload Then
                    Return False
                End If
                FTPCommand.Clear()
            End If


            ' Runs in both modes. The data folder always goes to /secure/c/import.
            FTPCommand.FTPSetting(sv, nm, ps, _
                                  "/secure/c/import", _
                     gPath & "dyn\data", False, ts)
            FTPCommand.AddLocalFilePath(gPath & "dyn\data")
            If Not FTPCommand.Upload Then
                Return False
            End If
            FTPCommand.Clear()


            ' Full mode only. These two uploads run after the data upload.
            If rdbFull.Checked = True Then
                FTPCommand.FTPSetting(sv, nm, ps, _
                                       "/htdocs/c/p", _
                          gPath & "dyn\src\p", False, ts)
                FTPCommand.AddLocalFilePath(gPath & "dyn\src\p")
                If Not FTPCommand.Upload Then
                    Return False
                End If
                FTPCommand.Clear()

                FTPCommand.FTPSetting(sv, nm, ps, _
                                      "/htdocs/c/s", _
                         gPath & "dyn\src\s", False, ts)
                FTPCommand.AddLocalFilePath(gPath & "dyn\src\s")
                If Not FTPCommand.Upload Then
                    Return False
                End If
                FTPCommand.Clear()
            End If

            Return True

        Catch ex As Exception
            ' Any exception from FTPCommand or the path building is reported only as False.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' With Kaiin set, both the local and remote paths gain a kaiin subfolder. StaticPath is
    ''' inserted between /htdocs and that folder.
    ''' </summary>
    Private Function LoadFtpImg(ByVal sv As String, ByVal nm As String, ByVal ps As String, ByVal LoopCnt As Integer, ByVal StaticPath As String, ByVal mirror As Boolean, ByVal ts As Integer, Optional ByVal Kaiin As Boolean = False) As Boolean
        Dim Path As String = ""
        Try
            If Kaiin Then
                Path = gPath & "Html\kaiin\"
                FTPCommand.FTPSetting(sv, nm, ps, _
                                      "/htdocs" & StaticPath & "/kaiin/", _
                          Path, mirror, ts)
            Else
                Path = gPath & "Html\"
                FTPCommand.FTPSetting(sv, nm, ps, _
                                      "/htdocs" & StaticPath & "/", _
                          Path, mirror, ts)
            End If

            ' Queues the extensionless names 1..LoopCnt under Path. For example, LoopCnt = 10
            ' queues 1, 2, 4, 5, 6, 7, 8. A LoopCnt below 1 queues nothing, but Upload is still
            ' called.
            For l As Integer = 1 To LoopCnt
                Select Case l
                    Case 3, 9, 10   '3,9,10はロゴ
                    Case Else
                        FTPCommand.AddLocalFilePath(Path & l)
                End Select
            Next

            ' All queued files go in one Upload call, so one failure returns False for the whole
            ' batch.
            If Not FTPCommand.Upload Then
                Return False
            End If
            FTPCommand.Clear()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
#End Region

#Region "■□■ ローカル ■□■"
    ''' <summary>
    ''' ローカル領域にエクスポート
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LocalExport() As Boolean
        ' Errors are written to cLog with the method name and reported as False; nothing is
        ' rethrown.
        Try
            ' The export folder is deleted with its contents and then recreated, so each export
            ' starts from an empty folder.
            If Directory.Exists(gPath & gExpDir) Then
                Directory.Delete(gPath & gExpDir, True)
                Directory.CreateDirectory(gPath & gExpDir)
            Else
                Directory.CreateDirectory(gPath & gExpDir)
            End If
            ' The copies that follow mirror the FTP targets: secure\admin_page, htdocs\c,
            ' secure\c, then secure\c\import inside it, then htdocs\c\p and htdocs\c\s. The later
            ' copies land in folders already filled by the release copy.
            If Not Directory.Exists(gPath & "dyn_export\secure") Then
                Directory.CreateDirectory(gPath & "dyn_export\secure")
            End If

            '管理ページ
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\admin_page", gPath & "dyn_export\secure\admin_page", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

            '会員ページ
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\release", gPath & "dyn_export\htdocs\c", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

            '会員用キャッシュ
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\secure", gPath & "dyn_export\secure\c", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

            'データインポートリソース
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\data", gPath & "dyn_export\secure\c\import", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

            '半静的ソース
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\src\p", gPath & "dyn_export\htdocs\c\p", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

            '静的ソース
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\src\s", gPath & "dyn_export\htdocs\c\s", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

            ' With UICancelOption.DoNothing, a cancelled copy dialog does not throw, so True can
            ' be returned even if some copies stopped early.
            Return True
        Catch ex As Exception
            cLog.WriteLog("【エラー】【LocalExport】" & ex.Message)
            Return False
        End Try

    End Function

#End Region


    ''' <summary>
    ''' Blank or whitespace input, and any text CBool rejects, give False.
    ''' </summary>
    Private Function StringToBool(ByVal arg As String) As Boolean
        If Trim(arg) <> "" Then
            Try
                ' CBool accepts "True"/"False" and numeric text. For example, "0" gives False and
                ' "1" or "-1" gives True.
                Return CBool(arg)
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Blank, non-numeric or out-of-range text gives 0, so 0 cannot be told apart from a failed
    ''' conversion.
    ''' </summary>
    Private Function StringToInt(ByVal arg As String) As Integer
        If Trim(arg) <> "" Then
            Try
                ' CInt rounds halves to even: "2.5" gives 2 and "3.5" gives 4.
                Return CInt(arg)
            Catch ex As Exception
                Return 0
            End Try
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Text that CDate cannot parse returns an empty string, as blank input does.
    ''' </summary>
    Private Function DateFormat(ByVal arg As String) As String
        Dim ret As String = ""
        If Trim(arg) <> "" Then
            Try
                ' Parsing follows the current culture's date rules. The output always uses the
                ' fixed pattern yyyy-MM-dd HH:mm:ss.
                ret = Format(CDate(arg), "yyyy-MM-dd HH:mm:ss")

            Catch ex As Exception
                ret = ""
            End Try
        Else
            ret = ""
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Escapes text for use in a LIKE pattern and in HTML attributes. For example, a_b%\ becomes
    ''' a\_b\%&amp;yen;.
    ''' </summary>
    Private Function DoubleQuotePlus(ByVal arg As String) As String
        Dim tmp As String = ""

        Try
            ' Backslashes are replaced first so the backslashes added before _ and % are not
            ' themselves turned into &yen;.
            tmp = Replace(arg, "\", "&yen;")
            tmp = Replace(tmp, "_", "\_")
            tmp = Replace(tmp, "%", "\%")
            Return Replace(tmp, """", "&quot;")

        Catch ex As Exception
            Return arg
        End Try

    End Function

#Region "■□■ オフライン用 ■□■"
    ''' <summary>
    ''' 読み取り専用属性を外す
    ''' </summary>
    ''' <param name="dirInfo">対象のパス</param>
    ''' <remarks></remarks>
    Public Sub RemoveReadonlyAttribute(ByVal dirInfo As DirectoryInfo)

        '処理対象ディレクトリにある、すべてのファイルの属性を調べる
        If (dirInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            ' Setting Normal clears every other attribute on the folder as well, not only
            ' ReadOnly.
            dirInfo.Attributes = FileAttributes.Normal
            '読み取り専用属性を外す
        End If

        'すべてのファイルに対して処理をする
        Dim file As FileInfo
        ' Files in this folder are handled before any subfolder is visited. As with folders,
        ' assigning Normal also drops hidden, archive and other flags.
        For Each file In dirInfo.GetFiles()
            '処理対象ファイルが読み取り専用か調べる
            If (file.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                '読み取り専用属性を外す
                file.Attributes = FileAttributes.Normal
            End If
        Next file

        Dim dir As DirectoryInfo
        ' Recurses depth-first into every subfolder. Any exception from GetFiles or GetDirectories
        ' propagates to the caller.
        For Each dir In dirInfo.GetDirectories()

            '再帰的に呼び出す
            RemoveReadonlyAttribute(dir)
        Next dir
    End Sub

#End Region


End Class

#Region "CsvOutput"
''' <summary>
''' Callers should wrap it in Using or call Dispose. Output is buffered in the StreamWriter, and
''' there is no finalizer to flush it.
''' </summary>
Public Class CsvWrite
    Implements IDisposable
    Private sw As StreamWriter
    Private enc As System.Text.UTF8Encoding

    Public Sub New(ByVal filename As String, Optional ByVal bom As Boolean = False)
        enc = New System.Text.UTF8Encoding(bom)
        ' Opens in append mode, so existing content is kept. StreamWriter writes the BOM only when
        ' the file starts empty, so bom has no effect when appending to a non-empty file.
        sw = New StreamWriter(filename, True, enc)
    End Sub

    ''' <summary>
    ''' Writes the text exactly as given, with no separator or line break added. Returns False
    ''' instead of throwing when the write fails.
    ''' </summary>
    Public Function write(ByVal arg As String) As Boolean
        Try
            sw.Write(arg)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Guards against closing the writer twice when Dispose is called more than once.
    ''' </summary>
    Private disposedValue As Boolean = False

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
        End If
        ' Set even when sw is Nothing, so later calls do nothing.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ''' <summary>
    ''' Calling this flushes and closes the file.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
#End Region
