' Backs two settings panels of the form. The first loads the search sets for three types (syubetu
' 0 to 2) into DsSet, one table each, with a PNG icon per set read from the work images folder.
' The user edits names, comments, display flags, icons and order in grdSearchSet, and fSave9
' writes the Modified rows back in one transaction. The second panel, fSet10, fills
' DsTypeCategory, DsType and DsKind for the same three types, and the radio buttons and category
' selection rebind the grids by table index or name. The shared Loading flag keeps selection and
' radio handlers from reacting while grids are being rebound.
Imports dreamZip
Imports dreamTools.Database
Imports dreamTools.Forms
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Data.OleDb

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region "詳細検索フォームの登録内容設定"

    ''' <summary>
    ''' Reloads the three search-set tables from the database but keeps the user's unsaved edits.
    ''' Each Modified row of the current DsSet is copied onto the fresh row with the same SetID,
    ''' then the fresh DataSet replaces DsSet and the grid is rebuilt and sorted.
    ''' </summary>
    Private Sub SearchSetMerge()
        Dim Cn As OleDb.OleDbConnection = Nothing
        Dim DSw As New DataSet
        Dim strSQL As String = ""

        Cn = clsDB.OpenDB(False)

        Try

            ' Builds the tables SearchSet0, SearchSet1 and SearchSet2 in that order, so table
            ' position equals the type number.
            For ii As Integer = 0 To 2
                Dim dTableSet As DataTable = Nothing

                '選択した種別IDのデータのみ取得
                strSQL = "SELECT SetID, SetName, SetComment, ShowHP, SortNo FROM SearchSet"
                strSQL &= " WHERE syubetu = " & ii
                strSQL &= " ORDER BY SortNo"

                dTableSet = clsDB.GetDataFromSql(Cn, strSQL)
                dTableSet.TableName = "SearchSet" & ii '結果データに名前を設定しておく

                ' Icon is added only in memory and is not a SearchSet column, so fSave9 never
                ' writes it; icons live only as PNG files on disk.
                dTableSet.Columns.Add("Icon", GetType(Image))

                grdSearchIconSet(dTableSet)

                ' Accepting here marks the freshly loaded rows and their icons as Unchanged. Only
                ' the values merged in below then make a row Modified, so a row the user edited
                ' before the reload is still written by fSave9.
                dTableSet.AcceptChanges()

                DSw.Tables.Add(dTableSet)

            Next

            ' Tables are paired by position, so DsSet must hold the three types in the same 0, 1,
            ' 2 order as DSw.
            For ii As Integer = 0 To 2
                Dim dTableOrg As DataTable = Nothing '元データの種別テーブル
                Dim dTableDSW As DataTable = Nothing '更新したデータを含むデータセット上の種別テーブル
                dTableDSW = DSw.Tables(ii)
                dTableOrg = DsSet.Tables(ii)

                For Each drOrg As DataRow In dTableOrg.Rows
                    ' Only edited rows are carried over. An icon change needs no copying, because
                    ' the icon handlers already wrote it to SetIcon{SetID}.png, which
                    ' grdSearchIconSet reads again.
                    If drOrg.RowState = DataRowState.Modified Then
                        For Each drDsw As DataRow In dTableDSW.Rows
                            ' A Modified row whose SetID no longer exists in the reloaded table is
                            ' dropped, because the inner loop finds no partner.
                            If drDsw("SetID").ToString = drOrg("SetID").ToString Then
                                drDsw("SetName") = drOrg("SetName")
                                drDsw("SetComment") = drOrg("SetComment")
                                drDsw("ShowHP") = drOrg("ShowHP")
                                drDsw("SortNo") = drOrg("SortNo")
                                Exit For
                            End If
                        Next
                    End If

                Next

            Next

            ' Detaches the grid before the old rows' images are disposed below, so the grid no
            ' longer shows them.
            grdSearchSet.DataSource = Nothing

            For Each dt As DataTable In DsSet.Tables
                For Each dr As DataRow In dt.Rows
                    ' An empty Icon cell gives an empty string from ToString, so only rows that
                    ' really hold an image are disposed.
                    If dr("Icon").ToString <> "" Then
                        Dim b As Image = CType(dr("Icon"), Image)
                        b.Dispose()
                        b = Nothing
                    End If
                Next
            Next

            DsSet.Clear()
            DsSet.Dispose()
            DsSet = Nothing

            ' From here DsSet is the merged set, and grdSearchSet_show and GridSort display it
            ' ordered by SortNo.
            DsSet = DSw

            grdSearchSet_show()
            GridSort()

        Catch ex As Exception
            cLog.WriteLog("【エラー】【SearchSetMerge】" & ex.Message)

            Throw ex
        Finally
            clsDB.CloseDB(Cn)
        End Try
    End Sub

    ''' <summary>
    ''' グリッドアイコン表示
    ''' </summary>
    Private Sub grdSearchIconSet(ByRef dt As DataTable)
        For Each drSet As DataRow In dt.Rows
            ' The file name comes from the row's SetID; for SetID 12 it is gPath &
            ' "dyn\work\p\images\SetIcon12.png". The same pattern is used by every icon handler
            ' below.
            If File.Exists(gPath & "dyn\work\p\images\SetIcon" & drSet("SetID").ToString & ".png") Then
                drSet("Icon") = CreateImage(gPath & "dyn\work\p\images\SetIcon" & drSet("SetID").ToString & ".png")
            Else
                drSet("Icon") = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicking an icon cell lets the user pick a picture. It is copied over the set's PNG and
    ''' loaded from that copy, so the stored file and the displayed image agree.
    ''' </summary>
    Private Sub grdSearchSet_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdSearchSet.CellClick
        If grdSearchSet.Columns(e.ColumnIndex).Name = "clmIcon" Then

            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Uses the grid column index as the index into the bound row, so the icon column
                ' must sit at the same position in grid and table.
                If CType(grdSearchSet.Rows(e.RowIndex).DataBoundItem, DataRowView).Row(e.ColumnIndex).ToString <> "" Then
                    ' Disposes the previous image before replacing it, so its resources are
                    ' released instead of waiting for collection.
                    Dim b As Image = CType(CType(grdSearchSet.Rows(e.RowIndex).DataBoundItem, DataRowView).Row(e.ColumnIndex), Image)
                    b.Dispose()
                    b = Nothing
                End If

                '対象のファイルを既存のファイルにコピーしてから読込
                File.Copy(OpenFileDialog.FileName, gPath & "dyn\work\p\images\SetIcon" & grdSearchSet("clmSetID", e.RowIndex).Value.ToString & ".png", True)
                CType(grdSearchSet.Rows(e.RowIndex).DataBoundItem, DataRowView).Row(e.ColumnIndex) = CreateImage(gPath & "dyn\work\p\images\SetIcon" & grdSearchSet("clmSetID", e.RowIndex).Value.ToString & ".png")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The hand cursor marks the icon column as clickable; every other column shows the default
    ''' cursor.
    ''' </summary>
    Private Sub grdSearchSet_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdSearchSet.CellMouseEnter
        If grdSearchSet.Columns(e.ColumnIndex).Name = "clmIcon" Then
            grdSearchSet.Cursor = Cursors.Hand
        Else
            grdSearchSet.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub grdSearchSet_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles grdSearchSet.CellMouseLeave
        grdSearchSet.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Removes the current row's icon: disposes the image, clears the cell and deletes
    ''' SetIcon{SetID}.png. A row without an icon is left untouched.
    ''' </summary>
    Private Sub tsmiDeleteIcon_Click(sender As Object, e As EventArgs) Handles tsmiDeleteIcon.Click

        If grdSearchSet.CurrentRow IsNot Nothing Then
            If CType(grdSearchSet.CurrentRow.DataBoundItem, DataRowView).Row("Icon").ToString <> "" Then

                Dim a As Image = CType(CType(grdSearchSet.CurrentRow.DataBoundItem, DataRowView).Row("Icon"), Image)
                a.Dispose()
                a = Nothing
                CType(grdSearchSet.CurrentRow.DataBoundItem, DataRowView).Row("Icon") = Nothing

                File.Delete(gPath & "dyn\work\p\images\SetIcon" & CType(grdSearchSet.CurrentRow.DataBoundItem, DataRowView).Row("SetID").ToString & ".png")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears icons only in the table bound to the grid, so just the type on screen is affected.
    ''' For each row the image is disposed and its file deleted, then the cell is emptied.
    ''' </summary>
    Private Sub tsmiDeleteIconAll_Click(sender As Object, e As EventArgs) Handles tsmiDeleteIconAll.Click

        Dim dt As DataTable = Nothing

        dt = CType(grdSearchSet.DataSource, DataTable)

        For Each dr As DataRow In dt.Rows

            If dr("Icon").ToString <> "" Then
                Dim a As Image = CType(dr("Icon"), Image)
                a.Dispose()
                a = Nothing

                File.Delete(gPath & "dyn\work\p\images\SetIcon" & dr("SetID").ToString & ".png")
            End If

            dr("Icon") = Nothing

        Next

    End Sub

    ''' <summary>
    ''' Opens frmSearchComment with the current row's SetID, name and comment. On OK it writes the
    ''' returned name and comment into the bound row with that SetID, which leaves the row Modified
    ''' for fSave9.
    ''' </summary>
    Private Sub grdSearchSet_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdSearchSet.CellDoubleClick
        If grdSearchSet.CurrentCell IsNot Nothing Then
            Using frm As New frmSearchComment

                ' The clicked row is taken from CurrentCell, not from e.RowIndex.
                frm.SelectID = CType(grdSearchSet.Rows(grdSearchSet.CurrentCell.RowIndex).Cells("clmSetID").Value, Integer)
                frm.SetName = grdSearchSet.Rows(grdSearchSet.CurrentCell.RowIndex).Cells("clmSetName").Value.ToString
                frm.SetComment = grdSearchSet.Rows(grdSearchSet.CurrentCell.RowIndex).Cells("clmSetComment").Value.ToString

                frm.ShowDialog()

                If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    For Each drSet As DataRow In CType(grdSearchSet.DataSource, DataTable).Rows
                        ' Finds the row again by SetID because the grid may be sorted differently
                        ' from the table.
                        If CInt(drSet("SetID").ToString) = frm.SelectID Then
                            drSet("SetName") = frm.SetName
                            drSet("SetComment") = frm.SetComment
                            Exit For
                        End If
                    Next
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Checks every row's ShowHP in the displayed type. The pending cell edit is committed and the
    ''' current cell is cleared first, so an open check-box edit does not hold a value apart from
    ''' the rows set here.
    ''' </summary>
    Private Sub tsmiAll_Click(sender As Object, e As EventArgs) Handles tsmiAll.Click

        grdSearchSet.CommitEdit(DataGridViewDataErrorContexts.Commit)
        grdSearchSet.CurrentCell = Nothing

        For Each dr As DataRow In CType(grdSearchSet.DataSource, DataTable).Rows
            dr("ShowHP") = True
        Next

    End Sub

    ''' <summary>
    ''' Same as tsmiAll_Click but clears ShowHP on every displayed row.
    ''' </summary>
    Private Sub tsmiClear_Click(sender As Object, e As EventArgs) Handles tsmiClear.Click

        grdSearchSet.CommitEdit(DataGridViewDataErrorContexts.Commit)
        grdSearchSet.CurrentCell = Nothing

        For Each dr As DataRow In CType(grdSearchSet.DataSource, DataTable).Rows
            dr("ShowHP") = False
        Next

    End Sub

    ''' <summary>
    ''' Sorting the bound grid sorts the table's DefaultView, which is what lets btnUP and btnDOWN
    ''' map grid row i to dv(i).
    ''' </summary>
    Private Sub GridSort()
        grdSearchSet.Sort(grdSearchSet.Columns("clmSortNo"), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Moves the current set up one place by swapping SortNo with the row above. For example, at
    ''' index 3 with SortNo 40 above a row with SortNo 30, the two values swap, re-sorting puts the
    ''' set at index 2, and the current cell follows it.
    ''' </summary>
    Private Sub btnUP_Click(sender As Object, e As EventArgs) Handles btnUP.Click

        If grdSearchSet.CurrentRow IsNot Nothing Then
            ' The first row has nothing above it, so the button does nothing there.
            If grdSearchSet.CurrentRow.Index > 0 Then
                Dim i As Integer
                Dim c As Integer
                Dim idd As Integer
                Dim dv As DataView

                i = grdSearchSet.CurrentRow.Index
                c = grdSearchSet.CurrentCell.ColumnIndex
                idd = CInt(grdSearchSet.CurrentRow.Cells("clmSortNo").Value)
                dv = CType(grdSearchSet.DataSource, DataTable).DefaultView

                ' The DefaultView index i must match the grid row index, which holds while the
                ' grid is sorted through that view. The grid column index of clmSortNo is also
                ' used as the table column index, so the two column orders must agree.
                ' Mono はセルに入れた値を現在のセルが動くときに確定し、並べ替えで作り直した表の古いセルで失敗する（.NET は行の順を保つ）ため、二つの行へ直接入れる。
                Dim rowThis As DataRow = dv(i).Row, rowOther As DataRow = dv(i - 1).Row
                ' idd holds the current row's original SortNo, read before this line overwrites
                ' it, so the other row receives the old value.
                rowThis(grdSearchSet.Columns("clmSortNo").Index) = rowOther(grdSearchSet.Columns("clmSortNo").Index)
                rowOther(grdSearchSet.Columns("clmSortNo").Index) = idd

                GridSort()
                ' Keeps the same column but moves to the row's new position after sorting.
                grdSearchSet.CurrentCell = grdSearchSet.Rows(i - 1).Cells(c)
                grdSearchSet.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Moves the current set down one place, mirroring btnUP_Click with the row at i + 1. The last
    ''' row cannot move down.
    ''' </summary>
    Private Sub btnDOWN_Click(sender As Object, e As EventArgs) Handles btnDOWN.Click
        If grdSearchSet.CurrentRow IsNot Nothing Then
            If grdSearchSet.CurrentRow.Index < grdSearchSet.Rows.Count - 1 Then

                Dim i As Integer
                Dim c As Integer
                Dim idd As Integer
                Dim dv As DataView

                i = grdSearchSet.CurrentRow.Index
                c = grdSearchSet.CurrentCell.ColumnIndex
                idd = CInt(grdSearchSet.CurrentRow.Cells("clmSortNo").Value)
                dv = CType(grdSearchSet.DataSource, DataTable).DefaultView

                Dim rowThis As DataRow = dv(i).Row, rowOther As DataRow = dv(i + 1).Row
                rowThis(grdSearchSet.Columns("clmSortNo").Index) = rowOther(grdSearchSet.Columns("clmSortNo").Index)
                rowOther(grdSearchSet.Columns("clmSortNo").Index) = idd

                GridSort()
                grdSearchSet.CurrentCell = grdSearchSet.Rows(i + 1).Cells(c)
                grdSearchSet.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes every Modified search-set row of all three types as UPDATE statements in one
    ''' transaction. The first failed update rolls everything back and ends the save.
    ''' </summary>
    Private Sub fSave9()

        Dim Cn As OleDb.OleDbConnection = Nothing
        Dim sSQL As String
        Dim blnOK As Boolean

        Dim Tran As OleDb.OleDbTransaction = Nothing

        Cn = clsDB.OpenDB(False)

        ' The transaction is opened before the try block, so it exists for both the rollback in
        ' Catch and the Dispose in Finally.
        Tran = Cn.BeginTransaction '開始(⇒トランザクション処理)

        ' Commits the grid's open edit so a value still being typed reaches its row before
        ' RowState is read.
        grdSearchSet.CommitEdit(DataGridViewDataErrorContexts.Commit)

        Try
            For Each dt As DataTable In DsSet.Tables
                For Each dr As DataRow In dt.Rows
                    ' Mono は表の現在行を編集中のまま残し（.NET は値を書くまで始めない）、全てチェック・全てクリアが書いた値が RowState に出ないため、行の編集を終えてから読む。
                    dr.EndEdit()

                    If dr.RowState = DataRowState.Modified Then
                        ' Single quotes in text values are doubled to keep the SQL string literals
                        ' intact.
                        sSQL = "UPDATE SearchSet SET SetName = '" & dr("SetName").ToString.Replace("'", "''")
                        sSQL &= "', SetComment = '" & dr("SetComment").ToString.Replace("'", "''")
                        sSQL &= "', ShowHP = " & dr("ShowHP").ToString
                        sSQL &= ", SortNo = " & dr("SortNo").ToString
                        ' SetID is the only key used, so each UPDATE touches exactly the rows with
                        ' that SetID.
                        sSQL &= " WHERE SetID = " & dr("SetID").ToString

                        blnOK = clsDB.UpdateData(Cn, sSQL, Tran, False)
                        ' On failure the method returns without calling AcceptChanges, so the rows
                        ' stay Modified; Finally still disposes the transaction and closes the
                        ' connection.
                        If blnOK = False Then
                            Tran.Rollback() '(トランザクション処理)
                            Exit Sub
                        End If
                    End If

                Next
            Next
            Tran.Commit() '正常終了
            ' RowState is cleared only after the commit, so rows rolled back by a failed update
            ' are written again on the next save, and the same rows are not written twice.
            DsSet.AcceptChanges()

        Catch ex As Exception
            Tran.Rollback() '(トランザクション処理)
            cLog.WriteLog("【エラー】【fSave9】" & ex.Message)
            Throw ex
        Finally
            Tran.Dispose()
            clsDB.CloseDB(Cn)
        End Try

    End Sub

    ''' <summary>
    ''' Loads an image through a stream that is closed afterwards, so the PNG is not held open. This
    ''' lets grdSearchSet_CellClick overwrite the file and the delete handlers remove it.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim stream As New FileStream(filename, FileMode.Open, System.IO.FileAccess.Read)
        Dim img As Image = Image.FromStream(stream)
        stream.Close()
        Return img
    End Function

#End Region

#Region "種別とカテゴリーの登録内容設定"


    ''' <summary>
    ''' Loads the type and category panel. It fills one category table and one rank table per type,
    ''' prunes Kind rows that no longer match a rank, loads one Kind table per category, and binds
    ''' the three grids to the type chosen by the radio buttons.
    ''' </summary>
    Private Sub fSet10()
        '種別のセット初期表示
        Dim cn As OleDb.OleDbConnection = Nothing
        ' If no radio button is checked, type 0 is shown.
        Dim Mode As Integer = 0 '種別フラグ

        If rdbTypeSyubetu1.Checked = True Then
            Mode = 0
        ElseIf rdbTypeSyubetu2.Checked = True Then
            Mode = 1
        ElseIf rdbTypeSyubetu3.Checked = True Then
            Mode = 2
        End If

        cn = clsDB.OpenDB(False)

        Try
            'カテゴリー
            For ii As Integer = 0 To 2
                Dim dTableSet As DataTable = Nothing


                ' Category tables are named "0", "1" and "2" and added in that order, so
                ' DsTypeCategory.Tables(Mode) picks the type's table by position.
                dTableSet = clsDB.GetDataFromSql(cn, "SELECT * FROM CategoryType WHERE Syubetu = " & ii & " ORDER BY Sort_no ASC")
                dTableSet.TableName = ii.ToString

                DsTypeCategory.Tables.Add(dTableSet)

            Next

            ' With auto-generation off, only the designer columns appear, tied to table columns by
            ' DataPropertyName.
            grdTypeCategory.AutoGenerateColumns = False

            grdTypeCategory.DataSource = DsTypeCategory.Tables(Mode)
            grdTypeCategory.Columns("clmTypeCategory_no").DataPropertyName = "Category_no"
            grdTypeCategory.Columns("clmTypeCategoryName").DataPropertyName = "Category_name"

            grdTypeCategory.Columns("clmTypeCategory_no").Visible = False


            For ii As Integer = 0 To 2

                Dim dSet As DataTable = Nothing
                Dim syu As Integer = 0


                ' SQL Server上の表を読む
                '種別
                Select Case ii
                    ' Type indexes 0, 1 and 2 select 切替フラグ values 6, 17 and 22 respectively.
                    Case 0
                        syu = 6
                    Case 1
                        syu = 17
                    Case 2
                        syu = 22
                End Select

                dSet = clsDB.GetDataFromSql(cn, "SELECT * FROM ランクマスタ WHERE 切替フラグ = " & syu & " ORDER BY 表示順位 ASC")
                ' DsType tables are also added in type order and read by position in TypeGridSet.
                dSet.TableName = ii.ToString
                DsType.Tables.Add(dSet)

            Next

            grdType.AutoGenerateColumns = False
            grdType.DataSource = DsType.Tables(Mode)

            grdType.Columns("clmTypeSwitch").DataPropertyName = "切替フラグ"
            grdType.Columns("clmType_no").DataPropertyName = "番号"
            grdType.Columns("clmTypeName").DataPropertyName = "ランク名称"
            grdType.Columns("clmTypeSort_no").DataPropertyName = "表示順位"

            grdType.Columns("clmTypeSwitch").Visible = False
            grdType.Columns("clmType_no").Visible = False
            grdType.Columns("clmTypeSort_no").Visible = False

            '不正なデータを削除
            clsDB.UpdateData(cn, "DELETE FROM Kind WHERE NOT EXISTS (SELECT * FROM ランクマスタ WHERE Kind.Switch_flg = ランクマスタ.切替フラグ AND Kind.Origin_no = ランクマスタ.番号 AND Kind.Kind_name = ランクマスタ.ランク名称)", Nothing, False)

            'カテゴリーの数に関わらず同じ種別を合計した数作る。
            For ii As Integer = 0 To 2
                ' One Kind table is built for each category row, named "type-position". For
                ' example, type 1 with three categories gives "1-0", "1-1" and "1-2". The position
                ' is the category's row index, which is how SelectionChanged and
                ' TypeGridColorChange find it again.
                For jj As Integer = 0 To DsTypeCategory.Tables(ii).Rows.Count - 1
                    Dim dSet As DataTable = Nothing

                    dSet = clsDB.GetDataFromSql(cn, "SELECT * FROM Kind WHERE Syubetu = " & ii & " AND Category_no = " & DsTypeCategory.Tables(ii).Rows(jj)("Category_no").ToString & " ORDER BY Sort_no ASC")
                    dSet.TableName = ii & "-" & jj
                    DsKind.Tables.Add(dSet)
                Next
            Next

            grdKind.AutoGenerateColumns = False
            ' Starts on the first category of the shown type. If that type has no categories, no
            ' table has that name, and the name lookup yields no table.
            grdKind.DataSource = DsKind.Tables(Mode & "-" & 0)

            grdKind.Columns("clmKind_flg").DataPropertyName = "Switch_flg"
            grdKind.Columns("clmKind_no").DataPropertyName = "Origin_no"
            grdKind.Columns("clmKindName").DataPropertyName = "Kind_name"
            grdKind.Columns("clmKindSort_no").DataPropertyName = "Sort_no"

            grdKind.Columns("clmKind_flg").Visible = False
            grdKind.Columns("clmKind_no").Visible = False
            grdKind.Columns("clmKindSort_no").Visible = False


            ' Colours and checks the rank rows once all three grids are bound.
            TypeGridColorChange()

        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet10】" & ex.Message)

            Throw ex

        Finally

            clsDB.CloseDB(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the category and rank grids to type arg. When called from a radio handler, Loading
    ''' is already True. It is cleared just around the category rebind, so the SelectionChanged
    ''' handler runs and switches grdKind to the new type's category, and is then restored for the
    ''' caller.
    ''' </summary>
    Private Sub TypeGridSet(arg As Integer)
        Try

            If Loading = True Then
                Loading = False
                grdTypeCategory.DataSource = DsTypeCategory.Tables(arg)
                Loading = True
            Else
                grdTypeCategory.DataSource = DsTypeCategory.Tables(arg)
            End If

            ' The rank grid is rebound before recolouring, because TypeGridColorChange walks
            ' grdType's current rows.
            grdType.DataSource = DsType.Tables(arg)

            TypeGridColorChange()

        Catch ex As Exception
            cLog.WriteLog("【エラー】【TypeGridSet】" & ex.Message)

            Throw ex

        End Try

    End Sub


    ''' <summary>
    ''' CheckedChanged fires for both the button losing and the button gaining the check, and only
    ''' the checked one rebinds. Loading blocks re-entry while the rebind runs, and errors are
    ''' logged and shown instead of rethrown.
    ''' </summary>
    Private Sub rdbTypeSyubetu1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbTypeSyubetu1.CheckedChanged
        Try
            If Not Loading Then
                Loading = True
                If rdbTypeSyubetu1.Checked = True Then
                    TypeGridSet(0)
                End If
                Loading = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbTypeSyubetu1_CheckedChanged】" & ex.Message)

            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same as rdbTypeSyubetu1_CheckedChanged for type 1.
    ''' </summary>
    Private Sub rdbTypeSyubetu2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbTypeSyubetu2.CheckedChanged
        Try
            If Not Loading Then
                Loading = True
                If rdbTypeSyubetu2.Checked = True Then
                    TypeGridSet(1)
                End If
                Loading = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbTypeSyubetu2_CheckedChanged】" & ex.Message)

            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same as rdbTypeSyubetu1_CheckedChanged for type 2.
    ''' </summary>
    Private Sub rdbTypeSyubetu3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbTypeSyubetu3.CheckedChanged
        Try
            If Not Loading Then
                Loading = True
                If rdbTypeSyubetu3.Checked = True Then
                    TypeGridSet(2)
                End If
                Loading = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbTypeSyubetu3_CheckedChanged】" & ex.Message)

            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Marks each rank row in grdType that already has a Kind row with the same Switch_flg and
    ''' Origin_no. A match in the selected category's table gives orange, a match in any other table
    ''' gives gray, and no match gives white; the check box is set to match. Every Kind table of
    ''' every type is searched, and deleted Kind rows are ignored.
    ''' </summary>
    Private Sub TypeGridColorChange()

        Dim intGrd As Integer = 0

        Try
            If grdTypeCategory.CurrentRow IsNot Nothing Then
                Dim drv As DataRowView = CType(grdTypeCategory.CurrentRow.DataBoundItem, DataRowView)
                Dim dt1 As DataTable = CType(grdTypeCategory.DataSource, DataTable)

                If drv IsNot Nothing Then
                    ' intGrd is the position of the selected category in its table and stays 0
                    ' when there is no current row. It is compared with the second part of the
                    ' Kind table names.
                    intGrd = dt1.Rows.IndexOf(drv.Row)

                End If
            End If

            '全てのデータをチェックし、既にリンク済みの種別に色をつけなおす
            Dim blnMatch As Boolean = False '一致ありフラグ
            Dim blnSelect As Boolean = False '選択中のカテゴリーと一致フラグ

            For ii As Integer = 0 To grdType.Rows.Count - 1

                For jj As Integer = 0 To DsKind.Tables.Count - 1
                    For kk As Integer = 0 To DsKind.Tables(jj).Rows.Count - 1

                        If DsKind.Tables(jj).Rows(kk).RowState <> DataRowState.Deleted Then
                            '関連データとマッチした場合
                            If DsKind.Tables(jj).Rows(kk)("Switch_flg").ToString = grdType.Rows(ii).Cells("clmTypeSwitch").Value.ToString _
                                And DsKind.Tables(jj).Rows(kk)("Origin_no").ToString = grdType.Rows(ii).Cells("clmType_no").Value.ToString Then

                                ' Table names are "type-position", so Split gives the position.
                                ' For "2-3" that is 3, which matches when the fourth category is
                                ' selected.
                                If CInt(Split(DsKind.Tables(jj).TableName, "-")(1)) = intGrd Then '現在選択中のグリッドと一致するか
                                    blnSelect = True
                                End If

                                blnMatch = True
                                ' The first match decides the colour. This leaves the row loop,
                                ' and the check below leaves the table loop.
                                Exit For
                            End If
                        End If
                    Next

                    If blnMatch = True Then
                        Exit For
                    End If

                Next

                ' Mono は同じ値を入れても CellValueChanged を起こす（.NET は起こさない）ため、チェックは値が変わるときだけ入れる。
                If blnMatch = True Then

                    If blnSelect = True Then
                        grdType.Rows(ii).DefaultCellStyle.BackColor = Color.DarkOrange
                    Else
                        grdType.Rows(ii).DefaultCellStyle.BackColor = Color.LightGray
                    End If

                    grdType.Rows(ii).DefaultCellStyle.ForeColor = Color.White
                    If Not Equals(grdType.Rows(ii).Cells("clmTypeCheck").Value, True) Then grdType.Rows(ii).Cells("clmTypeCheck").Value = True
                Else
                    grdType.Rows(ii).DefaultCellStyle.BackColor = Color.White
                    grdType.Rows(ii).DefaultCellStyle.ForeColor = Color.Black
                    If Not Equals(grdType.Rows(ii).Cells("clmTypeCheck").Value, False) Then grdType.Rows(ii).Cells("clmTypeCheck").Value = False
                End If

                ' Both flags are reset so each rank row is judged on its own.
                blnMatch = False
                blnSelect = False
            Next
            ' Forces a repaint so the new row colours show at once.
            grdType.Refresh()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【TypeGridColorChange】" & ex.Message)

            Throw ex

        End Try
    End Sub

    ''' <summary>
    ''' Rejects empty category names and names with the characters " ' ~ ^ | ; before an edit is
    ''' accepted. The row for new entries is not checked.
    ''' </summary>
    Private Sub grdTypeCategory_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles grdTypeCategory.CellValidating

        '新規行以外であれば、値をチェック
        If e.RowIndex <> grdTypeCategory.NewRowIndex Then

            ' Only cells the user changed are checked.
            ' Mono は IsCurrentCellDirty を立てない（.NET は入力で立てる）ため、編集中かで見る（Mono の CellValidating は編集を確定するときだけ起きる）。
            If grdTypeCategory.IsCurrentCellInEditMode Then

                '空文字はエラーに
                If e.FormattedValue.ToString = "" Then
                    MsgBox("空文字は設定できません。", MsgBoxStyle.Exclamation, "入力制限")
                    ' An empty value reverts the cell to its old text, while e.Cancel keeps the
                    ' cell current.
                    grdTypeCategory.CancelEdit()
                    e.Cancel = True
                    Exit Sub
                End If


                If Regex.IsMatch(e.FormattedValue.ToString, "[\""\'\~\^\|\;]") Then
                    MsgBox("設定できない記号が入力されています。" & vbCrLf & _
                    "次の文字は使用できません。" & vbCrLf & _
                    """ ' ~ ^ | ;", MsgBoxStyle.Exclamation, "入力制限")
                    ' Unlike the empty case, the typed text is kept so the user can correct it.
                    e.Cancel = True
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' When the selected category changes, shows its Kind table in grdKind and recolours the rank
    ''' grid. Nothing happens while Loading is set or when the category grid has no rows.
    ''' </summary>
    Private Sub grdTypeCategory_SelectionChanged(sender As Object, e As System.EventArgs) Handles grdTypeCategory.SelectionChanged
        Dim intMode As Integer


        Try
            If Not Loading Then
                If grdTypeCategory.Rows.Count > 0 Then

                    If grdTypeCategory.CurrentRow Is Nothing Then
                        ' Selects the first name cell when no row is current, so there is a
                        ' category to follow.
                        grdTypeCategory("clmTypeCategoryName", 0).Selected = True
                    End If

                    intMode = 0

                    If rdbTypeSyubetu1.Checked = True Then
                        intMode = 0
                    ElseIf rdbTypeSyubetu2.Checked = True Then
                        intMode = 1
                    ElseIf rdbTypeSyubetu3.Checked = True Then
                        intMode = 2
                    End If

                    ' Mono は結び直す間や行の無い種別で、現在の行を外したまま SelectionChanged を起こす（.NET は現在の行を置く）ため、そのときは結び付いた行が無いものとして扱う。
                    Dim drDrv As DataRowView = If(grdTypeCategory.CurrentRow Is Nothing, Nothing, CType(grdTypeCategory.CurrentRow.DataBoundItem, DataRowView))
                    Dim dtCDrv As DataTable = CType(grdTypeCategory.DataSource, DataTable)

                    '種別データ表示
                    grdKind.DataSource = Nothing

                    If drDrv IsNot Nothing Then
                        ' The Kind table is chosen from the type and the category's row position.
                        ' For example, type 1 with the third category selected gives "1-2".
                        grdKind.DataSource = DsKind.Tables(intMode & "-" & dtCDrv.Rows.IndexOf(drDrv.Row))
                    End If

                    ' Recolours so orange marks the ranks linked to the newly selected category.
                    TypeGridColorChange()

                End If
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdTypeCategory_SelectionChanged】" & ex.Message)

            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")

        End Try
    End Sub

#End Region

End Class
