' Loads and saves three groups of settings for this form: account options kept in an XML dataset,
' fixed replacement keys kept in CSV files, and search sets read from the SearchSet database
' table. Each group has an fSet routine that fills controls or grids and, for the first two, an
' fSave routine that writes them back; fSave7 relies on the path and dataset prepared by fSet7.
' The CheckedChanged handlers keep dependent controls enabled, disabled or cleared so that the
' saved values stay consistent. Search-set icons are PNG files named SetIcon plus a SetID, kept in
' a work folder and a release folder that the delete routines reconcile.
Imports dreamZip
Imports cSearchForm
Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region "変数宣言"
#End Region

#Region "アカウント設定"

    ''' <summary>
    ''' Fills the account controls from DsAcr, first bringing an existing acr.xml up to the current
    ''' table layout, or building a default six-table dataset in memory when no file exists.
    ''' </summary>
    Private Sub fSet7()
        Try
            ' Stored in a form-level field so that fSave7 writes back to the same file; fSave7
            ' therefore needs this routine to have run first.
            xmlAcrPath = gPath & "dyn\acr.xml"

            If System.IO.File.Exists(xmlAcrPath) Then
                ' Only row 0 of each table is ever read or written below, so every table must
                ' already hold at least one row.
                DsAcr.ReadXml(xmlAcrPath)
                'アカウント設定からログイン項目作成フラグを使用するため、テーブルが存在しなければ作成
                If DsAcr.Tables(AcrLogin) Is Nothing Then
                    Dim LoginTable As New DataTable
                    LoginTable.Columns.Add("show", Type.GetType("System.String"))
                    LoginTable.TableName = AcrLogin
                    LoginTable.Rows.Add(New Object() {"False"})
                    DsAcr.Tables.Add(LoginTable)
                ElseIf DsAcr.Tables(AcrLogin).Columns("show") Is Nothing Then
                    ' Columns.Add with only a name creates a String column, matching the column
                    ' built in the new-table branch.
                    DsAcr.Tables(AcrLogin).Columns.Add("show")
                    DsAcr.Tables(AcrLogin).Rows(0)("show") = "False"
                End If

                '新データセットにサブジェクト追加（旧データ存在時に行う）
                If DsAcr.Tables(AutoAcMail).Columns("subject_p") Is Nothing Then
                    ' Files written before the password-mail fields existed get the subject_p and
                    ' body_p columns here, with empty text in row 0.
                    DsAcr.Tables(AutoAcMail).Columns.Add("subject_p")
                    DsAcr.Tables(AutoAcMail).Rows(0)("subject_p") = ""
                End If
                If DsAcr.Tables(AutoAcMail).Columns("body_p") Is Nothing Then
                    DsAcr.Tables(AutoAcMail).Columns.Add("body_p")
                    DsAcr.Tables(AutoAcMail).Rows(0)("body_p") = ""
                End If

            Else
                ' These tables exist only in memory until fSave7 writes them, so acr.xml is
                ' created on the first save rather than here.
                Dim CreateTable As New DataTable
                CreateTable.Columns.Add("show", Type.GetType("System.String"))
                CreateTable.TableName = AcrCreate
                CreateTable.Rows.Add(New Object() {"True"})

                Dim MemberTable As New DataTable
                MemberTable.Columns.Add("restriction", Type.GetType("System.String"))
                MemberTable.TableName = AcrMember
                MemberTable.Rows.Add(New Object() {"0"})

                Dim LoginTable As New DataTable
                LoginTable.Columns.Add("show", Type.GetType("System.String"))
                LoginTable.TableName = AcrLogin
                LoginTable.Rows.Add(New Object() {"False"})

                Dim RegUrlTable As New DataTable
                RegUrlTable.Columns.Add("url", Type.GetType("System.String"))
                RegUrlTable.Columns.Add("url_s", Type.GetType("System.String"))
                RegUrlTable.TableName = RegUrl
                RegUrlTable.Rows.Add(New Object() {""})

                Dim FixedWordTable As New DataTable
                FixedWordTable.Columns.Add("word", Type.GetType("System.String"))
                FixedWordTable.TableName = FixedWord
                FixedWordTable.Rows.Add(New Object() {""})

                Dim AutoAcMailTable As New DataTable
                AutoAcMailTable.Columns.Add("subject", Type.GetType("System.String"))
                AutoAcMailTable.Columns.Add("subject_p", Type.GetType("System.String"))
                AutoAcMailTable.Columns.Add("body", Type.GetType("System.String"))
                AutoAcMailTable.Columns.Add("body_p", Type.GetType("System.String"))
                AutoAcMailTable.Columns.Add("sign", Type.GetType("System.String"))
                AutoAcMailTable.TableName = AutoAcMail
                ' Only three values are given for five columns, so subject, subject_p and body get
                ' empty text and body_p and sign stay DBNull, which ToString later shows as empty
                ' text.
                AutoAcMailTable.Rows.Add(New Object() {"", "", ""})

                DsAcr.Tables.Add(CreateTable)
                DsAcr.Tables.Add(MemberTable)
                DsAcr.Tables.Add(LoginTable)
                DsAcr.Tables.Add(RegUrlTable)
                DsAcr.Tables.Add(FixedWordTable)
                DsAcr.Tables.Add(AutoAcMailTable)
                DsAcr.DataSetName = "Account"
            End If

            ' The stored text "True" or "False" is converted to Boolean implicitly; any other text
            ' makes the conversion throw, and the error is logged and rethrown by the Catch below.
            chkAcr.Checked = DsAcr.Tables(AcrCreate).Rows(0)("show").ToString
            ' "0" selects the all-users option; any other value selects the members-only option,
            ' matching the "0"/"1" that fSave7 writes.
            If DsAcr.Tables(AcrMember).Rows(0)("restriction").ToString = "0" Then
                rdbRestrictionAll.Checked = True
            Else
                rdbRestrictionMem.Checked = True
            End If
            chkLogin.Checked = DsAcr.Tables(AcrLogin).Rows(0)("show").ToString
            txtRegPageURL.Text = DsAcr.Tables(RegUrl).Rows(0)("url").ToString
            txtRegPageURLSMF.Text = DsAcr.Tables(RegUrl).Rows(0)("url_s").ToString
            txtAccount.Text = DsAcr.Tables(FixedWord).Rows(0)("word").ToString
            txtAcSubject.Text = DsAcr.Tables(AutoAcMail).Rows(0)("subject").ToString
            txtPassSubject.Text = DsAcr.Tables(AutoAcMail).Rows(0)("subject_p").ToString
            txtAcBody.Text = DsAcr.Tables(AutoAcMail).Rows(0)("body").ToString
            txtPassBody.Text = DsAcr.Tables(AutoAcMail).Rows(0)("body_p").ToString
            txtAcSign.Text = DsAcr.Tables(AutoAcMail).Rows(0)("sign").ToString

            'チェック後の設定
            rdbRestrictionAll.Enabled = chkAcr.Checked
            rdbRestrictionMem.Enabled = chkAcr.Checked
            txtRegPageURL.Enabled = chkAcr.Checked
            txtRegPageURLSMF.Enabled = chkAcr.Checked
            ' chkLogin may stay checked only when accounts are on and access is members-only; in
            ' every other case it is disabled and cleared, so a stale "True" read from the file is
            ' not kept.
            If chkAcr.Checked Then
                chkLogin.Enabled = rdbRestrictionMem.Checked
                If Not (rdbRestrictionMem.Checked) Then
                    chkLogin.Checked = False
                End If
            Else
                chkLogin.Enabled = False
                chkLogin.Checked = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet7】" + ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Copies control values into row 0 of each DsAcr table and writes the whole dataset to the
    ''' path fSet7 chose.
    ''' </summary>
    Private Sub fSave7()
        ' Assigning a Boolean to the String "show" columns stores "True" or "False", which is the
        ' text fSet7 converts back.
        Try
            'データセットの書き替え
            DsAcr.Tables(AcrCreate).Rows(0)("show") = chkAcr.Checked
            If rdbRestrictionAll.Checked Then
                DsAcr.Tables(AcrMember).Rows(0)("restriction") = "0"
            Else
                DsAcr.Tables(AcrMember).Rows(0)("restriction") = "1"
            End If
            DsAcr.Tables(AcrLogin).Rows(0)("show") = chkLogin.Checked
            DsAcr.Tables(RegUrl).Rows(0)("url") = txtRegPageURL.Text
            DsAcr.Tables(RegUrl).Rows(0)("url_s") = txtRegPageURLSMF.Text
            DsAcr.Tables(FixedWord).Rows(0)("word") = txtAccount.Text
            DsAcr.Tables(AutoAcMail).Rows(0)("subject") = txtAcSubject.Text
            DsAcr.Tables(AutoAcMail).Rows(0)("subject_p") = txtPassSubject.Text
            DsAcr.Tables(AutoAcMail).Rows(0)("body") = txtAcBody.Text
            DsAcr.Tables(AutoAcMail).Rows(0)("body_p") = txtPassBody.Text
            DsAcr.Tables(AutoAcMail).Rows(0)("sign") = txtAcSign.Text

            'データセットのXML書き出し
            DsAcr.WriteXml(xmlAcrPath)
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSave7】" + ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub chkAcr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAcr.CheckedChanged
        ' Applies the same enable/clear rules as the end of fSet7, so the two places must be
        ' changed together.
        rdbRestrictionAll.Enabled = chkAcr.Checked
        rdbRestrictionMem.Enabled = chkAcr.Checked
        txtRegPageURL.Enabled = chkAcr.Checked
        txtRegPageURLSMF.Enabled = chkAcr.Checked
        If chkAcr.Checked Then
            chkLogin.Enabled = rdbRestrictionMem.Checked
        Else
            chkLogin.Enabled = False
            chkLogin.Checked = False
        End If
    End Sub

    Private Sub rdbRestrictionMem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbRestrictionMem.CheckedChanged
        ' Moving to the all-users option clears the login flag before disabling it, which keeps
        ' chkLogin unchecked whenever it is disabled.
        If Not (rdbRestrictionMem.Checked) Then chkLogin.Checked = False
        chkLogin.Enabled = rdbRestrictionMem.Checked
    End Sub
