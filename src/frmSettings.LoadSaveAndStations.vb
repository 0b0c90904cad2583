' Loads the settings form's data from XML files and an OLE DB database into its grids, and writes
' it back on Save; this part also covers the line and station settings. InitSet runs the fSet
' loaders in a fixed order with Loading raised, so change handlers such as
' grdLine_SelectionChanged and chkStatic_CheckedChanged skip their reloads during setup. AllSave
' runs the fSave steps, rebuilds the category and type datasets by reloading them, and writes an
' ini file. Several grid handlers make the Mono DataGridView behave like the .NET one. Station
' tables are cached in DsEki, one per line and named by line number, and fSave1 writes their
' modified rows back.
Option Strict Off
Imports System.ComponentModel
Imports System.Data.OleDb


Partial Public Class frmSettings
  Inherits System.Windows.Forms.Form

  '----------------------------------------------
  '全体
  '----------------------------------------------

  Private Sub path_set()

    ' Makes sure gPath ends with a backslash so that later concatenations such as gPath &
    ' "dyn\areas.xml" form a valid path; for example "C:\app" becomes "C:\app\". An empty gPath
    ' makes Substring throw, because the start index is -1.
    If gPath.Substring(gPath.Length - 1, 1) <> "\" Then
      gPath = gPath & "\"
    End If
  End Sub

  ''' <summary>フォーム終了時の処理</summary>
  Private Sub frmSettings_FormClosing(ByVal sender As System.Object, _
                                      ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                               Handles Me.FormClosing

    Dim dt As DataTable = Nothing
    ' Only the search-set grid's table holds Image objects. If the grid was never bound there is
    ' nothing to release.
    dt = CType(grdSearchSet.DataSource, DataTable)
    If dt Is Nothing Then Exit Sub

    For Each dr As DataRow In dt.Rows
      Dim Image As Image
      ' A DBNull icon gives "" from ToString and is skipped. Any other value is converted late to
      ' Image (Option Strict Off) and disposed.
      If Not dr("Icon").ToString = "" Then
        Image = dr("Icon")
        Image.Dispose()
        Image = Nothing
      End If

    Next

    ' The table is cleared and disposed only after every image in it has been disposed.
    dt.Clear()
    dt.Dispose()
    dt = Nothing

  End Sub

  ''' <summary>フォームロード時の処理</summary>
  Private Sub frmSettings_Load(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                        Handles MyBase.Load

    ' All loading is delegated to InitSet, which reports its own errors.
    InitSet()
  End Sub

  ' Mono は結び付けた後に列の DataPropertyName を変えても列を結び直さない（.NET は結び直す）ため、結び直させる。
  ' BindingContext を替えると Mono は古い方の変更の通知を外さず、行が重なるため、DataSource を付け直す。
  Private Sub grd_ColumnDataPropertyNameChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) _
      Handles grdBukken.ColumnDataPropertyNameChanged, grdCategory.ColumnDataPropertyNameChanged, grdCondValue.ColumnDataPropertyNameChanged, grdFixedKey.ColumnDataPropertyNameChanged, grdKind.ColumnDataPropertyNameChanged, _
      grdLine.ColumnDataPropertyNameChanged, grdRecommend.ColumnDataPropertyNameChanged, grdSearchSet.ColumnDataPropertyNameChanged, grdStation.ColumnDataPropertyNameChanged, grdTokusyoku.ColumnDataPropertyNameChanged, _
      grdTrait.ColumnDataPropertyNameChanged, grdType.ColumnDataPropertyNameChanged, grdTypeCategory.ColumnDataPropertyNameChanged
    ' The data source is kept in a local first, because setting DataSource to Nothing loses it.
    Dim grd As DataGridView = DirectCast(sender, DataGridView), ds As Object = grd.DataSource
    grd.DataSource = Nothing
    grd.DataSource = ds
  End Sub

  ' Mono は Delete キーで表の行を消すときに UserDeletingRow と UserDeletedRow を起こさない（.NET は起こす）ため、消す前と後にそのハンドラを呼ぶ（次の行へ移るときの選択の処理は消した行がまだ並ぶうちに起きるため、後でもう一度呼ぶ）。
  Private Sub grdCategory_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grdCategory.KeyDown, grdTypeCategory.KeyDown
    Dim grd As DataGridView = DirectCast(sender, DataGridView)
    ' The workaround runs only on Mono, for the Delete key, outside edit mode, with exactly one
    ' selected row that is not the new row. Every other case gets the grid's normal handling.
    If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso e.KeyCode = Keys.Delete AndAlso Not grd.IsCurrentCellInEditMode AndAlso grd.SelectedRows.Count = 1 AndAlso Not grd.SelectedRows(0).IsNewRow Then
      If grd Is grdCategory Then grdCategory_UserDeletingRow(grd, New DataGridViewRowCancelEventArgs(grd.SelectedRows(0))) Else grdTypeCategory_UserDeletingRow(grd, New DataGridViewRowCancelEventArgs(grd.SelectedRows(0)))
      ' Both the deleted and the selection handlers are queued with BeginInvoke, so they run after
      ' the grid has removed the row.
      BeginInvoke(Sub() If grd Is grdCategory Then grdCategory_UserDeletedRow(grd, Nothing) : grdCategory_SelectionChanged(grd, Nothing) Else grdTypeCategory_UserDeletedRow(grd, Nothing) : grdTypeCategory_SelectionChanged(grd, Nothing))
    End If
  End Sub

  ' Mono の表が新しい行を足したかを持つ内部の印と、Mono で row が表の新しい行（結び付いた行の無い最後の行）か。
  Private Shared ReadOnly NewRowEditing As Reflection.FieldInfo = GetType(DataGridView).GetField("new_row_editing", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

  ''' <summary>
  ''' Returns False at the first test when not on Mono, so the new-row handlers below do nothing on
  ''' .NET. Otherwise the row must be the grid's new row, the grid must be bound, and the row must
  ''' have no bound item yet.
  ''' </summary>
  Private Shared Function IsMonoNewRow(ByVal grd As DataGridView, ByVal row As Integer) As Boolean
    Return Type.GetType("Mono.Runtime") IsNot Nothing AndAlso row = grd.NewRowIndex AndAlso grd.DataSource IsNot Nothing AndAlso grd.Rows(row).DataBoundItem Is Nothing
  End Function

  ' Mono は新しい行に入っただけで行を足し、前の行が最後の行ならその行や入力した行を取り消す（.NET は入力を始めたときに足す）ため、入ったときは足し終えたことにして前の行の編集を確定する。
  Private Sub grdNewRow_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdCondValue.RowEnter, grdCategory.RowEnter, grdTypeCategory.RowEnter
    Dim grd As DataGridView = DirectCast(sender, DataGridView)
    If IsMonoNewRow(grd, e.RowIndex) Then
      ' Sets the internal new-row flag through reflection. NewRowEditing is only used after
      ' IsMonoNewRow has passed.
      NewRowEditing.SetValue(grd, True)
      ' Commits the pending edit of the previously current row through the grid's currency
      ' manager.
      grd.BindingContext(grd.DataSource).EndCurrentEdit()
      ' If committing moved the current cell away, it is put back on the entered row and column.
      If grd.CurrentCell.RowIndex <> e.RowIndex Then grd.CurrentCell = grd(e.ColumnIndex, e.RowIndex)
    End If
  End Sub

  ' そのため新しい行で打ち込みを始めたときに .NET と同じく行を足してその行を編集させ、追加後の処理を呼ぶ（マウスで始めた編集は .NET と同じく行を足さない）。
  Private Sub grdNewRow_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles grdCondValue.CellBeginEdit, grdCategory.CellBeginEdit, grdTypeCategory.CellBeginEdit
    Dim grd As DataGridView = DirectCast(sender, DataGridView)
    If IsMonoNewRow(grd, e.RowIndex) Then
      ' The grid's own edit on the new row is always cancelled. An edit started with a mouse
      ' button held down stops here, so no row is added.
      e.Cancel = True
      If Control.MouseButtons <> MouseButtons.None Then Exit Sub
      ' The flag is cleared before AddNew, the opposite of the RowEnter handler.
      NewRowEditing.SetValue(grd, False)
      ' AddNew creates the bound row through the currency manager. The category grids then get
      ' their UserAddedRow handler called by hand with the current row.
      grd.BindingContext(grd.DataSource).AddNew()
      If grd Is grdCategory Then grdCategory_UserAddedRow(grd, New DataGridViewRowEventArgs(grd.CurrentRow))
      If grd Is grdTypeCategory Then grdTypeCategory_UserAddedRow(grd, New DataGridViewRowEventArgs(grd.CurrentRow))
      ' Mono は足した行を確定すると同じ行をもう一度並べる（.NET は並べない）ため、すぐ確定して余分な行を消す（入力の検査で断ったときも Mono は確定する）。
      grd.BindingContext(grd.DataSource).EndCurrentEdit()
      ' The duplicate sits just above the new-row placeholder, hence NewRowIndex - 1.
      grd.Rows.RemoveAt(grd.NewRowIndex - 1)
      ' BeginEdit(True) opens the added row's cell with its text selected, so typing goes into it.
      grd.BeginEdit(True)
    End If
  End Sub

  ' 足した行はすぐ確定している（.NET は値を確定するまで取り消せる）ため、Esc や空の入力で値の無いまま編集を終えたときは .NET と同じくその行を消す（編集を終えてから消す）。
  Private Sub grdNewRow_ControlRemoved(ByVal sender As Object, ByVal e As ControlEventArgs) Handles grdCondValue.ControlRemoved, grdCategory.ControlRemoved, grdTypeCategory.ControlRemoved
    Dim grd As DataGridView = DirectCast(sender, DataGridView)
    ' Deferred so the check sees the grid after the editing control is gone and the edit has
    ' ended.
    BeginInvoke(Sub()
                  Dim drv As DataRowView = If(grd.CurrentRow Is Nothing, Nothing, TryCast(grd.CurrentRow.DataBoundItem, DataRowView))
                  ' Leaves unless this is Mono, the current row is bound and still in the Added
                  ' state, its current cell is empty, and no new edit has started. Only a freshly
                  ' added, still-empty row is removed.
                  If Type.GetType("Mono.Runtime") Is Nothing OrElse drv Is Nothing OrElse drv.Row.RowState <> DataRowState.Added OrElse Convert.ToString(grd.CurrentCell.Value) <> "" OrElse grd.IsCurrentCellInEditMode Then Exit Sub
                  ' The deleting handler is called before the removal, so its bookkeeping runs
                  ' while the row still exists.
                  If grd Is grdCategory Then grdCategory_UserDeletingRow(grd, New DataGridViewRowCancelEventArgs(grd.CurrentRow))
                  If grd Is grdTypeCategory Then grdTypeCategory_UserDeletingRow(grd, New DataGridViewRowCancelEventArgs(grd.CurrentRow))
                  grd.BindingContext(grd.DataSource).RemoveAt(grd.CurrentRow.Index)
                End Sub)
  End Sub

  ' Mono のタブや条件の一覧は、表の編集が入力の検査で断られて編集中のままでも切り替わり、開く（.NET は表から離さない）ため、止める。
  Private Sub TabControl_Deselecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs) Handles TabControl.Deselecting
    ' The tab switch is cancelled only on Mono while the active control is a grid editing control.
    ' Any other tab change proceeds.
    e.Cancel = Type.GetType("Mono.Runtime") IsNot Nothing AndAlso TypeOf ActiveControl Is IDataGridViewEditingControl
  End Sub

  Private Sub cmbCond_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCond.DropDown
    ' DropDown cannot be cancelled, so the list is closed again by a queued DroppedDown = False.
    If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso TypeOf ActiveControl Is IDataGridViewEditingControl Then BeginInvoke(Sub() cmbCond.DroppedDown = False)
  End Sub

  ' Mono は入力の検査で断って（または Esc で）編集を取り消すと表からキーの入力先を外す（.NET は表に残す）ため、表に戻す。
  Private Sub grd_ControlRemoved(ByVal sender As Object, ByVal e As ControlEventArgs) Handles grdCondValue.ControlRemoved, grdCategory.ControlRemoved, grdTrait.ControlRemoved, grdTypeCategory.ControlRemoved, grdKind.ControlRemoved, grdStation.ControlRemoved, grdFixedKey.ControlRemoved
    Dim grd As DataGridView = DirectCast(sender, DataGridView)
    ' Focus goes back to the grid only when the removed editing control was its container's active
    ' control.
    If grd.GetContainerControl().ActiveControl Is e.Control Then grd.Focus()
  End Sub

  ' Mono は画像の列の DBNull（アイコンの無い検索条件セット）を描くと例外になる（.NET は空で描く）ため、空にして描かせる。
  Private Sub grdSearchSet_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles grdSearchSet.CellFormatting
    ' Only DBNull in the column named clmIcon is replaced. FormattingApplied = True stops the grid
    ' from formatting the Nothing value any further.
    If TypeOf e.Value Is DBNull AndAlso grdSearchSet.Columns(e.ColumnIndex).Name = "clmIcon" Then
      e.Value = Nothing
      e.FormattingApplied = True
    End If
  End Sub

  ''' <summary>コンポーネントの初期処理</summary>
  Public Sub InitSet()


    ' The wait cursor is set back to the default in the Shown handler, not here.
    Me.Cursor = Cursors.WaitCursor
    ' While Loading is True, the line-selection and chkStatic handlers skip their station reloads.
    Loading = True

    Try

      path_set()

      Using xmlds As New DataSet

        ' A missing or unreadable areas.xml throws and is caught below, so none of the loaders
        ' run.
        xmlds.ReadXml(gPath & "dyn\areas.xml")

        ' Nothing compared as an Integer is 0, so AreaMode becomes True for any nonzero flag: "1"
        ' sets it, while "0" leaves it unchanged. Non-numeric text throws in CInt.
        If CInt(xmlds.Tables("Areas").Rows(0)("flag").ToString) <> Nothing Then
          AreaMode = True
        End If
      End Using

      ' The loaders run in this order. An exception from any of them, such as one rethrown by
      ' fSet1, skips the rest and goes to the Catch.
      fSet1()
      fSet2()
      fSet3()
      fSet4()
      fSet5()
      fSet6()
      fSet7()

      TabControl.TabPages("tabFixedKey").Visible = True

      ' Mono は表を初めて表示するときに窓を作って結び直す（.NET はしない）ため、行の非表示が消えないよう先に窓を作る。
      grdFixedKey.Handle.ToString()
      fSet8()
      fSet9()
      fSet10()

      TabControl.TabPages("tabKind").Visible = True
      TabControl.TabPages("tabTrait").Visible = True
      TabControl.TabPages("tabRecommend").Visible = True

      ' 同じく結び直しでチェックの列が空になり、後の色付けが特色やタイプの行を足してしまうため、読込中のうちに窓を作っておく。
      For Each grd As DataGridView In {grdCondValue, grdTypeCategory, grdType, grdKind, grdCategory, grdTokusyoku, grdTrait, grdSearchSet, grdBukken, grdRecommend}
        ' Reading Handle forces each grid's window to be created. The string itself is discarded.
        grd.Handle.ToString()
      Next

      ' The colouring passes run only after every grid's window exists.
      GridColorChange()
      GridColorChange2()

      TypeGridColorChange()

    Catch ex As Exception
      ' The error is logged and shown here and not rethrown, so the form stays open.
      cLog.WriteLog("【エラー】【InitSet】" & ex.Message)
      MsgBox("初期処理中にエラーが発生しました。", MsgBoxStyle.Critical, "画面表示エラー")

    Finally

    End Try

    ' Placed after the Try block, so Loading is reset whether or not a loader failed.
    Loading = False

  End Sub

  ''' <summary>フォーム表示時の処理</summary>
  Private Sub frmSettings_Shown(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                         Handles Me.Shown

    Me.Cursor = Cursors.Default()
    ' Hides the owner form once this form is visible. Owner must be set, or this throws
    ' NullReferenceException.
    Owner.Hide()

  End Sub

  ''' <summary>保存ボタン処理</summary>
  Private Sub btnSave_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                     Handles btnSave.Click
    AllSave()
  End Sub

  ''' <summary>データの保存</summary>
  Public Sub AllSave()

    Try

      'カーソル変更
      Me.Cursor = Cursors.WaitCursor

      '共通フラグ作成
      If Not System.IO.File.Exists(gPath & "dyn\fullupload") Then
        ' File.Create returns an open stream. It is disposed at once so the empty marker file is
        ' not left locked.
        System.IO.File.Create(gPath & "dyn\fullupload").Dispose()
      End If

      ' Steps 1 to 3 are saved before the category, trait and tokusyoku datasets are torn down and
      ' reloaded, so the grids show the saved state.
      fSave1()
      fSave2()
      fSave3()

      For Each dt As DataTable In DsCategory.Tables
        dt.Clear()
        dt.Dispose()
        dt = Nothing
      Next

      ' Each dataset is replaced with a fresh DataSet and its grid is unbound before fSet3 and
      ' GridSet fill them again.
      DsCategory.Clear()
      DsCategory.Tables.Clear()
      DsCategory.Dispose()
      DsCategory = Nothing
      DsCategory = New DataSet
      grdCategory.DataSource = Nothing

      '----------------------------------------------
      'ここで、新優先項目設定が更新されたら
      '一度すべてのデータを載せる
      '----------------------------------------------

      For Each dt As DataTable In DsTrait.Tables
        dt.Clear()
        dt.Dispose()
        dt = Nothing
      Next

      DsTrait.Clear()
      DsTrait.Tables.Clear()
      DsTrait.Dispose()
      DsTrait = Nothing
      DsTrait = New DataSet
      grdTrait.DataSource = Nothing

      For Each dt As DataTable In DsToku.Tables
        dt.Clear()
        dt.Dispose()
        dt = Nothing
      Next

      DsToku.Clear()
      DsToku.Tables.Clear()
      DsToku.Dispose()
      DsToku = Nothing
      DsToku = New DataSet


      grdTokusyoku.DataSource = Nothing


      ' Loading stays True during the reload, so change handlers skip their work.
      Loading = True


      grdCategory.SuspendLayout()
      grdTrait.SuspendLayout()
      grdTokusyoku.SuspendLayout()

      fSet3()

      Dim flag As Integer = 0
      ' Select Case True picks the first checked radio button: rdbSyubetu1 gives 0, rdbSyubetu2
      ' gives 1 and rdbSyubetu3 gives 2. If none is checked, flag stays 0.
      Select Case True
        Case rdbSyubetu1.Checked
          flag = 0
        Case rdbSyubetu2.Checked
          flag = 1
        Case rdbSyubetu3.Checked
          flag = 2
      End Select

      GridSet(flag)

      grdCategory.ResumeLayout()
      grdTrait.ResumeLayout()
      grdTokusyoku.ResumeLayout()
      Loading = False

      '----------------------------------------------

      fSave4()
      fSave5()
      fSave6()
      fSave7()
      fSave8()
      fSave9()

      ' Copies the work image folders into the release folders. UIOption.OnlyErrorDialogs shows a
      ' dialog only on errors, and cancelling one does nothing.
      My.Computer.FileSystem.CopyDirectory(gPath & "dyn\work\p\images", gPath & "dyn\release\p\images", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
      My.Computer.FileSystem.CopyDirectory(gPath & "dyn\work\s\images", gPath & "dyn\release\s\images", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
      DeleteUnMatchIconSave()

      ' fSave10 runs before the type-category, kind and type datasets are rebuilt in the same way
      ' as the category group.
      fSave10()

      For Each dt As DataTable In DsTypeCategory.Tables
        dt.Clear()
        dt.Dispose()
        dt = Nothing
      Next

      DsTypeCategory.Clear()
      DsTypeCategory.Tables.Clear()
      DsTypeCategory.Dispose()
      DsTypeCategory = Nothing
      DsTypeCategory = New DataSet
      grdTypeCategory.DataSource = Nothing

      '----------------------------------------------
      'ここで、新優先項目設定が更新されたら
      '一度すべてのデータを載せる
      '----------------------------------------------

      For Each dt As DataTable In DsKind.Tables
        dt.Clear()
        dt.Dispose()
        dt = Nothing
      Next

      DsKind.Clear()
      DsKind.Tables.Clear()
      DsKind.Dispose()
      DsKind = Nothing
      DsKind = New DataSet
      grdKind.DataSource = Nothing

      For Each dt As DataTable In DsType.Tables
        dt.Clear()
        dt.Dispose()
        dt = Nothing
      Next

      DsType.Clear()
      DsType.Tables.Clear()
      DsType.Dispose()
      DsType = Nothing
      DsType = New DataSet
      grdType.DataSource = Nothing

      Loading = True


      grdTypeCategory.SuspendLayout()
      grdKind.SuspendLayout()
      grdType.SuspendLayout()

      Call fSet10()

      ' flag is reused. If no type radio button is checked, it keeps the value chosen for the
      ' category grids.
      Select Case True
        Case rdbTypeSyubetu1.Checked
          flag = 0
        Case rdbTypeSyubetu2.Checked
          flag = 1
        Case rdbTypeSyubetu3.Checked
          flag = 2
      End Select
      TypeGridSet(flag)

      grdTypeCategory.ResumeLayout()
      grdKind.ResumeLayout()
      grdType.ResumeLayout()
      Loading = False


      'DMC用ini作成
      If System.IO.File.Exists(gPath & "dyn\srv.xml") Then

        ' The ini file is written only when srv.xml exists.
        Dim xmlDs As New DataSet
        Dim hostName As String = ""
        xmlDs.ReadXml(gPath & "dyn\srv.xml")
        ' The host name comes from the domain table's name when that table exists and decrypts to
        ' non-empty text. Otherwise it comes from the ftp table's sv value.
        If Not xmlDs.Tables("domain") Is Nothing Then
          If Not cEnc.DecryptString(xmlDs.Tables("domain").Rows(0)("name").ToString, "YOUR_ENCRYPTION_KEY") = "" Then
            hostName = cEnc.DecryptString(xmlDs.Tables("domain").Rows(0)("name").ToString, "YOUR_ENCRYPTION_KEY")
          Else
            hostName = cEnc.DecryptString(xmlDs.Tables("ftp").Rows(0)("sv").ToString, "YOUR_ENCRYPTION_KEY")
          End If
        Else
          hostName = cEnc.DecryptString(xmlDs.Tables("ftp").Rows(0)("sv").ToString, "YOUR_ENCRYPTION_KEY")
        End If

        ' Builds ini text with [srv], [pc], [smf] and [account] sections. Both detail URLs end
        ' with a query-parameter name and "=" with no value. The account value is the Boolean's
        ' text, True or False, and is not quoted.
        Dim str As String = ""
        str = "[srv]" & vbCrLf
        str &= "domain=""" & hostName & """" & vbCrLf
        str &= "[pc]" & vbCrLf
        str &= "detail=""" & "http://" & hostName & "/c/p/detail.php?bn=""" & vbCrLf
        str &= "[smf]" & vbCrLf
        str &= "detail=""" & "http://" & hostName & "/c/s/smf_det.php?bukken_no=""" & vbCrLf
        str &= "top=""" & txtTop_SMF.Text & """" & vbCrLf
        xmlDs.Clear()
        xmlDs.Dispose()
        xmlDs = Nothing
        str &= "[account]" & vbCrLf
        str &= "account=" & chkAcr.Checked & vbCrLf
        ' The path gPath & "dyn_srv.ini" places the file next to the dyn folder, not inside it.
        cEnc.FileWrite(gPath & "dyn_srv.ini", str, False)

      End If

      ' Centres the label from half the form size minus fixed offsets; an 800x600 form gives (347,
      ' 290). Timer1 hides the label again.
      lblSaveEnd.Location = New Point(CInt(Size.Width / 2 - 53), CInt(Size.Height / 2 - 10))
      lblSaveEnd.Visible = True
      Timer1.Start()

    Catch ex As Exception
      cLog.WriteLog("【エラー】【AllSave】" & ex.Message)
      ' On error, the first group's layouts are resumed and Loading is cleared, so a failed save
      ' does not leave handlers suppressed.
      grdCategory.ResumeLayout()
      grdTrait.ResumeLayout()
      grdTokusyoku.ResumeLayout()
      Loading = False
      MsgBox("データ保存エラーが発生しました。", MsgBoxStyle.Critical, "エラー")
    Finally
      'カーソル戻し
      Me.Cursor = Cursors.Default

    End Try


  End Sub

  ''' <summary>保存完了ラベルのタイマー処理</summary>
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    ' The label is shown for only one timer interval, because the timer stops itself on its first
    ' tick.
    Me.lblSaveEnd.Visible = False
    Timer1.Stop()

  End Sub


  '----------------------------------------------
  '（１）沿線・駅設定
  '----------------------------------------------

  ''' <summary>初期処理（１）</summary>
  Private Sub fSet1()

    Try

      ' The path is kept in xmlStationsPath because fSave1 writes the sync flag back to the same
      ' file.
      xmlStationsPath = gPath & "dyn\stations.xml"

      If System.IO.File.Exists(xmlStationsPath) Then
        DsStations.ReadXml(xmlStationsPath)
      Else
        ' Without stations.xml, a StationSync table with a single row whose Sync is "False" is
        ' built, and the dataset is named Stations so that WriteXml uses that root.
        Dim dt As New DataTable
        dt.Columns.Add("Sync", Type.GetType("System.String"))
        dt.Rows.Add("False")
        dt.TableName = "StationSync"
        DsStations.Tables.Add(dt)
        DsStations.DataSetName = "Stations"
      End If

      ' The Sync text is converted late to Boolean, so "True" or "False" works and other text
      ' throws. The CheckedChanged this raises does nothing while Loading is True.
      Me.chkStatic.Checked = DsStations.Tables("StationSync").Rows(0)("Sync").ToString


      '2013/8/28 追加 ここから
      Dim wConn As OleDbConnection = Nothing
      Dim wTable As DataTable = Nothing

      'ADOオープン
      wConn = clsDB.OpenDB(False)

      Try


        '沿線マスタリード
        wTable = clsDB.GetDataFromSql(wConn, "SELECT 沿線番号, 表示名 FROM 沿線マスタ ORDER BY 表示順位 ASC")

        ' With AutoGenerateColumns off, only the designer's columns are shown; they are mapped to
        ' query columns by name below.
        grdLine.AutoGenerateColumns = False

        '再取得
        grdLine.DataSource = wTable

        grdLine.Columns("clmEnsen_no").DataPropertyName = "沿線番号"
        grdLine.Columns("clmLine").DataPropertyName = "表示名"

        grdLine.Columns("clmEnsen_no").Visible = False

        ' Loads the stations of the line that is current after binding.
        grdStation_show()

      Catch ex As Exception
        Throw ex
      Finally
        'ADOクローズ
        clsDB.CloseDB(wConn)
      End Try

    Catch ex As Exception
      ' Logged here and rethrown, so InitSet stops the remaining loaders and shows its message.
      cLog.WriteLog("【エラー】【fSet1】" & ex.Message)
      Throw ex
    End Try

  End Sub

  '----------------------------------------------
  '（１）沿線・駅設定
  '----------------------------------------------

  Private Sub grdLine_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLine.SelectionChanged

    Try

      ' Mono は画面を閉じて表を破棄するときにも選択を外して SelectionChanged を起こす（その時は駅を読み直さない）。
      If Not Loading AndAlso Not Me.Disposing Then

        ' Errors from the reload are shown here and not rethrown.
        grdStation_show()

      End If

    Catch ex As Exception
      cLog.WriteLog("【エラー】【grdLine_SelectionChanged】" & ex.Message)
      MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
    End Try


  End Sub

  ''' <summary>駅名表示処理</summary>
  Private Sub grdStation_show()

    Try

      ' Does nothing unless the line grid is bound and has a current cell.
      If Not grdLine.DataSource Is Nothing AndAlso Not grdLine.CurrentCell Is Nothing Then

        ' The first call, while the station grid has no data source, takes the Else branch below
        ' and always reads from the database.
        If Not grdStation.DataSource Is Nothing Then

          '対象データxml格納処理
          Dim flg As Boolean = False
          Dim datatable As DataTable = Nothing
          ' DsEki acts as a cache keyed by table name, which is the line number. It is searched
          ' linearly for the current line.
          For i As Integer = 0 To DsEki.Tables.Count - 1
            If DsEki.Tables(i).TableName = grdLine("clmEnsen_no", grdLine.CurrentRow.Index).Value.ToString Then
              flg = True
              datatable = DsEki.Tables(i)
              Exit For
            End If
          Next

          ' A cached table is rebound, so unsaved edits on other lines survive switching lines
          ' until fSave1 writes them.
          If flg Then
            grdStation.DataSource = datatable

            '2014/1/22 動的通常設定 ここから

            If chkStatic.Checked = False Then
              ' The checkbox chooses the column set: unchecked binds the HP表示 columns and checked
              ' binds the 動的表示 columns. Each table holds both sets, and changing DataPropertyName
              ' triggers the rebind handler.
              grdStation.Columns("clmShowK").DataPropertyName = "HP表示"
              grdStation.Columns("clmShowJ").DataPropertyName = "HP表示J"
              grdStation.Columns("clmShowP").DataPropertyName = "HP表示P"
            Else
              grdStation.Columns("clmShowK").DataPropertyName = "動的表示"
              grdStation.Columns("clmShowJ").DataPropertyName = "動的表示J"
              grdStation.Columns("clmShowP").DataPropertyName = "動的表示P"
            End If

            '2014/1/22 動的通常設定 ここまで

          Else

            Dim wConn As OleDbConnection = Nothing
            Dim wTable As DataTable = Nothing

            'ADOオープン
            wConn = clsDB.OpenDB(False)

            Try

              '駅名マスタデータ取得
              wTable = clsDB.GetDataFromSql(wConn, "SELECT 駅番号, HP表示, HP表示J, HP表示P, 動的表示, 動的表示J, 動的表示P, 駅名, 表示名 FROM 駅名マスタ WHERE 沿線番号 = " & grdLine("clmEnsen_no", grdLine.CurrentRow.Index).Value.ToString & " ORDER BY 表示順位 ASC")

              ' The table is named by line number, because the cache lookup and fSave1's WHERE
              ' clause both rely on that name.
              wTable.TableName = grdLine("clmEnsen_no", grdLine.CurrentRow.Index).Value.ToString

              grdStation.AutoGenerateColumns = False
              grdStation.DataSource = wTable
              ' Added to DsEki after binding, so the next selection of this line uses the cached
              ' table.
              DsEki.Tables.Add(wTable)

              grdStation.Columns("clmStation_no").DataPropertyName = "駅番号"

              '2014/1/22 動的通常設定 ここから

              If chkStatic.Checked = False Then
                grdStation.Columns("clmShowK").DataPropertyName = "HP表示"
                grdStation.Columns("clmShowJ").DataPropertyName = "HP表示J"
                grdStation.Columns("clmShowP").DataPropertyName = "HP表示P"
              Else
                grdStation.Columns("clmShowK").DataPropertyName = "動的表示"
                grdStation.Columns("clmShowJ").DataPropertyName = "動的表示J"
                grdStation.Columns("clmShowP").DataPropertyName = "動的表示P"
              End If
              '2014/1/22 動的通常設定 ここまで

              grdStation.Columns("clmStation").DataPropertyName = "駅名"
              grdStation.Columns("clmStationName").DataPropertyName = "表示名"

              grdStation.Columns("clmStation_no").Visible = False
              ' Only the K and J display columns are made editable here.
              grdStation.Columns("clmShowK").ReadOnly = False
              grdStation.Columns("clmShowJ").ReadOnly = False


            Catch ex As Exception
              Throw ex

            Finally
              'ADOクローズ
              clsDB.CloseDB(wConn)
            End Try

          End If
        Else
          ' Same database load as the cache-miss path above, taken while the station grid is still
          ' unbound.
          Dim wConn As OleDbConnection = Nothing
          Dim wTable As DataTable = Nothing

          'ADOオープン
          wConn = clsDB.OpenDB(False)

          Try

            '駅名マスタデータ取得
            wTable = clsDB.GetDataFromSql(wConn, "SELECT 駅番号, HP表示, HP表示J, HP表示P, 動的表示, 動的表示J, 動的表示P, 駅名, 表示名 FROM 駅名マスタ WHERE 沿線番号 = " & grdLine("clmEnsen_no", grdLine.CurrentRow.Index).Value.ToString & " ORDER BY 表示順位 ASC")

            wTable.TableName = grdLine("clmEnsen_no", grdLine.CurrentRow.Index).Value.ToString

            grdStation.AutoGenerateColumns = False
            grdStation.DataSource = wTable
            DsEki.Tables.Add(wTable)

            grdStation.Columns("clmStation_no").DataPropertyName = "駅番号"

            '2014/1/22 動的通常設定 ここから

            If chkStatic.Checked = False Then
              grdStation.Columns("clmShowK").DataPropertyName = "HP表示"
              grdStation.Columns("clmShowJ").DataPropertyName = "HP表示J"
              grdStation.Columns("clmShowP").DataPropertyName = "HP表示P"
            Else
              grdStation.Columns("clmShowK").DataPropertyName = "動的表示"
              grdStation.Columns("clmShowJ").DataPropertyName = "動的表示J"
              grdStation.Columns("clmShowP").DataPropertyName = "動的表示P"
            End If
            '2014/1/22 動的通常設定 ここまで

            grdStation.Columns("clmStation").DataPropertyName = "駅名"
            grdStation.Columns("clmStationName").DataPropertyName = "表示名"

            grdStation.Columns("clmStation_no").Visible = False
            grdStation.Columns("clmShowK").ReadOnly = False
            grdStation.Columns("clmShowJ").ReadOnly = False


          Catch ex As Exception
            Throw ex

          Finally
            'ADOクローズ
            clsDB.CloseDB(wConn)
          End Try
        End If
      End If

    Catch ex As Exception
      cLog.WriteLog("【エラー】【grdStation_show】" & ex.Message)
      Throw ex
    End Try

  End Sub

  Private Sub chkStatic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStatic.CheckedChanged

    Try

      ' Rebinding through grdStation_show only swaps the column mapping. The cached tables are not
      ' reloaded.
      If Not Loading Then

        grdStation_show()

      End If

    Catch ex As Exception
      cLog.WriteLog("【エラー】【chkStatic_CheckedChanged】" & ex.Message)
      MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
    End Try

  End Sub

  ''' <summary>グリッドセルの入力チェック</summary>
  Private Sub grdStation_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles grdStation.CellValidating

    ' Only existing rows that the user edited are checked. CancelEdit restores the previous value
    ' before the cell is held.
    ' Mono は IsCurrentCellDirty を立てない（.NET は入力で立てる）ため、編集中かで見る（Mono の CellValidating は編集を確定するときだけ起きる）。
    If e.RowIndex <> grdStation.NewRowIndex AndAlso grdStation.IsCurrentCellInEditMode AndAlso e.FormattedValue.ToString = "" Then
      ' Rejects empty text only for existing rows while a cell is being edited; for example,
      ' clearing a cell and committing shows this message.
      MsgBox("空文字は設定できません。", MsgBoxStyle.Exclamation, "入力制限")
      grdStation.CancelEdit()
      e.Cancel = True
    End If


  End Sub

  ''' <summary>保存（１）沿線駅設定</summary>
  Private Sub fSave1()


    '編集中の値を確定
    grdStation.CommitEdit(DataGridViewDataErrorContexts.Commit)

    ' CommitEdit above pushes a pending cell value into its DataRow, so the RowState check below
    ' sees it.
    Dim conn As OleDbConnection = Nothing

    'ADOオープン
    conn = clsDB.OpenDB(False)

    Try

      'データを取得していれば更新実施
      For Each dt As DataTable In DsEki.Tables
        For Each dr As DataRow In dt.Rows
          ' Only rows in the Modified state produce an UPDATE. Unchanged rows in cached tables are
          ' skipped.
          If dr.RowState = DataRowState.Modified Then

            '2014/1/22 動的通常設定 ここから
            Dim ret As Boolean

            ' With the checkbox off, the HP values are also copied into the 動的表示 columns, so both
            ' sets match. With it on, only the 動的表示 columns are updated.
            If chkStatic.Checked = False Then

              ret = clsDB.UpdateData(conn, "UPDATE 駅名マスタ SET " & _
                                     "HP表示 = " & dr("HP表示").ToString & _
                                     ", HP表示J = " & dr("HP表示J").ToString & _
                                     ", HP表示P = " & dr("HP表示P").ToString & _
                                     ", 動的表示 = " & dr("HP表示").ToString & _
                                     ", 動的表示J = " & dr("HP表示J").ToString & _
                                     ", 動的表示P = " & dr("HP表示P").ToString & _
                                     " WHERE " & _
                                     "沿線番号 = " & dt.TableName & _
                                     " AND " & _
                                     "駅番号 = " & dr("駅番号").ToString, Nothing, False)

            Else
              ret = clsDB.UpdateData(conn, "UPDATE 駅名マスタ SET " & _
                                     "動的表示 = " & dr("動的表示").ToString & _
                                     ", 動的表示J = " & dr("動的表示J").ToString & _
                                     ", 動的表示P = " & dr("動的表示P").ToString & _
                                     " WHERE " & _
                                      "沿線番号 = " & dt.TableName & _
                                      " AND " & _
                                      "駅番号 = " & dr("駅番号").ToString, Nothing, False)

            End If
            ' A False result stops the save with the station number in the message. Tables
            ' processed before it have already been accepted.
            If Not ret Then Throw New Exception("駅名マスタ更新エラー 駅番号 = " & dr("駅番号").ToString)
          End If
        Next

        ' AcceptChanges runs after each table's rows, so a later save does not repeat these
        ' updates.
        dt.AcceptChanges()

      Next

      ' The current display mode is stored as Sync and read back into chkStatic by fSet1 on the
      ' next load.
      DsStations.Tables("StationSync").Rows(0)("Sync") = chkStatic.Checked
      DsStations.WriteXml(xmlStationsPath)

    Catch ex As Exception
      cLog.WriteLog("【エラー】【fSave1】" & ex.Message)
      ' Rethrown so AllSave skips the remaining save steps and shows its error message.
      Throw ex

    Finally
      'ADOクローズ
      clsDB.CloseDB(conn)
    End Try


  End Sub

End Class
