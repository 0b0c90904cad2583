' Loads the design screen's settings and its saved window layout from XML files under gPath, puts
' the values into the form's controls, and writes the layout back when the form closes. InitSet
' runs the startup. It first adds any settings tables missing from design.xml and links the
' dropdown helper objects to their grids. It then reads design_state.xml and calls frmSet, which
' runs the fSet routines in a fixed order, and after that restores split orientation, size,
' position, window state and splitter distance. ResizeEnd caches size and position in shared
' fields, and FormClosing copies those fields into the first row of the DesignState table before
' writing the file. The fSet routines with a Try block log and rethrow their errors, so InitSet
' reports one startup failure.
Partial Public Class frmDesign
    Inherits Form

    ''' <summary>
    ''' Startup for the form: sets a wait cursor that frmDesign_Shown later resets, and clears
    ''' Loading only at the very end, after every step has run or the catch block has handled an
    ''' error.
    ''' </summary>
    Public Sub InitSet()
        Me.Cursor = Cursors.WaitCursor
        Dim r As Rectangle
        Dim h As Integer
        Dim w As Integer
        Try
            ' Every path below is built by appending to gPath, so a trailing backslash is added
            ' when it is missing, e.g. "C:\app" becomes "C:\app\".
            If gPath.Substring(gPath.Length - 1, 1) <> "\" Then gPath &= "\"
            '▼▼▼2016.10.07
            '結果メッセージ入力対応で追記
            tcSettings.Multiline = True
            '▲▲▲2016.10.07
            '全ての固定設定を読み込む。
            DsDesignSet.ReadXml(gPath & "dyn\design.xml")
            '閲覧履歴・問い合わせが無い場合は書き込む。
            If DsDesignSet.Tables("DateShow") Is Nothing Then
                ' An older design.xml may lack this table; the later fSet routines read Rows(0)
                ' from it, so a table with one default "False" row is added in its place.
                Dim dt As New DataTable
                dt.TableName = "DateShow"
                dt.Columns.Add("show", Type.GetType("System.String"))
                dt.Rows.Add("False")
                DsDesignSet.Tables.Add(dt)
            End If
            If DsDesignSet.Tables("Inquiry") Is Nothing Then
                Dim dt As New DataTable
                dt.TableName = "Inquiry"
                dt.Columns.Add("detail", Type.GetType("System.String"))
                dt.Rows.Add("False")
                DsDesignSet.Tables.Add(dt)
            End If
            'システムバージョンが古い場合（地図制限数の記録がない）
            If DsDesignSet.Tables("MapList") Is Nothing Then
                ' A new MapList table gets both columns, with show "False" and limit 0, so fSet4
                ' can read both from its first row.
                Dim dt As New DataTable
                dt.TableName = "MapList"
                dt.Columns.Add("show", Type.GetType("System.String"))
                dt.Columns.Add("limit", Type.GetType("System.Int32"))
                dt.Rows.Add("False", 0)
                DsDesignSet.Tables.Add(dt)
            End If
            ' An existing MapList without limit gets the column and a 0 in its first row; this
            ' assumes the table already has at least one row.
            If DsDesignSet.Tables("MapList").Columns("limit") Is Nothing Then
                With DsDesignSet.Tables("MapList")
                    .Columns.Add("limit", Type.GetType("System.Int32"))
                    .Rows(0)("limit") = 0
                End With
            End If
            If DsDesignSet.Tables("CodeUse") Is Nothing Then
                Dim dt As New DataTable
                dt.TableName = "CodeUse"
                dt.Columns.Add("use", Type.GetType("System.String"))
                dt.Rows.Add("False")
                DsDesignSet.Tables.Add(dt)
            End If
            If DsDesignSet.Tables("SlideToggle") Is Nothing Then
                Dim dt As New DataTable
                dt.TableName = "SlideToggle"
                dt.Columns.Add("open", Type.GetType("System.String"))
                dt.Rows.Add("False")
                DsDesignSet.Tables.Add(dt)
            End If
            If DsDesignSet.Tables("Youtube") Is Nothing Then
                Dim dt As New DataTable
                dt.TableName = "Youtube"
                dt.Columns.Add("show", Type.GetType("System.String"))
                dt.Rows.Add("False")
                DsDesignSet.Tables.Add(dt)
            End If

            '項目の強調、リスト下テキストのコンボボックス変更用クラス
            cDdcList = New dgvDropDownCells
            ' Each list helper is given its header grid, its item grid, the checkbox that links
            ' them, and the Loading value at this point.
            cDdcList.dgvHead = grdListHead
            cDdcList.dgvItem = grdListItem
            cDdcList.SyncHead = chkSyncHead
            cDdcList.Loading = Loading

            cDdcDetail = New dgvDropDownCells
            cDdcDetail.dgvHead = grdDetailHead
            cDdcDetail.dgvItem = grdDetailItem
            cDdcDetail.SyncHead = chkSyncHead2
            cDdcDetail.Loading = Loading

            ' The single-cell helpers take only an item grid and a sync checkbox; the bottom grid
            ' shares chkSyncHead2 with the detail helper.
            cDdcBottom = New dgvDropDownSingleCells
            cDdcBottom.dgvItem = grdDetailBottom
            cDdcBottom.SyncHead = chkSyncHead2
            cDdcBottom.Loading = Loading

            cDdcListSMF = New dgvDropDownSingleCells
            cDdcListSMF.dgvItem = grdListItemSMF
            cDdcListSMF.SyncHead = chkSyncHead3
            cDdcListSMF.Loading = Loading

            cDdcDetailSMF = New dgvDropDownSingleCells
            cDdcDetailSMF.dgvItem = grdDetailItemSMF
            cDdcDetailSMF.SyncHead = chkSyncHead4
            cDdcDetailSMF.Loading = Loading

            tcSettings.TabPages("tabListItems").Visible = True
            tcSettings.TabPages("tabDetailItems").Visible = True
            tcSettings.TabPages("tabListItemsSMF").Visible = True
            tcSettings.TabPages("tabDetailItemsSMF").Visible = True

            '画面データの読み込み
            If System.IO.File.Exists(gPath & "dyn\design_state.xml") Then
                DsDesignState.ReadXml(gPath & "dyn\design_state.xml")
            Else
                'ない場合は土台を作る。データはまだ入れない。
                DsDesignState.DataSetName = "WindowState"
            End If

            '物件関連自由が入っている場合、それぞれ判定・変換を行う。
            FreeName1 = cEnc.GetIniString(gPath & "system\SysDat.ini", "RankName", "BukkenFree1Name", "鍵所在")
            FreeName2 = cEnc.GetIniString(gPath & "system\SysDat.ini", "RankName", "BukkenFree2Name", "内見方法")
            FreeName3 = cEnc.GetIniString(gPath & "system\SysDat.ini", "RankName", "BukkenFree3Name", "収入証明")
            frmSet()

            '分割の向きを調整する
            If DsDesignState.Tables(DesignState).Columns("orientation") Is Nothing Then
                DsDesignState.Tables(DesignState).Columns.Add("orientation", Type.GetType("System.String"))
                DsDesignState.Tables(DesignState).Rows(0)("orientation") = "True"
            End If
            ' The stored string is copied into SplitOrientation, and the layout is then changed to
            ' match it.
            SplitOrientation = DsDesignState.Tables(DesignState).Rows(0)("orientation").ToString

            '分割の向きに合わせて、表示を修正する。
            ChangeSplitOrientation()

            'ウィンドウの大きさを変更
            If DsDesignState.Tables(DesignState).Columns("window_height") Is Nothing Then
                DsDesignState.Tables(DesignState).Columns.Add("window_height", Type.GetType("System.Int32"))
                DsDesignState.Tables(DesignState).Rows(0)("window_height") = 604
            End If
            Me.Height = DsDesignState.Tables(DesignState).Rows(0)("window_height")
            WindowHeight = Me.Height
            If DsDesignState.Tables(DesignState).Columns("window_width") Is Nothing Then
                DsDesignState.Tables(DesignState).Columns.Add("window_width", Type.GetType("System.Int32"))
                DsDesignState.Tables(DesignState).Rows(0)("window_width") = 808
            End If
            Me.Width = DsDesignState.Tables(DesignState).Rows(0)("window_width")
            WindowWidth = Me.Width

            'ウィンドウの座標を変更
            r = Screen.PrimaryScreen.Bounds     'デスクトップのサイズ
            ' h and w are the free space left on the primary screen. For a 1920x1080 screen and an
            ' 808x604 window, h is 476 and w is 1112, so the first-run defaults become 238 and
            ' 556, which centres the window.
            h = r.Height - WindowHeight         'デスクトップとウィンドウの高さの差分
            w = r.Width - WindowWidth           'デスクトップとウィンドウの幅の差分
            ' A window taller than the screen is shrunk to the screen height and placed at the
            ' top, and any saved vertical position is ignored.
            If h < 0 Then                       'デスクトップよりもアプリの方が大きい場合
                Me.Height = r.Height
                WindowHeight = r.Height
                WindowPosH = 0
            Else
                If DsDesignState.Tables(DesignState).Columns("window_hpos") Is Nothing Then
                    DsDesignState.Tables(DesignState).Columns.Add("window_hpos", Type.GetType("System.Int32"))
                    DsDesignState.Tables(DesignState).Rows(0)("window_hpos") = h / 2
                End If
                WindowPosH = CInt(DsDesignState.Tables(DesignState).Rows(0)("window_hpos"))
                ' A saved position may have come from a larger screen. A negative value becomes 0,
                ' and a window whose bottom edge would fall off the screen is moved up. For
                ' example, on a 1080 screen with a 604 window, a saved 700 becomes 476.
                If WindowPosH < 0 Then  'マイナスの座標だったら初期位置に戻す
                    WindowPosH = 0
                ElseIf WindowPosH + WindowHeight > r.Height Then 'ウィンドウの上部がモニターに映らないレベルだったら初期位置へ
                    WindowPosH = r.Height - WindowHeight
                End If
            End If

            ' The horizontal case works the same way: a window wider than the screen is clamped to
            ' the screen width at x 0; otherwise the saved x is clamped so the right edge stays on
            ' screen.
            If w < 0 Then                       'デスクトップよりもアプリの方が大きい場合
                Me.Width = r.Width
                WindowWidth = r.Width
                WindowPosW = 0
            Else
                If DsDesignState.Tables(DesignState).Columns("window_wpos") Is Nothing Then
                    DsDesignState.Tables(DesignState).Columns.Add("window_wpos", Type.GetType("System.Int32"))
                    DsDesignState.Tables(DesignState).Rows(0)("window_wpos") = w / 2
                End If
                WindowPosW = CInt(DsDesignState.Tables(DesignState).Rows(0)("window_wpos"))
                If WindowPosW < 0 Then  'マイナスの座標だったら初期位置へ
                    WindowPosW = 0
                ElseIf WindowPosW + WindowWidth > r.Width Then 'ウィンドウの上部がモニターに映らないレベルだったら初期位置へ
                    WindowPosW = r.Width - WindowWidth
                End If
            End If
            ' The clamped position is applied once both axes have been resolved.
            SetDesktopLocation(WindowPosW, WindowPosH)

            'ウィンドウの状態（最大化・最小化）を変更（最小化からの復帰を想定）
            If DsDesignState.Tables(DesignState).Columns("window_state") Is Nothing Then
                ' The state is stored as the FormWindowState integer: Normal 0, Minimized 1,
                ' Maximized 2. FormClosing never saves 1, so a file written by this form never
                ' restores a minimized window.
                DsDesignState.Tables(DesignState).Columns.Add("window_state", Type.GetType("System.Int32"))
                DsDesignState.Tables(DesignState).Rows(0)("window_state") = FormWindowState.Normal
            End If
            Me.WindowState = DsDesignState.Tables(DesignState).Rows(0)("window_state")

            'デザインタブの大きさを変更
            If DsDesignState.Tables(DesignState).Columns("panel_distance") Is Nothing Then
                ' The default is the splitter distance the form already has, so the first run
                ' keeps the designer layout. It is applied after ChangeSplitOrientation, so it
                ' takes effect in the restored orientation.
                DsDesignState.Tables(DesignState).Columns.Add("panel_distance", Type.GetType("System.Int32"))
                DsDesignState.Tables(DesignState).Rows(0)("panel_distance") = SplitContainer1.SplitterDistance
            End If
            SplitContainer1.SplitterDistance = DsDesignState.Tables(DesignState).Rows(0)("panel_distance")

            ' The head page is copied into the p folder only when it is not there yet, so an
            ' existing copy is kept. The browser then opens that copy.
            If Not System.IO.File.Exists(gPath & "dyn\work\p\head.html") Then
                System.IO.File.Copy(gPath & "dyn\work\head.html", gPath & "dyn\work\p\head.html", True)
            End If
            wbMain.Navigate(gPath & "dyn\work\p\head.html")
        Catch ex As Exception
            ' Any failure above skips the rest of the startup and is shown once as a startup
            ' error; Loading is still set to False afterwards.
            cLog.WriteLog("【エラー】【InitSet】" & ex.Message)
            MsgBox("初期処理中にエラーが発生しました。", MsgBoxStyle.Critical, "起動エラー")
        Finally

        End Try
        Loading = False
    End Sub

    ''' <summary>
    ''' Applies the settings to each screen section in a fixed order. fSet11 must run inside this
    ''' call because it creates the DesignState table that InitSet reads next; CssSet runs last.
    ''' </summary>
    Private Sub frmSet()
        '各画面の設定反映
        '全体
        fSet1()
        '全体下
        fSet2()
        '検索部
        fSet3()
        '一覧部
        fSet4()

        '詳細部
        'シンプルボーダー
        fSet5()
        '物件情報上
        fSet6()
        '物件情報ボックス
        fSet7()
        '物件情報その他
        fSet8()
        'フッター
        fSet9()
        '電話・複数ファイル・コード使用
        fSet10()
        '見出し設定・一覧・リスト下部
        fSet11()
        fSet12()
        fSet13()
        fSet14()
        fSet15()
        'スタイルシート
        CssSet()
    End Sub

    ''' <summary>
    ''' Runs once the form is first displayed: moves focus to the first colour control, restores the
    ''' cursor set in InitSet, and hides the owner form, so the form must be shown with an owner
    ''' set.
    ''' </summary>
    Private Sub frmDesign_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ccMenuBack.Focus()
        Me.Cursor = Cursors.Default
        Owner.Hide()
    End Sub

    ''' <summary>
    ''' Caches the bounds after the user finishes moving or resizing the form. FormClosing saves
    ''' these cached fields, not the form's live size at close.
    ''' </summary>
    Private Sub frmDesign_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        WindowHeight = Me.Height
        WindowWidth = Me.Width
        WindowPosH = Location.Y
        WindowPosW = Location.X
    End Sub

    ''' <summary>
    ''' Copies the current UI state into the first row of the DesignState table and writes it to
    ''' design_state.xml for the next InitSet. A failure only shows a message; the close is not
    ''' cancelled.
    ''' </summary>
    Private Sub frmDesign_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'アニメーションタイマーの停止
            '2016.09.20 検索部Modeの外部化に伴い変更
            icSearchAnime.Clear()
            icImgAnime.Clear()

            '見出し設定と一覧の連動を解釈
            DsDesignState.Tables(DesignState).Rows(0)("headsync") = chkSyncHead.Checked.ToString
            DsDesignState.Tables(DesignState).Rows(0)("headsync_det") = chkSyncHead2.Checked.ToString
            DsDesignState.Tables(DesignState).Rows(0)("headsync_smf") = chkSyncHead3.Checked.ToString
            DsDesignState.Tables(DesignState).Rows(0)("headsync_det_smf") = chkSyncHead4.Checked.ToString
            '左右分割・上下分割の向きを記録
            DsDesignState.Tables(DesignState).Rows(0)("orientation") = SplitOrientation.ToString

            'ウィンドウの大きさ（最大化・最小化）を変更
            If WindowState = 1 Then
                '最小化された状態で終了した場合はNormalとして記録
                DsDesignState.Tables(DesignState).Rows(0)("window_state") = 0
            Else
                ' Normal and Maximized are saved as their integer values; a minimized form was
                ' saved as Normal just above.
                DsDesignState.Tables(DesignState).Rows(0)("window_state") = CInt(WindowState)
            End If

            'ウィンドウの大きさを変更
            '最小化以外のWIndowStateだった場合、その内容をフィールドにセット
            DsDesignState.Tables(DesignState).Rows(0)("window_height") = WindowHeight
            DsDesignState.Tables(DesignState).Rows(0)("window_width") = WindowWidth

            'ウィンドウの座標を変更
            '最後に記録した座標をフィールドにセット
            DsDesignState.Tables(DesignState).Rows(0)("window_hpos") = WindowPosH
            DsDesignState.Tables(DesignState).Rows(0)("window_wpos") = WindowPosW

            'デザインタブの大きさを変更
            DsDesignState.Tables(DesignState).Rows(0)("panel_distance") = SplitContainer1.SplitterDistance
            '各々保存したデータをXML形式で保存する
            DsDesignState.WriteXml(gPath & "dyn\design_state.xml")
        Catch ex As Exception
            cLog.WriteLog("【エラー】【frmSettings_Load】" & ex.Message)
            MsgBox("終了処理中にエラーが発生しました。", MsgBoxStyle.Critical, "画面終了エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Each colour control exposes txtColor, whose text is set to the stored string. A missing
    ''' table or column throws, and the error is logged under this routine's name and passed up to
    ''' InitSet.
    ''' </summary>
    Private Sub fSet1()
        '全体
        Try
            'ヘッダーメニューの色
            ccMenuBack.txtColor.Text = DsDesignSet.Tables("HeaderMenu").Rows(0)("backcolor").ToString
            ccMenuFont.txtColor.Text = DsDesignSet.Tables("HeaderMenu").Rows(0)("fontcolor").ToString
            ccAccount.txtColor.Text = DsDesignSet.Tables("HeaderMenu").Rows(0)("accolor").ToString
            ccActFont.txtColor.Text = DsDesignSet.Tables("UpdateDate").Rows(0)("actcolor").ToString
            ccNextFont.txtColor.Text = DsDesignSet.Tables("UpdateDate").Rows(0)("nextcolor").ToString

            'サイト全体のフォント・文字色
            ccAllFont.txtColor.Text = DsDesignSet.Tables("All").Rows(0)("fontcolor").ToString
            txtAllFont.Text = DsDesignSet.Tables("All").Rows(0)("fonttype").ToString
            ' Setting a NumericUpDown value outside its Minimum and Maximum throws
            ' ArgumentOutOfRangeException, so a stored font size out of range stops the startup.
            nmcAllFont.Value = StringToInt(DsDesignSet.Tables("All").Rows(0)("fontsize").ToString)

            'ヘッダー枠の下線
            ccHeadUnder.txtColor.Text = DsDesignSet.Tables("HeadUnder").Rows(0)("linecolor").ToString
            'コピーライト
            txtCopyRight.Text = DsDesignSet.Tables("CopyRight").Rows(0)("copyright").ToString
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet1】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub fSet2()
        '全体下部
        Try
            '最寄駅（年月）の色設定
            ccEnsenBack.txtColor.Text = DsDesignSet.Tables("Ensen").Rows(0)("backcolor").ToString
            ccEnsenFont.txtColor.Text = DsDesignSet.Tables("Ensen").Rows(0)("fontcolor").ToString
            ' The same range rule applies here: an Ensen font size outside the control's range
            ' fails the startup.
            nmcEnsenFont.Value = StringToInt(DsDesignSet.Tables("Ensen").Rows(0)("fontsize").ToString)
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet2】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub fSet3()
        '検索
        Try
            ccSearchBack.txtColor.Text = DsDesignSet.Tables("Search").Rows(0)("backcolor").ToString
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet3】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub fSet4()
        '一覧部背景
        Try
            ' The list area uses five background colours from one row, each in its own column.
            ccSortBack.txtColor.Text = DsDesignSet.Tables("ListBackColor").Rows(0)("sort").ToString
            ccItemBack.txtColor.Text = DsDesignSet.Tables("ListBackColor").Rows(0)("item").ToString
            ccSelectBack.txtColor.Text = DsDesignSet.Tables("ListBackColor").Rows(0)("select").ToString
            ccIconBack.txtColor.Text = DsDesignSet.Tables("ListBackColor").Rows(0)("icon").ToString
            ccHoverBack.txtColor.Text = DsDesignSet.Tables("ListBackColor").Rows(0)("hover").ToString
            '一覧部ボーダー
            ccListBorder.txtColor.Text = DsDesignSet.Tables("ListBorder").Rows(0)("color").ToString

            '地図リストを出すかどうか
            chkMapList.Checked = StringToBool(DsDesignSet.Tables("MapList").Rows(0)("show").ToString)
            '表示上限数
            nmcMkLimit.Value = CDec(DsDesignSet.Tables("MapList").Rows(0)("limit").ToString)
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet4】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub fSet5()
        'シンプルボーダー
        Try
            ccSimpleBorder.txtColor.Text = DsDesignSet.Tables("SimpleBorder").Rows(0)("color").ToString
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet5】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub fSet6()
        '物件情報上
        Try
            'PicksUpともう１つ
            '情報ヘッダー
            ccUpperHeadBack.txtColor.Text = DsDesignSet.Tables("UpperInfo").Rows(0)("headbackcolor").ToString
            '情報ボディ
            ccUpperItemBack.txtColor.Text = DsDesignSet.Tables("UpperInfo").Rows(0)("itembackcolor").ToString
            'ボーダー
            ccUpperBorder.txtColor.Text = DsDesignSet.Tables("UpperInfo").Rows(0)("bordercolor").ToString
            '項目の強調
            ccEmphasisBack.txtColor.Text = DsDesignSet.Tables("Emphasis").Rows(0)("backcolor").ToString
            ccEmphasisBorder.txtColor.Text = DsDesignSet.Tables("Emphasis").Rows(0)("bordercolor").ToString
            ccEmphasisFont.txtColor.Text = DsDesignSet.Tables("Emphasis").Rows(0)("fontcolor").ToString
            '情報物件概要
            ccGoodBorder.txtColor.Text = DsDesignSet.Tables("Good").Rows(0)("bordercolor").ToString
            '物件情報下
            'PicksUpその他
            '情報枠
            ccUnderBack.txtColor.Text = DsDesignSet.Tables("UnderInfo").Rows(0)("backcolor").ToString
            ccUnderBorder.txtColor.Text = DsDesignSet.Tables("UnderInfo").Rows(0)("bordercolor").ToString
            '地図
            chkMap.Checked = StringToBool(DsDesignSet.Tables("Map").Rows(0)("show").ToString)

            ccMapBorder.txtColor.Text = DsDesignSet.Tables("Map").Rows(0)("bordercolor").ToString
            '問い合わせ
            chkInquiry.Checked = StringToBool(DsDesignSet.Tables("Inquiry").Rows(0)("detail").ToString)
            ccInquiryBack.txtColor.Text = DsDesignSet.Tables("InquiryItem").Rows(0)("backcolor").ToString
            ccInquiryBorder.txtColor.Text = DsDesignSet.Tables("InquiryItem").Rows(0)("bordercolor").ToString
            '最終更新日の表示
            chkUpdateDate.Checked = StringToBool(DsDesignSet.Tables("DateShow").Rows(0)("show").ToString)
            'Youtube
            chkYoutube.Checked = StringToBool(DsDesignSet.Tables("Youtube").Rows(0)("show").ToString)

        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet6】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub fSet7()
        '物件情報ボックス
        Try
            ccDetCollectBack.txtColor.Text = DsDesignSet.Tables("Collect").Rows(0)("backcolor").ToString
            ccDetSingleBack.txtColor.Text = DsDesignSet.Tables("Single").Rows(0)("backcolor").ToString
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet7】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub fSet8()
        '物件情報その他
        '金額文字色
        '枠色
        '詳しくはこちら背景、フォント及びボーダー
        Dim dt As DataTable
        Try
            ccPriceFont.txtColor.Text = DsDesignSet.Tables("Price").Rows(0)("fontcolor").ToString
            ccOtherBorder.txtColor.Text = DsDesignSet.Tables("Other").Rows(0)("bordercolor").ToString
            'システムバージョンが古い場合（詳しくはこちらの設定が無い場合）
            If DsDesignSet.Tables("Recommend") Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("backcolor", Type.GetType("System.String"))
                dt.Columns.Add("fontcolor", Type.GetType("System.String"))
                dt.Columns.Add("bordercolor", Type.GetType("System.String"))
                dt.Columns.Add("fontsize", Type.GetType("System.Int32"))
                dt.Rows.Add("FFE0D7", "0000FF", "999999", "13")
                dt.TableName = "Recommend"
                DsDesignSet.Tables.Add(dt)
            End If
            ccRecommendBack.txtColor.Text = DsDesignSet.Tables("Recommend").Rows(0)("backcolor").ToString
            ccRecommendFont.txtColor.Text = DsDesignSet.Tables("Recommend").Rows(0)("fontcolor").ToString

            ' Company and area names are read as plain text from the first row of their tables.
            txtCompany.Text = DsDesignSet.Tables("Company").Rows(0)("name").ToString
            txtArea.Text = DsDesignSet.Tables("Area").Rows(0)("name").ToString
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet8】" & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Reads the custom footer text file into the footer textbox. This routine has no Try block, so
    ''' its errors reach InitSet without a log line of their own.
    ''' </summary>
    Private Sub fSet9()
        'フッター
        txtCustomFooter.Text = cEnc.FileRead(gPath & "dyn\parts\custom_footer.txt", False)
    End Sub

    Private Sub fSet10()
        '電話、複数ファイル、コードの使用
        txtTel.Text = DsDesignSet.Tables("Tel").Rows(0)("number").ToString
        ' CBool accepts "True" and "False" in any letter case, and numeric text; any other stored
        ' text throws InvalidCastException. The defaults that InitSet writes are "False".
        chkCode.Checked = CBool(DsDesignSet.Tables("CodeUse").Rows(0)("use").ToString)
        chkSlideToggle.Checked = CBool(DsDesignSet.Tables("SlideToggle").Rows(0)("open").ToString)
    End Sub

    ''' <summary>
    ''' Sets up the list heading and list item grids. Each grid's data comes from its XML file or is
    ''' built fresh, is bound to the designer columns by name, and is then processed by the item
    ''' helpers, which need both grids bound first.
    ''' </summary>
    Private Sub fSet11()
        '見出し設定と一覧
        Dim dt As DataTable
        Dim dtUnder As DataTable
        Try
            '見出し設定・一覧連動
            If DsDesignState.Tables(DesignState) Is Nothing Then
                dt = New DataTable
                dt.TableName = DesignState
                dt.Columns.Add("headsync", Type.GetType("System.String"))
                dt.Rows.Add("True")
                DsDesignState.Tables.Add(dt)
            End If
            chkSyncHead.Checked = CBool(DsDesignState.Tables(DesignState).Rows(0)("headsync").ToString)
            rdbItemSyubetu1.Checked = True
            '見出し（一覧部欄部分）
            grdListHead.AutoGenerateColumns = False
            If System.IO.File.Exists(gPath & "dyn\ListHead.xml") Then
                DsListHead.ReadXml(gPath & "dyn\ListHead.xml")
            Else
                ' Without ListHead.xml, the data set is named and InitHeadTable is called before
                ' the grid binds to its first table.
                DsListHead.DataSetName = ListHead
                InitHeadTable()
            End If
            ' The grid binds straight to the first table, so edits in the grid change DsListHead
            ' itself.
            grdListHead.DataSource = DsListHead.Tables(0)     'このフォームで呼ぶ場合はDataGridViewのDataSourceにバインド
            grdListHead.Columns("Column1").DataPropertyName = "Column1"
            grdListHead.Columns("Column2").DataPropertyName = "Column2"
            grdListHead.Columns("Column3").DataPropertyName = "Column3"
            grdListHead.Columns("Column4").DataPropertyName = "Column4"
            grdListHead.Columns("Column5").DataPropertyName = "Column5"
            grdListHead.Columns("Column6").DataPropertyName = "Column6"
            grdListHead.Columns("Column7").DataPropertyName = "Column7"
            grdListHead.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue

            '項目部分
            grdListItem.AutoGenerateColumns = False
            If System.IO.File.Exists(gPath & "dyn\ListItem.xml") Then
                DsListItem.ReadXml(gPath & "dyn\ListItem.xml")
            Else
                DsListItem.DataSetName = ListItem
                InitItemTable()
            End If
            '自由記入の内容をチェック
            FreeToAny(DsListItem)
            grdListItem.DataSource = DsListItem.Tables(0)     'このフォームで呼ぶ場合はDataGridViewのDataSourceにバインド
            grdListItem.Columns("ItemColumn1").DataPropertyName = "ItemColumn1"
            grdListItem.Columns("ItemColumn2").DataPropertyName = "ItemColumn2"
            grdListItem.Columns("ItemColumn3").DataPropertyName = "ItemColumn3"
            grdListItem.Columns("ItemColumn4").DataPropertyName = "ItemColumn4"
            grdListItem.Columns("ItemColumn5").DataPropertyName = "ItemColumn5"
            grdListItem.Columns("ItemColumn6").DataPropertyName = "ItemColumn6"
            grdListItem.Columns("ItemColumn7").DataPropertyName = "ItemColumn7"
            grdListItem.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue

            '配列に情報を反映
            CreateItemArray()

            'グリッドに対し、設定
            ItemColumnSet(grdListItem, arrItem, 6, 0)
            ' The combo setup follows the column setup on the same grid.
            ItemComboSet(grdListItem, 6)

            '見出し・一覧、どちらも反映したところで行に見出し名を記載
            RowTitleSet(grdListHead, grdListItem)

            '列幅のカウントと表示を実施
            ListWidthCount(586, grdListHead, lblListWidth)
            'リスト下部
            If DsDesignSet.Tables(ListUnder) Is Nothing Then
                dtUnder = New DataTable
                dtUnder.TableName = ListUnder
                dtUnder.Columns.Add("item", Type.GetType("System.String"))
                dtUnder.Rows.Add("特色")
                DsDesignSet.Tables.Add(dtUnder)
            End If
            cmbUnderText.Text = DsDesignSet.Tables(ListUnder).Rows(0)("item").ToString

        Catch ex As Exception
            ' Errors from loading, binding or the item helpers are logged here and passed up to
            ' InitSet.
            cLog.WriteLog("【エラー】【fSet11】" & ex.Message)
            Throw ex
        End Try
    End Sub

End Class
