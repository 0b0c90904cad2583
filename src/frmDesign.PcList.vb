' Builds the PC list design screen for three layouts, numbered 0 to 2 and chosen by the
' rdbItemSyubetu1–3 radio buttons. Each layout has a header table in DsListHead and an item table
' in DsListItem, both seven columns by four rows, and the layout index is used as the table
' position. ReplaceHead and ReplaceItem fill "[[ %ColumnJ-I% ]]" placeholders in the eki_info
' template texts from those tables. BrowserReLoad11 uses them to write and show a preview page,
' and fSave11 saves both DataSets as XML and writes one filled fragment per layout. InitHeadTable,
' InitItemTable and CreateItemArray must run before any of this, because the other methods index
' the tables and arrItem by layout.
Imports dreamFiles.CFileTools
Imports dreamEncode.CEnc
Imports dreamZip.CZipDirectory

Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

#Region "定数定義"
#Region "全体設定変数"
#End Region
#Region "ファイル操作"
#End Region
#Region "DB操作"
#End Region
#Region "フリー項目名"
#End Region
#Region "リスト編集"
#End Region
#End Region

#Region "PCリスト"
    ''' <summary>
    ''' Appends three header tables named ListHead &amp; 0, 1, 2, in that order. ReplaceHead reads
    ''' them by position, so a table's position equals its layout index only if DsListHead is empty
    ''' before this call. A second call would add table names that already exist, which DataSet
    ''' rejects; that exception is logged and rethrown.
    ''' </summary>
    Private Sub InitHeadTable()
        Try
            Dim dt As DataTable
            For ik As Integer = 0 To 2
                dt = New DataTable
                dt.TableName = ListHead & ik
                dt.Columns.Add("Column1")
                dt.Columns.Add("Column2")
                dt.Columns.Add("Column3")
                dt.Columns.Add("Column4")
                dt.Columns.Add("Column5")
                dt.Columns.Add("Column6")
                dt.Columns.Add("Column7")
                Select Case ik
                    Case 0
                        ' Rows 0 to 2 are caption lines that ReplaceHead writes to the template,
                        ' row by row. Row 3 holds numeric strings that ReplaceHead never reads.
                        dt.Rows.Add("画像", "最寄駅", "徒歩", "賃料", "間取", "敷金/保証金", "タイプ")                                '画像　最寄駅　徒歩　賃料　間取　敷金　タイプ
                        dt.Rows.Add("", "所在地", "バス", "管理費等", "面積", "礼金", "築年月")                                      '空　所在地　バス　管理費等　面積　礼金　築年月
                        dt.Rows.Add("", "", "", "", "", "", "")                        '空　空　空　空　空　空　空
                        dt.Rows.Add("94", "157", "40", "75", "70", "90", "60")       '画像　最寄駅　徒歩　賃料　間取　敷金　タイプ
                    Case 1
                        dt.Rows.Add("画像", "最寄駅", "徒歩", "賃料", "面積", "敷金/保証金", "タイプ")                                '画像　最寄駅　徒歩　賃料　面積　敷金　タイプ
                        dt.Rows.Add("", "所在地", "バス", "管理費等", "坪", "礼金", "築年月")                                      '空　所在地　バス　管理費等　坪　礼金　築年月
                        dt.Rows.Add("", "", "", "", "", "", "")                        '空　空　空　空　空　空　空
                        dt.Rows.Add("94", "157", "40", "75", "70", "90", "60")       '画像　最寄駅　徒歩　賃料　面積　敷金　タイプ
                    Case 2
                        ' In layout 2, row 1 is empty in columns 5 and 7, so those placeholders
                        ' become empty strings.
                        dt.Rows.Add("画像", "最寄駅", "徒歩", "賃料", "タイプ", "敷金/保証金", "構造")                                '画像　最寄駅　徒歩　賃料　タイプ　敷金　構造
                        dt.Rows.Add("", "所在地", "バス", "管理費等", "", "礼金", "")                                      '空　所在地　バス　管理費等　空　礼金　空
                        dt.Rows.Add("", "", "", "", "", "", "")                        '空　空　空　空　空　空　空
                        dt.Rows.Add("94", "157", "40", "60", "90", "80", "65")       '画像　最寄駅　徒歩　賃料　タイプ　敷金　構造
                End Select
                DsListHead.Tables.Add(dt)
            Next
        Catch ex As Exception
            cLog.WriteLog("【エラー】【InitHeadTable】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Item tables mirror the header tables' shape, but their cells name data items that
    ''' FixedKeyDecorate turns into output. Row 3 holds alignment words that ReplaceItem reads.
    ''' </summary>
    Private Sub InitItemTable()
        Try
            Dim dt As DataTable
            For ik As Integer = 0 To 2
                dt = New DataTable
                dt.TableName = ListItem & ik
                dt.Columns.Add("ItemColumn1")
                dt.Columns.Add("ItemColumn2")
                dt.Columns.Add("ItemColumn3")
                dt.Columns.Add("ItemColumn4")
                dt.Columns.Add("ItemColumn5")
                dt.Columns.Add("ItemColumn6")
                dt.Columns.Add("ItemColumn7")
                Select Case ik
                    Case 0
                        dt.Rows.Add("物件画像", "駅名", "徒歩", "賃料", "間取", "敷金/保証金", "タイプ")               '物件画像　駅名　徒歩　賃料　間取　敷金/保証金　タイプ
                        dt.Rows.Add("", "住所1", "バス", "共益費_管理費", "面積㎡", "礼金", "西暦築年月")             '空　住所1　バス　共益費_管理費　面積㎡　礼金　西暦築年月
                        dt.Rows.Add("", "", "", "", "", "", "")                        '空　空　空　空　空　空　空
                        ' Only "左寄せ" and "中央" are mapped by ReplaceItem. Any other word here
                        ' leaves that column's text_align placeholder unreplaced.
                        dt.Rows.Add("中央", "左寄せ", "中央", "中央", "中央", "中央", "中央")                       '中央　左寄せ　中央　中央　中央　中央　中央
                    Case 1
                        dt.Rows.Add("物件画像", "駅名", "徒歩", "賃料", "面積㎡", "敷金/保証金", "タイプ")               '物件画像　駅名　徒歩　賃料　面積㎡　敷金/保証金　タイプ
                        dt.Rows.Add("", "住所1", "バス", "共益費_管理費", "面積(坪)", "礼金", "西暦築年月")             '空　住所1　バス　共益費_管理費　面積(坪)　礼金　西暦築年月
                        dt.Rows.Add("", "", "", "", "", "", "")                        '空　空　空　空　空　空　空
                        dt.Rows.Add("中央", "左寄せ", "中央", "中央", "中央", "中央", "中央")                       '中央　左寄せ　中央　中央　中央　中央　中央
                    Case 2
                        dt.Rows.Add("物件画像", "駅名", "徒歩", "賃料", "タイプ", "敷金/保証金", "建物構造")               '物件画像　駅名　徒歩　賃料　タイプ　敷金/保証金　建物構造
                        dt.Rows.Add("", "住所1", "バス", "共益費_管理費", "", "礼金", "")             '空　住所1　バス　共益費_管理費　空　礼金　空
                        dt.Rows.Add("", "", "", "", "", "", "")                        '空　空　空　空　空　空　空
                        dt.Rows.Add("中央", "左寄せ", "中央", "中央", "中央", "中央", "中央")                       '中央　左寄せ　中央　中央　中央　中央　中央
                End Select
                DsListItem.Tables.Add(dt)
            Next
        Catch ex As Exception
            cLog.WriteLog("【エラー】【InitItemTable】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Fills arrItem(0) to arrItem(2) with the item names offered for each layout; arrItem must
    ''' already have at least three slots. Exactly one of bTheme, bHead2 and bHead3 is true per pass
    ''' (layout 0, 1 or 2), and it decides the extra or omitted entries. For example, layout 2 gets
    ''' "区画番号" and the vehicle size items but no "号室". The leading "" entry lets a cell be cleared.
    ''' </summary>
    Private Sub CreateItemArray()
        Dim bTheme As Boolean = False
        Dim bHead2 As Boolean = False
        Dim bHead3 As Boolean = False
        Try
            For ik As Integer = 0 To 2
                ' Flags are reset on every pass so the previous layout's choice does not carry
                ' over.
                bTheme = False
                bHead2 = False
                bHead3 = False
                Select Case ik
                    Case 0
                        bTheme = True
                    Case 1
                        bHead2 = True
                    Case 2
                        bHead3 = True
                End Select
                arrItem(ik) = New ArrayList
                arrItem(ik).Add("")
                arrItem(ik).Add("物件画像")
                arrItem(ik).Add("賃料")
                If bTheme = True Then
                    arrItem(ik).Add("賃料(居住用)")
                End If
                If bHead2 = True Then
                    arrItem(ik).Add("賃料(事業用)")
                End If
                If bHead3 = True Then
                    arrItem(ik).Add("賃料(駐車場)")
                End If
                arrItem(ik).Add("物件番号")
                arrItem(ik).Add("物件コード")
                arrItem(ik).Add("タイプ")
                arrItem(ik).Add("選択沿線")
                arrItem(ik).Add("選択駅")
                arrItem(ik).Add("選択駅バス")
                arrItem(ik).Add("選択駅徒歩")
                arrItem(ik).Add("選択駅距離")
                arrItem(ik).Add("沿線")
                arrItem(ik).Add("駅名")
                arrItem(ik).Add("バス")
                arrItem(ik).Add("徒歩")
                arrItem(ik).Add("距離")
                arrItem(ik).Add("沿線2")
                arrItem(ik).Add("駅名2")
                arrItem(ik).Add("バス2")
                arrItem(ik).Add("徒歩2")
                arrItem(ik).Add("距離2")
                arrItem(ik).Add("沿線3")
                arrItem(ik).Add("駅名3")
                arrItem(ik).Add("バス3")
                arrItem(ik).Add("徒歩3")
                arrItem(ik).Add("距離3")
                arrItem(ik).Add("共益費_管理費")
                arrItem(ik).Add("礼金")
                arrItem(ik).Add("敷金/保証金")
                arrItem(ik).Add("敷金")
                arrItem(ik).Add("保証金")
                arrItem(ik).Add("敷引_償却")
                arrItem(ik).Add("入居費用")
                arrItem(ik).Add("坪賃料")
                If bHead2 = True Then
                    arrItem(ik).Add("坪管理費")
                End If
                arrItem(ik).Add("物件名")
                arrItem(ik).Add("物件名フリガナ")
                ' False for layouts 0 and 1, so only layout 2 lacks the room number.
                If bHead3 = False Then
                    arrItem(ik).Add("号室")
                End If
                If bHead3 = True Then
                    arrItem(ik).Add("区画番号")
                End If
                If bTheme = True Then
                    arrItem(ik).Add("部屋数")
                    arrItem(ik).Add("間取")
                    arrItem(ik).Add("間取詳細")
                    arrItem(ik).Add("方向")
                End If
                arrItem(ik).Add("住所1")
                arrItem(ik).Add("住所2")
                If bHead3 = False Then
                    arrItem(ik).Add("西暦築年月")
                    arrItem(ik).Add("築年数")
                End If
                arrItem(ik).Add("現況")
                If bTheme = True Then
                    arrItem(ik).Add("階/階建")
                End If
                If bHead2 = True Then
                    arrItem(ik).Add("階/階迄")
                End If
                If bHead3 = False Then
                    arrItem(ik).Add("階建")
                    arrItem(ik).Add("駐車場")
                    arrItem(ik).Add("駐車場月額")
                End If
                arrItem(ik).Add("面積㎡")
                arrItem(ik).Add("面積(坪)")
                arrItem(ik).Add("建物構造")
                If bHead3 = True Then
                    arrItem(ik).Add("車長")
                    arrItem(ik).Add("車幅")
                    arrItem(ik).Add("車高")
                    arrItem(ik).Add("重量")
                End If
                arrItem(ik).Add("契約期間")
                arrItem(ik).Add("更新")
                arrItem(ik).Add("更新料")
                If bTheme = True Then
                    arrItem(ik).Add("棟総戸数")
                End If
                If bHead3 = True Then
                    arrItem(ik).Add("総区画数")
                End If
                arrItem(ik).Add("登録日")
                arrItem(ik).Add("確認日")
                arrItem(ik).Add("確認予定日")
                arrItem(ik).Add("特色")
                ' Layouts 0 and 2 get the school district items; layout 1 does not.
                If bHead2 = False Then
                    arrItem(ik).Add("小学校区")
                    arrItem(ik).Add("中学校区")
                End If
                arrItem(ik).Add("取引態様")
                arrItem(ik).Add("仲介手数料")
                arrItem(ik).Add("仲介手数料単位")
                arrItem(ik).Add("メモ")
                arrItem(ik).Add("バス停種別")
                arrItem(ik).Add("バス停名")
                arrItem(ik).Add("バス停手段")
                arrItem(ik).Add("バス停時間")
                arrItem(ik).Add("最寄施設距離")
                arrItem(ik).Add("Webコメント")
                arrItem(ik).Add("携帯Webコメント")
                ' FreeName1–3 are copied in as they stand at call time, so a later rename shows
                ' only after this list is rebuilt.
                arrItem(ik).Add(FreeName1)
                arrItem(ik).Add(FreeName2)
                arrItem(ik).Add(FreeName3)
                arrItem(ik).Add("フリーテキスト")
                arrItem(ik).Add("区分")
                arrItem(ik).Add("火災保険")
                arrItem(ik).Add("火災保険料")
                arrItem(ik).Add("保険期間")
                arrItem(ik).Add("諸費用名1")
                arrItem(ik).Add("諸費用額1")
                arrItem(ik).Add("諸費用名2")
                arrItem(ik).Add("諸費用額2")
                arrItem(ik).Add("諸費用名3")
                arrItem(ik).Add("諸費用額3")
                arrItem(ik).Add("諸費用名4")
                arrItem(ik).Add("諸費用額4")
            Next
            ' The alignment list is built once and kept across later calls.
            If arrAlign Is Nothing Then
                arrAlign = New ArrayList
                arrAlign.Add("左寄せ")
                arrAlign.Add("中央")
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateItemArray】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Edits made while Loading is set are ignored; otherwise every header cell change recomputes
    ''' the value shown in lblListWidth.
    ''' </summary>
    Private Sub grdListHead_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdListHead.CellValueChanged
        If Loading = True Then
        Else
            Call ListWidthCount(586, sender, lblListWidth)
        End If
    End Sub

    ''' <summary>
    ''' Select Case True takes the first checked radio button. If none is checked, layout 0 is used.
    ''' </summary>
    Private Function CreateListHead() As String
        Dim t As String = ""
        Dim rep As String = ""
        Try
            t = cEnc.FileRead(gPath & "dyn\parts\eki_info_head.txt", False)
            Dim i As Integer = 0
            Select Case True
                Case rdbItemSyubetu1.Checked
                    i = 0
                Case rdbItemSyubetu2.Checked
                    i = 1
                Case rdbItemSyubetu3.Checked
                    i = 2
            End Select
            t = ReplaceHead(t, i)
            Return t
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateListHead】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally

        End Try
    End Function


    ''' <summary>
    ''' For rows 0 to 2 and every column, the placeholder is "[[ %Column" column+1 "-" row+1 "% ]]".
    ''' For example, layout 0, row 1, column 1 ("所在地") replaces "[[ %Column2-2% ]]" with
    ''' "&lt;br&gt;所在地". Row 0 never gets "&lt;br&gt;", and empty cells become "".
    ''' </summary>
    Private Function ReplaceHead(ByVal text As String, ByVal tar As Integer) As String
        Dim t As String = text
        Dim rep As String = ""
        Try
            For ik As Integer = 0 To 2
                For jk As Integer = 0 To DsListHead.Tables(tar).Columns.Count - 1
                    rep = ""
                    ' The "<br>" is prefixed only to non-empty cells below the first row, so blank
                    ' cells add no line break.
                    If Not DsListHead.Tables(tar).Rows(ik)(jk).ToString = "" And ik > 0 Then
                        rep = "<br>"
                    End If
                    rep &= DsListHead.Tables(tar).Rows(ik)(jk).ToString
                    t = Replace(t, "[[ %Column" & jk + 1 & "-" & ik + 1 & "% ]]", rep)
                Next
            Next
            For ik As Integer = 0 To 6
                ' tar & (ik + 1) joins the two as text, not a sum. With tar 1 and ik 2, the result
                ' is "13", giving per-layout class names 01 to 07, 11 to 17 and 21 to 27.
                t = Replace(t, "[[ %ClassNo" & ik + 1 & "% ]]", tar & (ik + 1))
            Next
            Return t
        Catch ex As Exception
            cLog.WriteLog("【エラー】【ReplaceHead】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' This is the preview version: ReplaceItem is called with op False, and the row-specific
    ''' placeholders are then filled with fixed sample markup or blanks.
    ''' </summary>
    Private Function CreateListItem() As String
        Dim t As String = ""
        Dim rep As String = ""
        Try
            t = cEnc.FileRead(gPath & "dyn\parts\eki_info.txt", False)
            Dim i As Integer = 0
            Select Case True
                Case rdbItemSyubetu1.Checked
                    i = 0
                Case rdbItemSyubetu2.Checked
                    i = 1
                Case rdbItemSyubetu3.Checked
                    i = 2
            End Select
            t = ReplaceItem(t, i, False)
            ' These placeholders are left for the preview to fill. CreateListItemParts does not
            ' replace them, so the saved fragments keep them.
            t = Replace(t, "[[ %物件状態% ]]",
                    "<img src=""./images/b1.png"">" & vbCrLf &
                    "                <img src=""./images/b2.png"">" & vbCrLf)
            t = Replace(t, "[[ %Detail_Link% ]]", "")
            t = Replace(t, "[[ %沿線% ]]", "")
            t = Replace(t, "[[ %駅名% ]]", "")
            t = Replace(t, "[[ %部屋数% ]]", "")
            t = Replace(t, "[[ %間取% ]]", "")
            t = Replace(t, "[[ %Detail_Icon% ]]", "./images/arrow_detail.png")
            t = Replace(t, "[[ %お気に入りボタン% ]]",
                        "<div class=""one_favorite_menu""><a class=""one_favorite""><img src=""./images/min_favorite.png""></a></div>")
            Return t
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateListItem】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Like ReplaceHead, but each non-empty cell goes through FixedKeyDecorate in pc_list mode, and
    ''' op is passed through unchanged (False for the preview, True for the saved parts). Rows 0 to
    ''' 2 fill the Column placeholders. Row 3 selects the td_left or td_center class per column, and
    ''' the under text comes from cmbUnderText.
    ''' </summary>
    Private Function ReplaceItem(ByVal text As String, ByVal tar As Integer, ByVal op As Boolean) As String
        Dim t As String = text
        Dim rep As String = ""
        Try
            For ik As Integer = 0 To 2
                For jk As Integer = 0 To DsListItem.Tables(tar).Columns.Count - 1
                    ' rep is rebuilt for each cell, starting with "<br>" on rows after the first.
                    If ik > 0 Then
                        rep = "<br>"
                    Else
                        rep = ""
                    End If
                    If Not DsListItem.Tables(tar).Rows(ik)(jk).ToString = "" Then
                        rep &= FixedKeyDecorate(DsListItem.Tables(tar).Rows(ik)(jk).ToString, modes.pc_list, op)
                    Else
                        ' An empty cell drops even the "<br>", so a missing item leaves no blank
                        ' line.
                        rep = ""
                    End If
                    t = Replace(t, "[[ %Column" & jk + 1 & "-" & ik + 1 & "% ]]", rep)
                Next
            Next
            For ik As Integer = 0 To 6
                ' Reads seven columns from Rows(3), so every item table needs a fourth row with at
                ' least seven cells.
                Select Case DsListItem.Tables(tar).Rows(3)(ik).ToString
                    Case "左寄せ"
                        t = Replace(t, "[[ %text_align" & ik + 1 & "% ]]", "td_left")
                    Case "中央"
                        t = Replace(t, "[[ %text_align" & ik + 1 & "% ]]", "td_center")
                End Select
            Next
            ' The under text is decorated with the same mode and op as the cells.
            t = Replace(t, "[[ %under_text% ]]", FixedKeyDecorate(cmbUnderText.Text, modes.pc_list, op))

            Return t
        Catch ex As Exception
            cLog.WriteLog("【エラー】【ReplaceItem】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally

        End Try
    End Function
    ''' <summary>
    ''' All three buttons share this handler. A switch raises CheckedChanged on the button being
    ''' checked and on the one being unchecked, so the rebuild can run more than once; each run
    ''' reads the current selection.
    ''' </summary>
    Private Sub rdbItemSyubetu_CheckedChanged(sender As Object, e As EventArgs) Handles rdbItemSyubetu1.CheckedChanged, rdbItemSyubetu2.CheckedChanged, rdbItemSyubetu3.CheckedChanged
        Dim iChk As Integer = 0
        Try
            If Loading = True Then
            Else
                Select Case True
                    Case rdbItemSyubetu1.Checked
                        iChk = 0
                    Case rdbItemSyubetu2.Checked
                        iChk = 1
                    Case rdbItemSyubetu3.Checked
                        iChk = 2
                End Select
                ' The item grid is detached before ItemColumnSet sets up its columns for the new
                ' layout, then rebound to that layout's table.
                grdListItem.DataSource = Nothing
                ItemColumnSet(grdListItem, arrItem, 6, iChk)
                grdListHead.DataSource = DsListHead.Tables(iChk)
                grdListItem.DataSource = DsListItem.Tables(iChk)
                ' Comboboxes, row titles and CSS are set only after both grids are bound to the
                ' new layout's tables.
                ItemComboSet(grdListItem, 6)
                RowTitleSet(grdListHead, grdListItem)
                CssSet()
                Call BrowserReLoad11()
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbItemSyubetu_CheckedChanged】" & ex.Message)
            ' As an event handler, this is where errors stop. They are logged and shown to the
            ' user rather than rethrown.
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' The page template is read from dyn\work, and the filled copy is written to dyn\work\p. Each
    ''' reload therefore starts from unfilled placeholders, and the browser shows the written copy.
    ''' </summary>
    Private Sub BrowserReLoad11()
        Dim t As String = ""
        Try
            t = cEnc.FileRead(gPath & "dyn\work\pc_list.html", False)
            t = Replace(t, "[[ %list_head% ]]", CreateListHead())
            t = Replace(t, "[[ %list_item% ]]", CreateListItem())
            cEnc.FileWrite(gPath & "dyn\work\p\pc_list.html", t, False)
            wbMain.Navigate(gPath & "dyn\work\p\pc_list.html")
            grdListHead.Focus()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【BrowserReLoad11】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Saves the design. The header grid's pending edit is committed first, so a value still being
    ''' typed reaches the XML. Both DataSets are written with their schema. The under text is stored
    ''' in row 0 of the ListUnder table, which must already have a row. Fragments are then
    ''' regenerated for all three layouts, not only the selected one.
    ''' </summary>
    Private Sub fSave11()
        Try

            ' Without this commit, a value still being typed in the current header cell would be
            ' left out of the saved XML.
            grdListHead.CommitEdit(DataGridViewDataErrorContexts.Commit)
            DsListHead.WriteXml(gPath & "dyn\ListHead.xml", XmlWriteMode.WriteSchema)

            ' AnyToFree runs before the item XML and the item fragments are produced, and
            ' FreeToAny runs after them. FreeToAny also runs when a step between them
            ' fails.
            AnyToFree(DsListItem)
            ' The inner Try makes sure FreeToAny reverses AnyToFree even if writing the XML or a
            ' fragment throws. The error still reaches the outer Catch.
            Try
                DsListItem.WriteXml(gPath & "dyn\ListItem.xml", XmlWriteMode.WriteSchema)

                DsDesignSet.Tables(ListUnder).Rows(0)("item") = cmbUnderText.Text

                CreateListHeadParts()
                CreateListItemParts()
            Finally
                FreeToAny(DsListItem)
            End Try
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSave11】" & ex.Message)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Reads the header template once and writes eki_info_head0.txt to eki_info_head2.txt.
    ''' ReplaceHead returns a new string, so each layout starts from the unfilled template.
    ''' </summary>
    Private Sub CreateListHeadParts()
        Dim txt As String = "", rep As String = ""
        Try
            txt = cEnc.FileRead(gPath & "dyn\parts\eki_info_head.txt", False)
            For ik As Integer = 0 To 2
                rep = ""
                rep = ReplaceHead(txt, ik)
                cEnc.FileWrite(gPath & "dyn\work\p\parts\eki_info_head" & ik & ".txt", rep, False)
            Next
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateListHeadParts】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Writes eki_info0.txt to eki_info2.txt from the unfilled item template, with op True. The
    ''' preview-only placeholders filled by CreateListItem stay as they are in these files.
    ''' </summary>
    Private Sub CreateListItemParts()
        Dim txt As String = "", rep As String = ""
        Try
            txt = cEnc.FileRead(gPath & "dyn\parts\eki_info.txt", False)

            For ik As Integer = 0 To 2
                rep = ""
                rep = ReplaceItem(txt, ik, True)
                cEnc.FileWrite(gPath & "dyn\work\p\parts\eki_info" & ik & ".txt", rep, False)
            Next
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateListItemParts】" & ex.Message)
            '呼び出し元にエラーを通知
            Throw ex
        Finally
        End Try
    End Sub

#End Region

End Class
