' Helper code for the design form: a reset that restores design.xml and the image and parts
' folders from the dyn\orig copies, reloads DsDesignSet and closes the form with ReLoad set, plus
' value conversions, grid setup and edit rules, splitter orientation and template-key markup. The
' grid helpers share one layout in which row index 3 holds numeric column widths in the header
' grids and an alignment list in the item grids, so RowTitleSet, ItemComboSet, the CellBeginEdit
' and CellValidating handlers and ListWidthCount must all agree on that index. FreeToAny rewrites
' matching DataSet cells from the fixed keys フリー1 to フリー3 into the names held in FreeName1 to
' FreeName3, and AnyToFree and AnyToFreeOdd map those names back. Methods wrapped in Try log
' failures through cLog.WriteLog tagged with the method name, then either show a message, return,
' or rethrow to the caller.
Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FixedKeyDecorate compares against pc_list, pc_detail, smf_detail and smf_detail_title; the
    ''' value passed decides the rent, school-district, image, address and title markup.
    ''' </summary>
    Private Enum modes
        pc                  'トップページ
        smf
        pc_list             'リストフレーム - PC
        pc_detail           '検索結果詳細 - PC
        smf_list            'リストフレーム - スマートフォン
        smf_detail          '物件詳細 - スマートフォン
        smf_detail_title    '物件詳細 - タイトル
    End Enum

    ''
    '' 初期化
    ''
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        Try
            ' Answering No to either of the two dialogs exits before any file is touched; the
            ' second dialog also offers Yes/No.
            If MsgBox("設定及び画像等、デザインに関連するデータを初期状態に戻します。" & vbCrLf _
                      & "編集した内容が全て破棄されますがよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") = MsgBoxResult.No Then
                Exit Sub
            End If
            If MsgBox("初期化を開始します。", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "初期化") = MsgBoxResult.No Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            ' An existing marker is left as is; Close releases the stream that File.Create
            ' returns, so the new empty file is not left open.
            If Not IO.File.Exists(gPath & "dyn\fullupload") Then
                IO.File.Create(gPath & "dyn\fullupload").Close()
            End If
            ' The DataSet below is rebuilt from this file, so the copy over the working design.xml
            ' must come first.
            IO.File.Copy(gPath & "dyn\orig\design.xml", gPath & "dyn\design.xml", True)

            ' Every table of the current set is cleared and disposed before the set itself is
            ' disposed and replaced by a fresh DataSet read from the restored file.
            For Each prmTbl As DataTable In DsDesignSet.Tables
                prmTbl.Clear()
                prmTbl.Dispose()
                prmTbl = Nothing
            Next
            DsDesignSet.Tables.Clear()
            DsDesignSet.Clear()
            DsDesignSet.Dispose()
            DsDesignSet = Nothing

            DsDesignSet = New DataSet()
            DsDesignSet.ReadXml(gPath & "dyn\design.xml")

            ' If any of the six copies throws, the Catch runs and StartAnime is never reached, so
            ' both animations stay stopped; steps already done, such as the replaced design.xml,
            ' are not undone.
            icSearchAnime.StopAnime()
            icImgAnime.StopAnime()
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p", gPath & "dyn\work\p", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s", gPath & "dyn\work\s", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\p\images", gPath & "dyn\release\p\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\s\images", gPath & "dyn\release\s\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\secure\parts", gPath & "dyn\secure\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\secure\s\parts", gPath & "dyn\secure\s\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
            icSearchAnime.StartAnime()
            icImgAnime.StartAnime()

            MsgBox("画面を再表示します。", MsgBoxStyle.Information, "初期化")
            ' ReLoad is set before Close; nothing here reloads the controls.
            ReLoad = True
            Me.Close()

        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnReset_Click】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        Finally
            ' Runs on every path, including the early exits after the two dialogs and the Exit Sub
            ' in the Catch.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''
    '' 文字列をIntegerに変換
    ''
    Private Function StringToInt(ByVal arg As String) As Integer

        ' Blank or whitespace-only input returns 12. Other text goes through CType, which rounds
        ' decimals to the nearest even integer ("12.5" gives 12) and throws InvalidCastException
        ' for non-numeric text; with no Try here, that exception reaches the caller.
        If Trim(arg) <> "" Then
            Return CType(arg, Integer)
        Else
            Return 12
        End If

    End Function

    ''
    '' ブール値への変換
    ''
    Private Function StringToBool(ByVal arg As String) As Boolean

        ' CType accepts "True" or "False" in any letter case and numeric text, where any non-zero
        ' number gives True ("0" gives False, "2" gives True); other text is caught and yields
        ' False, as does blank input.
        If Trim(arg) <> "" Then
            Try
                Return CType(arg, Boolean)
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If

    End Function

    ''
    '' 中間色への変換
    ''
    Private Function SubColor(ByVal arg As String) As String

        Dim i As Integer
        Dim RetStr As String = ""

        ' Each uppercase hex digit is raised by 4 and capped at F, moving every channel toward
        ' white: "336699" becomes "77AADD" and "FF0000" becomes "FF4444". Characters outside 0-9
        ' and A-F, such as '#' or lowercase letters, add nothing, so the result can be shorter
        ' than the input.
        For i = 0 To arg.Length - 1
            Select Case arg.Substring(i, 1)
                Case "0" : RetStr += "4"
                Case "1" : RetStr += "5"
                Case "2" : RetStr += "6"
                Case "3" : RetStr += "7"
                Case "4" : RetStr += "8"
                Case "5" : RetStr += "9"
                Case "6" : RetStr += "A"
                Case "7" : RetStr += "B"
                Case "8" : RetStr += "C"
                Case "9" : RetStr += "D"
                Case "A" : RetStr += "E"
                Case "B" : RetStr += "F"
                Case "C" : RetStr += "F"
                Case "D" : RetStr += "F"
                Case "E" : RetStr += "F"
                Case "F" : RetStr += "F"
            End Select
        Next

        Return RetStr

    End Function

    ''
    '' 項目選択時の表示名称への同期/非同期 - 切替え
    ''
    Private Sub chkSyncHead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSyncHead.CheckedChanged, _
                                                                                                               chkSyncHead2.CheckedChanged, _
                                                                                                               chkSyncHead3.CheckedChanged, _
                                                                                                               chkSyncHead4.CheckedChanged

        Try
            ' Shared by the four sync check boxes; the sender cast picks the box, so colour and
            ' tooltip describe that box's own Checked state. A failure is only logged, neither
            ' shown nor rethrown.
            Dim chkbox As CheckBox = CType(sender, CheckBox)

            If chkbox.Checked = True Then
                chkbox.ForeColor = Color.Navy
                ToolTip.SetToolTip(chkbox, "項目選択時の表示名称への同期/非同期を切り替えます" & vbCrLf & "現在は同期されます")
            Else
                chkbox.ForeColor = Color.Gray
                ToolTip.SetToolTip(chkbox, "項目選択時の表示名称への同期/非同期を切り替えます" & vbCrLf & "現在は非同期です")
            End If

        Catch ex As Exception
            cLog.WriteLog("【エラー】【chkSyncHead_CheckedChanged】" & ex.Message)
            Exit Sub
        End Try

    End Sub

    ''
    '' 行ヘッダについてのタイトル設定
    ''
    Private Sub RowTitleSet(ByVal head As DataGridView, ByVal item As DataGridView)

        Try
            ' Both grids need at least four rows. Row index 3 is the width row in the header grid
            ' and the alignment row in the item grid. The validation, IME and width-total handlers
            ' depend on this same index.
            ' Mono は表の窓を初めて作るときに結び直して行を作り直し、行の見出しが消える（.NET は作り直さない）ため、先に窓を作っておく（列幅の値もこのとき入る）。
            head.Handle.ToString()
            ' With fewer than four rows, Rows(n) throws; the error is logged and rethrown to the
            ' caller.
            head.Rows(0).HeaderCell.Value = "１段目"
            head.Rows(1).HeaderCell.Value = "２段目"
            head.Rows(2).HeaderCell.Value = "３段目"
            head.Rows(3).HeaderCell.Value = "列幅(px)"

            item.Rows(0).HeaderCell.Value = "１段目"
            item.Rows(1).HeaderCell.Value = "２段目"
            item.Rows(2).HeaderCell.Value = "３段目"
            item.Rows(3).HeaderCell.Value = "文字位置"

        Catch ex As Exception
            cLog.WriteLog("【エラー】【RowTitleSet】" & ex.Message)
            Throw ex
        End Try

    End Sub

    ''
    '' 一覧表示項目の列幅合算値
    ''
    Private Sub ListWidthCount(ByVal width As Integer, ByVal dgv As DataGridView, ByVal obj As Label)

        Dim count As Integer = 0

        Try
            For i As Integer = 0 To dgv.Columns.Count - 1
                Try
                    ' A cell whose Value is Nothing (ToString throws) or is not numeric adds 0
                    ' instead of stopping the total; CInt rounds decimals, so "12.5" adds 12.
                    count += CInt(dgv.Rows(3).Cells(i).Value.ToString)
                Catch ex As Exception
                    '文字や空データは丸める
                End Try
            Next
            obj.Text = "列幅系：" & count & "px"
            ' Only a total strictly above the limit is red: with width 600, cells 200, 250 and 150
            ' sum to 600 and show green, while changing 150 to 151 gives 601 and red.
            If count > width Then
                obj.ForeColor = Color.Red
            Else
                obj.ForeColor = Color.Green
            End If

        Catch ex As Exception
            cLog.WriteLog("【エラー】【ListWidthCount】" & ex.Message)
            Throw ex
        End Try

    End Sub

    ''
    '' 項目初期化処理 - ItemSet用 - Overload
    ''
    Private Sub ItemColumnSet(ByVal dgv As DataGridView, ByVal arr As ArrayList(), ByVal loopend As Integer, ByVal tar As Integer)

        Dim cmb As DataGridViewComboBoxColumn

        Try
            ' Binds columns 0 through loopend inclusive to the same list arr(tar), so loopend 2
            ' touches three columns. Every column in that range must be a
            ' DataGridViewComboBoxColumn, otherwise the cast throws and the error is logged and
            ' rethrown.
            For i As Integer = 0 To loopend
                cmb = CType(dgv.Columns(i), DataGridViewComboBoxColumn)
                ' DataSource is cleared before the new list is set; DisplayStyle Nothing hides the
                ' drop-down button until a cell is being edited.
                cmb.DataSource = Nothing
                cmb.DataSource = arr(tar)
                cmb.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            Next

        Catch ex As Exception
            cLog.WriteLog("【エラー】【ItemColumnSet】" & ex.Message)
            Throw ex
        End Try

    End Sub

    ''
    '' 項目初期化処理 - ItemSet用 - Overload
    ''
    Private Sub ItemColumnSet(ByVal dgv As DataGridView, ByVal arr As ArrayList(), ByVal name As String, ByVal loopend As Integer, ByVal tar As Integer)

        Dim cmb As DataGridViewComboBoxColumn

        Try
            ' Columns are found by name plus a 1-based suffix: name "col" with loopend 3 binds
            ' "col1", "col2" and "col3". An unknown name makes Columns return Nothing, so setting
            ' DataSource throws NullReferenceException, which is logged and rethrown.
            For i As Integer = 1 To loopend
                cmb = CType(dgv.Columns(name & i), DataGridViewComboBoxColumn)
                cmb.DataSource = Nothing
                cmb.DataSource = arr(tar)
                cmb.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            Next

        Catch ex As Exception
            cLog.WriteLog("【エラー】【ItemColumnSet】" & ex.Message)
            Throw ex
        End Try

    End Sub

    ''
    '' 項目初期化処理 - ItemSet用 - Overload
    ''
    Private Sub ItemColumnSet(ByVal dgv As DataGridView, ByVal arr As ArrayList(), ByVal name As String, ByVal tar As Integer)

        Dim cmb As DataGridViewComboBoxColumn

        Try
            ' Single-column form of the named overload, with the same clear-then-bind steps and
            ' the same failure on an unknown name.
            cmb = CType(dgv.Columns(name), DataGridViewComboBoxColumn)
            cmb.DataSource = Nothing
            cmb.DataSource = arr(tar)
            cmb.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing

        Catch ex As Exception
            cLog.WriteLog("【エラー】【ItemColumnSet】" & ex.Message)
            Throw ex
        End Try

    End Sub

    ''
    '' 項目初期化処理 - ItemSet用 - Overload
    ''
    Private Sub ItemComboSet(ByVal dgv As DataGridView, ByVal loopend As Integer)

        Try
            ' Only row 3, the alignment row, gets the alignment list. Columns 0 through loopend
            ' are covered, inclusive.
            ' Mono は表の窓を初めて作るときに行を作り直し、セルごとのリストが列のリストに戻る（.NET は作り直さない）ため、先に窓を作っておく。
            dgv.Handle.ToString()
            ' dgv.Item takes the column first and the row second, so (i, 3) is column i of the
            ' alignment row. Setting a column's DataSource also resets its cells, so this must run
            ' after ItemColumnSet for the same columns, or row 3 loses arrAlign.
            For i As Integer = 0 To loopend
                CType(dgv.Item(i, 3), DataGridViewComboBoxCell).DataSource = Nothing
                CType(dgv.Item(i, 3), DataGridViewComboBoxCell).DataSource = arrAlign
                CType(dgv.Item(i, 3), DataGridViewComboBoxCell).DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            Next

        Catch ex As Exception
            cLog.WriteLog("【エラー】【ItemComboSet】" & ex.Message)
            Throw ex
        End Try

    End Sub

    '' 見出し 入力制限
    Private Sub grdHead_CellBeginEdit(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) _
                                    Handles grdDetailHead.CellBeginEdit, grdListHead.CellBeginEdit

        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            ' Row 3 accepts only half-width digits, so the IME is turned off there and on for the
            ' text rows 0 to 2. ImeMode belongs to the whole grid, so it is set again at each edit
            ' start.
            If e.RowIndex = 3 Then
                dgv.ImeMode = Windows.Forms.ImeMode.Off
            Else
                dgv.ImeMode = Windows.Forms.ImeMode.On
            End If

        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdHead_CellBeginEdit】" & ex.Message)
            Throw ex
        End Try

    End Sub

    '' 見出し 入力値チェック、数字のみ可能
    Private Sub grdHead_CellValidating(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
                                    Handles grdDetailHead.CellValidating, grdListHead.CellValidating

        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            ' Only edited cells are checked, so leaving an unchanged row-3 cell never triggers a
            ' message. The pattern rejects anything but ASCII digits, so full-width digits, spaces
            ' and a minus sign all fail. CancelEdit restores the previous value, and e.Cancel
            ' keeps the focus on the cell.
            ' Mono は IsCurrentCellDirty を立てない（.NET は入力で立てる）ため、編集中かで見る（Mono の CellValidating は編集を確定するときだけ起きる）。
            If e.RowIndex = 3 AndAlso dgv.IsCurrentCellInEditMode Then
                ' Empty text is checked first because the pattern finds no disallowed character in
                ' an empty string and would let it through.
                If e.FormattedValue.ToString = "" Then
                    MsgBox("空文字は設定できません。", MsgBoxStyle.Exclamation, "入力制限")
                    dgv.CancelEdit()
                    e.Cancel = True
                ElseIf System.Text.RegularExpressions.Regex.IsMatch(e.FormattedValue.ToString, "[^0-9]") Then '半角数字以外が含まれているか
                    MsgBox("半角数字以外は設定できません。", MsgBoxStyle.Exclamation, "入力制限")
                    dgv.CancelEdit()
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            cLog.WriteLog("【エラー】【grdHead_CellValidating】" & ex.Message)
            Throw ex
        End Try

    End Sub

    ' Mono は入力の検査で断って（または Esc で）編集を取り消すと表からキーの入力先を外す（.NET は表に残す）ため、表に戻す。
    Private Sub grd_ControlRemoved(ByVal sender As Object, ByVal e As ControlEventArgs) Handles grdDetailHead.ControlRemoved, grdListHead.ControlRemoved, _
        grdListItem.ControlRemoved, grdDetailItem.ControlRemoved, grdDetailBottom.ControlRemoved, grdListItemSMF.ControlRemoved, grdDetailItemSMF.ControlRemoved
        ' Shared by all seven grids. e.Control is the editing control being taken off the grid;
        ' focus returns to the grid only when that control is still the active control of the
        ' grid's container.
        Dim grd As DataGridView = DirectCast(sender, DataGridView)
        If grd.GetContainerControl().ActiveControl Is e.Control Then grd.Focus()
    End Sub

    '' SMF項目スタイル 入力制限
    Private Sub grdItemSMF_CellBeginEdit(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) _
                                        Handles grdDetailItemSMF.CellBeginEdit, grdListItemSMF.CellBeginEdit

        ' Unlike the header grids, the IME is switched on for every cell, with no row-3 exception
        ' and no Try, so a failed cast here reaches the caller.
        Dim dgv As DataGridView = CType(sender, DataGridView)
        dgv.ImeMode = Windows.Forms.ImeMode.On

    End Sub

    ''
    '' 画面方向の切替え - クリック
    ''
    Private Sub picOrientation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picOrientation.Click

        Try
            ' ChangeSplitOrientation reads SplitOrientation, so the flag must be flipped before
            ' the layout is reapplied.
            If SplitOrientation = True Then
                SplitOrientation = False
            Else
                SplitOrientation = True
            End If
            ChangeSplitOrientation()

        Catch ex As Exception
            cLog.WriteLog("【エラー】【picOrientation_Click】" & ex.Message)
            Throw ex
        End Try

    End Sub

    ''
    '' 画面方向の切替え
    ''
    Private Sub ChangeSplitOrientation()

        ' True means a horizontal splitter with stacked panels, False a vertical one; each branch
        ' sets Orientation before SplitterDistance so the distance is measured along the new axis.
        If SplitOrientation = True Then
            ToolTip.SetToolTip(picOrientation, "ウィンドウの分割境界線が、垂直方向または水平方向であるかを切替えます" & vbCrLf & "現在は水平方向です")
            picOrientation.Image = My.Resources.GoDwrHS
            SplitContainer1.Orientation = Orientation.Horizontal
            SplitContainer1.Panel2MinSize = 25
            ' Height - Height \ 2 rounds the first panel's share up: a height of 501 gives 501 -
            ' 250 = 251.
            SplitContainer1.SplitterDistance = SplitContainer1.Height - SplitContainer1.Height \ 2
        Else
            ToolTip.SetToolTip(picOrientation, "ウィンドウの分割境界線が、垂直方向または水平方向であるかを切替えます" & vbCrLf & "現在は垂直方向です")
            picOrientation.Image = My.Resources.GoLtrHS
            SplitContainer1.Orientation = Orientation.Vertical
            SplitContainer1.Panel2MinSize = 25
            SplitContainer1.SplitterDistance = SplitContainer1.Width - SplitContainer1.Width \ 2
        End If

    End Sub

    ''
    '' 各モードでのキー装飾
    ''
    Private Function FixedKeyDecorate(ByVal name As String, ByVal mode As modes, ByVal op As Boolean) As String

        Dim RetStr As String = ""

        Try
            ' With op True the name becomes a [[ %name% ]] template key, and composite names
            ' expand to several keys, e.g. "敷金/保証金" gives "[[ %敷金% ]]/[[ %保証金% ]]". With op False
            ' the name is returned as literal text inside a coloured span.
            If op = True Then
                Select Case name
                    Case "賃料", "賃料(居住用)", "賃料(事業用)", "賃料(駐車場)"
                        '賃料は項目自体に所定の装飾が施されるが、詳細部分では装飾しない仕様
                        If mode <> modes.smf_detail Then
                            RetStr = "<span class=""price"">[[ %" & name & "% ]]</span>"
                        Else
                            RetStr = "[[ %" & name & "% ]]"
                        End If
                    Case "沿線/駅"
                        RetStr = "[[ %沿線% ]]/[[ %駅名% ]]"
                    Case "間取"
                        RetStr = "[[ %部屋数% ]][[ %間取% ]]"
                    Case "学区"
                        Select Case mode
                            ' Only pc_detail puts the two school districts on separate lines with
                            ' <br>; every other mode joins them with a slash.
                            Case modes.pc_detail
                                RetStr = "[[ %小学校区(距離)% ]]<br>[[ %中学校区(距離)% ]]"
                            Case Else
                                RetStr = "[[ %小学校区(距離)% ]]/[[ %中学校区(距離)% ]]"
                        End Select
                    Case "最寄施設"
                        RetStr = "[[ %バス停種別% ]]　[[ %バス停名% ]]　[[ %バス停手段% ]][[ %バス停時間% ]]　[[ %最寄施設距離% ]]"
                    Case "敷金/保証金"
                        RetStr = "[[ %敷金% ]]/[[ %保証金% ]]"
                    Case "坪/坪賃料"
                        RetStr = "[[ %面積(坪)% ]]/[[ %坪賃料% ]]"
                    Case "駐車場"
                        RetStr = "[[ %駐車場% ]][[ %駐車場月額% ]]"
                    Case "保険"
                        RetStr = "[[ %火災保険% ]][[ %火災保険料% ]] [[ %保険期間% ]]"
                    Case "物件画像"
                        ' Other modes leave RetStr at its initial value, so the image key produces
                        ' no markup outside pc_list.
                        If mode = modes.pc_list Then
                            RetStr = "<div class=""popup_show""><span class=""popup"">[[ %" & name & "% ]]</span></div>"
                        End If
                    Case "住所1"
                        ' Only smf_detail wraps the first address line in the map block, with the
                        ' map key placed after the address span.
                        If mode = modes.smf_detail Then
                            RetStr = "<div id=""map""><span id=""map_address"">[[ %" & name & "% ]]</span>[[ %GoogleMap% ]]</div>"
                        Else
                            RetStr = "[[ %" & name & "% ]]"
                        End If
                    Case Else
                        RetStr = "[[ %" & name & "% ]]"
                End Select
            Else
                ' smf_detail_title gets white text, every other mode blue; the name is inserted as
                ' is.
                If mode = modes.smf_detail_title Then
                    RetStr = "<span style=""color: white;"">" & name & "</span>"
                Else
                    RetStr = "<span style=""color: blue;"">" & name & "</span>"
                End If
            End If

            FixedKeyDecorate = RetStr

        Catch ex As Exception
            cLog.WriteLog("【エラー】【FixedKeyDecorate】" & ex.Message)
            Throw ex
        End Try

    End Function

    ''
    '' パーツ画像 - hover
    ''
    Private Sub picOrientation_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOrientation.MouseEnter
        ' MouseEnter and MouseHover both draw the border and MouseLeave removes it, so the icon is
        ' framed only while the pointer is over it.
        picOrientation.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub picOrientation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOrientation.MouseHover
        picOrientation.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''
    '' パーツ画像 - 境界枠削除
    ''
    Private Sub picOrientation_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOrientation.MouseLeave
        picOrientation.BorderStyle = BorderStyle.None
    End Sub

    ''
    '' キー変換 - free1,2,3をフリー名へ
    ''
    Private Sub FreeToAny(ByRef Ds As DataSet)

        Dim TblCount As Integer
        Dim RowCount As Integer
        Dim ColCount As Integer

        ' Every cell of every table is compared by its ToString text, so a cell is replaced only
        ' when its whole text equals フリー1, フリー2 or フリー3; partial matches stay. Ds is changed in
        ' place.
        For TblCount = 0 To Ds.Tables.Count - 1
            For RowCount = 0 To Ds.Tables(TblCount).Rows.Count - 1
                For ColCount = 0 To Ds.Tables(TblCount).Columns.Count - 1
                    Select Case Ds.Tables(TblCount).Rows(RowCount)(ColCount).ToString
                        Case "フリー1" : Ds.Tables(TblCount).Rows(RowCount)(ColCount) = FreeName1
                        Case "フリー2" : Ds.Tables(TblCount).Rows(RowCount)(ColCount) = FreeName2
                        Case "フリー3" : Ds.Tables(TblCount).Rows(RowCount)(ColCount) = FreeName3
                    End Select
                Next
            Next
        Next

    End Sub

    ''
    '' キー変換 -フリー名をfree1,2,3へ
    ''
    Private Sub AnyToFree(ByRef Ds As DataSet)

        Dim TblCount As Integer
        Dim RowCount As Integer
        Dim ColCount As Integer

        For TblCount = 0 To Ds.Tables.Count - 1
            For RowCount = 0 To Ds.Tables(TblCount).Rows.Count - 1
                For ColCount = 0 To Ds.Tables(TblCount).Columns.Count - 1
                    ' The Case values are the current FreeName fields, tested in order, so if two
                    ' names are equal the earlier key wins: with FreeName1 and FreeName2 both 設備,
                    ' every 設備 cell becomes フリー1. Any cell whose text equals a free name is
                    ' converted, whatever it held before FreeToAny.
                    Select Case Ds.Tables(TblCount).Rows(RowCount)(ColCount).ToString
                        Case FreeName1 : Ds.Tables(TblCount).Rows(RowCount)(ColCount) = "フリー1"
                        Case FreeName2 : Ds.Tables(TblCount).Rows(RowCount)(ColCount) = "フリー2"
                        Case FreeName3 : Ds.Tables(TblCount).Rows(RowCount)(ColCount) = "フリー3"
                    End Select
                Next
            Next
        Next

    End Sub

    ''
    '' キー変換 - 偶数列は無視する
    ''
    Private Sub AnyToFreeOdd(ByRef Ds As DataSet)

        Dim TblCount As Integer
        Dim RowCount As Integer
        Dim ColCount As Integer

        For TblCount = 0 To Ds.Tables.Count - 1
            For RowCount = 0 To Ds.Tables(TblCount).Rows.Count - 1
                For ColCount = 0 To Ds.Tables(TblCount).Columns.Count - 1
                    ' ColCount Mod 2 is 1 only for odd indexes, so with four columns only columns
                    ' 1 and 3 are converted, and columns 0 and 2 keep their text even when it
                    ' matches a free name.
                    If (ColCount Mod 2) > 0 Then
                        Select Case Ds.Tables(TblCount).Rows(RowCount)(ColCount).ToString
                            Case FreeName1 : Ds.Tables(TblCount).Rows(RowCount)(ColCount) = "フリー1"
                            Case FreeName2 : Ds.Tables(TblCount).Rows(RowCount)(ColCount) = "フリー2"
                            Case FreeName3 : Ds.Tables(TblCount).Rows(RowCount)(ColCount) = "フリー3"
                        End Select
                    End If
                Next
            Next
        Next

    End Sub

End Class
