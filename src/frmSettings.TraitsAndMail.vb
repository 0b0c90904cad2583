' Keeps a category grid, a per-category trait list and a trait checklist in step, saves categories
' and traits to the database, loads and saves mail templates through an XML file, and loads
' recommended entries. Each category row owns a DataTable in DsTrait named "syubetu-index", where
' index is the row's position in the category DataTable. The add, delete and selection handlers
' create, drop, rename and rebind these tables to keep that naming true. Ticking or unticking
' grdTokusyoku adds or deletes rows in them, and GridColorChange recolours the checklist
' afterwards. The Loading flag stops the handlers from acting while data is being loaded.
Imports System.Data.OleDb
Imports dreamTools.MsgHandle
Imports System.Text.RegularExpressions

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form


    ''' <summary>グリッドの色を変える処理</summary>
    Private Sub GridColorChange()
        ' Each checklist row is matched against every DsTrait table by comparing Origin_no with
        ' clmTokusyoku_id, and the first live match ends the search. The row turns orange if the
        ' match lies in the selected category's table, grey if it lies in another table, and white
        ' if there is no match. The check box is set to agree with the colour. Errors are logged
        ' and rethrown, so the calling handler's catch shows the message.
        Try
            '選択されている区分の行番号
            Dim selCategoryNo As Integer = 0
            If Me.grdCategory.CurrentRow IsNot Nothing Then
                Dim drv As DataRowView = DirectCast(Me.grdCategory.CurrentRow.DataBoundItem, DataRowView)
                Dim dt As DataTable = DirectCast(Me.grdCategory.DataSource, DataTable)
                If drv IsNot Nothing Then
                    selCategoryNo = dt.Rows.IndexOf(drv.Row)
                End If
            End If

            '選択されていれば色を変える
            Dim findFlg As Boolean = False
            ' Both flags are cleared at the end of each checklist row, so every row starts
            ' unmatched.
            Dim selCateFlg As Boolean = False
            For i As Integer = 0 To Me.grdTokusyoku.Rows.Count - 1
                For j As Integer = 0 To Me.DsTrait.Tables.Count - 1
                    For k As Integer = 0 To Me.DsTrait.Tables(j).Rows.Count - 1
                        ' Reading a field of a row marked Deleted throws, so such rows are
                        ' skipped. Their Origin_no no longer counts as a match.
                        If Me.DsTrait.Tables(j).Rows(k).RowState <> DataRowState.Deleted Then
                            ' Both sides are compared as strings, so a numeric column and a cell
                            ' value of another type still match when their text is equal.
                            If Me.DsTrait.Tables(j).Rows(k).Item("Origin_no").ToString = Me.grdTokusyoku.Rows(i).Cells("clmTokusyoku_id").Value.ToString Then
                                'クリックされた行の適用・不適用篩分け
                                If CInt(Split(Me.DsTrait.Tables(j).TableName, "-")(1)) = selCategoryNo Then
                                    selCateFlg = True
                                End If
                                findFlg = True
                                ' This leaves only the row loop. The check below then leaves the
                                ' table loop as well.
                                Exit For
                            End If
                        End If
                    Next
                    If findFlg Then Exit For
                Next

                ' Mono は同じ値を入れても CellValueChanged を起こす（.NET は起こさない）ため、チェックは値が変わるときだけ入れる。
                If findFlg Then
                    If selCateFlg Then
                        Me.grdTokusyoku.Rows(i).DefaultCellStyle.BackColor = Color.DarkOrange
                    Else
                        Me.grdTokusyoku.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                    End If
                    Me.grdTokusyoku.Rows(i).DefaultCellStyle.ForeColor = Color.White
                    ' Writing the check cell raises CellValueChanged. When Loading is false, a
                    ' real change there would add or delete a trait row and call this method
                    ' again, so the write is made only when the value differs.
                    If Not Equals(Me.grdTokusyoku.Rows(i).Cells("clmTokuCheck").Value, True) Then Me.grdTokusyoku.Rows(i).Cells("clmTokuCheck").Value = True
                Else
                    Me.grdTokusyoku.Rows(i).DefaultCellStyle.BackColor = Color.White
                    Me.grdTokusyoku.Rows(i).DefaultCellStyle.ForeColor = Color.Black
                    If Not Equals(Me.grdTokusyoku.Rows(i).Cells("clmTokuCheck").Value, False) Then Me.grdTokusyoku.Rows(i).Cells("clmTokuCheck").Value = False
                End If

                ' Reset before the next checklist row, because the flags are declared outside the
                ' loop.
                findFlg = False
                selCateFlg = False
            Next
            Me.grdTokusyoku.Refresh()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【GridColorChange】" & ex.Message)
            Throw ex
        End Try
    End Sub

#Region "■■グリッドイベント■■"

    ''' <summary>
    ''' Category names are checked only for existing rows that are being edited. An empty value
    ''' shows a message, and CancelEdit puts the old text back while Cancel keeps the cell focused.
    ''' A forbidden symbol also cancels, but the typed text stays so the user can correct it.
    ''' </summary>
    Private Sub grdCategory_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdCategory.CellValidating
        If e.RowIndex <> Me.grdCategory.NewRowIndex Then
            ' Mono は IsCurrentCellDirty を立てない（.NET は入力で立てる）ため、編集中かで見る（Mono の CellValidating は編集を確定するときだけ起きる）。
            If Me.grdCategory.IsCurrentCellInEditMode Then
                '設定できない記号の入力を阻止する
                If e.FormattedValue.ToString = "" Then
                    MsgBox("空文字は設定できません。", MsgBoxStyle.Exclamation, "入力制限")
                    Me.grdCategory.CancelEdit()
                    e.Cancel = True
                Else
                    ' The character class matches any one of " ' ~ ^ | ;, so "A;B" is refused and
                    ' "AB" passes.
                    If Regex.IsMatch(e.FormattedValue.ToString, "[\""\'\~\^\|\;]") Then
                        MsgBox("設定できない記号が入力されています。" & vbCrLf & "次の文字は使用できません。" & vbCrLf & """ ' ~ ^ | ;", MsgBoxStyle.Exclamation, "入力制限")
                        e.Cancel = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the selected category changes, grdTrait is rebound to that category's DsTrait table and
    ''' the checklist colours are refreshed. Errors are logged and shown but not rethrown.
    ''' </summary>
    Private Sub grdCategory_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCategory.SelectionChanged
        Try
            '読込中でなければ
            If Not Loading Then
                'データグリッドにデータが存在していて
                If Me.grdCategory.Rows.Count > 0 Then
                    'グリッドが初期表示時でカレントがない場合
                    If Me.grdCategory.CurrentRow Is Nothing Then
                        '1行目を選択状態にする
                        Me.grdCategory("clmCategoryName", 0).Selected = True
                    End If
                    ' The first, second and third radio buttons give 0, 1 and 2. If none is
                    ' checked, the value stays 0.
                    Dim syubetu As Integer = 0
                    'ラジオボタンの指定によって読込分ける
                    Select Case True
                        Case Me.rdbSyubetu1.Checked
                            syubetu = 0
                        Case Me.rdbSyubetu2.Checked
                            syubetu = 1
                        Case Me.rdbSyubetu3.Checked
                            syubetu = 2
                    End Select

                    ' Mono は結び直す間や行の無い種別で、現在の行を外したまま SelectionChanged を起こす（.NET は現在の行を置く）ため、そのときは結び付いた行が無いものとして扱う。
                    Dim drv As DataRowView = If(Me.grdCategory.CurrentRow Is Nothing, Nothing, DirectCast(Me.grdCategory.CurrentRow.DataBoundItem, DataRowView))
                    Dim dt As DataTable = DirectCast(Me.grdCategory.DataSource, DataTable)

                    ' Clearing first means that when no bound row exists, grdTrait shows nothing
                    ' instead of the previous category's traits.
                    Me.grdTrait.DataSource = Nothing
                    If drv IsNot Nothing Then
                        ' With the second radio button checked and the selected row at index 2,
                        ' this binds table "1-2". The name indexer of DataTableCollection returns
                        ' Nothing for an unknown name, which leaves the grid empty.
                        Me.grdTrait.DataSource = Me.DsTrait.Tables(syubetu & "-" & dt.Rows.IndexOf(drv.Row))
                    End If
                    '特色整理表示用グリッドの色を調整する
                    GridColorChange()
                End If
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdCategory_SelectionChanged】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try

    End Sub

    ''' <summary>
    ''' Only the check column is handled. Ticking appends a row to the trait table shown in
    ''' grdTrait. Unticking deletes the first live row in any DsTrait table whose Origin_no equals
    ''' the item's id. Both paths end by recolouring the checklist.
    ''' </summary>
    Private Sub grdTokusyoku_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTokusyoku.CellValueChanged
        Try
            If Not Loading Then
                'チェック項目の場合のみ処理する
                If e.ColumnIndex = Me.grdTokusyoku.Columns("clmTokuCheck").Index Then
                    '選択時には
                    If CBool(grdTokusyoku.Item(e.ColumnIndex, e.RowIndex).Value) Then
                        Dim syubetu As Integer = 0
                        'ラジオボタンの指定によって読込分ける
                        Select Case True
                            Case Me.rdbSyubetu1.Checked
                                syubetu = 0
                            Case Me.rdbSyubetu2.Checked
                                syubetu = 1
                            Case Me.rdbSyubetu3.Checked
                                syubetu = 2
                        End Select

                        ' This is the table of the selected category. If it is Nothing, no row is
                        ' added, and GridColorChange then finds no match and sets the check back
                        ' to false.
                        Dim dt As DataTable = DirectCast(Me.grdTrait.DataSource, DataTable)

                        If dt IsNot Nothing Then
                            Dim traitName As String = ""
                            traitName = Me.grdTokusyoku.Item("clmTokusyokuName", e.RowIndex).Value.ToString
                            ' The name stored as the trait name is cut to 20 characters, so a
                            ' 25-character name keeps its first 20. The full name is passed again
                            ' later in the same row.
                            If traitName.Length > 20 Then
                                traitName = traitName.Substring(0, 20)
                            End If
                            ' The values are positional and must follow the column order of the
                            ' table bound to grdTrait. For a new category, that order comes from
                            ' the Trait/特色マスタ join query in grdCategory_UserAddedRow. Adding a
                            ' value or column out of step would shift every later field.
                            dt.Rows.Add(Me.grdCategory.CurrentRow.Cells("clmCategory_no").Value, syubetu, Me.grdTokusyoku.Item("clmTokusyoku_id", e.RowIndex).Value, traitName, Me.grdTokusyoku.Item("clmTokusyoku_id", e.RowIndex).Value, 0, Me.grdTokusyoku.Item("clmTokusyoku_id", e.RowIndex).Value, syubetu, Me.grdTokusyoku.Item("clmTokusyoku_no", e.RowIndex).Value, Me.grdTokusyoku.Item("clmTokusyokuName", e.RowIndex).Value, False, Me.grdTokusyoku.Item("clmSort_no", e.RowIndex).Value)
                        End If
                    Else
                        ' The search covers all categories, not only the selected one, and stops
                        ' after the first match. Delete removes an Added row outright and marks an
                        ' existing row Deleted, and fSave3 skips rows marked Deleted.
                        Dim finded As Boolean = False
                        'False化した際の処理
                        For i As Integer = 0 To Me.DsTrait.Tables.Count - 1
                            For j As Integer = 0 To Me.DsTrait.Tables(i).Rows.Count - 1
                                If Me.DsTrait.Tables(i).Rows(j).RowState <> DataRowState.Deleted Then
                                    If Me.DsTrait.Tables(i).Rows(j).Item("Origin_no").ToString = Me.grdTokusyoku.Item("clmTokusyoku_id", e.RowIndex).Value.ToString Then
                                        Me.DsTrait.Tables(i).Rows(j).Delete()
                                        finded = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If finded Then Exit For
                        Next
                    End If
                    '特色整理表示用グリッドの色を調整する
                    GridColorChange()
                End If
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdTokusyoku_CellValueChanged】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ' Mono はチェックのクリックで CurrentCellDirtyStateChanged も IsCurrentCellDirty も起こさず、後で編集を終えると同じ値でも CellValueChanged を起こす（.NET はどちらもしない）ため、CellContentClick でも編集中なら確定して編集を終える。
    Private Sub grdTokusyoku_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTokusyoku.CurrentCellDirtyStateChanged, grdTokusyoku.CellContentClick
        'チェックボックスは一度変えたら即座に変える
        If Me.grdTokusyoku.Columns(Me.grdTokusyoku.CurrentCellAddress.X).Name = "clmTokuCheck" Then
            ' Committing the edit makes CellValueChanged fire as soon as the box is clicked,
            ' instead of when the cell is left.
            If Me.grdTokusyoku.IsCurrentCellInEditMode Then
                Me.grdTokusyoku.EndEdit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same empty-value and forbidden-symbol rules to trait names as the category grid
    ''' does.
    ''' </summary>
    Private Sub grdTrait_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdTrait.CellValidating
        If e.RowIndex <> Me.grdTrait.NewRowIndex Then
            ' Mono は IsCurrentCellDirty を立てない（.NET は入力で立てる）ため、編集中かで見る（Mono の CellValidating は編集を確定するときだけ起きる）。
            If Me.grdTrait.IsCurrentCellInEditMode Then
                '設定できない記号の入力を阻止する
                If e.FormattedValue.ToString = "" Then
                    MsgBox("空文字は設定できません。", MsgBoxStyle.Exclamation, "入力制限")
                    Me.grdTrait.CancelEdit()
                    e.Cancel = True
                Else
                    If Regex.IsMatch(e.FormattedValue.ToString, "[\""\'\~\^\|\;]") Then
                        MsgBox("設定できない記号が入力されています。" & vbCrLf & "次の文字は使用できません。" & vbCrLf & """ ' ~ ^ | ;", MsgBoxStyle.Exclamation, "入力制限")
                        e.Cancel = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>行追加後の処理</summary>
    Private Sub grdCategory_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdCategory.UserAddedRow
        ' Builds the trait table for a category row the user has just added and shows it in
        ' grdTrait. The template rows are those in Trait whose Syubetu and Category_no are both
        ' -1, joined to 特色マスタ.
        Try
            'DBから特性整理データを取得
            Me.grdCategory.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Dim syubetu As Integer = 0
            'ラジオボタンの指定によって読込分ける
            Select Case True
                Case Me.rdbSyubetu1.Checked
                    syubetu = 0
                Case Me.rdbSyubetu2.Checked
                    syubetu = 1
                Case Me.rdbSyubetu3.Checked
                    syubetu = 2
            End Select
            Dim ole As OleDbConnection = Nothing
            Dim dtTrait As DataTable = Nothing

            ' The connection is closed in Finally, so it is released even if the query fails.
            ole = clsDB.OpenDB(False)
            Try
                'DBを検索して
                dtTrait = clsDB.GetDataFromSql(ole, "SELECT Trait.*, 特色マスタ.* FROM Trait INNER JOIN 特色マスタ ON Trait.Origin_no = 特色マスタ.ID WHERE Syubetu = -1 AND Category_no = -1 ORDER BY Sort_no ASC")
                '追加した行の行番号を名と、特色分け番号としてテーブルに格納する
                Dim dt As DataTable = DirectCast(Me.grdCategory.DataSource, DataTable)
                ' The name uses the category table's current row count. This must equal the index
                ' the new row ends up at, or the index-based lookups in the other handlers will
                ' not find this table.
                dtTrait.TableName = syubetu & "-" & dt.Rows.Count
                ' Adding a second table with a name already in the set throws. The outer catch
                ' then logs the error and shows the message.
                Me.DsTrait.Tables.Add(dtTrait)
            Catch ex As Exception
                Throw ex
            Finally
                clsDB.CloseDB(ole)
            End Try
            Me.grdTrait.DataSource = dtTrait
        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdCategory_UserAddedRow】" & ex.Message)
            MsgBox("データ生成エラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>行削除後の処理</summary>
    Private Sub grdCategory_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdCategory.UserDeletedRow
        ' After a category row is removed, the checklist is recoloured and the first row is
        ' selected. Selecting it raises SelectionChanged, which rebinds grdTrait.
        Try
            '行削除後の特色整理部分の色を塗り替える
            GridColorChange()

            If Me.grdCategory.CurrentRow IsNot Nothing And Me.grdCategory.Rows.Count > 0 Then
                Me.grdCategory.SuspendLayout()
                Me.grdCategory.Rows(0).Selected = True
                Me.grdCategory.CurrentRow.Selected = True
                Me.grdCategory.ResumeLayout()
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdCategory_UserDeletedRow】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>行削除前の処理（キャンセル可能）</summary>
    Private Sub grdCategory_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles grdCategory.UserDeletingRow
        ' Runs before the category row leaves its DataTable, so its index can still be read. An
        ' Added row is removed from the table outright and later rows shift up by one. A saved row
        ' only becomes Deleted and keeps its place, which is why only the Added case renames
        ' tables.
        Dim syubetu As Integer = 0
        Try
            '特色整理テーブルの削除処理を行う
            'データリーダー側の処理
            Select Case True
                Case Me.rdbSyubetu1.Checked
                    syubetu = 0
                Case Me.rdbSyubetu2.Checked
                    syubetu = 1
                Case Me.rdbSyubetu3.Checked
                    syubetu = 2
            End Select
            Dim drv As DataRowView = DirectCast(Me.grdCategory.Rows(e.Row.Index).DataBoundItem, DataRowView)
            Dim dt As DataTable = DirectCast(Me.grdCategory.DataSource, DataTable)
            ' Removing a name that does not exist throws, and the catch logs it. e.Cancel is never
            ' set, so the category row is deleted either way.
            Me.DsTrait.Tables.Remove(syubetu & "-" & dt.Rows.IndexOf(drv.Row))
            '追加済だった行を削除した場合
            If drv.Row.RowState = DataRowState.Added Then
                '行番号を取得して、テーブル名を前に詰める
                Dim rowNo As Integer = dt.Rows.IndexOf(drv.Row)
                For i As Integer = 0 To dt.Rows.Count - 1
                    If i > rowNo Then
                        If dt.Rows(i).RowState = DataRowState.Added Then
                            ' If saved rows are 0 and 1 and added rows are 2, 3 and 4, deleting
                            ' row 3 removes "0-3" and then renames "0-4" to "0-3". Working in
                            ' ascending order means each target name has already been freed.
                            Me.DsTrait.Tables(syubetu & "-" & i).TableName = syubetu & "-" & i - 1
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdCategory_UserDeletingRow】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub


#End Region

    ''' <summary>区分・特色整理の保存処理</summary>
    Private Sub fSave3()
        ' Replaces all Category and Trait rows in one transaction. It deletes both tables, then
        ' inserts every live category of each of the three DsCategory tables and the traits in its
        ' "syubetu-index" table. Any failure rolls everything back.
        Dim ole As OleDbConnection
        Dim syubetu As Integer = 0
        ole = Nothing
        Dim result As Boolean
        Dim delTrait As Boolean
        Dim delCategory As Boolean
        Dim tran As OleDbTransaction = Nothing
        result = True
        delTrait = True
        delCategory = True
        ' A failure to open the connection escapes here, before any transaction exists.
        ole = clsDB.OpenDB(False)
        tran = ole.BeginTransaction()
        Try
            '既存データを全て削除する
            delTrait = clsDB.UpdateData(ole, "DELETE FROM Trait", tran, True)
            delCategory = clsDB.UpdateData(ole, "DELETE FROM Category", tran, True)
            ' If either delete reports failure, nothing is inserted and the transaction is rolled
            ' back below.
            If delTrait And delCategory Then
                '種別ごとに区分と特色整理を登録する
                For syubetu = 0 To 2
                    Dim dtCategory As DataTable = Me.DsCategory.Tables(syubetu)
                    For i As Integer = 0 To dtCategory.Rows.Count - 1
                        If dtCategory.Rows(i).RowState <> DataRowState.Deleted Then
                            ' Category_no and Sort_no are i+1, and i also counts rows marked
                            ' deleted, so numbers can have gaps. Single quotes are doubled to keep
                            ' the SQL literal intact, so O'Neil becomes 'O''Neil'.
                            result = clsDB.UpdateData(ole, "INSERT INTO Category (Category_no, Syubetu, Category_name, Sort_no) VALUES (" & (i + 1) & ", " & syubetu & ", '" & Replace(dtCategory.Rows(i).Item("Category_name").ToString, "'", "''") & "', " & (i + 1) & ")", tran, False)
                            If Not result Then
                                tran.Rollback()
                                Return
                            End If
                            ' Every live category must have its table here. If the table is
                            ' missing, the lookup gives Nothing, reading its rows throws, and the
                            ' catch rolls back.
                            Dim dtTrait As DataTable = Me.DsTrait.Tables(syubetu & "-" & i)
                            For j As Integer = 0 To dtTrait.Rows.Count - 1
                                If dtTrait.Rows(j).RowState <> DataRowState.Deleted Then
                                    ' Trait_no and Origin_no both take the row's ID value, and
                                    ' Sort_no is the row's position plus one.
                                    result = clsDB.UpdateData(ole, "INSERT INTO Trait (Category_no, Syubetu, Trait_no, Trait_name, Origin_no, Sort_no) VALUES (" & (i + 1) & ", " & syubetu & ", " & dtTrait.Rows(j).Item("ID").ToString & ", '" & Replace(dtTrait.Rows(j).Item("Trait_name").ToString, "'", "''") & "', " & dtTrait.Rows(j).Item("ID").ToString & ", " & (j + 1) & ")", tran, False)
                                End If
                                ' For a deleted trait row, result still holds the previous
                                ' insert's outcome, so only real failures cause a rollback.
                                If Not result Then
                                    tran.Rollback()
                                    Return
                                End If
                            Next
                        End If
                    Next
                Next
                tran.Commit()
                Return
            End If
            tran.Rollback()
            Return
        Catch ex As Exception
            ' Rolls back, logs and rethrows. The Finally below disposes the transaction and closes
            ' the connection on every path, including the early returns.
            tran.Rollback()
            cLog.WriteLog("【エラー】【fSave3】" & ex.Message)
            Throw ex
        Finally
            tran.Dispose()
            clsDB.CloseDB(ole)
        End Try
    End Sub

    ''' <summary>メール設定の読込処理</summary>
    Private Sub fSet4()
        ' xmlPath is stored here and reused by fSave4, so this must run before any save. When the
        ' file exists it is read into DsMail. Otherwise a default set of tables is built, each
        ' holding one empty row, so the Rows(0) reads below always have a row to read.
        Try
            xmlPath = gPath & "dyn\settings.xml"
            If System.IO.File.Exists(xmlPath) Then
                '設定ファイルが存在すれば読み込む
                DsMail.ReadXml(xmlPath)
                ' A file without a mailname column gets one, with an empty value in its first row.
                If DsMail.Tables(MailAddress).Columns("mailname") Is Nothing Then
                    DsMail.Tables(MailAddress).Columns.Add("mailname", Type.GetType("System.String"))
                    DsMail.Tables(MailAddress).Rows(0).Item("mailname") = ""
                End If
            Else
                '存在しなければ初期データを作成する
                DtMailAddress = New DataTable
                DtMailAddress.Columns.Add("adr", Type.GetType("System.String"))
                DtMailAddress.Columns.Add("mailname", Type.GetType("System.String"))
                DtMailAddress.Rows.Add("", "")
                DtMailAddress.TableName = MailAddress
                DsMail.Tables.Add(DtMailAddress)
                DsMail.Tables.Add(InitMailTable(RegTempNode))
                DsMail.Tables.Add(InitMailTable(RegCommitNode))
                DsMail.Tables.Add(InitMailTable(AcNameReqNode))
                DsMail.Tables.Add(InitMailTable(AdrReqNode))
                DsMail.Tables.Add(InitMailTable(AdrCommitNode))
                DsMail.Tables.Add(InitMailTable(PwdReqNode))
                DsMail.Tables.Add(InitMailTable(PwdCommitNode))
                DsMail.Tables.Add(InitMailTable(InquiryNode))
                DsMail.Tables.Add(InitMailTable(InquirySmfNode))
                DtSign = New DataTable
                DtSign.Columns.Add("sign", Type.GetType("System.String"))
                DtSign.Rows.Add("")
                DtSign.TableName = MailSign
                DsMail.Tables.Add(DtSign)
                DtSignSmf = New DataTable
                DtSignSmf.Columns.Add("sign", Type.GetType("System.String"))
                DtSignSmf.Rows.Add("")
                DtSignSmf.TableName = MailSignSmf
                DsMail.Tables.Add(DtSignSmf)
                ' WriteXml uses the DataSet name as the XML root element.
                DsMail.DataSetName = "Mail"
            End If
            '画面に表示する
            txtAddress.Text = DsMail.Tables(MailAddress).Rows(0).Item("adr").ToString
            txtMailName.Text = DsMail.Tables(MailAddress).Rows(0).Item("mailname").ToString
            txtSubject1.Text = DsMail.Tables(RegTempNode).Rows(0).Item("re-subject").ToString
            txtBody1.Text = DsMail.Tables(RegTempNode).Rows(0).Item("re-body").ToString
            txtSubject2.Text = DsMail.Tables(RegCommitNode).Rows(0).Item("re-subject").ToString
            txtBody2.Text = DsMail.Tables(RegCommitNode).Rows(0).Item("re-body").ToString
            txtSubject3.Text = DsMail.Tables(AcNameReqNode).Rows(0).Item("subject").ToString
            txtBody3.Text = DsMail.Tables(AcNameReqNode).Rows(0).Item("body").ToString
            txtSubject4.Text = DsMail.Tables(AdrReqNode).Rows(0).Item("subject").ToString
            txtBody4.Text = DsMail.Tables(AdrReqNode).Rows(0).Item("body").ToString
            txtSubject5.Text = DsMail.Tables(AdrCommitNode).Rows(0).Item("subject").ToString
            txtBody5.Text = DsMail.Tables(AdrCommitNode).Rows(0).Item("body").ToString
            txtSubject6.Text = DsMail.Tables(PwdReqNode).Rows(0).Item("subject").ToString
            txtBody6.Text = DsMail.Tables(PwdReqNode).Rows(0).Item("body").ToString
            txtSubject7.Text = DsMail.Tables(PwdCommitNode).Rows(0).Item("subject").ToString
            txtBody7.Text = DsMail.Tables(PwdCommitNode).Rows(0).Item("body").ToString
            txtRecSubject8.Text = DsMail.Tables(InquiryNode).Rows(0).Item("subject").ToString
            txtSubject8.Text = DsMail.Tables(InquiryNode).Rows(0).Item("re-subject").ToString
            txtBody8.Text = DsMail.Tables(InquiryNode).Rows(0).Item("re-body").ToString
            txtRecSubjectSmf.Text = DsMail.Tables(InquirySmfNode).Rows(0).Item("subject").ToString
            txtSubjectSmf.Text = DsMail.Tables(InquirySmfNode).Rows(0).Item("re-subject").ToString
            txtBodySmf.Text = DsMail.Tables(InquirySmfNode).Rows(0).Item("re-body").ToString
            txtSign.Text = DsMail.Tables(MailSign).Rows(0).Item("sign").ToString
            txtSignSmf.Text = DsMail.Tables(MailSignSmf).Rows(0).Item("sign").ToString
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet4】" & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>メールテンプレート用テーブルの初期化</summary>
    Private Function InitMailTable(ByVal name As String) As DataTable
        ' Every template table gets the same four string columns and one empty row. The table name
        ' becomes its element name in the XML.
        Try
            Dim dt As New DataTable
            dt.Columns.Add("subject", Type.GetType("System.String"))
            dt.Columns.Add("body", Type.GetType("System.String"))
            dt.Columns.Add("re-subject", Type.GetType("System.String"))
            dt.Columns.Add("re-body", Type.GetType("System.String"))
            dt.TableName = name
            dt.Rows.Add("", "", "", "")
            Return dt
        Catch ex As Exception
            cLog.WriteLog("【エラー】【InitMailTable】" & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>メール設定の保存処理</summary>
    Private Sub fSave4()
        ' Copies each text box back into the same table and column that fSet4 read it from, then
        ' overwrites the file at xmlPath. The two mappings must be changed together.
        Try
            DsMail.Tables(MailAddress).Rows(0).Item("adr") = txtAddress.Text
            DsMail.Tables(MailAddress).Rows(0).Item("mailname") = txtMailName.Text
            DsMail.Tables(RegTempNode).Rows(0).Item("re-subject") = txtSubject1.Text
            DsMail.Tables(RegTempNode).Rows(0).Item("re-body") = txtBody1.Text
            DsMail.Tables(RegCommitNode).Rows(0).Item("re-subject") = txtSubject2.Text
            DsMail.Tables(RegCommitNode).Rows(0).Item("re-body") = txtBody2.Text
            DsMail.Tables(AcNameReqNode).Rows(0).Item("subject") = txtSubject3.Text
            DsMail.Tables(AcNameReqNode).Rows(0).Item("body") = txtBody3.Text
            DsMail.Tables(AdrReqNode).Rows(0).Item("subject") = txtSubject4.Text
            DsMail.Tables(AdrReqNode).Rows(0).Item("body") = txtBody4.Text
            DsMail.Tables(AdrCommitNode).Rows(0).Item("subject") = txtSubject5.Text
            DsMail.Tables(AdrCommitNode).Rows(0).Item("body") = txtBody5.Text
            DsMail.Tables(PwdReqNode).Rows(0).Item("subject") = txtSubject6.Text
            DsMail.Tables(PwdReqNode).Rows(0).Item("body") = txtBody6.Text
            DsMail.Tables(PwdCommitNode).Rows(0).Item("subject") = txtSubject7.Text
            DsMail.Tables(PwdCommitNode).Rows(0).Item("body") = txtBody7.Text
            DsMail.Tables(InquiryNode).Rows(0).Item("subject") = txtRecSubject8.Text
            DsMail.Tables(InquiryNode).Rows(0).Item("re-subject") = txtSubject8.Text
            DsMail.Tables(InquiryNode).Rows(0).Item("re-body") = txtBody8.Text
            DsMail.Tables(InquirySmfNode).Rows(0).Item("subject") = txtRecSubjectSmf.Text
            DsMail.Tables(InquirySmfNode).Rows(0).Item("re-subject") = txtSubjectSmf.Text
            DsMail.Tables(InquirySmfNode).Rows(0).Item("re-body") = txtBodySmf.Text
            DsMail.Tables(MailSign).Rows(0).Item("sign") = txtSign.Text
            DsMail.Tables(MailSignSmf).Rows(0).Item("sign") = txtSignSmf.Text
            DsMail.WriteXml(xmlPath)
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSave4】" & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>おすすめ物件の読込処理</summary>
    Private Sub fSet5()
        ' After SetBukken, rows in Recommend whose Bukken_no and Syubetu appear in neither T_取扱物件
        ' nor T_不要物件 are removed. The remaining rows are loaded per syubetu into tables "0", "1"
        ' and "2", and the first of these is shown.
        Try
            SetBukken("")
            Dim ole As OleDbConnection = Nothing
            ole = clsDB.OpenDB(False)
            Try
                '取扱物件にも不要物件にも存在しないおすすめ物件を削除する
                clsDB.UpdateData(ole, "DELETE FROM Recommend WHERE NOT EXISTS (SELECT * FROM T_取扱物件 WHERE (Recommend.Bukken_no = T_取扱物件.物件番号 AND Recommend.Syubetu = T_取扱物件.種別)) AND NOT EXISTS (SELECT * FROM T_不要物件 WHERE (Recommend.Bukken_no = T_不要物件.物件番号 AND Recommend.Syubetu = T_不要物件.種別))", Nothing, False)
                Dim dt As DataTable
                '種別ごとに読み込む
                For i As Integer = 0 To 2
                    dt = clsDB.GetDataFromSql(ole, "SELECT * FROM Recommend WHERE Syubetu = " & i & " ORDER BY Sort_no ASC")
                    ' Adding tables named "0" to "2" a second time to the same DsRecommend would
                    ' throw on the duplicate name.
                    dt.TableName = i.ToString
                    DsRecommend.Tables.Add(dt)
                Next
                ' With auto-generation off, only the designer's columns appear, each mapped to a
                ' field of Recommend.
                grdRecommend.AutoGenerateColumns = False
                grdRecommend.DataSource = DsRecommend.Tables(0)
                grdRecommend.Columns("clmRecBukken_no").DataPropertyName = "Bukken_no"
                grdRecommend.Columns("clmRecName").DataPropertyName = "Bukken_name"
                grdRecommend.Columns("clmRecAddress").DataPropertyName = "Address"
            Catch ex As Exception
                Throw ex
            Finally
                clsDB.CloseDB(ole)
            End Try
            GridColorChange2()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet5】" & ex.Message)
            Throw ex
        End Try
    End Sub

End Class
