Imports System.IO
Imports System.Text

''' <summary>
''' Runs uploads from the main form and checks both the local export files and the files that reach
''' the site folder Site. The main form is shown and the server settings are saved before each
''' upload. The upload click then answers dialogs in order, including the page that reports the web
''' database update. The date files under dyn/date record whether an upload finished, so they are
''' checked as well as the sent files.
''' </summary>
Public Class UploadTests

    Private Function Upload(ByVal f As frmMain, ParamArray answers() As Object) As List(Of String)
        ' Clicks the upload button and returns the window titles and messages, with answers given
        ' in order.
        Return Answering(Sub() Click(f, "btnUpload_Click"), answers)
    End Function

    ''' <summary>
    ''' This reads a file from the folder that stands for the site, which receives the uploads.
    ''' </summary>
    Private Function Sent(ByVal path As String) As String
        Return File.ReadAllText(Site & path)
    End Function

    ' 全ての情報: CSV と設定ファイルを書き出して FTP でサイトの各フォルダへ送り、Web データベースの
    ' 更新ページが OK を返すと画像を送り、lastupload を書いて fullupload を消す。
    <Fact>
    Public Sub FullUploadSendsTheSiteAndTheImages()
        Started()
        Directory.CreateDirectory(Dir & "System")
        ' The INI is written as Shift_JIS so that its line title is read correctly and appears in
        ' dyn.ini.
        File.WriteAllText(Dir & "System/SysCfg.ini", "[Area]" & vbCrLf & "TrainNm=""路線""" & vbCrLf, Encoding.GetEncoding("shift_jis"))
        ' The double quote in the comment is expected to be sent as &quot; in images.csv.
        Sql("UPDATE 画像マスタ SET コメント = '外観""南側' WHERE ID = 1")
        ' This search condition row is what produces the year-based SQL fragment checked in
        ' search_set.csv.
        Sql("INSERT INTO SearchConditions VALUES (3, 1, 10, '西暦築年月', '', '5', '', '', '築年数')")
        Using f As New frmMain
            Answering(Sub() Click(f, "frmMain_Shown"))
            ' The server settings are saved with the correct password so that the FTP login
            ' succeeds.
            ServerSaved(f, "dynhp-pass")
            f.rdbFull.Checked = True
            Assert.Equal({"Webデータベース更新", "アップロード:アップロードが完了しました。"}, Upload(f, PageLoaded()))
        End Using
        ' The INI is removed once the upload is done.
        File.Delete(Dir & "System/SysCfg.ini")
        Assert.Contains("""101""", File.ReadAllText(Dir & "dyn/data/bukken.csv"))
        Assert.Contains("""101""", Sent("secure/c/import/bukken.csv"))
        Assert.Contains("""外観&quot;南側""", Sent("secure/c/import/images.csv"))
        Assert.Contains("INTERVAL -6 YEAR) AS CHAR), '%Y/%m')", Sent("secure/c/import/search_set.csv"))
        Assert.Contains("$user = ""dbuser"";", Sent("secure/admin_page/lib/dream.ini.php"))
        Assert.Contains("[slidetoggle]" & vbCrLf & "slidetoggleopen=True", Sent("htdocs/c/s/settings/dyn.ini"))
        Assert.Contains("linetitle=""路線""" & vbCrLf & "stationtitle=""駅""", Sent("htdocs/c/p/settings/dyn.ini"))
        Assert.Contains("show=True", Sent("htdocs/c/p/settings/map.ini"))
        For Each p As String In {"secure/c/settings/link.ini", "secure/c/import/my_connect.php", "htdocs/c/p/src/my_connect.php",
                                 "htdocs/c/s/src/my_connect_ac.php", "htdocs/bukken/4", "htdocs/bukken/kaiin/2"}
            Assert.True(File.Exists(Site & p), p)
        Next
        Assert.True(File.Exists(Dir & "dyn/date/lastupload"))
        Assert.False(File.Exists(Dir & "dyn/fullupload"))
    End Sub

    ' 物件データ＋画像のみ: 更新日の設定と取り込みデータだけを送る。前回のアップロードの後で非公開に
    ' した物件は bukken_del.csv に出て、二度目からは rollback も書く。
    <Fact>
    Public Sub DataOnlyUploadSendsTheDataAndTheDeletions()
        Started()
        Using f As New frmMain
            Answering(Sub() Click(f, "frmMain_Shown"))
            ServerSaved(f, "dynhp-pass")
            f.rdbData.Checked = True
            ' The first upload records the date against which the next upload's changes are
            ' judged.
            Upload(f, PageLoaded())
            ' The future edit date makes property 101 count as changed after the last upload.
            Sql("UPDATE T_取扱物件 SET HP公開 = 0, 編集日 = '2099-01-01 00:00:00' WHERE 物件番号 = 101")
            Assert.Equal({"Webデータベース更新", "アップロード:アップロードが完了しました。"}, Upload(f, PageLoaded()))
        End Using
        Assert.Contains("""101""" & vbCrLf, Sent("secure/c/import/bukken_del.csv"))
        Assert.Contains("update=", Sent("htdocs/c/s/settings/update.ini"))
        Assert.True(File.Exists(Site & "htdocs/c/s/parts/updatedate.txt"))
        ' A data-only upload does not send the PC source folder.
        Assert.False(Directory.Exists(Site & "htdocs/c/p/src"))
        ' rollback exists only after this second upload.
        Assert.True(File.Exists(Dir & "dyn/date/rollback"))
    End Sub

    ' ローカルに出力する: dyn_export に書き出し、サイトへ写す前は更新ページが NG（未完了の知らせ）、
    ' 写した後は OK で lastupload を書く。出力フォルダを開いても（はい）先へ進む。
    <Fact>
    Public Sub LocalExportThenTheWebDatabaseStepAnswersByTheSentData()
        Started()
        Using f As New frmMain
            Answering(Sub() Click(f, "frmMain_Shown"))
            ServerSaved(f, "dynhp-pass")
            f.rdbLocal.Checked = True
            ' "No" declines to open the export folder. The update page then answers NG, because
            ' the site has not received the exported files.
            Dim seen = Upload(f, "No", "OK", "Yes", PageLoaded())
            ' This removes CR so that the message compares the same whatever line ending is used.
            Assert.Equal("Webデータベース更新:Webデータベース更新が完了していません。" & vbLf & "アップロードしたデータはホームページに反映されません。", seen.Last().Replace(vbCr, ""))
            Assert.False(File.Exists(Dir & "dyn/date/lastupload"))
            For Each d As String In {"secure/admin_page", "htdocs/c", "secure/c", "secure/c/import", "htdocs/c/p", "htdocs/c/s"}
                Assert.True(Directory.Exists(Dir & "dyn_export/" & d), d)
            Next
            ' Copying the export into Site plays the part of moving the files to the server by
            ' hand.
            My.Computer.FileSystem.CopyDirectory(Dir & "dyn_export", Site, True)
            ' 出力フォルダを開く（はい）と、デスクトップに開かせて外部ツールの待機へ進む
            seen = Upload(f, "Yes", "OK", "Yes", PageLoaded())
            Assert.Equal("アップロード待機", seen(1).Split(":"c)(0))
            Assert.Equal("Webデータベース更新:Webデータベースの更新が完了しました。", seen.Last())
        End Using
        Assert.True(File.Exists(Dir & "dyn/date/lastupload"))
    End Sub

    ' アップロードはサーバ設定が無いと始まらず、FTP に入れなければ失敗を知らせて日付を進めない。
    <Fact>
    Public Sub UploadStopsWithoutSettingsAndFailsOnAWrongPassword()
        Started()
        Using f As New frmMain
            Answering(Sub() Click(f, "frmMain_Shown"))
            ' With no server settings, the upload stops before any CSV is exported.
            Assert.Equal("出力中止:サーバ設定が不足しています。" & vbLf & "出力を中止しました。", Upload(f).Single().Replace(vbCr, ""))
            Assert.False(File.Exists(Dir & "dyn/data/bukken.csv"))
            ServerSaved(f, "wrong")
            ' The wrong password makes the FTP step fail, so lastupload is not written.
            Assert.Equal("アップロード:更新データのアップロードがキャンセルされたか、または失敗しました。", Upload(f).Single())
        End Using
        Assert.False(File.Exists(Dir & "dyn/date/lastupload"))
    End Sub

End Class
