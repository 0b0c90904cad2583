' Manages the settings form's grids that assign types to categories and save them. grdTypeCategory
' holds the categories for the event kind chosen by three radio buttons, and grdType lists types
' that are checked into the selected category. grdKind shows that category's choice table from
' DsKind. DsKind keeps one DataTable per category, named "kind-rowindex"; the add and delete
' handlers keep those names in step with category row indexes, and fSave10 depends on them.
' fSave10 writes everything back in one transaction that replaces the Kind and CategoryType
' contents.
Option Strict On
Option Explicit On

Imports System.Text.RegularExpressions

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs the text a combo box shows, through ToString, with a separate key that Kind returns;
    ''' nothing in this file creates one.
    ''' </summary>
    Structure ComboItem
        Public Text As String
        Public Name As String

        Public Overrides Function ToString() As String
            Return Text
        End Function

        ReadOnly Property Kind() As String
            Get
                Return Name
            End Get
        End Property

        Public Sub New(ByVal S As String, ByVal N As String)
            Me.Text = S
            Me.Name = N
        End Sub
    End Structure


    ''' <summary>項目切り替え時処理</summary>
    ''' <param name="sender">イベント発行元オブジェクト情報</param>
    ''' <param name="e">イベント内容</param>
    Private Sub grdType_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdType.CellValueChanged
        Try
            ' Loading suppresses this handler while the grids are filled by code, so only user
            ' edits add or remove choice rows.
            If Loading = False Then
                If e.ColumnIndex = grdType.Columns.Item("clmTypeCheck").Index Then
                    'カテゴリに追加なら追加処理
                    If CBool(grdType.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
                        'DS作成
                        Dim TypeSyubetsu As Integer = 0 ' イベント種別
                        ' Select Case True takes the first checked radio button; if none is
                        ' checked the event kind stays 0.
                        Select Case True
                            Case rdbTypeSyubetu1.Checked
                                TypeSyubetsu = 0
                            Case rdbTypeSyubetu2.Checked
                                TypeSyubetsu = 1
                            Case rdbTypeSyubetu3.Checked
                                TypeSyubetsu = 2
                        End Select
                        ' grdKind is bound to the DsKind table of the category selected in
                        ' grdTypeCategory, so the new choice lands in that category; with no table
                        ' bound, checking adds nothing.
                        Dim DtKind As Data.DataTable = CType(grdKind.DataSource, Data.DataTable)
                        If Not DtKind Is Nothing Then
                            Dim Kind_name As String = ""
                            Kind_name = grdType.Item("clmTypeName", e.RowIndex).Value.ToString
                            ' Names longer than 20 characters keep only their first 20, so a
                            ' 25-character type name loses its last 5.
                            If Kind_name.Length > 20 Then
                                Kind_name = Kind_name.Substring(0, 20)
                            End If

                            ' Values are added by position, so their order must match the column
                            ' order of the Kind table loaded by SELECT *: Category_no, Syubetu,
                            ' Kind_name, Switch_flg, Origin_no, Sort_no, as fSave10 reads them.
                            DtKind.Rows.Add(
                                            grdTypeCategory.CurrentRow.Cells.Item("clmTypeCategory_no").Value,
                                            TypeSyubetsu,
                                            Kind_name,
                                            grdType.Item("clmTypeSwitch", e.RowIndex).Value,
                                            grdType.Item("clmType_no", e.RowIndex).Value,
                                            grdType.Item("clmTypeSort_no", e.RowIndex).Value
                                            )
                        End If
                    Else
                        'カテゴリから削除なら対応データ削除
                        Dim Detaflg As Boolean = False
                        ' Unchecking searches every table in DsKind in collection order, not only
                        ' the selected category's, and deletes just the first non-deleted row
                        ' whose Switch_flg and Origin_no both equal the type's; Detaflg then stops
                        ' the outer loop too.
                        For i As Integer = 0 To DsKind.Tables.Count - 1
                            For ir As Integer = 0 To DsKind.Tables.Item(i).Rows.Count - 1
                                ' Rows marked Deleted are skipped because reading their current
                                ' field values throws.
                                If DsKind.Tables.Item(i).Rows.Item(ir).RowState <> DataRowState.Deleted Then
                                    If DsKind.Tables.Item(i).Rows.Item(ir).Item("Switch_flg").ToString = grdType.Item("clmTypeSwitch", e.RowIndex).Value.ToString _
                                        And DsKind.Tables.Item(i).Rows.Item(ir).Item("Origin_no").ToString = grdType.Item("clmType_no", e.RowIndex).Value.ToString Then
                                        DsKind.Tables.Item(i).Rows.Item(ir).Delete()
                                        Detaflg = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If Detaflg Then Exit For
                        Next
                    End If
                    TypeGridColorChange()
                End If
            End If
        Catch ex As Exception
            ' A failure is logged and shown, and any row already added or deleted stays so.
            cLog.WriteLog("【エラー】【grdType_CellValueChanged】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End Try
    End Sub

    ''' <summary>項目グリッド行データ変更終了処理</summary>
    ''' <param name="sender">イベント発行元オブジェクト情報</param>
    ''' <param name="e">イベント内容</param>
    ' Mono はチェックのクリックで CurrentCellDirtyStateChanged も IsCurrentCellDirty も起こさず、後で編集を終えると同じ値でも CellValueChanged を起こす（.NET はどちらもしない）ため、CellContentClick でも編集中なら確定して編集を終える。
    Private Sub grdType_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdType.CurrentCellDirtyStateChanged, grdType.CellContentClick
        ' Both events come here; ending the edit on the check column commits the checkbox so
        ' CellValueChanged runs right after the click instead of when the cell loses focus.
        If grdType.Columns(grdType.CurrentCellAddress.X).Name = "clmTypeCheck" Then
            If grdType.IsCurrentCellInEditMode Then
                grdType.EndEdit()
            End If
        End If
    End Sub

    ''' <summary>選択肢グリッド行データ変更確認処理</summary>
    ''' <param name="sender">イベント発行元オブジェクト情報</param>
    ''' <param name="e">イベント内容</param>
    Private Sub grdKind_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdKind.CellValidating

        ' The empty new-row placeholder is skipped, and a cell is checked only when it was edited.
        ' Mono は IsCurrentCellDirty を立てない（.NET は入力で立てる）ため、編集中かで見る（Mono の CellValidating は編集を確定するときだけ起きる）。
        If e.RowIndex <> grdKind.NewRowIndex AndAlso grdKind.IsCurrentCellInEditMode Then

            ' An empty entry is rejected: CancelEdit restores the cell's previous value and
            ' e.Cancel keeps focus on the cell.
            If e.FormattedValue.ToString = "" Then
                MsgBox("空文字は設定できません。", MsgBoxStyle.Exclamation, "入力制限")
                grdKind.CancelEdit()
                e.Cancel = True
            ElseIf Regex.IsMatch(e.FormattedValue.ToString, "[\""\'\~\^\|\;]") Then
                ' Any of the six characters in the pattern rejects the entry and the message lists
                ' the same six; unlike the empty case the edit is not cancelled, so the typed text
                ' stays for correction.
                MsgBox("設定できない記号が入力されています。" & vbNewLine & "次の文字は使用できません。" & vbNewLine & Chr(34) & " ' " & Chr(126) & " " & Chr(94) & " " & Chr(124) & " " & Chr(59), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "入力制限")
                e.Cancel = True
            End If

        End If

    End Sub

    ''' <summary>カテゴリ／固定選択肢行データ追加時処理</summary>
    ''' <param name="sender">イベント発行元オブジェクト情報</param>
    ''' <param name="e">イベント内容</param>
    Private Sub grdTypeCategory_UserAddedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdTypeCategory.UserAddedRow
        Try
            ' The new row's pending edit is committed before its choice table is created.
            grdTypeCategory.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Dim TypeSyubetsu As Integer = 0 ' イベント種別
            Select Case True
                Case rdbTypeSyubetu1.Checked
                    TypeSyubetsu = 0
                Case rdbTypeSyubetu2.Checked
                    TypeSyubetsu = 1
                Case rdbTypeSyubetu3.Checked
                    TypeSyubetsu = 2
            End Select
            Dim Con As Data.OleDb.OleDbConnection = Nothing
            Dim DtM As Data.DataTable = Nothing
            Con = clsDB.OpenDB(False)
            Try
                ' The query is run for the Kind table's columns; only rows with Syubetu and
                ' Category_no of -1 can match, and the result becomes the new category's own
                ' choice table.
                DtM = clsDB.GetDataFromSql(Con, "SELECT * FROM Kind WHERE Syubetu = -1 AND Category_no = -1 ORDER BY Sort_no ASC")
                Dim DtC = CType(grdTypeCategory.DataSource, Data.DataTable)
                ' The name must equal the new row's index in the category table, because
                ' UserDeletingRow and fSave10 look tables up by event kind and row index; event
                ' kind 2 with 4 rows gives "2-4". Adding a name already in DsKind throws and ends
                ' in the error message below.
                DtM.TableName = CStr(TypeSyubetsu) & "-" & CStr(DtC.Rows.Count)
                DsKind.Tables.Add(DtM)
            Catch ex As Exception
                ' The rethrow reaches the outer handler after Finally has closed the connection.
                Throw ex
            Finally
                clsDB.CloseDB(Con)
            End Try
            ' Binding the new table lets choices for the new category be entered at once.
            grdKind.DataSource = DtM

        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdTypeCategory_UserAddedRow】" & ex.Message)
            MsgBox("データ生成エラーが発生しました。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End Try
    End Sub

    ''' <summary>カテゴリ／固定選択肢行データ削除時処理</summary>
    ''' <param name="sender">イベント発行元オブジェクト情報</param>
    ''' <param name="e">イベント内容</param>
    Private Sub grdTypeCategory_UserDeletedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdTypeCategory.UserDeletedRow
        Try
            'データ内を再カラーリング
            TypeGridColorChange()
            'カテゴリに行が存在したら１行目を選択
            If grdTypeCategory.CurrentRow Is Nothing = False And grdTypeCategory.Rows.Count > 0 Then
                ' The first row is selected only when a current row exists and rows remain after
                ' the deletion.
                Me.grdTypeCategory.SuspendLayout()
                grdTypeCategory.Rows(0).Selected = True
                grdTypeCategory.CurrentRow.Selected = True
                Me.grdTypeCategory.ResumeLayout()
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdTypeCategory_UserDeletedRow】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End Try
    End Sub

    ''' <summary>カテゴリ／固定選択肢行データ削除確認処理</summary>
    ''' <param name="sender">イベント発行元オブジェクト情報</param>
    ''' <param name="e">イベント内容</param>
    Private Sub grdTypeCategory_UserDeletingRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles grdTypeCategory.UserDeletingRow
        Dim TypeSyubetsu As Integer = 0
        Try
            Select Case True
                Case rdbTypeSyubetu1.Checked
                    TypeSyubetsu = 0
                Case rdbTypeSyubetu2.Checked
                    TypeSyubetsu = 1
                Case rdbTypeSyubetu3.Checked
                    TypeSyubetsu = 2
            End Select
            ' This event comes before the grid deletes the row, so IndexOf still returns the index
            ' used in the table's name.
            Dim RowView As Data.DataRowView = CType(grdTypeCategory.Rows(e.Row.Index).DataBoundItem, Data.DataRowView)
            Dim DtC = CType(grdTypeCategory.DataSource, Data.DataTable)
            DsKind.Tables.Remove(CStr(TypeSyubetsu) & "-" & CStr(DtC.Rows.IndexOf(RowView.Row)))
            ' Deleting an Added DataRow removes it from the collection instead of marking it
            ' Deleted, so later indexes move down one and the loop renames later Added rows'
            ' tables to follow. With Added rows at 3 and 4 under event kind 1, deleting row 3
            ' removes "1-3" and renames "1-4" to "1-3".
            If RowView.Row.RowState = DataRowState.Added Then
                Dim DelP As Integer = DtC.Rows.IndexOf(RowView.Row)
                For i = 0 To DtC.Rows.Count - 1
                    If i > DelP AndAlso DtC.Rows(i).RowState = DataRowState.Added Then
                        DsKind.Tables.Item(CStr(TypeSyubetsu) & "-" & CStr(i)).TableName = CStr(TypeSyubetsu) & "-" & CStr(i - 1)
                    End If
                Next
            End If
        Catch ex As Exception
            ' Errors are logged and shown, and e.Cancel stays unset, so the grid still deletes the
            ' row.
            cLog.WriteLog("【エラー】【grdTypeCategory_UserDeletingRow】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End Try
    End Sub

    ''' <summary>項目設定の全レコードを全てデータベースに保存する処理</summary>
    Private Sub fSave10()
        ' Saving replaces the whole contents of Kind and CategoryType in one transaction: both
        ' tables are emptied, then each non-deleted category and its non-deleted choices are
        ' inserted again.
        Dim cntTypeSyubetsu As Integer = 0
        Dim Con As OleDb.OleDbConnection = Nothing
        Con = clsDB.OpenDB(False)
        Dim Tran As OleDb.OleDbTransaction = Nothing
        Dim NoError As Boolean = True
        Dim NoError_del1 As Boolean = True
        Dim NoError_del3 As Boolean = True
        Tran = Con.BeginTransaction
        Try
            NoError_del1 = clsDB.UpdateData(Con, "DELETE FROM Kind", Tran, True)
            NoError_del3 = clsDB.UpdateData(Con, "DELETE FROM CategoryType", Tran, True)

            ' Unless both deletes succeed, the transaction is rolled back with nothing inserted
            ' and no error raised.
            If NoError_del1 And NoError_del3 Then
                ' Event kinds 0 to 2 select DsTypeCategory tables by position, and each category's
                ' choices are read from DsKind under the "kind-index" name the grid handlers
                ' maintain.
                For cntTypeSyubetsu = 0 To 2
                    Dim DtM As Data.DataTable = DsTypeCategory.Tables.Item(cntTypeSyubetsu)
                    For i As Integer = 0 To DtM.Rows.Count - 1
                        If DtM.Rows(i).RowState <> DataRowState.Deleted Then
                            ' Category_no and Sort_no both come from the row index plus one,
                            ' counting deleted rows, so numbering can have gaps: rows Unchanged,
                            ' Deleted, Added at 0, 1, 2 save as categories 1 and 3. Single quotes
                            ' in the name are doubled to fit the SQL literal.
                            NoError = clsDB.UpdateData(Con, "INSERT INTO CategoryType (Category_no, Syubetu, Category_name, Sort_no) VALUES (" _
                                                   & CStr(i + 1) & ", " _
                                                   & CStr(cntTypeSyubetsu) & ", '" _
                                                   & DtM.Rows(i).Item("Category_name").ToString.Replace("'", "''") & "', " _
                                                   & CStr(i + 1) & ")", Tran, False)
                            If NoError = False Then
                                Tran.Rollback()
                                ' Exit Sub inside the Try still runs Finally, so the transaction
                                ' is disposed and the connection closed after the rollback.
                                Exit Sub
                            End If
                            Dim DtK As Data.DataTable =
                                DsKind.Tables.Item(CStr(cntTypeSyubetsu) & "-" & CStr(i))
                            For ii As Integer = 0 To DtK.Rows.Count - 1
                                If DtK.Rows(ii).RowState <> DataRowState.Deleted Then
                                    ' Each choice is filed under the same i + 1 as its category,
                                    ' so any Category_no stored in the choice row is not used;
                                    ' Switch_flg, Origin_no and Sort_no are written unquoted.
                                    NoError = clsDB.UpdateData(Con, "INSERT INTO Kind (Category_no, Syubetu, Kind_name, Switch_flg, Origin_no, Sort_no) VALUES (" _
                                                               & CStr(i + 1) & ", " _
                                                               & CStr(cntTypeSyubetsu) & ", '" _
                                                               & DtK.Rows(ii).Item("Kind_name").ToString.Replace("'", "''") & "', " _
                                                               & DtK.Rows(ii).Item("Switch_flg").ToString & ", " _
                                                               & DtK.Rows(ii).Item("Origin_no").ToString & ", " _
                                                               & DtK.Rows(ii).Item("Sort_no").ToString & ")", Tran, False)
                                End If
                                If NoError = False Then
                                    Tran.Rollback()
                                    Exit Sub
                                End If
                            Next
                        End If
                    Next
                Next
                ' Commit happens only after all three event kinds are written.
                Tran.Commit()
            Else
                Tran.Rollback()
            End If

        Catch ex As Exception
            ' Exceptions roll back, are logged and are rethrown for the caller to handle.
            Tran.Rollback()
            cLog.WriteLog("【エラー】【fSave10】" & ex.Message)
            Throw ex
        Finally
            Tran.Dispose()
            clsDB.CloseDB(Con)
        End Try
    End Sub

End Class
