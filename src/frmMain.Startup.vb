' Prepares the application's working folder when the main form is first shown, then sets the
' form's initial controls. Startup extracts dyn.zip when the home directory or the version file is
' missing or the recorded version is below 7, and fills in missing working copies from the orig
' folder. When an update marker is present, it merges the user's saved CSV values into freshly
' copied defaults and re-saves the server, settings and design forms. It then deletes orphaned
' database rows, seeds the station display flags and resets the rollback markers. If an update was
' applied, it restarts the application once. Any exception is logged and reported, and the restart
' is then skipped.
Imports System.IO
Imports System.Data.OleDb

Imports dreamZip

Partial Public Class frmMain
    Inherits Form

#Region "フォームイベント"

    '---------------------------------------------
    ' フォームのロード
    '---------------------------------------------
    Private Sub frmMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        '前準備
        Me.Cursor = Cursors.WaitCursor

        ' Set to True only at the very end of the Try, so an early Exit Try or any caught
        ' exception leaves it False and blocks the restart check below.
        Dim _startupDone As Boolean = False

        ' Every failure inside ends in the Catch at the bottom, including the one passed on from
        ' the inner database block.
        Try

            'パスの設定
            If gPath.Substring(gPath.Length - 1, 1) <> "\" Then gPath = gPath & "\"

            'ログファイル初期化
            cLog = New clsLog("DynamicHP.log", False)

            '動的がない場合
            If Not Directory.Exists(gPath & gHomeDir) Then

                '状態確認
                If Not File.Exists(gPath & "dyn.zip") Then

                    '動作環境が壊れている
                    MsgBox("動作環境が正常に構築されていません。", MsgBoxStyle.Critical, "構成エラー")
                    Me.Close()
                    ' Exit Try skips all remaining setup with the startup flag still False, so no
                    ' restart follows; the cursor is still reset after the block.
                    Exit Try

                Else

                    '展開を行う
                    If Not dream_zip.unzip(gPath & "dyn.zip", gPath, Me.Left, Me.Width, Me.Top, Me.Height) Then

                        '動作環境が壊れている
                        MsgBox("動作環境が正常に構築されていません。", MsgBoxStyle.Critical, "構成エラー")
                        Me.Close()
                        Exit Try

                    End If

                End If

            Else

                'dynフォルダはあるが動的を使用するシステムではない

                '一番最初に実行するもの
                If Not File.Exists(gPath & "dyn\orig\version") Then

                    '展開を行う
                    If Not dream_zip.unzip(gPath & "dyn.zip", gPath, Me.Left, Me.Width, Me.Top, Me.Height) Then

                        '動作環境が壊れている
                        MsgBox("動作環境が正常に構築されていません。", MsgBoxStyle.Critical, "構成エラー")
                        Me.Close()
                        Exit Try

                    End If

                Else

                    Dim _version As String = ""

                    ' The version file's text is read through cEnc. An empty result skips the
                    ' version check and leaves the existing extraction as it is.
                    _version = cEnc.FileRead(gPath & "dyn\orig\version", False)

                    If _version <> "" Then

                        ' Implicit String-to-Integer conversion. Text such as "6" gives 6 and
                        ' triggers re-extraction, "7" or higher leaves the folder alone, and
                        ' non-numeric text throws and ends in the outer Catch.
                        Dim _nowversion As Integer = _version
                        If _nowversion < 7 Then

                            '展開を行う
                            If Not dream_zip.unzip(gPath & "dyn.zip", gPath, Me.Left, Me.Width, Me.Top, Me.Height) Then

                                '動作環境が壊れている
                                MsgBox("動作環境が正常に構築されていません。", MsgBoxStyle.Critical, "構成エラー")
                                Me.Close()
                                Exit Try

                            End If

                        End If

                    End If

                End If

            End If

            'Dynディレクトリの情報
            Dim _di As New DirectoryInfo(gPath & gHomeDir)

            'dynフォルダ配下のすべてのファイル・ディレクトリの読み取り専用属性を削除
            RemoveReadonlyAttribute(_di)

            'design.xmlがない場合
            If Not File.Exists(gPath & "dyn\design.xml") Then
                ' Copied from orig only when absent, so a design.xml that already exists is kept
                ' across startups; settings.xml below follows the same rule.
                File.Copy(gPath & "dyn\orig\design.xml", gPath & "dyn\design.xml", True)
            End If

            '設定値保存データがない場合
            If Not File.Exists(gPath & "dyn\settings.xml") Then
                File.Copy(gPath & "dyn\orig\settings.xml", gPath & "dyn\settings.xml", True)
            End If

            '動的のファイル類が退避されていない
            If Not Directory.Exists(gPath & "dyn\work\p") Then
                'ファイル複写
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p", gPath & "dyn\work\p", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            End If

            '動的のファイル類が退避されていない
            If Not Directory.Exists(gPath & "dyn\release\p") Then
                'ファイル複写
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p", gPath & "dyn\release\p", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            End If

            '動的のファイル類が退避されていない
            If Not Directory.Exists(gPath & "dyn\work\s") Then
                'ファイル複写
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s", gPath & "dyn\work\s", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            End If

            '動的のファイル類が退避されていない
            If Not Directory.Exists(gPath & "dyn\release\s") Then
                'ファイル複写
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s", gPath & "dyn\release\s", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            End If

            'ディレクトリ設定ファイルがない場合
            If Not File.Exists(gPath & "dyn\areas.xml") Then
                ' First run without areas.xml: the user answers a dialog once, and the answer is
                ' stored as a one-row Areas table with a single flag column. The update branch and
                ' the server-ini branch below run only when areas.xml already exists.
                Using _dsAreas As New DataSet

                    Using _dt As New DataTable

                        ' The flag is stored as a string. The update branch later reads it back
                        ' with CInt and treats any non-zero value as the area variant.
                        _dt.Columns.Add("flag", Type.GetType("System.String"))

                        _dt.TableName = "Areas"

                        Using _diagAreas As New frmMsgBox
                            _diagAreas.ShowDialog()

                            ' A No answer stores "1" and lays the area-specific p, s and secure
                            ' parts from orig\areas\dyn\orig over the work, release and secure
                            ' folders. Any other dialog result stores "0" and keeps the default
                            ' copies made above.
                            If _diagAreas.DialogResult = Windows.Forms.DialogResult.No Then

                                '除外
                                _dt.Rows.Add(New Object() {"1"})

                                'ファイル複写
                                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\dyn\orig\p", gPath & "dyn\work\p", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                                'ファイル複写
                                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\dyn\orig\p", gPath & "dyn\release\p", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                                'ファイル複写
                                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\dyn\orig\s", gPath & "dyn\work\s", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                                'ファイル複写
                                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\dyn\orig\s", gPath & "dyn\release\s", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                                'ファイル複写
                                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\dyn\orig\secure\parts", gPath & "dyn\secure\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                                'ファイル複写
                                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\dyn\orig\secure\s\parts", gPath & "dyn\secure\s\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                            Else

                                '含む
                                _dt.Rows.Add(New Object() {"0"})

                            End If

                        End Using


                        ' The table is added to the DataSet before WriteXml, so the file holds an
                        ' Areas element that the update branch can read back by table name.
                        _dsAreas.Tables.Add(_dt)
                        _dsAreas.WriteXml(gPath & "dyn\areas.xml")

                    End Using

                End Using

            '最新差分が存在している場合
            ElseIf File.Exists(gPath & "dyn\orig\update") Then

                'ファイル複写
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p\parts", gPath & "dyn\work\p\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p\parts", gPath & "dyn\release\p\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\parts", gPath & "dyn\work\s\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\parts", gPath & "dyn\release\s\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\secure\parts", gPath & "dyn\secure\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\secure\s\parts", gPath & "dyn\secure\s\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p\js", gPath & "dyn\work\p\js", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p\js", gPath & "dyn\release\p\js", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\js", gPath & "dyn\work\s\js", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\js", gPath & "dyn\release\s\js", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\css", gPath & "dyn\work\s\css", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\css", gPath & "dyn\release\s\css", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                ' Images are merged in three steps: orig into work, release into work, then work
                ' back into release. As a result, both trees end up with the image files from orig
                ' and from release. The order matters because the last copy takes its source from
                ' what the first two placed in work.
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p\images", gPath & "dyn\work\p\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\release\p\images", gPath & "dyn\work\p\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\work\p\images", gPath & "dyn\release\p\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\images", gPath & "dyn\work\s\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\release\s\images", gPath & "dyn\work\s\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\work\s\images", gPath & "dyn\release\s\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                ' The user's current settings CSVs are saved as _temp copies before the settings
                ' folders are replaced from orig, so their values can be merged back in below.
                If File.Exists(gPath & "dyn\work\p\settings\cond_base_settings.csv") Then
                    File.Copy(gPath & "dyn\work\p\settings\cond_base_settings.csv", gPath & "dyn\work\p\settings\cond_base_settings_temp.csv", True)
                End If

                If File.Exists(gPath & "dyn\work\p\settings\fixedkey.csv") Then
                    File.Copy(gPath & "dyn\work\p\settings\fixedkey.csv", gPath & "dyn\work\p\settings\fixedkey_temp.csv", True)
                End If

                ' Settings for p and s come fresh from orig. cond_base_settings.csv and
                ' fixedkey.csv are then rebuilt from these new files together with the _temp
                ' copies.
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p\settings", gPath & "dyn\work\p\settings", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p\settings", gPath & "dyn\release\p\settings", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\settings", gPath & "dyn\work\s\settings", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\settings", gPath & "dyn\release\s\settings", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                Using _dsAreas As New DataSet

                    _dsAreas.ReadXml(gPath & "dyn\areas.xml")

                    ' The flag written on first run decides whether the area-specific parts and s
                    ' settings are laid over the fresh defaults again. "0" keeps the defaults, any
                    ' other number applies the overlay, and a missing row or non-numeric text
                    ' throws into the outer Catch.
                    If CInt(_dsAreas.Tables("Areas").Rows(0)("flag").ToString) <> 0 Then

                        Dim _folder As String = ""
                        ' _folder is appended after dyn\orig, giving source roots such as
                        ' dyn\orig\areas\dyn\orig\p\parts, the same paths the first-run dialog
                        ' used.
                        _folder = "\areas\dyn\orig"

                        'ファイル複写
                        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig" & _folder & "\p\parts", gPath & "dyn\work\p\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                        'ファイル複写
                        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig" & _folder & "\p\parts", gPath & "dyn\release\p\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                        'ファイル複写
                        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig" & _folder & "\s\parts", gPath & "dyn\work\s\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                        'ファイル複写
                        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig" & _folder & "\s\parts", gPath & "dyn\release\s\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                        'ファイル複写
                        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig" & _folder & "\secure\parts", gPath & "dyn\secure\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                        'ファイル複写
                        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig" & _folder & "\secure\s\parts", gPath & "dyn\secure\s\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                        'ファイル複写
                        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig" & _folder & "\s\settings", gPath & "dyn\work\s\settings", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                        'ファイル複写
                        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig" & _folder & "\s\settings", gPath & "dyn\release\s\settings", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

                    End If


                End Using

                If Not File.Exists(gPath & "dyn\parts\custom_footer.txt") Then
                    File.Copy(gPath & "dyn\orig\custom_footer.txt", gPath & "dyn\parts\custom_footer.txt", True)
                End If

                Dim _strTempSettings As String = ""
                ' Both files are read whole and split on CRLF. The temp copy holds the user's
                ' previous values, and the other holds the new defaults just copied from orig.
                _strTempSettings = cEnc.FileRead(gPath & "dyn\work\p\settings\cond_base_settings_temp.csv", False)

                Dim _strReleaseSettings As String = ""
                _strReleaseSettings = cEnc.FileRead(gPath & "dyn\work\p\settings\cond_base_settings.csv", False)

                Dim _strTemp() As String = Nothing
                Dim _strTempData() As String = Nothing

                _strTemp = Split(_strTempSettings, ControlChars.CrLf)

                Dim _strRelease() As String = Nothing
                Dim _strReleaseData() As String = Nothing

                _strRelease = Split(_strReleaseSettings, ControlChars.CrLf)

                Dim _writeStr As String = ""

                ' Merge by key: the output follows the new file's line order and keys, and each
                ' key takes the second field of the first old line with the same key. For example,
                ' new "a,1" and "b,2" with old "a,9" give "a,9" then "b,2". Keys found only in the
                ' old file are dropped, and only the first two fields are written.
                For Each line As String In _strRelease

                    ' Blank lines are skipped and not written, including the empty piece after a
                    ' trailing CRLF.
                    If line = "" Then

                        Continue For

                    Else

                        ' Each kept line needs at least two comma-separated fields, otherwise
                        ' indexing _strReleaseData raises an exception that reaches the outer
                        ' Catch.
                        _strReleaseData = Split(line, ",")

                        ' The whole old file is scanned for every new line, so the work grows with
                        ' the product of the two line counts.
                        For Each [imports] As String In _strTemp

                            _strTempData = Split([imports], ",")

                            If _strTempData(0) = _strReleaseData(0) Then

                                _strReleaseData(1) = _strTempData(1)
                                Exit For

                            End If

                        Next

                        ' Every rebuilt line ends with CRLF, so the written file also ends with
                        ' one.
                        _writeStr = _writeStr & _strReleaseData(0) & "," & _strReleaseData(1) & ControlChars.CrLf

                    End If

                Next

                ' The merged text overwrites only the work copy. The release copy is replaced from
                ' it after the three forms below have saved.
                cEnc.FileWrite(gPath & "dyn\work\p\settings\cond_base_settings.csv", _writeStr, False)

                _strTempSettings = cEnc.FileRead(gPath & "dyn\work\p\settings\fixedkey_temp.csv", False)
                _strReleaseSettings = cEnc.FileRead(gPath & "dyn\work\p\settings\fixedkey.csv", False)

                _strTemp = Nothing
                _strTempData = Nothing

                _strTemp = Split(_strTempSettings, ControlChars.CrLf)

                _strRelease = Nothing
                _strReleaseData = Nothing

                _strRelease = Split(_strReleaseSettings, ControlChars.CrLf)

                _writeStr = ""

                ' fixedkey.csv is merged the same way but with five fields. The key, second and
                ' fifth fields come from the new file, while the third and fourth come from the
                ' first matching old line. For example, new "k,n,x,y,z" with old "k,o,1,2,w" gives
                ' "k,n,1,2,z".
                For Each line As String In _strRelease

                    If line = "" Then

                        Continue For

                    Else

                        ' New lines need five fields and a matching old line needs at least four,
                        ' otherwise indexing throws into the outer Catch.
                        _strReleaseData = Split(line, ",")

                        For Each [imports] As String In _strTemp

                            _strTempData = Split([imports], ",")

                            If _strTempData(0) = _strReleaseData(0) Then
                                _strReleaseData(2) = _strTempData(2)
                                _strReleaseData(3) = _strTempData(3)
                                Exit For
                            End If

                        Next

                        _writeStr = _writeStr & _strReleaseData(0) & "," & _strReleaseData(1) & "," & _strReleaseData(2) & "," & _strReleaseData(3) & "," & _strReleaseData(4) & ControlChars.CrLf

                    End If

                Next

                cEnc.FileWrite(gPath & "dyn\work\p\settings\fixedkey.csv", _writeStr, False)

                ' Each form is created but never shown. InitSet is called before AllSave, and the
                ' Using block disposes the form afterwards. The server, settings and design forms
                ' run in that order.
                Using _server As New frmServer

                    _server.Visible = False
                    _server.InitSet()
                    _server.AllSave()
                    _server.Close()

                End Using

                Using _settings As New frmSettings

                    _settings.Visible = False
                    _settings.InitSet()
                    _settings.AllSave()
                    _settings.Close()

                End Using

                Using _design As New frmDesign

                    _design.Visible = False
                    _design.InitSet()
                    _design.AllSave()
                    _design.Close()

                End Using

                ' The merged CSVs are copied to release and the temp copies deleted only after the
                ' forms have saved. An exception earlier in the branch leaves the _temp files in
                ' work.
                File.Copy(gPath & "dyn\work\p\settings\cond_base_settings.csv", gPath & "dyn\release\p\settings\cond_base_settings.csv", True)

                File.Delete(gPath & "dyn\work\p\settings\cond_base_settings_temp.csv")

                File.Copy(gPath & "dyn\work\p\settings\fixedkey.csv", gPath & "dyn\release\p\settings\fixedkey.csv", True)

                File.Delete(gPath & "dyn\work\p\settings\fixedkey_temp.csv")

            '初期化(dyn_srv.iniがない場合)
            ElseIf Not File.Exists(gPath & "dyn_srv.ini") Then

                '古い形式のXMLがある場合
                If File.Exists(gPath & "dyn\srv.xml") And File.Exists(gPath & "dyn\acr.xml") Then
                    ' Legacy conversion (no update marker and no dyn_srv.ini): runs only when both
                    ' srv.xml and acr.xml exist, and builds the dyn_srv.ini text from their
                    ' contents.
                    Dim _dsXML_Srv As New DataSet
                    Dim _srv_add As String = ""

                    '古い形式のXMLを読む
                    _dsXML_Srv.ReadXml(gPath & "dyn\srv.xml")

                    'Domainがある場合
                    If _dsXML_Srv.Tables("domain") IsNot Nothing Then
                        'domainに値がある場合
                        If cEnc.DecryptString(_dsXML_Srv.Tables("domain").Rows(0)("name").ToString, frmServer.ak) <> "" Then
                            ' The decrypted domain name is preferred. When it decrypts to an empty
                            ' string, the server value from the ftp table is used instead. Both
                            ' are decrypted with frmServer.ak.
                            _srv_add = cEnc.DecryptString(_dsXML_Srv.Tables("domain").Rows(0)("name").ToString, frmServer.ak)
                        Else
                            _srv_add = cEnc.DecryptString(_dsXML_Srv.Tables("ftp").Rows(0)("sv").ToString, frmServer.ak)
                        End If

                    Else

                        '既存のFTP設定から保存を行う
                        _srv_add = cEnc.DecryptString(_dsXML_Srv.Tables("ftp").Rows(0)("sv").ToString, frmServer.ak)

                    End If

                    Dim _srv_ini As String = ""
                    _srv_ini = "[srv]" & ControlChars.NewLine & "domain=""" & _srv_add & """" & ControlChars.NewLine

                    _srv_ini &= "[pc]" & ControlChars.NewLine & "detail=""http://" & _srv_add & "/c/p/detail.php?bn=""" & ControlChars.NewLine

                    _srv_ini &= "[smf]" & ControlChars.NewLine & "detail=""http://" & _srv_add & "/c/s/smf_det.php?bukken_no=""" & ControlChars.NewLine

                    ' The top entry goes under [smf]. It comes from the first row of the TopSMF
                    ' table in links.xml, or is written as an empty quoted value when links.xml is
                    ' missing.
                    If File.Exists(gPath & "dyn\links.xml") Then

                        ' The DataSet is disposed and replaced before each ReadXml, so tables from
                        ' the previous file cannot mix into the next lookup.
                        _dsXML_Srv.Clear()
                        _dsXML_Srv.Dispose()
                        _dsXML_Srv = Nothing

                        _dsXML_Srv = New DataSet

                        _dsXML_Srv.ReadXml(gPath & "dyn\links.xml")
                        _srv_ini &= "top=""" & _dsXML_Srv.Tables("TopSMF").Rows(0)("link").ToString & """" & ControlChars.NewLine

                    Else

                        _srv_ini &= "top=""""" & ControlChars.NewLine

                    End If

                    _dsXML_Srv.Clear()
                    _dsXML_Srv.Dispose()
                    _dsXML_Srv = Nothing

                    _dsXML_Srv = New DataSet

                    _dsXML_Srv.ReadXml(gPath & "dyn\acr.xml")

                    Dim _acr_add As String = ""

                    _srv_ini &= "[account]" & ControlChars.NewLine
                    ' The account value comes from the first row of acr.xml's Create table and,
                    ' unlike the other entries, is written without quotes.
                    _srv_ini &= "account=" & _dsXML_Srv.Tables("Create").Rows(0)("show").ToString & ControlChars.NewLine

                    _dsXML_Srv.Clear()
                    _dsXML_Srv.Dispose()
                    _dsXML_Srv = Nothing

                    ' The file is written only when a server address was found. Otherwise nothing
                    ' is created, and this branch runs again on the next startup that has no
                    ' update marker.
                    If _srv_add <> "" Then
                        '書き込み
                        cEnc.FileWrite(gPath & "dyn_srv.ini", _srv_ini, False)
                    End If

                End If

            End If

            ' Runs on every startup, so a deleted footer is restored from orig while an existing
            ' one is kept.
            If Not File.Exists(gPath & "dyn\parts\custom_footer.txt") Then

                File.Copy(gPath & "dyn\orig\custom_footer.txt", gPath & "dyn\parts\custom_footer.txt", True)

            End If

            Dim _Conn As OleDbConnection
            ' One connection serves all cleanup and station statements, and the Finally closes it
            ' even when a statement throws.
            _Conn = clsDB.OpenDB(False)
            Try

                ' Orphan cleanup: Trait rows whose Origin_no matches no 特色マスタ ID are removed.
                clsDB.UpdateData(_Conn, "DELETE FROM Trait WHERE NOT EXISTS (SELECT * FROM 特色マスタ WHERE Trait.Origin_no = 特色マスタ.ID)", Nothing, False)

                ' A Recommend row survives only while its Bukken_no and Syubetu pair appears in
                ' T_取扱物件 or in T_不要物件.
                clsDB.UpdateData(_Conn, "DELETE FROM Recommend WHERE NOT EXISTS (SELECT * FROM T_取扱物件 WHERE (Recommend.Bukken_no = T_取扱物件.物件番号 AND Recommend.Syubetu = T_取扱物件.種別)) AND NOT EXISTS (SELECT * FROM T_不要物件 WHERE (Recommend.Bukken_no = T_不要物件.物件番号 AND Recommend.Syubetu = T_不要物件.種別))", Nothing, False)

                ' Only SearchConditions rows with WebName 'tokusyoku_id' are checked, comparing
                ' TextData1 with the master ID converted to text by CStr.
                clsDB.UpdateData(_Conn, "DELETE FROM SearchConditions WHERE WebName = 'tokusyoku_id' AND NOT EXISTS (SELECT * FROM 特色マスタ WHERE SearchConditions.TextData1 = CStr(特色マスタ.ID))", Nothing, False)

                ' Runs after the SearchConditions delete, so sets left without any condition by it
                ' are removed in the same startup.
                clsDB.UpdateData(_Conn, "DELETE FROM SearchSet WHERE NOT EXISTS (SELECT * FROM SearchConditions WHERE SearchSet.SetID = SearchConditions.SetID)", Nothing, False)

                '駅表示区分の初期設定(駅データが既存の場合)

                Dim _stations As Boolean = False

                ' The Sync value is read as text from the first StationSync row and converted
                ' implicitly to Boolean. A missing stations.xml counts as not synced, so the copy
                ' below runs.
                If File.Exists(gPath & "dyn\stations.xml") Then

                    Dim _dsStations As New DataSet
                    _dsStations.ReadXml(gPath & "dyn\stations.xml")

                    _stations = _dsStations.Tables("StationSync").Rows(0)("Sync").ToString

                Else
                    _stations = False
                End If

                If Not _stations Then

                    ' One UPDATE per row of 駅名マスタ copies HP表示, HP表示J and HP表示P into 動的表示, 動的表示J
                    ' and 動的表示P, matched on 沿線番号 and 駅番号.
                    Dim _tmpSt As DataTable = clsDB.GetDataFromSql(_Conn, "SELECT * FROM 駅名マスタ")
                    For Each _rowst As DataRow In _tmpSt.Rows

                        _stations = clsDB.UpdateData(_Conn, "UPDATE 駅名マスタ SET 動的表示 = " & _rowst("HP表示").ToString & _
                                                                    ", 動的表示J = " & _rowst("HP表示J").ToString & _
                                                                    ", 動的表示P = " & _rowst("HP表示P").ToString & _
                                                                    " WHERE 沿線番号 = " & _rowst("沿線番号").ToString & _
                                                                    " AND 駅番号 = " & _rowst("駅番号").ToString, Nothing, False)

                    Next
                End If

            Catch ex As Exception

                ' The exception is passed on to the outer Catch, which logs it and shows the
                ' startup error.
                Throw ex

            Finally

                clsDB.CloseDB(_Conn)

            End Try

            ' A fullupload marker forces full upload by disabling the data-only option and
            ' checking full. Without it, data-only is enabled and selected.
            If File.Exists(gPath & "dyn\fullupload") Then
                rdbData.Enabled = False
                rdbFull.Checked = True
            Else
                rdbData.Enabled = True
                rdbData.Checked = True
            End If

            ' The next-run picker is limited to the span from now to 14 days ahead. Its value,
            ' tomorrow, falls inside that span.
            dtpUpdate.Value = Now()
            dtpNext.Value = Now.AddDays(1)
            dtpNext.MinDate = Now()
            dtpNext.MaxDate = Now.AddDays(14)

            '巻き戻しフラグが存在している場合
            If File.Exists(gPath & "dyn\date\rollback") Then

                '巻き戻しカウント回数が存在している場合
                If File.Exists(gPath & "dyn\date\backcount") Then

                    '回数のチェック
                    Dim _okcount As Integer

                    ' StringToInt turns the stored count into a number. A value below 1 means no
                    ' rollbacks remain, so the rollback and lastupload markers are removed.
                    _okcount = StringToInt(cEnc.FileRead(gPath & "dyn\date\backcount", False))

                    If _okcount < 1 Then

                        '巻き戻し回数0回の場合、巻き戻し終了
                        File.Delete(gPath & "dyn\date\rollback")

                        '前回アップフラグが存在している場合、排除
                        If File.Exists(gPath & "dyn\date\lastupload") Then
                            File.Delete(gPath & "dyn\date\lastupload")
                        End If

                    End If

                Else

                    '巻き戻しカウント回数が存在していない
                    '相違を防ぐために終了
                    File.Delete(gPath & "dyn\date\rollback")

                    '前回アップフラグが存在している場合、排除
                    If File.Exists(gPath & "dyn\date\lastupload") Then
                        File.Delete(gPath & "dyn\date\lastupload")
                    End If

                End If

            End If

            'フラグの初期化
            cEnc.FileWrite(gPath & "dyn\date\backcount", 1, False)

            ' backcount has just been reset to 1, after the rollback check read the value it held
            ' from before this startup. Reaching this line marks startup as complete.
            _startupDone = True

        Catch ex As Exception

            ' Only the exception message is logged. The user sees a generic startup error, and the
            ' form stays open with whatever setup finished before the failure.
            cLog.WriteLog("【エラー】【frmMain_Load】" & ex.Message)
            MsgBox("起動中にエラーが発生しました。", MsgBoxStyle.Critical, "起動エラー")

        End Try

        ' Reset outside the Try, so the wait cursor is cleared after success, after Exit Try and
        ' after an error.
        Me.Cursor = Cursors.Default

        ' This check also runs outside the Try, but acts only when startup completed. The marker is
        ' deleted before the restart so the update branch runs only once.
        If _startupDone AndAlso File.Exists(gPath & "dyn\orig\update") Then
            MsgBox("システムが更新されました。" & ControlChars.CrLf & "アプリケーションを再起動します。", MsgBoxStyle.Information, "システム更新")
            File.Delete(gPath & "dyn\orig\update")
            Application.Restart()
        End If

    End Sub

#End Region

End Class
