' Runs the upload button's whole export and publish sequence. It first checks that server settings
' are complete, then reads property rows and master tables from the local OleDb database into CSV
' files under dyn\data. Next it builds ini, csv, HTML and PHP setting files for the release,
' secure and admin trees from XML settings and templates, and finally runs either a local export
' or an FTP transfer, a web database sync dialog and an image upload. A single connection, cn,
' serves every query until it is closed just before the transfer step, and the XML datasets ac,
' sToMail and sName stay in scope because later steps reuse them. The time captured in dtNow
' before extraction is saved as the last-upload time only after the sync or upload succeeds, so
' the next run extracts records edited after that moment.
Imports System.IO
Imports System.Data.OleDb


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every Exit Sub below sits inside the outer Try, so each early return still passes through
    ''' the outer Finally, which closes cn when it is set and puts the cursor back to default.
    ''' </summary>
    Private Sub btnUpload_Click(sender As Object, e As EventArgs) Handles btnUpload.Click
        Dim cn As OleDbConnection = Nothing
        ' The property query is built here and then reused: the copy for the second table is made
        ' by text replacement, so the filter is written only once.
        Dim sSQL As String = ""
        Dim bRtn As Boolean = True

        Me.Cursor = Cursors.WaitCursor

        ' Opened before the Try block. Every query below shares this connection until it is closed
        ' before the transfer, and the image step opens it again separately.
        cn = clsDB.OpenDB(False)

        Try

            '===========================
            '転送設定確認
            '===========================
            Dim bNoSV As Boolean = False

            ' If the srv_check marker file is present, the export stops before any output file is
            ' deleted or written. The user is asked to re-save the settings screens first.
            If System.IO.File.Exists(gPath + "dyn\orig\srv_check") = True Then

                MsgBox("システムが更新されました。" + vbNewLine +
                        "[デザイン][各種設定][サーバ設定]を保存し直してください。" + vbNewLine +
                        "各設定を保存し直すことにより、更新内容が反映されます。", MsgBoxStyle.Exclamation, "出力中止")
                Exit Sub
            End If

            ' Both the ftp and the sql tables must exist in srv.xml, and so must a first column in
            ' the ssl table, each with at least one row. A missing table or row throws, and the
            ' rethrow reaches the outer handler, which tells the user to re-save the settings.
            ' Only the stored strings are tested for emptiness here. They are decrypted later with
            ' frmServer.ak.
            If System.IO.File.Exists(gPath & "dyn\srv.xml") Then
                Dim dsChk As New DataSet
                Try
                    dsChk.ReadXml(gPath & "dyn\srv.xml")

                    'FTP設定NG判定
                    If dsChk.Tables("ftp").Rows(0).Item("sv").ToString = "" Or
                        dsChk.Tables("ftp").Rows(0).Item("nm").ToString = "" Or
                        dsChk.Tables("ftp").Rows(0).Item("ps").ToString = "" Or
                        dsChk.Tables("sql").Rows(0).Item("sv").ToString = "" Or
                        dsChk.Tables("sql").Rows(0).Item("nm").ToString = "" Or
                        dsChk.Tables("sql").Rows(0).Item("ps").ToString = "" Or
                        dsChk.Tables("ssl").Rows(0).Item(0).ToString = "" Then

                        ' One empty field out of the seven is enough to block the export.
                        bNoSV = True
                    End If

                Catch ex As Exception
                    Throw ex
                Finally
                    ' Runs whether the check passes or throws, so the dataset is released before
                    ' the error reaches the outer handler.
                    dsChk.Clear()
                    dsChk.Dispose()
                    dsChk = Nothing
                End Try
            Else
                ' A missing srv.xml is treated the same as incomplete settings, so every later
                ' block that reads srv.xml can rely on the file having existed at this point.
                bNoSV = True
            End If

            If bNoSV = True Then
                MsgBox("サーバ設定が不足しています。" + vbNewLine +
                        "出力を中止しました。", MsgBoxStyle.Exclamation, "出力中止")
                Exit Sub
            End If

            '前回FTPアップロード完了日時？
            Dim dtLastUp As DateTime
            ' dtLastUp chooses between a full extract and an incremental one. Assigning Nothing to
            ' a DateTime gives DateTime.MinValue, so every later `dtLastUp <> Nothing` test is
            ' false and a full extract runs when the file is missing or empty. If CDate cannot
            ' parse the stored text, it throws into the outer handler.
            If System.IO.File.Exists(gPath + "dyn\date\lastupload") = True Then
                Dim sLastUp As String = cEnc.FileRead(gPath + "dyn\date\lastupload", False)
                If sLastUp <> "" Then

                    'rollback有りの場合、更新抽出も前チェックに戻す
                    If System.IO.File.Exists(gPath + "dyn\date\rollback") = True Then
                        ' Trace: after the first successful run, only lastupload exists, because
                        ' rollback is written only when lastupload already existed. The second run
                        ' therefore uses the fixed constant timestamp in the Else branch as its
                        ' bound. Once that run succeeds, rollback exists, and from then on the
                        ' stored last-upload time is used.
                        dtLastUp = CDate(sLastUp)
                    Else
                        dtLastUp = CDate("2012/06/01 00:00:00")
                    End If

                Else
                    dtLastUp = Nothing
                End If
            Else
                dtLastUp = Nothing
            End If


            ' Captured before any query runs and saved as lastupload only on success. Rows whose
            ' edit time is later than this moment, including edits made while the upload runs,
            ' therefore meet the `編集日 >` filter on the next run.
            Dim dtNow As DateTime


            '現在時刻取得
            dtNow = Now


            '通常転送確認
            Dim bMirror = True

            ' ModifierKeys is read while the click is handled, so the user must hold both Ctrl and
            ' Alt as they click. The dialog defaults to No (Button2), and No cancels the whole
            ' export. bMirror is later passed to LoadFtp and to both LoadFtpImg calls.
            If (System.Windows.Forms.Control.ModifierKeys And Keys.Control) = Keys.Control And
                 (System.Windows.Forms.Control.ModifierKeys And Keys.Alt) = Keys.Alt Then

                If MessageBox.Show("通常転送モードでアップロードします。" + vbNewLine +
                                    "ミラーリングアップロードより時間がかかります。" + vbNewLine +
                                    "続行しますか？", "転送方式確認", MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                    bMirror = False

                Else

                    Exit Sub

                End If

            End If

            '対象格納フォルダ全削除
            File.Delete(gPath & "dyn\data\bukken.csv")
            ' The four property CSVs are deleted before anything is written, and File.Delete does
            ' not throw for a file that is absent. The writers below are created lazily, so a file
            ' whose section produced no rows stays absent instead of holding stale data from an
            ' earlier run.
            File.Delete(gPath & "dyn\data\images.csv")
            File.Delete(gPath & "dyn\data\latlng.csv")
            File.Delete(gPath & "dyn\data\syohiyou.csv")


            'CSV書込みオブジェクト
            Dim wr As CsvWrite = Nothing
            ' Each writer stays Nothing until the first row that needs it. The Finally below
            ' disposes only the writers that were actually created.
            Dim wri As CsvWrite = Nothing
            Dim wrl As CsvWrite = Nothing
            Dim wrs As CsvWrite = Nothing


            Try

                'DataTable
                Dim dt As DataTable = Nothing
                ' Per-property tables are refilled and disposed on every loop pass, so each one
                ' holds the rows of one property at most.
                Dim dtIm As DataTable = Nothing
                Dim dtLa As DataTable = Nothing
                Dim dtSy As DataTable = Nothing


                'Row
                Dim dr As DataRow

                '================================
                '物件基本テーブル
                '================================

                sSQL = "SELECT * FROM T_取扱物件 LEFT OUTER JOIN 緯度経度マスタ ON T_取扱物件.物件番号 = 緯度経度マスタ.物件ID " +
                                "WHERE HP公開 = true AND 物件分類 < 3 AND 公開オプション <> 3"

                '更新データ抽出
                If dtLastUp <> Nothing Then
                    ' This filter is added only for an incremental run. The time goes inside Jet
                    ' #...# delimiters, formatted with a 24-hour clock as year/month/day
                    ' hour:minute:second. The base WHERE keeps rows with HP公開 true, 物件分類 below 3
                    ' and 公開オプション other than 3, and the deletion query below selects exactly the
                    ' opposite set.
                    sSQL += " AND 編集日 > #" + dtLastUp.ToString("yyyy/MM/dd HH:mm:ss") + "#"
                End If

                '取扱
                dt = clsDB.GetDataFromSql(cn, sSQL)

                ' Replace changes every occurrence of the table name, including the qualifier in
                ' the JOIN ON clause, so the second query joins 緯度経度マスタ against T_不要物件 with the
                ' same publish and date filters.
                sSQL = Replace(sSQL, "T_取扱物件", "T_不要物件")

                '不要
                dt.Merge(clsDB.GetDataFromSql(cn, sSQL))

                ' Merge has already been called on dt before this test. From here on, the rows
                ' from both tables are handled as one list.
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        'オブジェクト生成
                        wr = New CsvWrite(gPath & "dyn\data\bukken.csv", False)
                        ' Each property produces one bukken line and, when matching data exists,
                        ' an images line, a latlng line and a syohiyou line. That means three
                        ' extra queries per property: one for images and two for fees.
                        For Each dr In dt.Rows

                            '書込み
                            wr.write(CreateBukkenLine(dr, cn))

                            '画像マスタ
                            dtIm = clsDB.GetDataFromSql(cn, "SELECT * FROM 画像マスタ WHERE 物件番号 = " + dr.Item("物件番号").ToString())
                            ' Only properties with at least one image row write to images.csv.
                            ' CreateImagesLine receives the whole per-property table and returns
                            ' text for a single write call.
                            If dtIm IsNot Nothing Then
                                If dtIm.Rows.Count > 0 Then

                                    'オブジェクト生成
                                    If wri Is Nothing Then
                                        wri = New CsvWrite(gPath & "dyn\data\images.csv", False)
                                    End If

                                    '書込み
                                    wri.write(CreateImagesLine(dtIm))
                                End If
                            End If
                            dtIm.Clear()
                            dtIm.Dispose()
                            dtIm = Nothing

                            '緯度経度
                            If dr.Item("ID").ToString <> "" Then

                                'オブジェクト生成
                                If wrl Is Nothing Then
                                    wrl = New CsvWrite(gPath & "dyn\data\latlng.csv", False)
                                End If

                                '書込み
                                wrl.write(CreateLatLngLine(dr))
                            End If

                            '諸費用
                            dtSy = clsDB.GetDataFromSql(cn, "SELECT * FROM T_取扱物件諸費用 WHERE 物件番号 = " + dr.Item("物件番号").ToString() + " ORDER BY 表示順 ASC")
                            ' Fee rows from both tables are merged after the T_取扱物件諸費用 rows, and
                            ' each query is ordered by 表示順 before the merge. CreateSyohiyouLine
                            ' receives the combined table.
                            dtSy.Merge(clsDB.GetDataFromSql(cn, "SELECT * FROM T_不要物件諸費用 WHERE 物件番号 = " + dr.Item("物件番号").ToString() + " ORDER BY 表示順 ASC"))
                            If dtSy IsNot Nothing Then
                                If dtSy.Rows.Count > 0 Then
                                    'オブジェクト生成
                                    If wrs Is Nothing Then
                                        wrs = New CsvWrite(gPath & "dyn\data\syohiyou.csv", False)
                                    End If
                                    '書込み
                                    wrs.write(CreateSyohiyouLine(dtSy))
                                End If
                            End If
                            dtSy.Clear()
                            dtSy.Dispose()
                            dtSy = Nothing


                        Next
                    End If
                End If


                ' Released only after the loop finishes. The per-row tables have already been
                ' disposed inside the loop.
                dt.Clear()
                dt.Dispose()
                dt = Nothing

            Catch ex As Exception
                Throw ex
            Finally
                ' Runs even when a row throws partway through, so every writer opened so far is
                ' disposed before the exception moves on.
                If wr IsNot Nothing Then
                    wr.Dispose()
                End If
                'オブジェクト破棄
                If wri IsNot Nothing Then
                    wri.Dispose()
                End If
                If wrl IsNot Nothing Then
                    wrl.Dispose()
                End If
                If wrs IsNot Nothing Then
                    wrs.Dispose()
                End If
            End Try


            '****************************************
            '非公開物件テーブル
            '****************************************

            File.Delete(gPath & "dyn\data\bukken_del.csv")

            ' The deletion list is built only for incremental runs. On a full extract,
            ' bukken_del.csv stays deleted. The first two queries select rows that are now outside
            ' the publish filter and were edited after dtLastUp, and the third takes entries from
            ' the deletion history removed after dtLastUp.
            If dtLastUp <> Nothing Then
                Try

                    'DataTable
                    Dim dt As DataTable
                    Dim dt2 As DataTable

                    dt = clsDB.GetDataFromSql(cn, "SELECT 物件番号 FROM T_取扱物件 WHERE " +
                                                    "(HP公開 <> true OR 物件分類 >= 3 OR 公開オプション = 3) AND " +
                                                    "編集日 > #" + dtLastUp.ToString("yyyy/MM/dd HH:mm:ss") + "#")

                    dt.Merge(clsDB.GetDataFromSql(cn, "SELECT 物件番号 FROM T_不要物件 WHERE " +
                                                    "(HP公開 <> true OR 物件分類 >= 3 OR 公開オプション = 3) AND " +
                                                    "編集日 > #" + dtLastUp.ToString("yyyy/MM/dd HH:mm:ss") + "#"))
                    dt2 = clsDB.GetDataFromSql(cn, "SELECT 物件番号 FROM 物件削除履歴 WHERE " +
                                                    "削除日 > #" + dtLastUp.ToString("yyyy/MM/dd HH:mm:ss") + "#")

                    ' The file is written when either source has rows, and CreateBukkenDelLine
                    ' receives both tables together.
                    If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Or
                        (dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0) Then

                        Dim wrd As CsvWrite = New CsvWrite(gPath & "dyn\data\bukken_del.csv", False)

                        Try
                            wrd.write(CreateBukkenDelLine(dt, dt2))

                        Catch ex As Exception
                            Throw ex
                        Finally
                            wrd.Dispose()
                        End Try

                    End If

                    dt.Clear()
                    dt.Dispose()
                    dt = Nothing
                    dt2.Clear()
                    dt2.Dispose()
                    dt2 = Nothing

                Catch ex As Exception
                    Throw ex
                Finally

                End Try
            End If

            ' The same pattern applies to every master section below: delete the output, query,
            ' and write only when rows exist. A master table with no rows therefore leaves no file
            ' at all.
            File.Delete(gPath & "dyn\data\ensen.csv")
            File.Delete(gPath & "dyn\data\eki.csv")

            '============================
            '沿線マスタ
            '============================

            Try

                'DataTable
                Dim dt As DataTable = Nothing
                Dim dt2 As DataTable = Nothing

                '--------------
                '沿線
                '--------------
                dt = clsDB.GetDataFromSql(cn, "SELECT * FROM 沿線マスタ ORDER BY 沿線番号 ASC")
                ' Lines are ordered by 沿線番号, and CreateEnsenLine receives the whole table at once.
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        'CSV書込みオブジェクト
                        Dim wre As CsvWrite = Nothing
                        wre = New CsvWrite(gPath & "dyn\data\ensen.csv", False)
                        Try
                            '書込み
                            wre.write(CreateEnsenLine(dt))
                        Catch ex As Exception
                            Throw ex
                        Finally
                            wre.Dispose()
                        End Try
                    End If
                End If
                dt.Clear()
                dt.Dispose()
                dt = Nothing


                '--------------
                '駅
                '--------------
                dt2 = clsDB.GetDataFromSql(cn, "SELECT * FROM 駅名マスタ ORDER BY 沿線番号 ASC, 駅番号 ASC")
                ' Stations are ordered by line and then by station number, which keeps all the
                ' stations of one line next to each other in eki.csv.
                If dt2 IsNot Nothing Then
                    If dt2.Rows.Count > 0 Then
                        'CSV書込みオブジェクト
                        Dim wre As CsvWrite = Nothing
                        wre = New CsvWrite(gPath & "dyn\data\eki.csv", False)
                        Try
                            '書込み
                            wre.write(CreateEkiLine(dt2))
                        Catch ex As Exception
                            Throw ex
                        Finally
                            wre.Dispose()
                        End Try
                    End If
                End If
                dt2.Clear()
                dt2.Dispose()
                dt2 = Nothing


            Catch ex As Exception
                Throw ex
            Finally

            End Try


            '============================
            '間取りマスタ
            '============================

            File.Delete(gPath & "dyn\data\madori.csv")

            'かならず抽出
            Try
                'DataTable
                Dim dt As DataTable = Nothing


                '2・3を分けない。ユーザー設計に完全委任
                dt = clsDB.GetDataFromSql(cn, "SELECT * FROM B_間取マスタ ORDER BY 表示順 ASC")
                ' Every row of the layout master is exported in 表示順 order, with no filtering by
                ' type.
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        'CSV書込みオブジェクト
                        Dim wrm As CsvWrite = Nothing
                        wrm = New CsvWrite(gPath & "dyn\data\madori.csv", False)
                        Try
                            '書込み
                            wrm.write(CreateMadoriLine(dt))
                        Catch ex As Exception
                            Throw ex
                        Finally
                            wrm.Dispose()
                        End Try
                    End If
                End If
                dt.Clear()
                dt.Dispose()
                dt = Nothing

            Catch ex As Exception
                Throw ex
            Finally

            End Try


            '============================
            'Category＆Trait
            '============================

            File.Delete(gPath + "dyn\data\category.csv")
            File.Delete(gPath + "dyn\data\trait.csv")
            'かならず抽出
            Try

                'DataTable
                Dim dt As DataTable = Nothing
                Dim dt2 As DataTable = Nothing

                ' Categories are sorted by Syubetu and then Sort_no. trait.csv below uses the same
                ' Syubetu-first order, followed by Category_no.
                dt = clsDB.GetDataFromSql(cn, "SELECT * FROM Category ORDER BY Syubetu ASC, Sort_no ASC")
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        'CSV書込みオブジェクト
                        Dim wre As CsvWrite = Nothing
                        wre = New CsvWrite(gPath & "dyn\data\category.csv", False)
                        Try
                            '書込み
                            wre.write(CreateCategoryLine(dt))
                        Catch ex As Exception
                            Throw ex
                        Finally
                            wre.Dispose()
                        End Try
                    End If
                End If
                dt.Clear()
                dt.Dispose()
                dt = Nothing


                ' Traits are sorted by Syubetu, Category_no and Trait_no, so the traits of one
                ' category are grouped in category order.
                dt2 = clsDB.GetDataFromSql(cn, "SELECT * FROM Trait ORDER BY Syubetu ASC, Category_no ASC, Trait_no ASC")
                If dt2 IsNot Nothing Then
                    If dt2.Rows.Count > 0 Then
                        'CSV書込みオブジェクト
                        Dim wre As CsvWrite = Nothing
                        wre = New CsvWrite(gPath & "dyn\data\trait.csv", False)
                        Try
                            '書込み
                            wre.write(CreateTraitLine(dt2))
                        Catch ex As Exception
                            Throw ex
                        Finally
                            wre.Dispose()
                        End Try
                    End If
                End If
                dt2.Clear()
                dt2.Dispose()
                dt2 = Nothing

            Catch ex As Exception
                Throw ex
            Finally

            End Try


            '============================
            'Recommend
            '============================

            File.Delete(gPath + "dyn\data\recommend.csv")
            'かならず抽出
            Try

                'DataTable
                Dim dt As DataTable = Nothing

                ' Recommend rows are exported in Sort_no order as a single write.
                dt = clsDB.GetDataFromSql(cn, "SELECT * FROM Recommend ORDER BY Sort_no")
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        'CSV書込みオブジェクト
                        Dim wre As CsvWrite = Nothing
                        wre = New CsvWrite(gPath & "dyn\data\recommend.csv", False)
                        Try
                            '書込み
                            wre.write(CreateRecommendLine(dt))
                        Catch ex As Exception
                            Throw ex
                        Finally
                            wre.Dispose()
                        End Try
                    End If
                End If
                dt.Clear()
                dt.Dispose()
                dt = Nothing

            Catch ex As Exception
                Throw ex
            Finally

            End Try

            '============================
            'SearchSet
            '============================

            File.Delete(gPath + "dyn\data\search_set.csv")
            'かならず抽出
            Try

                ' CreateSearchLine takes no connection argument. An empty result skips writing, so
                ' search_set.csv stays deleted.
                Dim strData As String = CreateSearchLine()

                If strData <> "" Then
                    Dim wrSearch As CsvWrite = Nothing
                    wrSearch = New CsvWrite(gPath & "dyn\data\search_set.csv", False)
                    Try
                        wrSearch.write(strData)
                    Catch ex As Exception
                        Throw ex
                    Finally
                        wrSearch.Dispose()
                    End Try
                End If

            Catch ex As Exception
                Throw ex
            Finally

            End Try


            '============================
            '業者マスタ
            '============================

            File.Delete(gPath & "dyn\data\gyousya.csv")
            'かならず抽出
            Try

                'DataTable
                Dim dt As DataTable = Nothing

                '業者種別 < 4に絞る 20201015
                dt = clsDB.GetDataFromSql(cn, "SELECT * FROM 業者マスタ WHERE 業者種別 <= 3 ORDER BY 業者No")
                ' Vendors are exported in 業者No order through the same write-if-rows pattern.
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        'CSV書込みオブジェクト
                        Dim wre As CsvWrite = Nothing
                        wre = New CsvWrite(gPath & "dyn\data\gyousya.csv", False)
                        Try
                            '書込み
                            wre.write(CreateGyousyaLine(dt))

                        Catch ex As Exception
                            Throw ex
                        Finally
                            wre.Dispose()

                        End Try
                    End If

                End If

                dt.Clear()
                dt.Dispose()
                dt = Nothing

            Catch ex As Exception
                Throw ex
            Finally

            End Try

            '============================
            'CategoryType & Kind
            '============================

            File.Delete(gPath + "dyn\data\categorytype.csv")
            File.Delete(gPath + "dyn\data\kind.csv")
            'かならず抽出
            Try

                Dim dt As DataTable = Nothing
                Dim dt2 As DataTable = Nothing

                ' CategoryType is sorted like Category, by Syubetu and then Sort_no.
                dt = clsDB.GetDataFromSql(cn, "SELECT * FROM CategoryType ORDER BY Syubetu ASC, Sort_no ASC")
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then

                        Dim wre As CsvWrite = Nothing
                        wre = New CsvWrite(gPath & "dyn\data\categorytype.csv", False)
                        Try
                            wre.write(CreateCategoryTypeLine(dt))
                        Catch ex As Exception
                            Throw ex
                        Finally
                            wre.Dispose()
                        End Try

                    End If
                End If

                dt.Clear()
                dt.Dispose()
                dt = Nothing

                ' Kind rows are sorted by Syubetu, Category_no and Origin_no.
                dt2 = clsDB.GetDataFromSql(cn, "SELECT * FROM Kind ORDER BY Syubetu ASC, Category_no ASC, Origin_no ASC")
                If dt2 IsNot Nothing Then
                    If dt2.Rows.Count > 0 Then

                        Dim wre As CsvWrite = Nothing
                        wre = New CsvWrite(gPath & "dyn\data\kind.csv", False)
                        Try
                            wre.write(CreateKindLine(dt2))
                        Catch ex As Exception
                            Throw ex
                        Finally
                            wre.Dispose()
                        End Try

                    End If
                End If

                dt2.Clear()
                dt2.Dispose()
                dt2 = Nothing

            Catch ex As Exception
                Throw ex
            Finally

            End Try


            '共通ディレクトリコピー
            File.Copy(gPath & "dyn\release\p\images\favicon.ico", gPath & "dyn\release\s\images\favicon.ico", True)
            ' The favicon under release\p is the single source, copied with overwrite into the
            ' release\s, secure and secure\s image folders. If the source is missing, File.Copy
            ' throws into the outer handler.
            File.Copy(gPath & "dyn\release\p\images\favicon.ico", gPath & "dyn\secure\images\favicon.ico", True)
            File.Copy(gPath & "dyn\release\p\images\favicon.ico", gPath & "dyn\secure\s\images\favicon.ico", True)

            ' Image folders are copied from release into work first. The whole work trees are then
            ' copied back over release, so release ends up with its own images together with
            ' everything that work holds.
            My.Computer.FileSystem.CopyDirectory(gPath + "dyn\release\p\images", gPath + "dyn\work\p\images",
                                                 FileIO.UIOption.OnlyErrorDialogs,
                                                 FileIO.UICancelOption.DoNothing)

            My.Computer.FileSystem.CopyDirectory(gPath + "dyn\release\s\images", gPath + "dyn\work\s\images",
                                                FileIO.UIOption.OnlyErrorDialogs,
                                                FileIO.UICancelOption.DoNothing)

            '旧→初期 上書き更新
            My.Computer.FileSystem.CopyDirectory(gPath + "dyn\work\p", gPath + "dyn\release\p",
                                                 FileIO.UIOption.OnlyErrorDialogs,
                                                 FileIO.UICancelOption.DoNothing)

            ' The smartphone tree goes through the same copy as the PC tree. Errors raise a
            ' dialog, and a cancel from the user is ignored.
            My.Computer.FileSystem.CopyDirectory(gPath + "dyn\work\s", gPath + "dyn\release\s",
                                                FileIO.UIOption.OnlyErrorDialogs,
                                                FileIO.UICancelOption.DoNothing)


            'NextFTP用の設定ファイル出力

            '################
            '部分転送除外設定
            '################
            File.Copy(gPath & "dyn\release\p\settings\fixedkey.csv", gPath & "dyn\secure\t\settings\fixedkey.csv", True)
            '################


            '======================================
            'update.ini出力

            Dim sBody As String = ""

            ' Both dates come from the form's date pickers, formatted as a zero-padded year, month
            ' and day with the Japanese 年, 月 and 日 suffixes. The same body goes to the PC and
            ' smartphone settings folders.
            sBody = "[update]" + vbNewLine
            sBody += "update=" + dtpUpdate.Value.ToString("yyyy年MM月dd日") + vbNewLine
            sBody += "next=" + dtpNext.Value.ToString("yyyy年MM月dd日") + vbNewLine

            cEnc.FileWrite(gPath + "dyn\release\p\settings\update.ini", sBody, False)
            cEnc.FileWrite(gPath + "dyn\release\s\settings\update.ini", sBody, False)


            '======================================
            'updatedate.txt出力

            Dim sBodySmf As String = ""

            ' The text is passed through cEnc unchanged, from dyn\date into the smartphone parts
            ' folder.
            sBodySmf = cEnc.FileRead(gPath + "dyn\date\update_s.txt", False)

            cEnc.FileWrite(gPath + "dyn\release\s\parts\updatedate.txt", sBodySmf, False)


            '======================================
            'map.ini出力

            Dim sMap As String = ""
            ' design.xml is read once. Its tables feed map.ini and most of the dyn.ini fragments,
            ' and each one is read at Rows(0), so a missing table or an empty one throws into the
            ' outer handler.
            Dim ds As DataSet = New DataSet

            ds.ReadXml(gPath + "dyn\design.xml")

            sMap = "[map]" + vbNewLine
            ' The stored text is converted through StringToBool, and the result is joined in with
            ' &. The limit value is copied as stored.
            sMap += "show=" & StringToBool(ds.Tables("Map").Rows(0).Item("show").ToString) & vbNewLine

            sMap += "list=" & StringToBool(ds.Tables("MapList").Rows(0).Item("show").ToString) & vbNewLine


            sMap += "limit=" + ds.Tables("MapList").Rows(0).Item("limit").ToString + vbNewLine

            ' map.ini gets identical content in the PC and the smartphone tree.
            cEnc.FileWrite(gPath + "dyn\release\p\settings\map.ini", sMap, False)
            cEnc.FileWrite(gPath + "dyn\release\s\settings\map.ini", sMap, False)

            '======================================
            'copyright.ini
            Dim sCopyright As String = ""
            sCopyright = "[copyright]" + vbNewLine
            ' Quoted values: the text from design.xml goes between double quotes exactly as
            ' stored.
            sCopyright += "copyright=""" + ds.Tables("CopyRight").Rows(0).Item("copyright").ToString + """" + vbNewLine

            '======================================
            'area.ini
            Dim sArea As String = ""
            sArea = "[area]" + vbNewLine
            sArea += "area=""" + ds.Tables("Area").Rows(0).Item("name").ToString + """" + vbNewLine
            ' The line and station titles come from SysCfg.ini, with fixed text passed as the last
            ' argument of GetIniString.
            sArea += "linetitle=""" + cEnc.GetIniString(gPath + "System\SysCfg.ini", "Area", "TrainNm", "沿線") + """" + vbNewLine
            sArea += "stationtitle=""" + cEnc.GetIniString(gPath + "System\SysCfg.ini", "Area", "StationNm", "駅") + """" + vbNewLine

            '======================================
            'kind.ini
            Dim sKind As String = ""
            sKind = "[kind]" + vbNewLine
            ' Both kind labels are fixed in the code and not read from any setting.
            sKind += "kind0=居住用" + vbNewLine
            sKind += "kind1=事業用" + vbNewLine

            '======================================
            'company.ini
            Dim sCompany As String = ""
            sCompany = "[company]" + vbNewLine
            sCompany += "company=""" + ds.Tables("Company").Rows(0).Item("name").ToString + """" + vbNewLine

            '======================================
            'tel.ini
            Dim sTel As String = ""
            sTel = "[tel]" + vbNewLine
            sTel += "tel=""" + ds.Tables("Tel").Rows(0).Item("number").ToString + """" + vbNewLine

            '======================================
            'code_use.ini
            Dim sCodeUse As String = ""
            sCodeUse = "[code_use]" + vbNewLine
            ' code_use and slidetoggle go only into the release\s dyn.ini.
            sCodeUse += "code_use=" & StringToBool(ds.Tables("CodeUse").Rows(0).Item("use").ToString) & vbNewLine

            '======================================
            'slidetoggle.ini
            Dim sSts As String = ""
            sSts = "[slidetoggle]" + vbNewLine
            sSts += "slidetoggleopen=" & StringToBool(ds.Tables("SlideToggle").Rows(0).Item("open").ToString) & vbNewLine

            '======================================
            'account.ini
            Dim ac As DataSet = New DataSet
            ' ac stays alive well past dyn.ini. Its FixedWord and AutoAcMail tables fill
            ' dream.ini.php in the SSL block, and it is disposed only after that block.
            ac.ReadXml(gPath + "dyn\acr.xml")

            Dim sActCr As String = ""
            sActCr = "[account]" + vbNewLine
            ' The account value is written unquoted as stored. membershow and both registration
            ' URLs are quoted, and notloginshow goes through StringToBool.
            sActCr += "account=" + ac.Tables("Create").Rows(0).Item("show").ToString + vbNewLine
            sActCr += "membershow=""" + ac.Tables("Member").Rows(0).Item("restriction").ToString + """" + vbNewLine
            sActCr += "notloginshow=" & StringToBool(ac.Tables("Login").Rows(0).Item("show").ToString) & vbNewLine
            sActCr += "regurl=""" + ac.Tables("Reg").Rows(0).Item("url").ToString + """" + vbNewLine
            sActCr += "regurl_s=""" + ac.Tables("Reg").Rows(0).Item("url_s").ToString + """" + vbNewLine

            '======================================
            'srv.ini
            Dim sSrv As String = ""


            ' sSrv stays empty if srv.xml is missing here, and the dyn.ini files then get a blank
            ' section in its place. staticpath is decrypted with frmServer.ak.
            If System.IO.File.Exists(gPath + "dyn\srv.xml") = True Then
                Dim ds2 As DataSet = New DataSet

                Try
                    ds2.ReadXml(gPath + "dyn\srv.xml")
                    sSrv = "[static]" + vbNewLine
                    sSrv += "staticpath=""" + cEnc.DecryptString(ds2.Tables("static").Rows(0).Item("path").ToString,
                                                                    frmServer.ak) + """" + vbNewLine

                Catch ex As Exception
                    Throw ex
                Finally
                    ds2.Clear()
                    ds2.Dispose()
                    ds2 = Nothing
                End Try
            End If

            '======================================
            'dateshow.ini
            Dim sDate As String = ""
            sDate = "[dateshow]" + vbNewLine
            sDate += "dateshow=" & StringToBool(ds.Tables("DateShow").Rows(0).Item("show").ToString) & vbNewLine
            ' period comes from the KakuninYotei key in the SysCfg.ini Option section, with "14"
            ' passed as the last argument.
            sDate += "period=""" + cEnc.GetIniString(gPath + "System\SysCfg.ini", "Option", "KakuninYotei", "14") + """" + vbNewLine

            '======================================
            'inquirytype.ini
            Dim sInqTp As String = ""
            sInqTp = "[inquirytype]" + vbNewLine
            sInqTp += "inquirytype=" & StringToBool(ds.Tables("Inquiry").Rows(0).Item("detail").ToString) & vbNewLine

            '======================================
            'youtube.ini
            Dim sYoutube As String = ""
            sYoutube = "[youtube]" + vbNewLine
            sYoutube += "youtubeshow=" & StringToBool(ds.Tables("Youtube").Rows(0).Item("show").ToString) & vbNewLine

            cEnc.FileWrite(gPath + "dyn\release\p\settings\dyn.ini", sCopyright + vbNewLine + sArea + vbNewLine + sKind + vbNewLine + sCompany + vbNewLine + sTel + vbNewLine +
                           sActCr + vbNewLine + sSrv + vbNewLine + sDate + sInqTp + vbNewLine + sYoutube, False)
            cEnc.FileWrite(gPath + "dyn\release\s\settings\dyn.ini", sCopyright + vbNewLine + sArea + vbNewLine + sKind + vbNewLine + sCompany + vbNewLine + sTel + vbNewLine +
                           sCodeUse + vbNewLine + sSts + vbNewLine +
                           sActCr + vbNewLine + sSrv + vbNewLine + sDate + sInqTp + vbNewLine + sYoutube, False)
            cEnc.FileWrite(gPath + "dyn\secure\settings\dyn.ini", sCopyright + vbNewLine + sArea + vbNewLine + sKind + vbNewLine + sCompany + vbNewLine + sTel + vbNewLine +
                           sActCr + vbNewLine + sSrv + vbNewLine + sDate + sInqTp, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\dyn.ini", sCopyright + vbNewLine + sKind + vbNewLine + sArea + vbNewLine + sCompany + vbNewLine + sTel + vbNewLine +
                               sActCr + vbNewLine + sSrv + vbNewLine + sDate + sInqTp, False)
            cEnc.FileWrite(gPath + "dyn\secure\t\settings\dyn.ini", sCopyright + vbNewLine + sKind + vbNewLine + sArea + vbNewLine + sCompany + vbNewLine + sTel + vbNewLine +
                               sActCr + vbNewLine + sSrv + vbNewLine + sDate + sInqTp, False)


            ' design.xml data is not needed after this point, so the dataset is released here.
            ds.Clear()
            ds.Dispose()
            ds = Nothing

            '======================================
            '会員登録案内メール本文
            Dim sToMail As String = ""
            Dim sName As String = ""
            Dim dsMail As DataSet = New DataSet
            ' sToMail and sName are read once from settings.xml. Every mail csv below uses them,
            ' and they replace the from_adr and from_name placeholders in dream.ini.php later on.
            dsMail.ReadXml(gPath + "dyn\settings.xml")

            sToMail = dsMail.Tables("MailAddress").Rows(0).Item("adr").ToString
            sName = dsMail.Tables("MailAddress").Rows(0).Item("mailname").ToString

            Dim sBody4 As String = ""
            ' Each line is a pair of quoted fields. In re-body, the closing quote comes after the
            ' reg_url placeholder line, so the placeholder stays inside the same quoted field as
            ' the body text.
            sBody4 = """to"",""" + sToMail + """" + vbNewLine
            sBody4 += """name"",""" + sName + """" + vbNewLine
            sBody4 += """re-subject"",""" + dsMail.Tables("RegTemp").Rows(0).Item("re-subject").ToString + """" + vbNewLine
            sBody4 += """re-body"",""" + dsMail.Tables("RegTemp").Rows(0).Item("re-body").ToString + vbNewLine + "[[ %reg_url% ]]""" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\secure\settings\reg_temp.csv", sBody4, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\reg_temp.csv", sBody4, False)

            Dim sBody9 As String = ""
            sBody9 = """to"",""" + sToMail + """" + vbNewLine
            sBody9 += """name"",""" + sName + """" + vbNewLine
            ' The notice subject and body written here are fixed text in the code. Only the reply
            ' subject and body come from RegCommit.
            sBody9 += """subject"",""新規アカウント登録""" + vbNewLine
            sBody9 += """body"",""新規アカウント登録がありました。""" + vbNewLine
            sBody9 += """re-subject"",""" + dsMail.Tables("RegCommit").Rows(0).Item("re-subject").ToString + """" + vbNewLine
            sBody9 += """re-body"",""" + dsMail.Tables("RegCommit").Rows(0).Item("re-body").ToString + """" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\secure\settings\reg_fix.csv", sBody9, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\reg_fix.csv", sBody9, False)


            Dim sBody5 As String = ""
            ' The account-name, address and password files use a "from" key, while the
            ' registration and inquiry files use "to". Both keys take the same sToMail address.
            sBody5 = """from"",""" + sToMail + """" + vbNewLine
            sBody5 += """name"",""" + sName + """" + vbNewLine
            sBody5 += """subject"",""" + dsMail.Tables("AcNameReq").Rows(0).Item("subject").ToString + """" + vbNewLine
            ' The body is followed by a blank line and then the account-name placeholder line, all
            ' inside one quoted field.
            sBody5 += """body"",""" + dsMail.Tables("AcNameReq").Rows(0).Item("body").ToString + vbNewLine + vbNewLine + "アカウント名：[[ %account_name% ]]""" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\secure\settings\ac_n.csv", sBody5, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\ac_n.csv", sBody5, False)


            Dim sBody2 As String = ""
            sBody2 = """from"",""" + sToMail + """" + vbNewLine
            sBody2 += """name"",""" + sName + """" + vbNewLine
            sBody2 += """subject"",""" + dsMail.Tables("AdrReq").Rows(0).Item("subject").ToString + """" + vbNewLine
            ' The address-change request body ends with the dem_url placeholder, in the same way
            ' as the password request below.
            sBody2 += """body"",""" + dsMail.Tables("AdrReq").Rows(0).Item("body").ToString + vbNewLine + "[[ %dem_url% ]]""" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\secure\settings\ac_adr.csv", sBody2, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\ac_adr.csv", sBody2, False)


            '======================================
            'アドレス変更メール本文
            Dim sBody3 As String = ""
            sBody3 = """from"",""" + sToMail + """" + vbNewLine
            sBody3 += """name"",""" + sName + """" + vbNewLine
            sBody3 += """subject"",""" + dsMail.Tables("AdrCommit").Rows(0).Item("subject").ToString + """" + vbNewLine
            ' The completion mails (address change and password change) quote their body as
            ' stored, with no placeholder added.
            sBody3 += """body"",""" + dsMail.Tables("AdrCommit").Rows(0).Item("body").ToString + """" + vbNewLine
            cEnc.FileWrite(gPath + "dyn\secure\settings\ac_adr_e.csv", sBody3, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\ac_adr_e.csv", sBody3, False)



            '======================================
            'パスワード変更リクエスト
            Dim sBody7 As String = ""
            sBody7 = """from"",""" + sToMail + """" + vbNewLine
            sBody7 += """name"",""" + sName + """" + vbNewLine
            sBody7 += """subject"",""" + dsMail.Tables("PwdReq").Rows(0).Item("subject").ToString + """" + vbNewLine
            sBody7 += """body"",""" + dsMail.Tables("PwdReq").Rows(0).Item("body").ToString + vbNewLine + "[[ %dem_url% ]]""" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\secure\settings\ac_p.csv", sBody7, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\ac_p.csv", sBody7, False)


            '======================================
            'パスワード変更完了
            Dim sBody8 As String = ""
            sBody8 = """from"",""" + sToMail + """" + vbNewLine
            sBody8 += """name"",""" + sName + """" + vbNewLine
            sBody8 += """subject"",""" + dsMail.Tables("PwdCommit").Rows(0).Item("subject").ToString + """" + vbNewLine
            sBody8 += """body"",""" + dsMail.Tables("PwdCommit").Rows(0).Item("body").ToString + """" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\secure\settings\ac_e.csv", sBody8, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\ac_e.csv", sBody8, False)

            '======================================
            'コンタクト設定
            Dim sBody6 As String = ""
            sBody6 = """to"",""" + sToMail + """" + vbNewLine
            sBody6 += """name"",""" + sName + """" + vbNewLine
            sBody6 += """subject"",""" + dsMail.Tables("Inquiry").Rows(0).Item("subject").ToString + """" + vbNewLine
            sBody6 += """re-subject"",""" + dsMail.Tables("Inquiry").Rows(0).Item("re-subject").ToString + """" + vbNewLine
            sBody6 += """re-body"",""" + dsMail.Tables("Inquiry").Rows(0).Item("re-body").ToString + """" + vbNewLine

            ' PC inquiry settings come from Inquiry and go to release\p and secure. sBody6 is then
            ' rebuilt from InquirySmf for release\s and secure\s.
            cEnc.FileWrite(gPath + "dyn\release\p\settings\inquiry.csv", sBody6, False)
            cEnc.FileWrite(gPath + "dyn\secure\settings\inquiry.csv", sBody6, False)

            sBody6 = """to"",""" + sToMail + """" + vbNewLine
            sBody6 += """name"",""" + sName + """" + vbNewLine
            sBody6 += """subject"",""" + dsMail.Tables("InquirySmf").Rows(0).Item("subject").ToString + """" + vbNewLine
            sBody6 += """re-subject"",""" + dsMail.Tables("InquirySmf").Rows(0).Item("re-subject").ToString + """" + vbNewLine
            sBody6 += """re-body"",""" + dsMail.Tables("InquirySmf").Rows(0).Item("re-body").ToString + """" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\release\s\settings\inquiry.csv", sBody6, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\inquiry.csv", sBody6, False)


            '======================================
            '署名
            Dim sBody11 As String = ""
            ' The PC signature from Sign goes to secure and release\p. sBody11 is then rebuilt
            ' from SignSmf for the two smartphone folders.
            sBody11 = """sign"",""" + dsMail.Tables("Sign").Rows(0).Item("sign").ToString + """" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\secure\settings\sign.csv", sBody11, False)
            cEnc.FileWrite(gPath + "dyn\release\p\settings\sign.csv", sBody11, False)

            sBody11 = """sign"",""" + dsMail.Tables("SignSmf").Rows(0).Item("sign").ToString + """" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\release\s\settings\sign.csv", sBody11, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\sign.csv", sBody11, False)

            ' dsMail is released here. sToMail and sName have already been copied out as strings
            ' for later use.
            dsMail.Clear()
            dsMail.Dispose()
            dsMail = Nothing

            '======================================
            'セットメニュー抽出部品コピー
            'dyn\release\p\settings\cond_base_settings.csv

            Dim sCsv As String = cEnc.FileRead(gPath + "dyn\release\p\\settings\cond_base_settings.csv", False)

            Dim cond_lines() As String = Nothing
            Dim line() As String = Nothing
            Dim cond_heya As String = ""
            Dim cond_bukken As String = ""
            Dim cond_light As String = ""

            ' Lines are split on vbNewLine, which is carriage return plus line feed, so a file
            ' saved with bare line feeds would be read as a single line. An empty line splits into
            ' one empty field, does not match "sb", and is ignored.
            cond_lines = Split(sCsv, vbNewLine)


            'リストから抽出データSplit・loop
            For i As Integer = 0 To cond_lines.Length - 1
                ' Only the first field is matched, with its quotes stripped. A line whose first
                ' field is sb must also have a second field, or indexing line(1) throws.
                line = Split(cond_lines(i), ",")
                Dim nm As String = Replace(line(0), """", "")

                Select Case nm
                    Case "sb"
                        ' Example: a line "sb","0/2" splits into {"0","2"}, which appends one list
                        ' item to cond_heya and one to cond_light and skips cond_bukken. Values
                        ' other than 0, 1 or 2 add nothing, and a part that is not a number makes
                        ' CInt throw into the outer handler.
                        Dim data0() As String = Split(Replace(line(1), """", ""), "/")
                        For j2 As Integer = 0 To data0.Length - 1
                            Select Case CInt(data0(j2))

                                Case 0

                                    cond_heya += "    <li class=""link_arrow"">" + vbNewLine
                                    cond_heya += "      <a href=""./search.php?sb=0"" title=""[[ %種別0% ]] 物件"">[[ %種別0% ]]</a>" + vbNewLine
                                    cond_heya += "    </li>" + vbNewLine

                                Case 1

                                    cond_bukken += "    <li class=""link_arrow"">" + vbNewLine
                                    cond_bukken += "      <a href=""./search.php?sb=1"" title=""[[ %種別1% ]] 物件"">[[ %種別1% ]]</a>" + vbNewLine
                                    cond_bukken += "    </li>" + vbNewLine

                                Case 2

                                    cond_light += "    <li class=""link_arrow"">" + vbNewLine
                                    cond_light += "      <a href=""./search.php?sb=2"" title=""[[ %種別2% ]] 物件"">[[ %種別2% ]]</a>" + vbNewLine
                                    cond_light += "    </li>" + vbNewLine

                            End Select
                        Next
                End Select
            Next


            '置換するHTMLを読み込む
            Dim htmlset As String = ""
            ' The order of replacement matters. The three bucket strings contain the 種別0, 種別1 and
            ' 種別2 placeholders themselves, so they are inserted first and those placeholders are
            ' replaced afterwards. Doing it the other way round would leave the tokens in the
            ' output.
            htmlset = cEnc.FileRead(gPath & "dyn\parts\type_set.txt", False)


            '置き換え
            htmlset = Replace(htmlset, "[[ %居住用% ]]", cond_heya)
            htmlset = Replace(htmlset, "[[ %事業用% ]]", cond_bukken)
            htmlset = Replace(htmlset, "[[ %駐車場% ]]", cond_light)

            htmlset = Replace(htmlset, "[[ %種別0% ]]", "居住用")
            htmlset = Replace(htmlset, "[[ %種別1% ]]", "事業用")
            htmlset = Replace(htmlset, "[[ %種別2% ]]", "駐車場")

            '--------------------------------------


            'テーマ部分作成
            Dim theme As String = ""
            Dim dt3 As DataTable = Nothing

            Try
                '企画用ピックアップポジション
                dt3 = clsDB.GetDataFromSql(cn, "SELECT * FROM SearchSet WHERE ShowHP = True AND Syubetu < 1 ORDER BY SortNo ASC")
                ' The sets with Syubetu below 1 are loaded first and the rest are merged in after
                ' them, each query ordered by SortNo, so the theme list shows the first group
                ' ahead of the others.
                dt3.Merge(clsDB.GetDataFromSql(cn, "SELECT * FROM SearchSet WHERE ShowHP = True AND Syubetu > 0 ORDER BY SortNo ASC"))

                If dt3 IsNot Nothing Then
                    ' Example: a row with SetID 5, Syubetu 1 and SetName X becomes a link to
                    ' ./search.php?sb=1&tm=5 with title and text X. It is preceded by an img tag
                    ' only if SetIcon5.png exists in the release\s images folder.
                    theme = cEnc.FileRead(gPath & "dyn\parts\type_set_theme.txt", False)

                    Dim res2 As String = ""
                    For Each dr As DataRow In dt3.Rows

                        'テーマ用
                        res2 += "    <li class=""link_arrow"">" + vbNewLine
                        If System.IO.File.Exists(gPath + "dyn\release\s\images\SetIcon" + dr.Item("SetID").ToString + ".png") = True Then
                            res2 += "      <img src=""./images/SetIcon" + dr.Item("SetID").ToString + ".png"">" + vbNewLine
                        End If
                        res2 += "      <a href=""./search.php?sb=" + dr.Item("Syubetu").ToString + "&tm=" + dr.Item("SetID").ToString + """ title=""" + dr.Item("SetName").ToString + """>" + dr.Item("SetName").ToString + "</a>" + vbNewLine
                        res2 += "    </li>" + vbNewLine

                    Next

                    ' The list replaces the 検索条件 placeholder inside the theme template, and the
                    ' filled theme then replaces the same placeholder name in htmlset. With no
                    ' rows, res2 is empty and the theme template goes in with an empty list.
                    theme = Replace(theme, "[[ %検索条件% ]]", res2)

                    htmlset = Replace(htmlset, "[[ %検索条件% ]]", theme)

                Else

                    htmlset = Replace(htmlset, "[[ %検索条件% ]]", "")

                End If

            Catch ex As Exception
                Throw ex
            Finally
                If dt3 IsNot Nothing Then
                    dt3.Clear()
                    dt3.Dispose()
                    dt3 = Nothing
                End If
            End Try


            ' The finished set-menu HTML is written only to the smartphone parts folder.
            cEnc.FileWrite(gPath + "dyn\release\s\parts\type_set.txt", htmlset, False)
            '--------------------------------------

            File.Copy(gPath & "dyn\release\p\\settings\cond_base_settings.csv", gPath & "dyn\release\s\\settings\cond_base_settings.csv", True)

            '======================================
            'リンク設定
            Dim ds3 As DataSet = New DataSet
            ' links.xml supplies a PC table and a smartphone table for each of the five links. The
            ' PC set goes to release\p and secure, and the smartphone set to release\s and
            ' secure\s.
            ds3.ReadXml(gPath + "dyn\links.xml")

            Dim sLink As String = ""
            sLink = "[Link]" + vbNewLine
            sLink += "top=""" + ds3.Tables("TopPC").Rows(0).Item("link").ToString + """" + vbNewLine
            sLink += "inq=""" + ds3.Tables("InqPC").Rows(0).Item("link").ToString + """" + vbNewLine
            sLink += "resp=""" + ds3.Tables("RespPC").Rows(0).Item("link").ToString + """" + vbNewLine
            sLink += "priva=""" + ds3.Tables("PrivaPC").Rows(0).Item("link").ToString + """" + vbNewLine
            sLink += "corp=""" + ds3.Tables("CorpPC").Rows(0).Item("link").ToString + """" + vbNewLine

            Dim sLinkS As String = ""
            sLinkS = "[Link]" + vbNewLine
            sLinkS += "top=""" + ds3.Tables("TopSMF").Rows(0).Item("link").ToString + """" + vbNewLine
            sLinkS += "inq=""" + ds3.Tables("InqSMF").Rows(0).Item("link").ToString + """" + vbNewLine
            sLinkS += "resp=""" + ds3.Tables("RespSMF").Rows(0).Item("link").ToString + """" + vbNewLine
            sLinkS += "priva=""" + ds3.Tables("PrivaSMF").Rows(0).Item("link").ToString + """" + vbNewLine
            sLinkS += "corp=""" + ds3.Tables("CorpSMF").Rows(0).Item("link").ToString + """" + vbNewLine

            cEnc.FileWrite(gPath + "dyn\release\p\settings\link.ini", sLink, False)
            cEnc.FileWrite(gPath + "dyn\release\s\settings\link.ini", sLinkS, False)

            cEnc.FileWrite(gPath + "dyn\secure\settings\link.ini", sLink, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\link.ini", sLinkS, False)

            ' Only the *.html files directly under release\p are removed. Subfolders are not
            ' searched.
            Dim filesList As String() = Directory.GetFiles(gPath & "dyn\release\p", "*.html", System.IO.SearchOption.TopDirectoryOnly)
            For Each stImgFile As String In filesList
                File.Delete(stImgFile)
            Next

            '-----------------------
            'footer処理
            Dim strFooter = cEnc.FileRead(gPath & "dyn\parts\custom_footer.txt", False)

            ' The custom footer is passed through cEnc unchanged into the PC parts folder.
            cEnc.FileWrite(gPath & "dyn\release\p\parts\custom_footer.txt", strFooter, False)

            '-----------------------


            '-----------------------
            'SSL設定
            If System.IO.File.Exists(gPath + "dyn\srv.xml") Then
                Dim dsSrv As New DataSet

                Try
                    dsSrv.ReadXml(gPath + "dyn\srv.xml")

                    ' The value "1" in the ssl type column writes ssl=<name> to all four settings
                    ' trees. Any other value writes ssl= with nothing after it.
                    If dsSrv.Tables("ssl").Rows(0).Item("type").ToString = "1" Then

                        cEnc.FileWrite(gPath + "dyn\release\p\settings\ssl.ini", "ssl=" & dsSrv.Tables("ssl").Rows(0).Item("name").ToString, False)
                        cEnc.FileWrite(gPath + "dyn\release\s\settings\ssl.ini", "ssl=" & dsSrv.Tables("ssl").Rows(0).Item("name").ToString, False)
                        cEnc.FileWrite(gPath + "dyn\secure\settings\ssl.ini", "ssl=" & dsSrv.Tables("ssl").Rows(0).Item("name").ToString, False)
                        cEnc.FileWrite(gPath + "dyn\secure\s\settings\ssl.ini", "ssl=" & dsSrv.Tables("ssl").Rows(0).Item("name").ToString, False)

                    Else

                        cEnc.FileWrite(gPath + "dyn\release\p\settings\ssl.ini", "ssl=", False)
                        cEnc.FileWrite(gPath + "dyn\release\s\settings\ssl.ini", "ssl=", False)
                        cEnc.FileWrite(gPath + "dyn\secure\settings\ssl.ini", "ssl=", False)
                        cEnc.FileWrite(gPath + "dyn\secure\s\settings\ssl.ini", "ssl=", False)


                    End If

                    Dim sssl As String = ""
                    sssl = cEnc.FileRead(gPath + "dyn\connect\my_connect.php", False)
                    ' The server placeholder takes the decrypted svt value when it is not empty
                    ' and falls back to sv otherwise. The ini template and the two account
                    ' templates below use the same rule.
                    If cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("svt").ToString, frmServer.ak) <> "" Then
                        sssl = Replace(sssl, "[[ %server% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("svt").ToString, frmServer.ak))
                    Else
                        sssl = Replace(sssl, "[[ %server% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("sv").ToString, frmServer.ak))
                    End If

                    sssl = Replace(sssl, "[[ %user% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                    sssl = Replace(sssl, "[[ %password% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("ps").ToString, frmServer.ak))


                    '「_c」追加
                    If cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("cdb").ToString, frmServer.ak) <> "" Then

                        sssl = Replace(sssl, "[[ %db_name_c% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("cdb").ToString, frmServer.ak))
                    Else

                        ' Fallback database name: when cdb decrypts to empty, the code's fixed
                        ' prefix is joined to the decrypted user name. For a user abc, the result
                        ' is that prefix followed by abc. bdb and acdb follow the same rule, each
                        ' with its own prefix.
                        sssl = Replace(sssl, "[[ %db_name_c% ]]", "dreamc_" + cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                    End If

                    If cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("bdb").ToString, frmServer.ak) <> "" Then

                        sssl = Replace(sssl, "[[ %db_name_b% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("bdb").ToString, frmServer.ak))
                    Else

                        sssl = Replace(sssl, "[[ %db_name_b% ]]", "dreamb_" + cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                    End If


                    ' One filled text goes to six places. The secure PC and secure smartphone
                    ' copies are named my_connect_e.php, which leaves the name my_connect.php in
                    ' those folders free for the account connection written below.
                    cEnc.FileWrite(gPath + "dyn\src\p\src\my_connect.php", sssl, False)
                    cEnc.FileWrite(gPath + "dyn\src\s\src\my_connect.php", sssl, False)
                    cEnc.FileWrite(gPath + "dyn\data\my_connect.php", sssl, False)
                    cEnc.FileWrite(gPath + "dyn\secure\src\my_connect_e.php", sssl, False)
                    cEnc.FileWrite(gPath + "dyn\secure\s\src\my_connect_e.php", sssl, False)
                    cEnc.FileWrite(gPath + "dyn\secure\t\src\my_connect.php", sssl, False)

                    Dim sacssl As String = ""
                    Dim sacssl2 As String = ""
                    sacssl = cEnc.FileRead(gPath + "dyn\connect\my_connect_ac.php", False)
                    ' Both account templates get identical replacements. sacssl2 goes only to the
                    ' smartphone source folder, and sacssl goes to every other destination.
                    sacssl2 = cEnc.FileRead(gPath + "dyn\connect\my_connect_ac2.php", False)

                    If cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("svt").ToString, frmServer.ak) <> "" Then
                        sacssl = Replace(sacssl, "[[ %server% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("svt").ToString, frmServer.ak))
                        sacssl2 = Replace(sacssl2, "[[ %server% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("svt").ToString, frmServer.ak))

                    Else
                        sacssl = Replace(sacssl, "[[ %server% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("sv").ToString, frmServer.ak))
                        sacssl2 = Replace(sacssl2, "[[ %server% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("sv").ToString, frmServer.ak))

                    End If

                    sacssl = Replace(sacssl, "[[ %user% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                    sacssl2 = Replace(sacssl2, "[[ %user% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                    sacssl = Replace(sacssl, "[[ %password% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("ps").ToString, frmServer.ak))
                    sacssl2 = Replace(sacssl2, "[[ %password% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("ps").ToString, frmServer.ak))
                    If cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("acdb").ToString, frmServer.ak) <> "" Then

                        sacssl = Replace(sacssl, "[[ %db_name_ac% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("acdb").ToString, frmServer.ak))
                        sacssl2 = Replace(sacssl2, "[[ %db_name_ac% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("acdb").ToString, frmServer.ak))
                    Else

                        sacssl = Replace(sacssl, "[[ %db_name_ac% ]]", "dreamac_" + cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                        sacssl2 = Replace(sacssl2, "[[ %db_name_ac% ]]", "dreamac_" + cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))

                    End If

                    cEnc.FileWrite(gPath + "dyn\src\p\src\my_connect_ac.php", sacssl, False)
                    cEnc.FileWrite(gPath + "dyn\src\s\src\my_connect_ac.php", sacssl2, False)
                    cEnc.FileWrite(gPath + "dyn\secure\src\my_connect.php", sacssl, False)
                    cEnc.FileWrite(gPath + "dyn\secure\s\src\my_connect.php", sacssl, False)
                    cEnc.FileWrite(gPath + "dyn\data\my_connect_ac.php", sacssl, False)
                    cEnc.FileWrite(gPath + "dyn\secure\t\src\my_connect_ac.php", sacssl, False)

                    Dim adb As String = ""
                    ' dream.ini.php combines all three database names, the FixedWord value from
                    ' acr.xml, the AutoAcMail texts, the sender values from settings.xml and the
                    ' decrypted static path. Only dyn\admin_page\lib receives it.
                    adb = cEnc.FileRead(gPath + "dyn\connect\dream.ini.php", False)

                    If cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("svt").ToString, frmServer.ak) <> "" Then
                        adb = Replace(adb, "[[ %server% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("svt").ToString, frmServer.ak))
                    Else
                        adb = Replace(adb, "[[ %server% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("sv").ToString, frmServer.ak))
                    End If

                    adb = Replace(adb, "[[ %user% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                    adb = Replace(adb, "[[ %password% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("ps").ToString, frmServer.ak))

                    '「_c」追加
                    If cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("cdb").ToString, frmServer.ak) <> "" Then
                        adb = Replace(adb, "[[ %db_name_c% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("cdb").ToString, frmServer.ak))

                    Else

                        adb = Replace(adb, "[[ %db_name_c% ]]", "dreamc_" + cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                    End If

                    If cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("bdb").ToString, frmServer.ak) <> "" Then
                        adb = Replace(adb, "[[ %db_name_b% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("bdb").ToString, frmServer.ak))

                    Else

                        adb = Replace(adb, "[[ %db_name_b% ]]", "dreamb_" + cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                    End If
                    If cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("acdb").ToString, frmServer.ak) <> "" Then
                        adb = Replace(adb, "[[ %db_name_ac% ]]", cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("acdb").ToString, frmServer.ak))

                    Else

                        adb = Replace(adb, "[[ %db_name_ac% ]]", "dreamac_" + cEnc.DecryptString(dsSrv.Tables("sql").Rows(0).Item("nm").ToString, frmServer.ak))
                    End If

                    adb = Replace(adb, "[[ %fixed_account% ]]", ac.Tables("FixedWord").Rows(0).Item("word").ToString)
                    adb = Replace(adb, "[[ %mail_subject% ]]", ac.Tables("AutoAcMail").Rows(0).Item("subject").ToString)

                    ' The restore subject falls back to the normal subject when subject_p is blank
                    ' after Trim. For example, if subject_p holds only spaces, the normal subject
                    ' is used. The restore body follows the same rule.
                    If ac.Tables("AutoAcMail").Rows(0).Item("subject_p").ToString.Trim <> "" Then
                        adb = Replace(adb, "[[ %mail_subject_restore% ]]", ac.Tables("AutoAcMail").Rows(0).Item("subject_p").ToString)
                    Else
                        adb = Replace(adb, "[[ %mail_subject_restore% ]]", ac.Tables("AutoAcMail").Rows(0).Item("subject").ToString)
                    End If

                    adb = Replace(adb, "[[ %mail_text% ]]", ac.Tables("AutoAcMail").Rows(0).Item("body").ToString)

                    If ac.Tables("AutoAcMail").Rows(0).Item("body_p").ToString.Trim <> "" Then
                        adb = Replace(adb, "[[ %mail_text_restore% ]]", ac.Tables("AutoAcMail").Rows(0).Item("body_p").ToString)
                    Else
                        adb = Replace(adb, "[[ %mail_text_restore% ]]", ac.Tables("AutoAcMail").Rows(0).Item("body").ToString)
                    End If

                    adb = Replace(adb, "[[ %mail_sign% ]]", ac.Tables("AutoAcMail").Rows(0).Item("sign").ToString)
                    adb = Replace(adb, "[[ %from_adr% ]]", sToMail)
                    adb = Replace(adb, "[[ %from_name% ]]", sName)
                    adb = Replace(adb, "[[ %static_path% ]]", cEnc.DecryptString(dsSrv.Tables("static").Rows(0).Item("path").ToString, frmServer.ak))


                    cEnc.FileWrite(gPath + "dyn\admin_page\lib\dream.ini.php", adb, False)

                    ' adb is reused to build mail_set.ini from the same AutoAcMail row. The c
                    ' folder is created first if it is absent.
                    adb = "subject=""" + ac.Tables("AutoAcMail").Rows(0).Item("subject").ToString + """" + vbNewLine
                    adb += "body=""" + ac.Tables("AutoAcMail").Rows(0).Item("body").ToString + """" + vbNewLine
                    adb += "sign=""" + ac.Tables("AutoAcMail").Rows(0).Item("sign").ToString + """" + vbNewLine

                    If Directory.Exists(gPath + "dyn\admin_page\c") = False Then
                        Directory.CreateDirectory(gPath + "dyn\admin_page\c")
                    End If

                    cEnc.FileWrite(gPath + "dyn\admin_page\c\mail_set.ini", adb, False)

                Catch ex As Exception
                    Throw ex
                Finally
                    dsSrv.Clear()
                    dsSrv.Dispose()
                    dsSrv = Nothing
                End Try

            End If


            ' ac is released only here, after the SSL block that reads it. If srv.xml has
            ' disappeared by now, that block is skipped and ac is simply released.
            ac.Clear()
            ac.Dispose()
            ac = Nothing


            'OFF
            Call clsDB.CloseDB(cn)

            Dim bFtp As Boolean = False

            'FTP転送
            If System.IO.File.Exists(gPath + "dyn\srv.xml") = True Then
                Dim ds4 As DataSet = New DataSet
                Dim sv As String = ""
                Dim nm As String = ""
                Dim ps As String = ""
                Dim ts As Integer

                Try
                    ds4.ReadXml(gPath & "dyn\srv.xml")

                    sv = cEnc.DecryptString(ds4.Tables("ftp").Rows(0).Item("sv").ToString, frmServer.ak)
                    nm = cEnc.DecryptString(ds4.Tables("ftp").Rows(0).Item("nm").ToString, frmServer.ak)
                    ps = cEnc.DecryptString(ds4.Tables("ftp").Rows(0).Item("ps").ToString, frmServer.ak)
                    ' If ts is not a number, CInt throws. The local Catch below turns that into a
                    ' plain failure with bFtp False.
                    ts = CInt(ds4.Tables("ftp").Rows(0).Item("ts").ToString)

                    ' Local export does not use the credentials. The FTP path passes ts multiplied
                    ' by 1000, so a stored 30 becomes 30000.
                    If rdbLocal.Checked = True Then

                        bFtp = LocalExport()

                    Else

                        bFtp = LoadFtp(sv, nm, ps, bMirror, ts * 1000)

                    End If

                Catch ex As Exception
                    ' An exception here is not logged and does not reach the outer handler. It
                    ' shows up only as the failure message further down.
                    bFtp = False
                Finally
                    ds4.Clear()
                    ds4.Dispose()
                    ds4 = Nothing
                End Try
            End If

            '--------------------------

            If rdbLocal.Checked = True Then

                If bFtp = True Then

                    Dim msg1 As MsgBoxResult

                    msg1 = MsgBox("ローカルへの出力が完了しました。" + vbNewLine +
                                  "出力フォルダを開きますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "ローカル出力")

                    ' gExpDir is appended to gPath to get the folder that is opened.
                    If msg1 = MsgBoxResult.Yes Then

                        ' This opens the local export folder in the shell.
                        ' Mono の Process.Start はフォルダをファイルマネージャに渡さない（.NET は渡す）ため、Mono ではデスクトップの xdg-open に渡す。
                        If Type.GetType("Mono.Runtime") Is Nothing Then System.Diagnostics.Process.Start(gPath + gExpDir) Else System.Diagnostics.Process.Start("xdg-open", """" & (gPath + gExpDir).Replace("\", "/") & """")

                    End If

                    ' The user uploads the exported folder with an external tool. The next prompt
                    ' decides whether the web database sync runs.
                    MsgBox("外部ツール(NextFTPなど)を利用してローカル出力したものをアップロードしてください。" + vbNewLine +
                            "外部ツール(NextFTPなど)によるアップロード完了までこのまま待機してください。" + vbNewLine +
                            "アップロード完了後、「OK」をクリックしてください。", MsgBoxStyle.Information, "アップロード待機")

                    '外部ツールアップ終了確認
                    Dim msg2 As MsgBoxResult

                    msg2 = MsgBox("外部ツールによるアップロードは完了しましたか？" + vbNewLine +
                                  "完了している場合は、続けてWebデータベースの更新を行います。" + vbNewLine +
                                  "Webデータベースの更新を開始してもよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "更新開始確認")

                    If msg2 = MsgBoxResult.Yes Then

                        '同期処理中画面

                        Using frm As New frmWebUpd

                            ' Timestamps are saved only when frmWebUpd returns OK. Any other
                            ' result leaves lastupload unchanged, so the next run extracts the
                            ' same range again.
                            frm.ShowDialog()

                            If frm.DialogResult = Windows.Forms.DialogResult.OK Then

                                ' rollback is written only if lastupload existed before this save,
                                ' and both files get dtNow in the same format that CDate parses at
                                ' the start.
                                If System.IO.File.Exists(gPath + "dyn\date\lastupload") = True Then
                                    cEnc.FileWrite(gPath + "dyn\date\rollback", dtNow.ToString("yyyy/MM/dd HH:mm:ss"), False)
                                End If

                                cEnc.FileWrite(gPath + "dyn\date\lastupload", dtNow.ToString("yyyy/MM/dd HH:mm:ss"), False)

                                MsgBox("Webデータベースの更新が完了しました。", MsgBoxStyle.Information, "Webデータベース更新")

                            Else

                                MsgBox("Webデータベース更新が完了していません。" + vbNewLine +
                                       "アップロードしたデータはホームページに反映されません。", MsgBoxStyle.Information, "Webデータベース更新")

                            End If

                        End Using


                    Else

                        MsgBox("Webデータベースの更新を行いませんでした。" + vbNewLine +
                               "アップロードしたデータはホームページに反映されません。", MsgBoxStyle.Information, "更新停止")

                    End If


                Else

                    MsgBox("ローカルへの出力が失敗しました。", MsgBoxStyle.Exclamation, "ローカル出力")

                End If


            Else

                '通常のアップロードの場合
                If bFtp = True Then

                    '同期処理中画面

                    Using frm As New frmWebUpd

                        frm.ShowDialog()

                        If frm.DialogResult = Windows.Forms.DialogResult.OK Then

                            ' Reset here, so from this point only the image upload result decides
                            ' whether timestamps are saved.
                            bFtp = False


                            '画像ファイルZIP＆FTPアップロード

                            Dim bZipImgOld As Boolean = True

                            ' The zip uploader runs only when both the exe and the zipup_dyn
                            ' folder exist. An IFL marker in that folder turns off the per-file
                            ' image upload below, and when the uploader is absent the per-file
                            ' upload runs.
                            If System.IO.File.Exists(gPath + "ZipUpload_dyn.exe") And
                                System.IO.Directory.Exists(gPath + "zipup_dyn") Then

                                If System.IO.File.Exists(gPath + "zipup_dyn\IFL") = True Then
                                    bZipImgOld = False
                                End If

                                If System.IO.File.Exists(gPath + "zipup_dyn\success") Then
                                    System.IO.File.Delete(gPath + "zipup_dyn\success")
                                End If

                                ' Any old success marker was deleted just above. Shell is called
                                ' with Wait set to True, so the check below sees only the marker
                                ' written by this run.
                                Shell(gPath + "ZipUpload_dyn.exe -r", AppWinStyle.NormalFocus, True)

                                If System.IO.File.Exists(gPath + "zipup_dyn\success") Then
                                    bFtp = True
                                End If

                            End If

                            '-------------------------------------------

                            If bZipImgOld Then

                                'IFL更新
                                cn = clsDB.OpenDB(False)

                                ' Worked numbers: if the largest 表示順 among matching images is 25,
                                ' the limit becomes 25 + 7 = 32. A maximum of 20 or less, or an
                                ' empty table, keeps 27. MAX without GROUP BY returns a single
                                ' row, and that row holds NULL when no row matches, so Rows(0) is
                                ' present.
                                Dim lastOldImgNo As Integer = 27

                                Dim dtImg As DataTable = clsDB.GetDataFromSql(cn, "SELECT MAX(表示順) AS MaxImgCnt FROM 画像マスタ WHERE 種類 = 2 AND 画像公開 = 0")
                                If dtImg IsNot Nothing Then
                                    If dtImg.Rows(0).Item(0).ToString <> "" Then
                                        If CInt(dtImg.Rows(0).Item(0).ToString) > 20 Then
                                            lastOldImgNo = CInt(dtImg.Rows(0).Item(0).ToString) + 7
                                        End If
                                    End If
                                    dtImg.Clear()
                                    dtImg.Dispose()
                                    dtImg = Nothing
                                End If


                                ' The second limit is computed the same way for images with 画像公開 =
                                ' 1, and it is used by the second LoadFtpImg call with the final
                                ' argument True.
                                Dim lastSmfImgNo As Integer = 27

                                dtImg = clsDB.GetDataFromSql(cn, "SELECT MAX(表示順) AS MaxImgCnt FROM 画像マスタ WHERE 種類 = 2 AND 画像公開 = 1")
                                If dtImg IsNot Nothing Then
                                    If dtImg.Rows(0).Item(0).ToString <> "" Then
                                        If CInt(dtImg.Rows(0).Item(0).ToString) > 20 Then
                                            lastSmfImgNo = CInt(dtImg.Rows(0).Item(0).ToString) + 7
                                        End If
                                    End If
                                    dtImg.Clear()
                                    dtImg.Dispose()
                                    dtImg = Nothing
                                End If


                                clsDB.CloseDB(cn)

                                Dim ds5 As DataSet = New DataSet

                                ' Reset before the per-file path, so when both the zip path and
                                ' this path run, the outcome of this path replaces the zip result.
                                bFtp = False

                                Try
                                    ds5.ReadXml(gPath + "dyn\srv.xml")

                                    Dim sv As String = ""
                                    Dim nm As String = ""
                                    Dim ps As String = ""
                                    Dim ts As Integer

                                    sv = cEnc.DecryptString(ds5.Tables("ftp").Rows(0).Item("sv").ToString, frmServer.ak)
                                    nm = cEnc.DecryptString(ds5.Tables("ftp").Rows(0).Item("nm").ToString, frmServer.ak)
                                    ps = cEnc.DecryptString(ds5.Tables("ftp").Rows(0).Item("ps").ToString, frmServer.ak)
                                    ts = CInt(ds5.Tables("ftp").Rows(0).Item("ts").ToString)

                                    bFtp = LoadFtpImg(sv, nm, ps, lastOldImgNo, cEnc.DecryptString(ds5.Tables("static").Rows(0).Item("path").ToString, frmServer.ak), bMirror, ts * 1000, False)

                                    ' The second image upload runs only if the first one
                                    ' succeeded, and it uses the same credentials and static path.
                                    If bFtp = True Then

                                        'S
                                        bFtp = LoadFtpImg(sv, nm, ps, lastSmfImgNo, cEnc.DecryptString(ds5.Tables("static").Rows(0).Item("path").ToString, frmServer.ak), bMirror, ts * 1000, True)

                                    End If

                                Catch ex As Exception
                                    bFtp = False
                                Finally
                                    ds5.Clear()
                                    ds5.Dispose()
                                    ds5 = Nothing
                                End Try

                                ' The IFL marker is removed only after both per-file uploads
                                ' succeed.
                                If bFtp = True Then
                                    If System.IO.File.Exists(gPath + "zipup_dyn\IFL") = True Then
                                        System.IO.File.Delete(gPath + "zipup_dyn\IFL")
                                    End If
                                End If

                            End If


                            '--------------------------

                            If bFtp = True Then

                                If System.IO.File.Exists(gPath + "dyn\date\lastupload") = True Then
                                    cEnc.FileWrite(gPath + "dyn\date\rollback", dtNow.ToString("yyyy/MM/dd HH:mm:ss"), False)
                                End If


                                cEnc.FileWrite(gPath + "dyn\date\lastupload", dtNow.ToString("yyyy/MM/dd HH:mm:ss"), False)

                                ' On success, the fullupload marker is removed along with the
                                ' saved timestamps.
                                If System.IO.File.Exists(gPath + "dyn\fullupload") Then System.IO.File.Delete(gPath + "dyn\fullupload")

                                MsgBox("アップロードが完了しました。", MsgBoxStyle.Information, "アップロード")

                            Else

                                MsgBox("画像ファイルのアップロードがキャンセルされたか、または失敗しました。", MsgBoxStyle.Exclamation, "アップロード")

                            End If

                        Else

                            MsgBox("Web上のデータベース更新が完了していません。" + vbNewLine +
                                   "アップロードしたデータはホームページに反映されません。", MsgBoxStyle.Information, "アップロード")

                        End If

                    End Using

                Else

                    MsgBox("更新データのアップロードがキャンセルされたか、または失敗しました。", MsgBoxStyle.Exclamation, "アップロード")

                End If

            End If

        Catch ex As Exception
            ' Only the message is logged. Exit Sub still runs the Finally below, which closes cn
            ' when it is set and restores the cursor.
            cLog.WriteLog("【エラー】【btnUpload_Click】" + ex.Message)
            MsgBox("データ出力処理中にエラーが発生しました。" + vbNewLine +
                    "設定情報が不足している可能性があります。「デザイン」「各種設定」「サーバ設定」での設定を確認し、それぞれ保存し直してください。",
                    MsgBoxStyle.Critical, "データ出力エラー")

            Exit Sub
        Finally
            ' Runs on every exit path, including the early returns and the error path.
            If cn IsNot Nothing Then clsDB.CloseDB(cn)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