#End Region

#Region "固定項目設定"
    ''' <summary>
    ''' Loads the home-side fixedkey.csv into a five-column table bound to grdFixedKey, then hides
    ''' the rows that are not meant to be edited here.
    ''' </summary>
    Private Sub fSet8()
        Try
            Dim WorkTable As New DataTable
            WorkTable.Columns.Add("clmKeyName")
            WorkTable.Columns.Add("clmField")
            WorkTable.Columns.Add("clmUnit")
            WorkTable.Columns.Add("clmSubText")
            WorkTable.Columns.Add("clmReplaceType")
            Dim wBuffer As String = ""
            ' Lines are split on CRLF, so a file that uses bare LF line breaks arrives as one long
            ' line.
            wBuffer = cEnc.FileRead(gPath + "dyn\work\p\settings\fixedkey.csv", False)
            Dim wRowList As String() = Nothing
            wRowList = Split(wBuffer, vbCrLf)
            Dim wColList As String() = Nothing
            For Each wRow As String In wRowList
                If wRow <> "" Then
                    ' All double quotes are removed before splitting on commas, so a quoted field
                    ' that itself contains a comma becomes two fields; for example
                    ' "k","a,b","","","price" yields six values.
                    wColList = Split(Replace(wRow, """", ""), ",")
                    ' Fewer than five values leave the trailing columns DBNull, and more than five
                    ' make Rows.Add throw, which the Catch logs and rethrows.
                    WorkTable.Rows.Add(wColList)
                End If
            Next
            ' Columns come from the designer and are mapped by name, so each DataPropertyName must
            ' match a WorkTable column name.
            grdFixedKey.AutoGenerateColumns = False
            grdFixedKey.DataSource = WorkTable
            grdFixedKey.Columns("clmKeyName").DataPropertyName = "clmKeyName"
            grdFixedKey.Columns("clmField").DataPropertyName = "clmField"
            grdFixedKey.Columns("clmUnit").DataPropertyName = "clmUnit"
            grdFixedKey.Columns("clmSubText").DataPropertyName = "clmSubText"
            grdFixedKey.Columns("clmReplaceType").DataPropertyName = "clmReplaceType"

            'グリッドの選択を解除する（選択を解除しないといけない場合。行の選択にしてた場合、先頭行が第一に選択される）
            grdFixedKey.CurrentCell = Nothing

            'チェックが必要なデータトリムコードがALL表示だったため、個別チェックには非表示とする
            For Each wRow As DataGridViewRow In grdFixedKey.Rows
                ' A row stays visible only when its replace type is price or number and its key is
                ' not one of the two named keys; a DBNull type converts to empty text and is
                ' hidden. Hidden rows remain in the DataTable and are still written by fSave8.
                If _
                    (wRow.Cells("clmReplaceType").Value.ToString <> "price" And wRow.Cells("clmReplaceType").Value.ToString <> "number") _
                    Or wRow.Cells("clmKeyName").Value.ToString = "[[ %緯度% ]]" _
                    Or wRow.Cells("clmKeyName").Value.ToString = "[[ %経度% ]]" _
                    Then
                    wRow.Visible = False
                End If
            Next
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet8】" + ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds two CSV texts from the grid's table: one with every row for the p paths, and one for
    ''' the s paths that starts with fixed lines and leaves out certain keys.
    ''' </summary>
    Private Sub fSave8()
        Dim dt As DataTable = Nothing
        Dim wBufferForP As String = ""
        Dim wBufferForS As String = ""
        Try

            ' These six lines are always written first to the s files with fixed values, whatever
            ' the grid holds for the same keys.
            wBufferForS = _
                """[[ %物件状態% ]]"","""","""","""",""unique""" + vbCrLf + _
                """[[ %物件画像% ]]"","""","""","""",""unique""" + vbCrLf + _
                """[[ %Detail_Link% ]]"","""","""",""./smf_det.php"",""link""" + vbCrLf + _
                """[[ %map_width% ]]"","""","""",""300"",""pre""" + vbCrLf + _
                """[[ %map_height% ]]"","""","""",""300"",""pre""" + vbCrLf + _
                """[[ %map_zoom% ]]"","""","""",""16"",""pre""" + vbCrLf

            ' Commits a cell still being edited so that its value is in the DataTable before the
            ' rows are read.
            grdFixedKey.CommitEdit(DataGridViewDataErrorContexts.Commit)
            dt = CType(grdFixedKey.DataSource, DataTable)
            ' Iterates the DataTable rather than the grid rows, so rows hidden in fSet8 are
            ' written too. Each field is wrapped in quotes, reversing the quote stripping on load:
            ' values k,a,b,c,price become "k","a","b","c","price" followed by CRLF.
            For Each wRow As DataRow In dt.Rows
                '文字列の作成（ホーム用）
                wBufferForP &= """" & wRow.Item(0).ToString() _
                        & """,""" & wRow.Item(1).ToString() _
                        & """,""" & wRow.Item(2).ToString() _
                        & """,""" & wRow.Item(3).ToString() _
                        & """,""" & wRow.Item(4).ToString() & """" & vbCrLf

                'イレギュラーな項目以外なら文字列作成
                If _
                    wRow.Item(0).ToString() <> "[[ %物件状態% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %物件画像% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %Detail_Link% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %Detail_Icon% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %map_width% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %map_height% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %map_zoom% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %pano_width% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %pano_height% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %route_width% ]]" And _
                        wRow.Item(0).ToString() <> "[[ %route_height% ]]" _
                    Then
                    '文字列の作成（スマホ用）
                    wBufferForS &= """" & wRow.Item(0).ToString() _
                            & """,""" & wRow.Item(1).ToString() _
                            & """,""" & wRow.Item(2).ToString() _
                            & """,""" & wRow.Item(3).ToString() _
                            & """,""" & wRow.Item(4).ToString() & """" & vbCrLf
                End If
            Next wRow
            '上書保存
            cEnc.FileWrite(gPath + "dyn\work\p\settings\fixedkey.csv", wBufferForP, False)
            ' The eleven keys excluded above either appear in the fixed header or are left out of
            ' the s files entirely; Detail_Icon and the pano and route sizes are the ones left
            ' out.
            cEnc.FileWrite(gPath + "dyn\work\s\settings\fixedkey.csv", wBufferForS, False)
            cEnc.FileWrite(gPath + "dyn\secure\settings\fixedkey.csv", wBufferForP, False)
            cEnc.FileWrite(gPath + "dyn\secure\s\settings\fixedkey.csv", wBufferForS, False)
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSave8】" + ex.Message)
            Throw ex
        End Try
    End Sub

#End Region

#Region "検索SET"
    ''' <summary>
    ''' Order matters: stale icon files are removed first, the three set types 0, 1 and 2 are each
    ''' loaded into DsSet, and only then is the grid bound.
    ''' </summary>
    Private Sub fSet9()
        Try
            ' This can raise rdbKyoju_CheckedChanged before the tables exist; the
            ' grdSearchSet_show call at the end binds the grid once all three tables are loaded.
            rdbKyoju.Checked = True
            DeleteUnMatchIconSet()
            getSearchSet(0)
            ' DsSet.Tables.Add rejects a second table with the same name, so these loads expect
            ' DsSet not to hold SearchSet0 to SearchSet2 already.
            getSearchSet(1)
            getSearchSet(2)
            grdSearchSet_show()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet9】" + ex.Message)
            Throw ex
        End Try
    End Sub

    '有効でないSetIconを起動時削除（起動時に呼ぶだけでok）
    Private Sub DeleteUnMatchIconSet()
        ' First pass deletes work-folder icons that have no same-named file in the release folder;
        ' second pass deletes icons in both folders whose SetID is not in SearchSet.
        Dim Conn As OleDbConnection = Nothing
        Try
            Conn = clsDB.OpenDB(False)

            Dim sql As String = ""
            Dim dt As DataTable = Nothing
            Try
                sql = "SELECT SetID, SetName, SetComment, ShowHP, SortNo FROM SearchSet" & _
                " ORDER BY SortNo"

                ' No syubetu filter here, so an icon is kept if its ID matches a set of any type.
                dt = clsDB.GetDataFromSql(Conn, sql)

                ' SetIcon*.pngファイルを列挙します。
                Dim Imagesfiles As String() = _
                    IO.Directory.GetFiles(gPath & "dyn\work\p\images", "SetIcon*.png", IO.SearchOption.TopDirectoryOnly)

                Dim ImagesOpenfiles As String() = _
                    IO.Directory.GetFiles(gPath & "dyn\release\p\images", "SetIcon*.png", IO.SearchOption.TopDirectoryOnly)

                '公開側にないデータ（ファイル）削除
                Dim Exists As Boolean
                For Each FullPath In Imagesfiles
                    Exists = False
                    For Each FullPathOpen As String In ImagesOpenfiles
                        If IO.Path.GetFileName(FullPath) = IO.Path.GetFileName(FullPathOpen) Then
                            Exists = True
                            Exit For
                        End If
                    Next
                    If Exists = False Then
                        IO.File.Delete(FullPath)
                    End If
                Next

                ' SetIcon*.pngファイルを列挙します。
                Dim Ff As String() = _
                    IO.Directory.GetFiles(gPath & "dyn\work\p\images", "SetIcon*.png", IO.SearchOption.TopDirectoryOnly)

                'テーブルにないデータ（ファイル）削除
                Dim fname As String
                Dim sid As Integer
                Dim ExistsID As Boolean
                ' The work folder is listed again because the first pass may have deleted files
                ' from it.
                For Each FullPath In Ff
                    fname = IO.Path.GetFileName(FullPath)
                    ' The name minus "SetIcon" and ".png" is converted to Integer implicitly, for
                    ' example SetIcon12.png gives 12; a name whose remainder is not numeric throws
                    ' and is logged by the outer Catch.
                    sid = Replace(Replace(fname, "SetIcon", ""), ".png", "")
                    ExistsID = False
                    For Each mRow As DataRow In dt.Rows
                        If CInt(mRow("SetID").ToString) = sid Then
                            ExistsID = True
                            Exit For
                        End If
                    Next
                    If Not ExistsID Then
                        IO.File.Delete(gPath + "dyn\work\p\images\" + fname)
                        ' File.Delete does not throw when the file is absent, so a release copy
                        ' that no longer exists is not an error.
                        IO.File.Delete(gPath + "dyn\release\p\images\" + fname)
                    End If
                Next

            Catch ex As Exception
                Throw ex
            Finally
                ' オブジェクトの破棄
                If dt IsNot Nothing Then
                    dt.Clear()
                    dt.Dispose()
                    dt = Nothing
                End If

                'DB切断
                clsDB.CloseDB(Conn)
            End Try

        Catch ex As Exception
            cLog.WriteLog("【エラー】【DeleteUnMatchIconSet】" + ex.Message)
            Throw ex
        End Try
    End Sub

    '有効でないSetIconを保存時削除
    Private Sub DeleteUnMatchIconSave()
        ' Reverse of the first pass above: deletes release-folder icons that no longer have a
        ' same-named file in the work folder.
        Try
            Dim Imagesfiles As String() = _
                IO.Directory.GetFiles(gPath & "dyn\work\p\images", "SetIcon*.png", IO.SearchOption.TopDirectoryOnly)

            Dim ImagesOpenfiles As String() = _
                IO.Directory.GetFiles(gPath & "dyn\release\p\images", "SetIcon*.png", IO.SearchOption.TopDirectoryOnly)

            '作業側にないデータ（ファイル）削除
            Dim Exists As Boolean
            For Each FullPath In ImagesOpenfiles
                Exists = False
                For Each FullPathOpen As String In Imagesfiles
                    If IO.Path.GetFileName(FullPath) = IO.Path.GetFileName(FullPathOpen) Then
                        Exists = True
                        Exit For
                    End If
                Next
                If Exists = False Then
                    'ファイル削除
                    IO.File.Delete(FullPath)
                End If
            Next
        Catch ex As Exception
            cLog.WriteLog("【エラー】【DeleteUnMatchIconSave】" + ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 検索SETのデータテーブルを作成し、記録します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getSearchSet(ByVal arg As Integer)
        ' Reads the search sets of one syubetu (0, 1 or 2) ordered by SortNo and adds them to
        ' DsSet as table SearchSet plus that number, with an extra Icon column.
        Dim Conn As OleDbConnection = Nothing
        Dim sql As String = ""
        Dim dt As DataTable = Nothing
        Conn = clsDB.OpenDB(False)
        Try
            sql = "SELECT SetID, SetName, SetComment, ShowHP, SortNo FROM SearchSet"
            sql += " WHERE syubetu = " & arg
            sql += " ORDER BY SortNo"

            dt = clsDB.GetDataFromSql(Conn, sql)
            dt.TableName = "SearchSet" & arg
            ' The Icon column must exist before grdSearchIconSet is handed the table.
            dt.Columns.Add("Icon", GetType(Image))

            '●画像データの取得
            grdSearchIconSet(dt)

            ' Marks all rows as unchanged, including any Icon values set just before, so only
            ' later edits count as changes in DsSet.
            dt.AcceptChanges()
            DsSet.Tables.Add(dt)
        Catch ex As Exception
            cLog.WriteLog("【エラー】【getSearchSet】" + ex.Message)
            Throw ex
        Finally
            'DB切断
            clsDB.CloseDB(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' グリッドに表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub grdSearchSet_show()
        ' Select Case True takes the first checked radio button; if none is checked, Arg stays 0
        ' and the SearchSet0 table is shown.
        Dim Arg As Integer = 0
        Try
            Select Case True
                Case rdbKyoju.Checked : Arg = 0
                Case rdbJigyo.Checked : Arg = 1
                Case rdbParking.Checked : Arg = 2
            End Select

            grdSearchSet.AutoGenerateColumns = False
            ' A table name not yet in DsSet gives Nothing here, leaving the grid with no data
            ' source.
            grdSearchSet.DataSource = DsSet.Tables("SearchSet" & Arg)
            grdSearchSet.Columns("clmSetID").DataPropertyName = "SetID"
            grdSearchSet.Columns("clmSetShow").DataPropertyName = "ShowHP"
            grdSearchSet.Columns("clmSetName").DataPropertyName = "SetName"
            grdSearchSet.Columns("clmSetComment").DataPropertyName = "SetComment"
            grdSearchSet.Columns("clmSortNo").DataPropertyName = "SortNo"
            grdSearchSet.Columns("clmIcon").DataPropertyName = "Icon"

        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdSearchSet_show】" + ex.Message)
            Throw ex
        End Try
    End Sub

#Region " ラジオボタンイベント "
    ''' <summary>
    ''' 種別選択用ラジオボタンの変更イベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub rdbKyoju_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbKyoju.CheckedChanged
        ' Loading blocks re-entry while the grid is rebound; if another routine has already set
        ' it, this handler does nothing.
        Try
            If Not Loading Then
                Loading = True

                ' Unchecking the previous radio also raises its event, so the grid is refreshed
                ' only by the button that becomes checked.
                If rdbKyoju.Checked Then
                    grdSearchSet_show()
                End If

                Loading = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbKyoju_CheckedChanged】" + ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as rdbKyoju_CheckedChanged, for syubetu 1.
    ''' </summary>
    Private Sub rdbJigyo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbJigyo.CheckedChanged
        Try
            If Not Loading Then
                Loading = True

                If rdbJigyo.Checked Then
                    grdSearchSet_show()
                End If

                Loading = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbJigyo_CheckedChanged】" + ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as rdbKyoju_CheckedChanged, for syubetu 2.
    ''' </summary>
    Private Sub rdbParking_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbParking.CheckedChanged
        Try
            If Not Loading Then
                Loading = True

                If rdbParking.Checked Then
                    grdSearchSet_show()
                End If

                Loading = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbParking_CheckedChanged】" + ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
        End Try
    End Sub
#End Region

#Region " 検索条件編集ボタン "
    ''' <summary>
    ''' Opens the search form in ChangeList mode for the selected set type, then follows any type
    ''' change made in that dialog and calls SearchSetMerge.
    ''' </summary>
    Private Sub btnSearchSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchSet.Click
        Try
            Using cSearch As New cSearchForm.frmSearch

                Dim LoadSyubetu As Integer = 0
                Dim buf As Boolean = True
                ' buf is always True, so this picks the first checked radio button, as in
                ' grdSearchSet_show; with none checked, LoadSyubetu stays 0.
                Select Case buf
                    Case rdbKyoju.Checked : LoadSyubetu = 0
                    Case rdbJigyo.Checked : LoadSyubetu = 1
                    Case rdbParking.Checked : LoadSyubetu = 2
                End Select
                cSearch.gPath = gPath
                cSearch.LoadSyubetu = LoadSyubetu
                cSearch.SearchMode = cSearchForm.frmSearch.SearchModes.ChangeList


                ' Modal call, so the LoadSyubetu read below holds the value the dialog left when
                ' it closed.
                cSearch.ShowDialog()
                ' Checking a radio button raises its CheckedChanged handler, which rebinds the
                ' grid to the new type.
                If cSearch.LoadSyubetu <> LoadSyubetu Then
                    Select Case cSearch.LoadSyubetu
                        Case 0
                            rdbKyoju.Checked = True
                        Case 1
                            rdbJigyo.Checked = True
                        Case 2
                            rdbParking.Checked = True
                    End Select
                End If

                ' Runs however the dialog was closed, and before Using disposes the search form.
                SearchSetMerge()
            End Using
        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnSearchSet_Click】" + ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
        End Try
    End Sub
#End Region

#End Region


#Region "項目"
#Region "アカウント設定標準コンポーネント"
#End Region

#Region "検索SET標準コンポーネント"
#End Region

#Region "固定項目設定標準コンポーネント"
#End Region

#End Region

End Class
