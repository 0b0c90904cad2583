' Edits the server connection settings kept in srv.xml. The form shows them decrypted in its
' controls. On save it stores them encrypted again and writes the plain values into PHP connection
' templates and SSL ini files. InitSet fills the shared DsServer either from srv.xml, adding any
' tables or columns the file lacks, or from default tables when the file is absent. AllSave then
' assumes the domain, ftp, sql, ssl and static tables each have a row 0. Values pass through cEnc
' with the one key, and after saving a timer briefly shows either a saved label or a missing-input
' label.
Imports dreamZip
Imports DTL

Public Class frmServer
    ''' <summary>
    ''' Starts as the application folder. InitSet adds a trailing backslash, so "C:\app" becomes
    ''' "C:\app\", and every later path such as gPath &amp; gHomeDir &amp; "\srv.xml" joins
    ''' correctly.
    ''' </summary>
    Private gPath As String = Application.StartupPath
    ''' <summary>
    ''' Every settings file, template and marker the form reads or writes sits below this folder,
    ''' except dyn_srv.ini, which goes straight into gPath.
    ''' </summary>
    Private Const gHomeDir As String = "dyn"
    ''' <summary>
    ''' Used here only to find the srv_check marker that AllSave deletes.
    ''' </summary>
    Private Const gOrigDir As String = "orig"       '元ファイル格納フォルダ
    Private Const gWorkDir As String = "work"       '作業フォルダ
    ''' <summary>
    ''' Subfolder of gHomeDir that receives its own copies of ssl.ini and the filled connection
    ''' files.
    ''' </summary>
    Private Const secDir As String = "secure"

    ''' <summary>
    ''' Key passed to every cEnc call. AllSave writes srv.xml with it, and InitSet and every other
    ''' reader of srv.xml read it back with it, so all must use the same value.
    ''' </summary>
    Friend Const ak As String = "YOUR_ENCRYPTION_KEY"

    ''' <summary>
    ''' Holds five one-row tables: domain, ftp, sql, ssl and static. AllSave writes the whole set
    ''' back to srv.xml, so any table or column added in InitSet is saved with it.
    ''' </summary>
    Private DsServer As New DataSet
    ''' <summary>
    ''' These three fields are set only while building tables. All later reads and writes go through
    ''' DsServer.Tables by name.
    ''' </summary>
    Private DtSSL As DataTable
    Private DtStatic As DataTable
    Private DtDomain As DataTable

    ''' <summary>
    ''' Assigned from outside the form. Every Catch block in this class writes to it.
    ''' </summary>
    Public cLog As clsLog = Nothing


    Private Sub frmServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call InitSet()
    End Sub  'フォームロード

    ''' <summary>
    ''' Fills the controls from DsServer. It loads an existing srv.xml, upgrading it in memory with
    ''' defaults for missing parts, or builds default tables when the file is absent. Nothing is
    ''' written to disk here; that happens only in AllSave.
    ''' </summary>
    Public Sub InitSet()
        Try
            If gPath.Substring(gPath.Length - 1, 1) <> "\" Then
                gPath &= "\"
            End If

            If System.IO.File.Exists(gPath & gHomeDir & "\srv.xml") Then
                Me.DsServer.ReadXml(gPath & gHomeDir & "\srv.xml")
                ' A file without a domain table gets one with a single blank row. Without it, the
                ' read of row 0 just below would fail.
                If Me.DsServer.Tables("domain") Is Nothing Then
                    Me.DtDomain = New DataTable
                    Me.DtDomain.Columns.Add("name")
                    Me.DtDomain.TableName = "domain"
                    Me.DtDomain.Rows.Add("")
                    Me.DsServer.Tables.Add(Me.DtDomain)
                End If

                Me.txtDomain.Text = cEnc.DecryptString(Me.DsServer.Tables("domain").Rows(0).Item("name").ToString, ak)

                Me.txtFtpServer.Text = cEnc.DecryptString(Me.DsServer.Tables("ftp").Rows(0).Item("sv").ToString, ak)
                Me.txtFtpID.Text = cEnc.DecryptString(Me.DsServer.Tables("ftp").Rows(0).Item("nm").ToString, ak)
                Me.txtFtpPass.Text = cEnc.DecryptString(Me.DsServer.Tables("ftp").Rows(0).Item("ps").ToString, ak)
                ' A file without the ts column gets it with value 10, so the CDec conversion just
                ' below always has a value to parse.
                If Me.DsServer.Tables("ftp").Columns("ts") Is Nothing Then
                    Me.DsServer.Tables("ftp").Columns.Add("ts")
                    Me.DsServer.Tables("ftp").Rows(0).Item("ts") = 10
                End If
                Me.nmTimeSpan.Value = CDec(Me.DsServer.Tables("ftp").Rows(0).Item("ts").ToString)

                Me.cmbMySqlServer.Text = cEnc.DecryptString(Me.DsServer.Tables("sql").Rows(0).Item("sv").ToString, ak)
                Me.txtMySqlID.Text = cEnc.DecryptString(Me.DsServer.Tables("sql").Rows(0).Item("nm").ToString, ak)
                Me.txtMySqlPass.Text = cEnc.DecryptString(Me.DsServer.Tables("sql").Rows(0).Item("ps").ToString, ak)

                ' The svt, cdb, bdb and acdb columns are added blank when absent. Item("svt") on a
                ' missing column would throw, and the four reads further down need all of them.
                If Me.DsServer.Tables("sql").Columns("svt") Is Nothing Then
                    Me.DsServer.Tables("sql").Columns.Add("svt")
                    Me.DsServer.Tables("sql").Rows(0).Item("svt") = ""
                End If

                If Me.DsServer.Tables("sql").Columns("cdb") Is Nothing Then
                    Me.DsServer.Tables("sql").Columns.Add("cdb")
                    Me.DsServer.Tables("sql").Rows(0).Item("cdb") = ""
                End If

                If Me.DsServer.Tables("sql").Columns("bdb") Is Nothing Then
                    Me.DsServer.Tables("sql").Columns.Add("bdb")
                    Me.DsServer.Tables("sql").Rows(0).Item("bdb") = ""
                End If

                If Me.DsServer.Tables("sql").Columns("acdb") Is Nothing Then
                    Me.DsServer.Tables("sql").Columns.Add("acdb")
                    Me.DsServer.Tables("sql").Rows(0).Item("acdb") = ""
                End If

                Me.txtMySqlServer.Text = cEnc.DecryptString(Me.DsServer.Tables("sql").Rows(0).Item("svt").ToString, ak)
                Me.txtBukkenDB_C.Text = cEnc.DecryptString(Me.DsServer.Tables("sql").Rows(0).Item("cdb").ToString, ak)
                Me.txtBukkenDB.Text = cEnc.DecryptString(Me.DsServer.Tables("sql").Rows(0).Item("bdb").ToString, ak)
                Me.txtAccountDB.Text = cEnc.DecryptString(Me.DsServer.Tables("sql").Rows(0).Item("acdb").ToString, ak)

                ' Only the stored text "2" selects the second option. "1", blank (the default
                ' built in the else branch) or any other value selects the first.
                If Me.DsServer.Tables("ssl").Rows(0).Item("type").ToString = "2" Then
                    Me.rdbSSL2.Checked = True
                Else
                    Me.rdbSSL1.Checked = True
                End If

                ' Both branches set name to the same fixed host. Whatever host srv.xml held, the
                ' text box shows that fixed host after loading.
                If Me.DsServer.Tables("ssl").Columns("name") Is Nothing Then
                    Me.DsServer.Tables("ssl").Columns.Add("name")
                    Me.DsServer.Tables("ssl").Rows(0).Item("name") =
                        "fc.mivivio.ne.jp"
                Else
                    Me.DsServer.Tables("ssl").Rows(0).Item("name") = "fc.mivivio.ne.jp"
                End If
                Me.txtSslServer.Text = Me.DsServer.Tables("ssl").Rows(0).Item("name").ToString()

                Me.txtStaticPage.Text = cEnc.DecryptString(Me.DsServer.Tables("static").Rows(0).Item("path").ToString, ak)
            Else
                ' Without srv.xml, default tables are built in memory only. The file appears on
                ' disk once AllSave runs.
                Me.DtDomain = New DataTable
                Me.DtDomain.Columns.Add("name")
                Me.DtDomain.TableName = "domain"
                Me.DtDomain.Rows.Add("")
                Me.DsServer.Tables.Add(Me.DtDomain)

                Me.DsServer.Tables.Add(InitTable("ftp"))
                Me.DsServer.Tables.Add(InitTable("sql"))

                Me.DtSSL = New DataTable
                Me.DtSSL.Columns.Add("type")
                Me.DtSSL.Columns.Add("name")
                Me.DtSSL.TableName = "ssl"
                ' Type starts blank, which the load branch above would read as the first SSL
                ' option.
                Me.DtSSL.Rows.Add("", "fc.mivivio.ne.jp")
                Me.DsServer.Tables.Add(Me.DtSSL)

                Me.DtStatic = New DataTable
                Me.DtStatic.Columns.Add("path")
                Me.DtStatic.TableName = "static"
                ' The default path is stored encrypted, like the saved value, so the same decrypt
                ' step reads it after the first save.
                Me.DtStatic.Rows.Add(cEnc.EncryptString("/bukken", ak))
                Me.DsServer.Tables.Add(Me.DtStatic)

                Me.txtDomain.Text = ""
                Me.txtMySqlServer.Text = ""
                Me.txtBukkenDB_C.Text = ""
                Me.txtBukkenDB.Text = ""
                Me.txtAccountDB.Text = ""
                Me.txtSslServer.Text = "fc.mivivio.ne.jp"
                ' Requires the combo box to have at least one item. Index 0 on an empty list
                ' throws, and the Catch below then handles it.
                Me.cmbMySqlServer.SelectedIndex = 0
                Me.rdbSSL1.Checked = True
                Me.txtStaticPage.Text = "/bukken"
            End If


        Catch ex As Exception
            ' On failure the controls stay as far as they were filled, and the form remains open.
            Me.cLog.WriteLog("【エラー】【InitSet】" & ex.Message)
            MsgBox("初期処理中にエラーが発生しました。", MsgBoxStyle.Critical, "画面表示エラー")
        End Try
    End Sub

    Private Sub frmServer_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The form hides the form that owns it, so it expects to be shown with an owner.
        Owner.Hide()
    End Sub

    ''' <summary>
    ''' Builds a one-row table with untyped (String) columns, so the ts value 10 is stored as the
    ''' text "10". Only "sql" gets the four extra database columns; any other name gets just sv, nm,
    ''' ps and ts.
    ''' </summary>
    Private Function InitTable(ByVal arg As String) As DataTable
        Dim DT As New DataTable
        Try
            DT.Columns.Add("sv")
            DT.Columns.Add("nm")
            DT.Columns.Add("ps")
            DT.Columns.Add("ts")
            DT.TableName = arg
            If arg = "sql" Then
                DT.Columns.Add("svt")
                DT.Columns.Add("cdb")
                DT.Columns.Add("bdb")
                DT.Columns.Add("acdb")
                DT.Rows.Add("", "", "", 10, "", "", "", "")
            Else
                DT.Rows.Add("", "", "", 10)
            End If
            Return DT
        Catch ex As Exception
            Me.cLog.WriteLog("【エラー】【InitTable】" & ex.Message)
            ' Rethrows so that the caller's Catch in InitSet shows its error message.
            Throw ex
        End Try
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnSave.Click
        Call AllSave()
    End Sub


    ''' <summary>
    ''' Steps run in a fixed order. Controls are copied encrypted into DsServer, then ssl.ini
    ''' copies, PHP files from templates, srv.xml, marker files and dyn_srv.ini are written.
    ''' Validation comes last, so blank required fields are still saved, and InputCheck only decides
    ''' which label appears.
    ''' </summary>
    Public Sub AllSave()
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.DsServer.Tables("domain").Rows(0).Item("name") = cEnc.EncryptString(Me.txtDomain.Text, ak)

            Me.DsServer.Tables("ftp").Rows(0).Item("sv") = cEnc.EncryptString(Me.txtFtpServer.Text, ak)
            Me.DsServer.Tables("ftp").Rows(0).Item("nm") = cEnc.EncryptString(Me.txtFtpID.Text, ak)
            Me.DsServer.Tables("ftp").Rows(0).Item("ps") = cEnc.EncryptString(Me.txtFtpPass.Text, ak)
            ' The timer span is stored as a plain number, unlike the encrypted fields around it.
            Me.DsServer.Tables("ftp").Rows(0).Item("ts") = Me.nmTimeSpan.Value

            Me.DsServer.Tables("sql").Rows(0).Item("sv") = cEnc.EncryptString(Me.cmbMySqlServer.Text, ak)
            Me.DsServer.Tables("sql").Rows(0).Item("nm") = cEnc.EncryptString(Me.txtMySqlID.Text, ak)
            Me.DsServer.Tables("sql").Rows(0).Item("ps") = cEnc.EncryptString(Me.txtMySqlPass.Text, ak)

            Me.DsServer.Tables("sql").Rows(0).Item("svt") = cEnc.EncryptString(Me.txtMySqlServer.Text, ak)
            Me.DsServer.Tables("sql").Rows(0).Item("cdb") = cEnc.EncryptString(Me.txtBukkenDB_C.Text, ak)
            Me.DsServer.Tables("sql").Rows(0).Item("bdb") = cEnc.EncryptString(Me.txtBukkenDB.Text, ak)
            Me.DsServer.Tables("sql").Rows(0).Item("acdb") = cEnc.EncryptString(Me.txtAccountDB.Text, ak)

            ' The first option stores type 1 and writes "ssl=<host>" to all three ssl.ini copies.
            ' The second stores type 2 and writes "ssl=" with nothing after it. These 1 and 2
            ' values are what InitSet compares against "2".
            If Me.rdbSSL1.Checked = True Then
                Me.DsServer.Tables("ssl").Rows(0).Item("type") = 1
                cEnc.FileWrite(gPath & gHomeDir & "\work\p\settings\ssl.ini", "ssl=" & Me.txtSslServer.Text, False)
                cEnc.FileWrite(gPath & gHomeDir & "\work\s\settings\ssl.ini", "ssl=" & Me.txtSslServer.Text, False)
                cEnc.FileWrite(gPath & gHomeDir & "\" & secDir & "\settings\ssl.ini", "ssl=" & Me.txtSslServer.Text, False)
            Else
                Me.DsServer.Tables("ssl").Rows(0).Item("type") = 2
                cEnc.FileWrite(gPath & gHomeDir & "\work\p\settings\ssl.ini", "ssl=", False)
                cEnc.FileWrite(gPath & gHomeDir & "\work\s\settings\ssl.ini", "ssl=", False)
                cEnc.FileWrite(gPath & gHomeDir & "\" & secDir & "\settings\ssl.ini", "ssl=", False)
            End If
            ' The SSL host name is the one setting kept in srv.xml without encryption.
            Me.DsServer.Tables("ssl").Rows(0).Item("name") = Me.txtSslServer.Text

            '静的ページディレクトリ指定の設定
            Me.DsServer.Tables("static").Rows(0).Item("path") = cEnc.EncryptString(Me.txtStaticPage.Text, ak)

            '設定ファイル書き出し処理
            Dim wk_str As String = ""
            'my_connect.php 物件情報の設定
            wk_str = cEnc.FileRead(gPath & gHomeDir & "\connect\my_connect.php", False)
            ' The text-box server, when filled, wins over the combo box. For example, a blank text
            ' box and the combo text "db1" put "db1" into [[ %server% ]]. Replace swaps every
            ' occurrence, and a template without the placeholder comes through unchanged.
            If Me.txtMySqlServer.Text <> "" Then
                wk_str = Replace(wk_str, "[[ %server% ]]", Me.txtMySqlServer.Text)
            Else
                wk_str = Replace(wk_str, "[[ %server% ]]", Me.cmbMySqlServer.Text)
            End If

            wk_str = Replace(wk_str, "[[ %user% ]]", Me.txtMySqlID.Text)
            wk_str = Replace(wk_str, "[[ %password% ]]", Me.txtMySqlPass.Text)
            If Me.txtBukkenDB.Text <> "" Then
                wk_str = Replace(wk_str, "[[ %db_name_b% ]]", Me.txtBukkenDB.Text)
            Else
                ' A blank database name falls back to a prefix plus the login ID. ID "user1" gives
                ' "dreamb_user1"; the same rule gives "dreamc_user1" below.
                wk_str = Replace(wk_str, "[[ %db_name_b% ]]", "dreamb_" & Me.txtMySqlID.Text)
            End If
            If Me.txtBukkenDB_C.Text <> "" Then
                wk_str = Replace(wk_str, "[[ %db_name_c% ]]", Me.txtBukkenDB_C.Text)
            Else
                wk_str = Replace(wk_str, "[[ %db_name_c% ]]", "dreamc_" & Me.txtMySqlID.Text)
            End If
            ' The same filled text goes to five files. The two in the secure folder get the name
            ' my_connect_e.php.
            cEnc.FileWrite(gPath & gHomeDir & "\src\p\src\my_connect.php", wk_str, False)
            cEnc.FileWrite(gPath & gHomeDir & "\src\s\src\my_connect.php", wk_str, False)
            cEnc.FileWrite(gPath & gHomeDir & "\data\my_connect.php", wk_str, False)
            cEnc.FileWrite(gPath & gHomeDir & "\" & secDir & "\src\my_connect_e.php", wk_str, False)
            cEnc.FileWrite(gPath & gHomeDir & "\" & secDir & "\s\src\my_connect_e.php", wk_str, False)

            'my_connect_ac.php アカウント情報の設定
            wk_str = cEnc.FileRead(gPath & gHomeDir & "\connect\my_connect_ac.php", False)

            ' The account template uses the same server and user rules. Its database name falls
            ' back to "dreamac_" plus the login ID.
            If Me.txtMySqlServer.Text <> "" Then
                wk_str = Replace(wk_str, "[[ %server% ]]", Me.txtMySqlServer.Text)
            Else
                wk_str = Replace(wk_str, "[[ %server% ]]", Me.cmbMySqlServer.Text)
            End If
            wk_str = Replace(wk_str, "[[ %user% ]]", Me.txtMySqlID.Text)
            wk_str = Replace(wk_str, "[[ %password% ]]", Me.txtMySqlPass.Text)
            If Me.txtAccountDB.Text <> "" Then
                wk_str = Replace(wk_str, "[[ %db_name_ac% ]]", Me.txtAccountDB.Text)
            Else
                wk_str = Replace(wk_str, "[[ %db_name_ac% ]]", "dreamac_" & Me.txtMySqlID.Text)
            End If
            cEnc.FileWrite(gPath & gHomeDir & "\src\p\src\my_connect_ac.php", wk_str, False)
            ' The secure folder's my_connect.php receives this account-template text. The
            ' property-template text went to my_connect_e.php above.
            cEnc.FileWrite(gPath & gHomeDir & "\" & secDir & "\src\my_connect.php", wk_str, False)
            cEnc.FileWrite(gPath & gHomeDir & "\data\my_connect_ac.php", wk_str, False)

            '管理者用設定ファイル dream.ini.php
            wk_str = cEnc.FileRead(gPath & gHomeDir & "\connect\dream.ini.php", False)
            ' The admin ini template fills all three database names, each with the same blank-name
            ' fallback used above.
            If Me.txtMySqlServer.Text <> "" Then
                wk_str = Replace(wk_str, "[[ %server% ]]", Me.txtMySqlServer.Text)
            Else
                wk_str = Replace(wk_str, "[[ %server% ]]", Me.cmbMySqlServer.Text)
            End If
            wk_str = Replace(wk_str, "[[ %user% ]]", Me.txtMySqlID.Text)
            wk_str = Replace(wk_str, "[[ %password% ]]", Me.txtMySqlPass.Text)
            If Me.txtBukkenDB.Text <> "" Then
                wk_str = Replace(wk_str, "[[ %db_name_b% ]]", Me.txtBukkenDB.Text)
            Else
                wk_str = Replace(wk_str, "[[ %db_name_b% ]]", "dreamb_" & Me.txtMySqlID.Text)
            End If
            If Me.txtBukkenDB_C.Text <> "" Then
                wk_str = Replace(wk_str, "[[ %db_name_c% ]]", Me.txtBukkenDB_C.Text)
            Else
                wk_str = Replace(wk_str, "[[ %db_name_c% ]]", "dreamc_" & Me.txtMySqlID.Text)
            End If
            If Me.txtAccountDB.Text <> "" Then
                wk_str = Replace(wk_str, "[[ %db_name_ac% ]]", Me.txtAccountDB.Text)
            Else
                wk_str = Replace(wk_str, "[[ %db_name_ac% ]]", "dreamac_" & Me.txtMySqlID.Text)
            End If
            cEnc.FileWrite(gPath & gHomeDir & "\admin_page\lib\dream.ini.php", wk_str, False)
            '管理者用設定ファイル dream.ini.php

            Me.DsServer.WriteXml(gPath & gHomeDir & "\srv.xml")

            ' After srv.xml is written, the srv_check marker is removed and an empty fullupload
            ' marker is created. File.Create returns an open stream, and Dispose closes it so the
            ' file is not left locked.
            If System.IO.File.Exists(gPath & gHomeDir & "\" & gOrigDir & "\srv_check") Then
                System.IO.File.Delete(gPath & gHomeDir & "\" & gOrigDir & "\srv_check")
            End If
            If Not System.IO.File.Exists(gPath & gHomeDir & "\fullupload") Then
                System.IO.File.Create(gPath & gHomeDir & "\fullupload").Dispose()
            End If

            '動的転送のために、srv.xmlからdyn_srv.iniファイルを作成する
            Dim wk_content As String = ""
            Dim wk_domain As String = ""
            ' A blank or all-space domain falls back to the FTP server text. The test trims the
            ' text, but a non-blank domain is used untrimmed.
            If Me.txtDomain.Text.Trim <> "" Then
                wk_domain = Me.txtDomain.Text
            Else
                wk_domain = Me.txtFtpServer.Text
            End If
            wk_content = "[srv]" & vbCrLf
            wk_content &= "domain=""" & wk_domain & """" & vbCrLf
            wk_content &= "[pc]" & vbCrLf
            wk_content &= "detail=""http://" & wk_domain & "/c/p/detail.php?bn=""" & vbCrLf
            wk_content &= "[smf]" & vbCrLf
            wk_content &= "detail=""http://" & wk_domain & "/c/s/smf_det.php?bukken_no=""" & vbCrLf

            ' dyn_srv.ini is written only when acr.xml exists. It then gains an [account] section
            ' taken from row 0, column show, of that file's Create table.
            If System.IO.File.Exists(gPath & gHomeDir & "\acr.xml") Then
                Dim ds As New DataSet
                ds.ReadXml(gPath & gHomeDir & "\acr.xml")
                wk_content &= "[account]" & vbCrLf
                wk_content &= "account=" & ds.Tables("Create").Rows(0).Item("show").ToString & vbCrLf
                ds.Clear()
                ds.Dispose()
                ds = Nothing

                cEnc.FileWrite(gPath & "dyn_srv.ini", wk_content, False)
            End If

            ' Either label stays up until the first timer tick hides both.
            If InputCheck() Then
                Me.lblSaveEnd.Visible = True
                Me.Timer1.Start()
            Else
                Me.lblInputCheck.Visible = True
                Me.Timer1.Start()
            End If

        Catch ex As Exception
            Me.cLog.WriteLog("【エラー】【AllSave】" & ex.Message)
            MsgBox("データ保存エラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnCancel.Click
        ' Closes without saving, so edits made since the last save are not written to srv.xml.
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles LinkLabel1.LinkClicked
        Call VisitLink()
    End Sub

    Private Sub VisitLink()
        'Mivivioマイデスクへのリンク先
        Me.LinkLabel1.LinkVisited = True
        ' Opens the hosting portal in the default browser.
        ' Mono の Process.Start は URL を既定のブラウザに渡さない（.NET は渡す）ため、Mono ではデスクトップの xdg-open に渡す。
        If Type.GetType("Mono.Runtime") Is Nothing Then System.Diagnostics.Process.Start("https://mydesk.mivivio.ne.jp/mydesk/") Else System.Diagnostics.Process.Start("xdg-open", "https://mydesk.mivivio.ne.jp/mydesk/")
    End Sub

    ''' <summary>
    ''' Checks six required fields: FTP server, ID and password, plus database ID, password and
    ''' server combo. Each label is set red or back to normal, and the checks do not stop at the
    ''' first failure, so every blank field is marked. Domain, database names, SSL host and static
    ''' path are not required.
    ''' </summary>
    Private Function InputCheck() As Boolean
        InputCheck = True
        If Me.txtFtpServer.Text.Trim = "" Then
            Me.lblFtpServer.ForeColor = Color.Red
            InputCheck = False
        Else
            Me.lblFtpServer.ForeColor = SystemColors.ControlText
        End If
        If Me.txtFtpID.Text.Trim = "" Then
            Me.lblFtpID.ForeColor = Color.Red
            InputCheck = False
        Else
            Me.lblFtpID.ForeColor = SystemColors.ControlText
        End If
        If Me.txtFtpPass.Text.Trim = "" Then
            Me.lblFtpPass.ForeColor = Color.Red
            InputCheck = False
        Else
            Me.lblFtpPass.ForeColor = SystemColors.ControlText
        End If

        If Me.txtMySqlID.Text.Trim = "" Then
            Me.lblMySqlID.ForeColor = Color.Red
            InputCheck = False
        Else
            Me.lblMySqlID.ForeColor = SystemColors.ControlText
        End If
        If Me.txtMySqlPass.Text.Trim = "" Then
            Me.lblMySqlPass.ForeColor = Color.Red
            InputCheck = False
        Else
            Me.lblMySqlPass.ForeColor = SystemColors.ControlText
        End If
        If Me.cmbMySqlServer.Text.Trim = "" Then
            Me.lblMySqlServer.ForeColor = Color.Red
            InputCheck = False
        Else
            Me.lblMySqlServer.ForeColor = SystemColors.ControlText
        End If
    End Function

    ''' <summary>
    ''' Runs once per Start: it hides both result labels and stops itself.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.lblSaveEnd.Visible = False
        Me.lblInputCheck.Visible = False
        Me.Timer1.Stop()
    End Sub
End Class
