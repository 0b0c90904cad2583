' Manages the recommended-property tab and the links tab of the settings form. SetBukken fills
' grdBukken with candidate properties of the selected category, and GridColorChange2 paints orange
' every candidate whose number already appears in grdRecommend. The add, double-click and bulk-add
' handlers rely on that colour and on BukkenNoFind to avoid duplicates. grdRecommend is bound to
' one of three DsRecommend tables, indexed 0 to 2 like the category radio buttons, and its added
' or deleted rows stay pending until fSave5 writes them in one transaction. fSet6 loads the link
' texts from links.xml, or builds empty defaults, and fSave6 copies the text boxes back and
' rewrites the file.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataGridViewCellStyle

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    '***********************************************************
    '   物件取込タブに関する共通変数
    '***********************************************************

    '***********************************************************
    '   表示順設定タブに関する変数
    '***********************************************************

    '***********************************************************
    '   リンクタブに関する変数
    '***********************************************************
    '******************************
    '   リンクタブのキーワード
    '******************************

    '***********************************************************
    '   物件取込タブ_  関数　=>  共通
    '***********************************************************
    ''' <summary>
    ''' 種別・検索条件に基づく物件リストの作成
    ''' </summary>
    ''' <param name="SQL">SQL文</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub SetBukken(Optional ByVal SQL As String = "")
        Dim cn As OleDbConnection
        Dim dtGrid As DataTable
        Dim chk As Integer
        Dim syu As Integer
        Try
            '①データグリッドのデータを閉じる
            dtGrid = DirectCast(grdBukken.DataSource, DataTable)
            If dtGrid IsNot Nothing Then
                dtGrid.Dispose()
                dtGrid = Nothing
            End If
            '②データグリッドをバインドする
            syu = 0
            ' The first checked radio button decides the category; if none is checked, syu stays
            ' 0, the first category.
            Select Case True
                Case rdbRecSyubetu1.Checked
                    syu = 0
                Case rdbRecSyubetu2.Checked
                    syu = 1
                Case rdbRecSyubetu3.Checked
                    syu = 2
            End Select
            ' chk is used both as a flag and as the upper bound in "物件分類 <= chk". Unchecked gives
            ' 0, so only class 0 rows are listed; checked gives 1, so classes 0 and 1 are listed,
            ' and a class 2 row is still left out.
            chk = 0
            If chkOther.Checked Then
                chk = 1
            Else
                chk = 0
            End If
            cn = Nothing
            cn = clsDB.OpenDB(False)
            Try
                ' An empty SQL means the full list for the selected category; a non-empty SQL
                ' comes from the search dialog.
                If SQL = "" Then
                    'SQL未指定：全件表示
                    Select Case chk
                        Case 1
                            '「その他も含めて」チェックボックスがあり：'非公開の物件も含めて全件表示
                            Dim dt1 As DataTable = Nothing
                            Dim dv2 As DataView = Nothing
                            ' With the box checked, both T_取扱物件 and T_不要物件 are read with the same
                            ' filter, so the list covers both tables.
                            dt1 = clsDB.GetDataFromSql(cn, "SELECT 物件番号, 物件名, 住所1 FROM T_取扱物件 WHERE 種別 = " & syu & " AND 物件分類 <= " & chk)
                            dt1.Merge(clsDB.GetDataFromSql(cn, "SELECT 物件番号, 物件名, 住所1 FROM T_不要物件 WHERE 種別 = " & syu & " AND 物件分類 <= " & chk))
                            ' Clone copies only the schema. Rows are then imported in the view's
                            ' order, so the grid is sorted by number across both tables. Example:
                            ' 取扱 rows 5 and 3 merged with 不要 row 4 give 5, 3, 4, and importing
                            ' through the view gives 5, 4, 3.
                            dtGrid = dt1.Clone
                            dv2 = New DataView(dt1)
                            dv2.Sort = "物件番号 DESC"

                            For Each dv1 As DataRowView In dv2
                                dtGrid.ImportRow(dv1.Row)
                            Next
                        Case Else
                            '非公開の物件は表示せず
                            dtGrid = clsDB.GetDataFromSql(cn, "SELECT 物件番号, 物件名, 住所1 FROM T_取扱物件 WHERE 種別 = " & syu & " AND 物件分類 <= " & chk & " ORDER BY 物件番号 DESC")
                    End Select
                Else
                    '詳細検索：指定した条件の物件のみ表示
                    Dim dt1 As DataTable = Nothing
                    Dim dv2 As DataView = Nothing

                    ' The search SQL runs as given and then again with T_取扱物件 replaced by T_不要物件,
                    ' so one condition covers both tables. chk and syu are not applied here; the
                    ' SQL carries its own filters. It must return 物件番号, because the view sorts on
                    ' it.
                    dt1 = clsDB.GetDataFromSql(cn, SQL)
                    dt1.Merge(clsDB.GetDataFromSql(cn, Replace(SQL, "T_取扱物件", "T_不要物件")))
                    dtGrid = dt1.Clone
                    dv2 = New DataView(dt1)
                    dv2.Sort = "物件番号 DESC"

                    For Each dv1 As DataRowView In dv2
                        dtGrid.ImportRow(dv1.Row)
                    Next

                End If

                ' With automatic columns off, only the designer's three columns are shown, each
                ' mapped below to one query column by DataPropertyName.
                grdBukken.AutoGenerateColumns = False
                grdBukken.DataSource = dtGrid
                grdBukken.Columns.Item("clmBukken_no").DataPropertyName = "物件番号"
                grdBukken.Columns.Item("clmName").DataPropertyName = "物件名"
                grdBukken.Columns.Item("clmAddress").DataPropertyName = "住所1"
            Catch ex As Exception
                ' Rethrown to the outer handler; the Finally closes the connection on both the
                ' success and failure paths.
                Throw ex
            Finally
                clsDB.CloseDB(cn)
            End Try
        Catch ex As Exception
            ' Logged and rethrown, so each calling handler shows its own message box.
            cLog.WriteLog("【エラー】【SetBukken】" & ex.Message)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' ラジオボタン_種別（周辺環境→施設）のチェック状態を反転させる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub rdbRecSyubetu1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbRecSyubetu1.CheckedChanged
        Try
            ' While Loading is True, the handler does nothing, so setting the radio buttons during
            ' initial load triggers no database reads.
            If Loading = False Then
                ' CheckedChanged fires both on the button losing its check and on the one gaining
                ' it; only the newly checked button reloads, so each switch reloads once.
                If rdbRecSyubetu1.Checked = True Then
                    Call SetBukken()
                    ' Table index 0 matches syu 0 in SetBukken and icount2 0 in fSave5; these
                    ' three indexes must stay aligned.
                    Me.grdRecommend.DataSource = Me.DsRecommend.Tables(0)
                    ' Colouring must follow the rebinding of both grids, because it compares their
                    ' rows.
                    GridColorChange2()
                End If
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbRecSyubetu1_CheckedChanged】" & ex.Message)
            MsgBox(("データ読み込みエラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' ラジオボタン_種別（周辺環境→施設）のチェック状態を反転させる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub rdbRecSyubetu2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbRecSyubetu2.CheckedChanged
        Try
            If Loading = False Then
                If rdbRecSyubetu2.Checked = True Then
                    Call SetBukken()
                    ' Category 1 pairs with table 1 of DsRecommend.
                    Me.grdRecommend.DataSource = Me.DsRecommend.Tables(1)
                    GridColorChange2()

                End If
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbRecSyubetu2_CheckedChanged】" & ex.Message)
            MsgBox(("データ読み込みエラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' ラジオボタン_種別（周辺環境→施設）のチェック状態を反転させる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub rdbRecSyubetu3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbRecSyubetu3.CheckedChanged
        Try
            If Loading = False Then
                If rdbRecSyubetu3.Checked = True Then
                    Call SetBukken()
                    ' Category 2 pairs with table 2 of DsRecommend.
                    Me.grdRecommend.DataSource = Me.DsRecommend.Tables(2)
                    GridColorChange2()
                End If
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbRecSyubetu3_CheckedChanged】" & ex.Message)
            MsgBox(("データ読み込みエラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' 「その他を含むチェックボックス」のチェック状態を反転
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub chkOther_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOther.CheckedChanged
        Try
            If Loading = False Then
                ' The category is unchanged, so grdRecommend keeps its table and only the
                ' candidate list and its colours are rebuilt.
                Call SetBukken()
                GridColorChange2()
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【chkOther_CheckedChanged】" & ex.Message)
            MsgBox(("データ読み込みエラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try

    End Sub
    ''' <summary>
    ''' データグリッドの色を変更
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub GridColorChange2()
        Dim flg As Boolean
        Dim row_B As Integer
        Dim row_R As Integer

        Try
            flg = False
            ' For each candidate row, every recommended row is scanned until a match, so the cost
            ' grows with the product of both row counts.
            For row_B = 0 To Me.grdBukken.Rows.Count - 1
                For row_R = 0 To Me.grdRecommend.Rows.Count - 1
                    ' Numbers are compared as text. Rows deleted from the bound DataTable are
                    ' hidden from grdRecommend, so a removed entry no longer colours its
                    ' candidate.
                    If Me.grdBukken.Rows(row_B).Cells("clmBukken_no").Value.ToString = Me.grdRecommend.Rows(row_R).Cells("clmRecBukken_no").Value.ToString Then
                        flg = True
                        Exit For
                    End If
                Next
                If flg = True Then
                    ' Orange marks an already-recommended candidate; the add handlers test for
                    ' exactly this colour, so changing it here means changing it there too.
                    Me.grdBukken.Rows(row_B).DefaultCellStyle.BackColor = Color.DarkOrange
                    Me.grdBukken.Rows(row_B).DefaultCellStyle.ForeColor = Color.White
                Else
                    Me.grdBukken.Rows(row_B).DefaultCellStyle.BackColor = Color.White
                    Me.grdBukken.Rows(row_B).DefaultCellStyle.ForeColor = Color.Black
                End If
                ' Reset so the next candidate starts unmatched.
                flg = False
            Next
            Me.grdBukken.Refresh()
        Catch ex As Exception           '例外が発生した時の処理 
            cLog.WriteLog("【エラー】【GridColorChange2】" & ex.Message)
            Throw ex
        End Try
    End Sub

    '***********************************************************
    '   表示順設定タブ_  ラジオボタン
    '***********************************************************
    ''' <summary>
    ''' [追加]ボタンのクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim dt As DataTable
        Dim iSyubetu As Integer
        Try
            ' Nothing is added when no candidate row is current.
            If Me.grdBukken.CurrentRow Is Nothing Then
                Exit Sub
            Else
                ' The colour reflects only the last GridColorChange2 run, so BukkenNoFind also
                ' checks the current rows of grdRecommend before adding.
                If Me.grdBukken.CurrentRow.DefaultCellStyle.BackColor <> Color.DarkOrange Then
                    If BukkenNoFind(CInt(Me.grdBukken.CurrentRow.Cells("clmBukken_no").Value)) = False Then
                        iSyubetu = 0
                        Select Case True
                            Case rdbRecSyubetu1.Checked
                                iSyubetu = 0
                            Case rdbRecSyubetu2.Checked
                                iSyubetu = 1
                            Case rdbRecSyubetu3.Checked
                                iSyubetu = 2
                        End Select
                        dt = DirectCast(Me.grdRecommend.DataSource, DataTable)
                        ' Values are positional and must follow the DsRecommend column order that
                        ' fSave5 reads: number, category, name, address and a sort value of 0. The
                        ' new row stays in the Added state until fSave5 saves it.
                        dt.Rows.Add(Me.grdBukken.CurrentRow.Cells("clmBukken_no").Value, iSyubetu, Me.grdBukken.CurrentRow.Cells("clmName").Value, Me.grdBukken.CurrentRow.Cells("clmAddress").Value, 0)
                        ' Selects the first cell of the last grid row, which is the new row while
                        ' the grid is not sorted.
                        Me.grdRecommend.Item(0, Me.grdRecommend.Rows.Count - 1).Selected = True
                        ' Recolours so the candidate just added turns orange and cannot be added
                        ' again.
                        GridColorChange2()
                    End If
                End If
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnAdd_Click】" & ex.Message)
            MsgBox(("データ生成エラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' 物件一覧のダブルクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub grdBukken_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdBukken.CellDoubleClick
        Dim dt As DataTable
        Dim iSyubetu As Integer
        Try
            ' Same logic as btnAdd_Click, started from a double-click; errors here are logged
            ' under the btnAdd_Click tag.
            If Me.grdBukken.CurrentRow Is Nothing Then
                Exit Sub
            Else
                If Me.grdBukken.CurrentRow.DefaultCellStyle.BackColor <> Color.DarkOrange Then
                    If BukkenNoFind(CInt(Me.grdBukken.CurrentRow.Cells("clmBukken_no").Value)) = False Then
                        iSyubetu = 0
                        Select Case True
                            Case rdbRecSyubetu1.Checked
                                iSyubetu = 0
                            Case rdbRecSyubetu2.Checked
                                iSyubetu = 1
                            Case rdbRecSyubetu3.Checked
                                iSyubetu = 2
                        End Select
                        dt = DirectCast(Me.grdRecommend.DataSource, DataTable)
                        dt.Rows.Add(Me.grdBukken.CurrentRow.Cells("clmBukken_no").Value, iSyubetu, Me.grdBukken.CurrentRow.Cells("clmName").Value, Me.grdBukken.CurrentRow.Cells("clmAddress").Value, 0)
                        Me.grdRecommend.Item(0, Me.grdRecommend.Rows.Count - 1).Selected = True
                        GridColorChange2()
                    End If
                End If
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnAdd_Click】" & ex.Message)
            MsgBox(("データ生成エラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' グリッドの色を更新
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub grdBukken_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBukken.Sorted
        ' Sorting reorders the bound rows, so colours are recomputed from the numbers rather than
        ' kept by position.
        GridColorChange2()
    End Sub
    ''' <summary>
    ''' 物件一括登録メソッド
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub btnAllSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllSet.Click
        Dim dt As DataTable
        Dim iSyubetu As Integer
        Dim grd As DataGridViewRow
        Try
            ' An empty candidate list adds nothing and skips recolouring.
            If Me.grdBukken.Rows.Count > 0 Then
                iSyubetu = 0
                Select Case True
                    Case rdbRecSyubetu1.Checked
                        iSyubetu = 0
                    Case rdbRecSyubetu2.Checked
                        iSyubetu = 1
                    Case rdbRecSyubetu3.Checked
                        iSyubetu = 2
                End Select
                dt = DirectCast(Me.grdRecommend.DataSource, DataTable)
                For Each grd In Me.grdBukken.Rows
                    ' Orange rows are skipped. BukkenNoFind also sees rows added earlier in this
                    ' loop, so a number appearing twice in the candidate list is added only once.
                    If grd.DefaultCellStyle.BackColor <> Color.DarkOrange Then
                        If BukkenNoFind(CInt(grd.Cells("clmBukken_no").Value)) = False Then
                            dt.Rows.Add(grd.Cells("clmBukken_no").Value, iSyubetu, grd.Cells("clmName").Value, grd.Cells("clmAddress").Value, 0)
                            Me.grdRecommend.Item(0, Me.grdRecommend.Rows.Count - 1).Selected = True
                        End If
                    End If
                Next
                ' Colours are updated once, after all rows are added.
                GridColorChange2()
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnAllSet_Click】" & ex.Message)
            MsgBox(("データ生成エラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' お勧め一覧に物件番号が登録済みかを調べる
    ''' </summary>
    ''' <param name="BukkenNo"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Function BukkenNoFind(ByVal BukkenNo As Integer) As Boolean
        Dim grd As DataGridViewRow
        BukkenNoFind = False
        ' Linear scan of the visible recommended rows; the first match returns True, and False is
        ' returned when no row matches or the grid is empty.
        For Each grd In Me.grdRecommend.Rows
            If CInt(grd.Cells("clmRecBukken_no").Value) = BukkenNo Then
                BukkenNoFind = True
                Exit Function
            End If
        Next
        Return BukkenNoFind
    End Function

    ''' <summary>
    ''' ＜一覧から削除＞ボタンをクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim index As Integer = 0
        Dim rowIndex As Integer = 0
        Dim dt As DataTable
        Dim dvr As DataRowView
        Try
            If grdRecommend.CurrentRow Is Nothing Then
                Exit Sub
            Else
                ' The grid position is kept so the selection can move to a neighbouring row after
                ' deletion.
                index = Me.grdRecommend.CurrentRow.Index
                ' The grid row is mapped through its DataRowView to the table row, because grid
                ' order can differ from table order after sorting or deletions.
                dvr = DirectCast(Me.grdRecommend.CurrentRow.DataBoundItem, DataRowView)
                dt = DirectCast(Me.grdRecommend.DataSource, DataTable)
                If dvr IsNot Nothing Then
                    rowIndex = dt.Rows.IndexOf(dvr.Row)
                    ' Delete marks a loaded row as Deleted, so fSave5 later sends a DELETE; a row
                    ' added since the last save and never accepted is removed outright and is
                    ' never sent.
                    dt.Rows(rowIndex).Delete()
                    ' The selection moves to the previous row. Example: removing grid row 3
                    ' selects row 2, and removing row 0 selects row 0, which is now the next
                    ' entry.
                    If index <= 0 Then
                        index = 0
                    Else
                        index = index - 1
                    End If
                    ' Nothing is selected when the list is now empty.
                    If Me.grdRecommend.Rows.Count > 0 Then
                        Me.grdRecommend.Item(0, index).Selected = True
                    End If
                    GridColorChange2()
                End If

            End If

        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnRemove_Click】" & ex.Message)
            MsgBox(("データ生成エラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' 一覧のリセット
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim dt As DataTable
        Dim dr As DataRow
        Try
            dt = DirectCast(Me.grdRecommend.DataSource, DataTable)
            Dim iCount1 As Integer
            ' Counting down keeps the remaining indexes valid, because deleting an Added row
            ' removes it from the collection and shifts the rows after it.
            For iCount1 = dt.Rows.Count - 1 To 0 Step -1
                dr = dt.Rows(iCount1)
                ' Rows already marked Deleted stay in Rows until AcceptChanges, so they are
                ' skipped. Only the table of the current category is cleared.
                If dr.RowState <> DataRowState.Deleted Then
                    dr.Delete()
                End If
            Next

            GridColorChange2()

        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnReset_Click】" & ex.Message)
            MsgBox(("データ生成エラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' 物件を検索するメソッド
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            Using search_form As New cSearchForm.frmSearch
                Dim iSyubetu As Integer = 0
                Select Case True
                    Case rdbRecSyubetu1.Checked
                        iSyubetu = 0
                    Case rdbRecSyubetu2.Checked
                        iSyubetu = 1
                    Case rdbRecSyubetu3.Checked
                        iSyubetu = 2
                End Select
                ' The dialog receives the current category and may change it; LoadSyubetu is read
                ' back after the dialog closes.
                search_form.gPath = Me.gPath
                search_form.LoadSyubetu = iSyubetu
                search_form.SearchMode = cSearchForm.frmSearch.SearchModes.DynamicHP
                search_form.ShowDialog()
                ' Checking another radio button fires its CheckedChanged, which reloads the full
                ' list and switches grdRecommend to that category's table. This happens before
                ' SetBukken below, so the search result replaces that full list.
                If search_form.LoadSyubetu <> iSyubetu Then
                    Select Case search_form.LoadSyubetu
                        Case 0
                            Me.rdbRecSyubetu1.Checked = True
                        Case 1
                            Me.rdbRecSyubetu2.Checked = True
                        Case 2
                            Me.rdbRecSyubetu3.Checked = True
                    End Select
                End If
                ' An empty LastSQL takes the full-list path in SetBukken.
                Call SetBukken(search_form.LastSQL)
                GridColorChange2()
                SearchSetMerge()
            End Using
        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnSearch_Click】" & ex.Message)
            MsgBox(("データ読み込みエラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' 検索解除ボタンを押す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub btnSearchClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchClear.Click
        Try
            ' Clearing the search rebuilds the full list for the current category and filter
            ' checkbox.
            Call SetBukken()
            GridColorChange2()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnSearchClear_Click】" & ex.Message)
            MsgBox(("データ読み込みエラーが発生しました。"), MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    '***********************************************************
    '   物件取込タブ_  共通メソッド
    '***********************************************************
    ''' <summary>
    ''' 文字列を50文字以内に制限する
    ''' </summary>
    ''' <param name="arg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Function StringLimit50(ByVal arg As String) As String
        ' Cuts text to its first 50 characters. Example: a 60-character address keeps characters 1
        ' to 50, and shorter text is returned unchanged.
        If arg.Length <= 50 Then
            Return arg
        Else
            Return arg.Substring(0, 50)
        End If
    End Function
    ''' <summary>
    ''' お勧め物件の追加・削除をデータベースに保存する
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub fSave5()
        Dim cn As OleDbConnection = Nothing
        Dim bRet As Boolean = True
        ' The connection and transaction are opened before the Try, so the Finally always has both
        ' to dispose and close.
        cn = clsDB.OpenDB(False)
        Dim tran As OleDbTransaction = cn.BeginTransaction
        Try
            ' The table index is written as Syubetu, so table 0 stores category 0, and so on.
            For icount2 As Integer = 0 To 2
                For Each dtr As DataRow In DsRecommend.Tables(icount2).Rows
                    ' Only Added and Deleted rows are written; Unchanged and Modified rows produce
                    ' no SQL, and bRet keeps its last value.
                    Select Case dtr.RowState
                        Case DataRowState.Added
                            ' The number is inserted unquoted. Name and address are cut to 50
                            ' characters before single quotes are doubled, so the stored text is
                            ' at most 50 characters even when the literal is longer.
                            bRet = clsDB.UpdateData(cn, "INSERT INTO Recommend (Bukken_no, Syubetu, Bukken_name, Address, Sort_no) VALUES (" &
                                                    dtr("Bukken_no").ToString & ", " & icount2 &
                                                    ", '" & Replace(StringLimit50(dtr("Bukken_name").ToString), "'", "''") &
                                                    "', '" & Replace(StringLimit50(dtr("Address").ToString), "'", "''") & "', 0)", tran, False)
                        Case DataRowState.Deleted
                            ' A Deleted row's current values cannot be read, so the Original
                            ' number is used. The DELETE matches on the number only, not on the
                            ' category.
                            bRet = clsDB.UpdateData(cn, "DELETE FROM Recommend WHERE Bukken_no = " & dtr("Bukken_no", DataRowVersion.Original).ToString, tran, True)
                    End Select
                    ' The first failed statement rolls back the whole batch and returns before
                    ' AcceptChanges, so all pending changes remain for another save; the Finally
                    ' still runs.
                    If bRet = False Then
                        tran.Rollback()
                        Exit Sub
                    End If
                Next
            Next

            ' AcceptChanges makes Added rows Unchanged and drops Deleted rows, so the next save
            ' does not repeat them.
            For Each dt As DataTable In DsRecommend.Tables
                dt.AcceptChanges()
            Next

            tran.Commit()
        Catch ex As Exception
            ' Rolled back, logged and rethrown for the caller to report.
            tran.Rollback()
            cLog.WriteLog("【エラー】【fSave5】" & ex.Message)
            Throw ex
        Finally
            tran.Dispose()
            clsDB.CloseDB(cn)
        End Try
    End Sub
    '***********************************************************
    '   リンクタブ_   メソッド
    '***********************************************************
    ''' <summary>
    ''' リンクの設定　ロード　及び反映
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub fSet6()
        Try
            ' gPath is joined directly to the file name, so it must end with a path separator.
            ' xmlLinkPath is set here and reused by fSave6.
            xmlLinkPath = gPath & "dyn\links.xml"
            If System.IO.File.Exists(xmlLinkPath) = True Then
                ' The file must hold tables named by the Link constants, each with a "link" column
                ' and at least one row, because the lines below read row 0 of each.
                DsLink.ReadXml(xmlLinkPath)
            Else
                ' Without a file, ten one-row tables with an empty link are built, five for PC and
                ' five for SMF, so the reads below always find row 0.
                DsLink.Tables.Add(InitLinkTable(LinkTopPC))
                DsLink.Tables.Add(InitLinkTable(LinkInqPC))
                DsLink.Tables.Add(InitLinkTable(LinkRespPC))
                DsLink.Tables.Add(InitLinkTable(LinkPrivaPC))
                DsLink.Tables.Add(InitLinkTable(LinkCorpPC))
                DsLink.Tables.Add(InitLinkTable(LinkTopSMF))
                DsLink.Tables.Add(InitLinkTable(LinkInqSMF))
                DsLink.Tables.Add(InitLinkTable(LinkRespSMF))
                DsLink.Tables.Add(InitLinkTable(LinkPrivaSMF))
                DsLink.Tables.Add(InitLinkTable(LinkCorpSMF))

                ' The data set name becomes the root element when fSave6 writes the file.
                DsLink.DataSetName = "Links"
            End If

            ' Each text box shows row 0 of its table; only the first row of a table is ever used.
            txtTop_PC.Text = DsLink.Tables(LinkTopPC).Rows(0)("link").ToString
            txtInq_PC.Text = DsLink.Tables(LinkInqPC).Rows(0)("link").ToString
            txtResp_PC.Text = DsLink.Tables(LinkRespPC).Rows(0)("link").ToString
            txtPriva_PC.Text = DsLink.Tables(LinkPrivaPC).Rows(0)("link").ToString
            txtCorp_PC.Text = DsLink.Tables(LinkCorpPC).Rows(0)("link").ToString

            txtTop_SMF.Text = DsLink.Tables(LinkTopSMF).Rows(0)("link").ToString
            txtInq_SMF.Text = DsLink.Tables(LinkInqSMF).Rows(0)("link").ToString
            txtResp_SMF.Text = DsLink.Tables(LinkRespSMF).Rows(0)("link").ToString
            txtPriva_SMF.Text = DsLink.Tables(LinkPrivaSMF).Rows(0)("link").ToString
            txtCorp_SMF.Text = DsLink.Tables(LinkCorpSMF).Rows(0)("link").ToString

        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet6】" & ex.Message)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds a table named name with one string column "link" and one empty row, so row 0 exists
    ''' for fSet6 and fSave6 to read and write.
    ''' </summary>
    Private Function InitLinkTable(ByVal name As String) As DataTable
        Dim dt As DataTable
        Try
            dt = New DataTable
            dt.Columns.Add("link", System.Type.GetType("System.String"))
            dt.TableName = name
            dt.Rows.Add("")

            Return dt
        Catch ex As Exception
            cLog.WriteLog("【エラー】【InitLinkTable】" & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' リンクの設定　保存
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Private Sub fSave6()
        Try
            ' Each text box is written to row 0 of its table, mirroring the reads in fSet6.
            DsLink.Tables(LinkTopPC).Rows(0)("link") = txtTop_PC.Text
            DsLink.Tables(LinkInqPC).Rows(0)("link") = txtInq_PC.Text
            DsLink.Tables(LinkRespPC).Rows(0)("link") = txtResp_PC.Text
            DsLink.Tables(LinkPrivaPC).Rows(0)("link") = txtPriva_PC.Text
            DsLink.Tables(LinkCorpPC).Rows(0)("link") = txtCorp_PC.Text

            DsLink.Tables(LinkTopSMF).Rows(0)("link") = txtTop_SMF.Text
            DsLink.Tables(LinkInqSMF).Rows(0)("link") = txtInq_SMF.Text
            DsLink.Tables(LinkRespSMF).Rows(0)("link") = txtResp_SMF.Text
            DsLink.Tables(LinkPrivaSMF).Rows(0)("link") = txtPriva_SMF.Text
            DsLink.Tables(LinkCorpSMF).Rows(0)("link") = txtCorp_SMF.Text

            ' Writes to the path set by fSet6, so fSet6 must run first. WriteXml writes no schema
            ' by default, so the next ReadXml infers the tables and columns from the data.
            DsLink.WriteXml(xmlLinkPath)

        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSave6】" & ex.Message)
            Throw ex
        End Try
    End Sub

End Class
