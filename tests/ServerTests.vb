Imports System.IO

Public Class ServerTests

    Private Shared Function Text(ByVal path As String) As String
        ' Unlike the helper in DesignTests, the path here is relative to the output folder, not to
        ' dyn.
        Return File.ReadAllText(Dir & path)
    End Function

    ' サーバ設定: 暗号化した srv.xml、三か所の ssl.ini、接続の php を書き、srv_check を消して fullupload と dyn_srv.ini を作る。
    ' 二度目は別の値で保存し直し、必須の欄が空なら不足の表示を出す。開き直すと保存した値が出る。
    <Fact>
    Public Sub ServerSettingsAreSavedReopenedAndChecked()
        Started()
        ' The marker is created first so the test can see that saving removes it.
        File.WriteAllText(Dir & "dyn/orig/srv_check", "")
        Dim reopened As String = "", missing As Boolean
        Using m As New frmMain
            Answering(Sub() Click(m, "frmMain_Shown"))
            ServerSaved(m, "dynhp-pass")
            Answering(Sub() Click(m, "btnServer_Click"),
                      CType(Sub(s As Form)
                                Dim sv As frmServer = DirectCast(s, frmServer)
                                ' The read-back is taken before anything is edited, so it shows
                                ' the values of the first save.
                                reopened = sv.txtFtpServer.Text & " " & sv.txtFtpID.Text & " " & sv.rdbSSL2.Checked
                                sv.txtFtpServer.Text = "ftp.example.jp"
                                sv.txtMySqlID.Text = "siteuser"
                                sv.rdbSSL1.Checked = True
                                ' An empty database password is what makes the missing-field label
                                ' appear. The assertions below still expect this second save to be
                                ' written, with the empty password in dream.ini.php.
                                sv.txtMySqlPass.Text = ""
                                sv.btnSave.PerformClick()
                                missing = sv.lblInputCheck.Visible
                                sv.Close()
                            End Sub, Action(Of Form)))
        End Using
        Assert.Equal("127.0.0.1 dynhp True", reopened)
        Assert.True(missing)
        Dim ds As New DataSet
        ds.ReadXml(Dir & "dyn/srv.xml")
        ' The host is stored encrypted with frmServer.ak, so reading it back needs the same key.
        Assert.Equal("ftp.example.jp", cEnc.DecryptString(ds.Tables("ftp").Rows(0)("sv").ToString, frmServer.ak))
        Assert.Equal("1", ds.Tables("ssl").Rows(0)("type").ToString)
        For Each p As String In {"work/p/settings", "work/s/settings", "secure/settings"}
            ' All three copies of ssl.ini are expected to start with the ssl= entry.
            Assert.StartsWith("ssl=", Text("dyn/" & p & "/ssl.ini"))
        Next
        Assert.Contains("$user = ""siteuser"";", Text("dyn/src/p/src/my_connect.php"))
        Assert.Contains("$db_name_c = ""dreamc_siteuser"";", Text("dyn/secure/src/my_connect_e.php"))
        Assert.Contains("$user = ""siteuser"";", Text("dyn/data/my_connect_ac.php"))
        Assert.Contains("$password = """";", Text("dyn/admin_page/lib/dream.ini.php"))
        Assert.Contains("domain=""ftp.example.jp""", Text("dyn_srv.ini"))
        Assert.False(File.Exists(Dir & "dyn/orig/srv_check"))
        Assert.True(File.Exists(Dir & "dyn/fullupload"))
    End Sub

    ' URL確認: srv.xml のホストからサイトの六つのアドレスを作り、設定が無ければ作れないと出す。
    <Fact>
    Public Sub UrlWindowShowsTheSiteAddresses()
        Started()
        Dim shown As New List(Of String)
        ' The same reader is used twice. The first call's four boxes come before any server
        ' settings and the second call's come after, which is why the assertions read index 0 and
        ' then Skip(4).
        Dim read = Sub(s As Form)
                       Dim u As frmURL = DirectCast(s, frmURL)
                       shown.AddRange({u.txtPC_K.Text, u.txtSMF.Text, u.txtAdmin.Text, u.txtPad.Text})
                       u.Close()
                   End Sub
        Using m As New frmMain
            Answering(Sub() Click(m, "frmMain_Shown"))
            Answering(Sub() Click(m, "btnURL_Click"), CType(read, Action(Of Form)))
            ServerSaved(m, "dynhp-pass")
            Answering(Sub() Click(m, "btnURL_Click"), CType(read, Action(Of Form)))
        End Using
        Assert.Equal("URLが生成できません。", shown(0))
        Assert.Equal({"http://127.0.0.1/c/p/search.php?c=0&j=0", "http://127.0.0.1/c/s/search.php?c=0",
                      "https://127.0.0.1/secure/admin_page/login.php", "https://127.0.0.1/secure/c/t/login.php"}, shown.Skip(4))
    End Sub

    ' サーバ設定の左下のリンクはホスティングのページをデスクトップの開き手に渡し、画面は開いたまま。
    <Fact>
    Public Sub PortalLinkLeavesTheServerWindowOpen()
        Started()
        Dim open As Boolean
        ' The type argument is given explicitly, because the lambda alone does not fix T as
        ' frmServer.
        Opened(Of frmServer)("btnServer_Click", Sub(sv)
                                                    CallPrivate(sv, "LinkLabel1_LinkClicked", sv.LinkLabel1, New LinkLabelLinkClickedEventArgs(sv.LinkLabel1.Links(0)))
                                                    ' Pumping once lets the click's effects settle
                                                    ' before the window and the link state are read.
                                                    Application.DoEvents()
                                                    open = sv.Visible AndAlso sv.LinkLabel1.LinkVisited
                                                End Sub)
        Assert.True(open)
    End Sub

    ' 圧縮設定はツールを -s で呼んで戻り、アップロードの画像はツールと zipup_dyn があればツールで送る（IFL があれば一枚ずつの FTP はしない）。
    <Fact>
    Public Sub ZipToolSettingsReturnAndTheUploadUsesTheTool()
        Started()
        Directory.CreateDirectory(Dir & "zipup_dyn")
        ' The IFL marker is expected to survive the upload, and any old success file is removed so
        ' only this run can create one.
        File.WriteAllText(Dir & "zipup_dyn/IFL", "")
        File.Delete(Dir & "zipup_dyn/success")
        Dim seen As List(Of String)
        Using m As New frmMain
            Answering(Sub() Click(m, "frmMain_Shown"))
            ' Opening the zip settings should raise no dialog and should not create the success
            ' file.
            Assert.Empty(Answering(Sub() Click(m, "btnZipSettings_Click")))
            Assert.False(File.Exists(Dir & "zipup_dyn/success"))
            ServerSaved(m, "dynhp-pass")
            m.rdbFull.Checked = True
            ' PageLoaded waits for the update page and closes it, so the upload's last dialog is
            ' the completion message.
            seen = Answering(Sub() Click(m, "btnUpload_Click"), PageLoaded())
        End Using
        ' The results are captured before the folder is deleted, so the folder is cleaned up even
        ' if an assertion below fails.
        Dim zipped As Boolean = File.Exists(Dir & "zipup_dyn/success"), ifl As Boolean = File.Exists(Dir & "zipup_dyn/IFL")
        Directory.Delete(Dir & "zipup_dyn", True)
        Assert.Equal("アップロード:アップロードが完了しました。", seen.Last())
        Assert.True(zipped)
        Assert.True(ifl)
        ' No per-file folder may appear on the site, which shows the images went through the tool
        ' and not one at a time over FTP.
        Assert.False(Directory.Exists(Site & "htdocs/bukken"))
    End Sub

    ' dyn_srv.ini が無い起動は srv.xml と acr.xml から書く。
    <Fact>
    Public Sub StartWritesDynSrvIniFromTheOldSettings()
        ServerReady()
        File.Delete(Dir & "dyn_srv.ini")
        Using m As New frmMain
            ' The empty list means regenerating the ini raises no dialog.
            Assert.Empty(Answering(Sub() Click(m, "frmMain_Shown")))
        End Using
        ' The whole ini is compared exactly, with CRLF line ends and a trailing newline, so any
        ' change in order or quoting fails.
        Assert.Equal("[srv]" & vbCrLf & "domain=""127.0.0.1""" & vbCrLf & "[pc]" & vbCrLf & "detail=""http://127.0.0.1/c/p/detail.php?bn=""" & vbCrLf &
                     "[smf]" & vbCrLf & "detail=""http://127.0.0.1/c/s/smf_det.php?bukken_no=""" & vbCrLf & "top=""""" & vbCrLf &
                     "[account]" & vbCrLf & "account=False" & vbCrLf, Text("dyn_srv.ini"))
    End Sub

    ' プログラム更新後の起動: 新しい雛形を写し、保存した値を新しい CSV に引き継ぎ、サーバ設定・各種設定・デザインを
    ' 画面を出さずに保存し直してから、更新を知らせて印を消し、再起動する。再起動は別の AppDomain で試し、そこでは
    ' 起動したアセンブリが無いので Application.Restart が NotSupportedException で止まる（テストの実行を再起動しない）。
    <Fact>
    Public Sub StartAfterAnUpdateMergesRegeneratesAndRestarts()
        Started()
        Dim csv As String = Dir & "dyn/work/p/settings/cond_base_settings.csv"
        ' Only the pricef value is rewritten in the working CSV, so the test can see that this
        ' saved value is carried into the release CSV.
        File.WriteAllText(csv, System.Text.RegularExpressions.Regex.Replace(File.ReadAllText(csv), """pricef"",""[^""]*""", """pricef"",""40000/80000"""))
        File.WriteAllText(Dir & "dyn/orig/update", "")
        ' common.css is deleted so its reappearance shows that the design was regenerated.
        File.Delete(Dir & "dyn/work/p/css/common.css")
        Dim domain As AppDomain = AppDomain.CreateDomain("update", Nothing, New AppDomainSetup With {.ApplicationBase = Dir})
        ' The result comes back as a string through the domain's data, which crosses the domain
        ' boundary.
        domain.DoCallBack(AddressOf StartInThisDomain)
        Dim outcome As String = CStr(domain.GetData("outcome"))
        AppDomain.Unload(domain)
        ' The outcome is the title of the first dialog followed by the name of the innermost
        ' exception.
        Assert.Equal("システム更新|NotSupportedException", outcome)
        Assert.False(File.Exists(Dir & "dyn/orig/update"))
        Assert.Contains("""pricef"",""40000/80000""", Text("dyn/release/p/settings/cond_base_settings.csv"))
        Assert.Contains("<option value=""80000""", Text("dyn/work/p/parts/left_cond_base_set0.txt"))
        Assert.True(File.Exists(Dir & "dyn/work/p/css/common.css"))
        Assert.True(File.Exists(Dir & "dyn/work/p/settings/ssl.ini"))
        Assert.False(File.Exists(Dir & "dyn/work/p/settings/cond_base_settings_temp.csv"))
    End Sub

    ''' <summary>
    ''' The method is Shared, so DoCallBack can run it in the other domain without carrying an
    ''' instance across.
    ''' </summary>
    Private Shared Sub StartInThisDomain()
        Dim outcome As String = ""
        Using m As New frmMain
            Try
                Answering(Sub() Click(m, "frmMain_Shown"), CType(Sub(f As Form)
                                                                     ' The first dialog's title is recorded before OK is
                                                                     ' pressed.
                                                                     outcome = f.Text
                                                                     DirectCast(FindControl(f, "OK"), Button).PerformClick()
                                                                 End Sub, Action(Of Form)))
            Catch ex As Exception
                ' GetBaseException unwraps the TargetInvocationException from CallPrivate to reach
                ' the exception that stopped the start.
                outcome &= "|" & ex.GetBaseException().GetType().Name
            End Try
        End Using
        ' The outcome is stored in this domain's data so the test can read it with GetData before
        ' unloading.
        AppDomain.CurrentDomain.SetData("outcome", outcome)
    End Sub

End Class
