' Builds the property-detail page of the site designer in three variants, indexed 0 to 2, one for
' each rdbItemSyubetuDet radio button. CreateItemArrayDet fills the item-name lists that the grids
' and cmbTitle03 offer. On a variant switch the grids are rebound to the matching tables of
' DsDetailHead, DsDetailItem and DsDetailBottom, and BrowserReLoad12 renders a preview. The
' preview fills the detail_top and detail_bottom templates through ReplaceDetailTopHead,
' ReplaceDetailTopItem and ReplaceDetailBottom with op False, using sample values. fSave12 writes
' the datasets to XML and then calls the same replace methods with op True for all three variants,
' writing one part file per variant.
Imports DynamicHP.cEnc
Imports cSearchForm

Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

#Region "XMLデータ関連"
    'DataSet関連
    'Option

    'フラグ関連
#End Region

#Region "ComboBox用配列"
    '項目名用ArrayList

#End Region

#Region "物件                       ★"
    ''' <summary>物件ItemArray作成</summary>
    ''' <remarks></remarks>
    Private Sub CreateItemArrayDet()
        Dim isR As Boolean = False
        Dim isB As Boolean = False
        Dim isL As Boolean = False
        Try
            ' Each pass builds the list for one variant index, the same index the radio buttons
            ' select and that picks a table in each dataset.
            For i As Integer = 0 To 2
                ' Exactly one flag is True per pass, chosen by i. Resetting them at the top keeps
                ' the previous pass's flag from carrying into the next list.
                isR = False
                isB = False
                isL = False
                Select Case i
                    Case 0 : isR = True
                    Case 1 : isB = True
                    Case 2 : isL = True
                    Case Else
                End Select

                ' A new ArrayList replaces any earlier list, so calling this again rebuilds from
                ' scratch rather than appending duplicates. Every list starts with an empty entry.
                arrDetItem(i) = New ArrayList
                arrDetItem(i).Add("")
                arrDetItem(i).Add("物件画像")
                arrDetItem(i).Add("賃料")
                ' Only the rent item for the current variant is inserted at this position. For
                ' example, list 0 runs "", 物件画像, 賃料, 賃料(居住用), 物件番号, while list 1 has 賃料(事業用) in
                ' the fourth slot.
                If isR Then arrDetItem(i).Add("賃料(居住用)")
                If isB Then arrDetItem(i).Add("賃料(事業用)")
                If isL Then arrDetItem(i).Add("賃料(駐車場)")
                arrDetItem(i).Add("物件番号")
                arrDetItem(i).Add("物件コード")
                arrDetItem(i).Add("タイプ")
                arrDetItem(i).Add("交通")
                arrDetItem(i).Add("経路")
                arrDetItem(i).Add("経路2")
                arrDetItem(i).Add("経路3")
                arrDetItem(i).Add("沿線/駅")
                arrDetItem(i).Add("最寄施設")
                ' 学区 and the later school items are left out of list 1 only, so the positions of
                ' the items that follow differ between variants.
                If Not isB Then arrDetItem(i).Add("学区")
                arrDetItem(i).Add("沿線")
                arrDetItem(i).Add("駅名")
                arrDetItem(i).Add("バス")
                arrDetItem(i).Add("徒歩")
                arrDetItem(i).Add("距離")

                arrDetItem(i).Add("沿線2")
                arrDetItem(i).Add("駅名2")
                arrDetItem(i).Add("バス2")
                arrDetItem(i).Add("徒歩2")
                arrDetItem(i).Add("距離2")

                arrDetItem(i).Add("沿線3")
                arrDetItem(i).Add("駅名3")
                arrDetItem(i).Add("バス3")
                arrDetItem(i).Add("徒歩3")
                arrDetItem(i).Add("距離3")
                arrDetItem(i).Add("共益費_管理費")
                arrDetItem(i).Add("礼金")
                arrDetItem(i).Add("敷金/保証金")
                arrDetItem(i).Add("敷金")
                arrDetItem(i).Add("保証金")
                arrDetItem(i).Add("敷引_償却")
                arrDetItem(i).Add("入居費用")
                ' The tsubo, build-date, floor-count and parking items below are added to lists 0
                ' and 1 but skipped for list 2.
                If Not isL Then
                    arrDetItem(i).Add("坪/坪賃料")
                    arrDetItem(i).Add("坪賃料")
                End If
                If isB Then arrDetItem(i).Add("坪管理費")
                If Not isL Then
                    arrDetItem(i).Add("めやす賃料")
                    arrDetItem(i).Add("フリーレント")
                End If
                arrDetItem(i).Add("物件名")
                arrDetItem(i).Add("物件名フリガナ")
                ' List 2 gets 区画番号 in place of 号室. Every other list gets 号室 and not 区画番号.
                If Not isL Then arrDetItem(i).Add("号室")
                If isL Then arrDetItem(i).Add("区画番号")
                If isR Then
                    arrDetItem(i).Add("部屋数")
                    arrDetItem(i).Add("間取")
                    arrDetItem(i).Add("間取詳細")
                    arrDetItem(i).Add("方向")
                End If
                arrDetItem(i).Add("住所1")
                arrDetItem(i).Add("住所2")
                If Not isL Then
                    arrDetItem(i).Add("西暦築年月")
                    arrDetItem(i).Add("築年数")
                End If
                arrDetItem(i).Add("引渡時期")
                arrDetItem(i).Add("引渡年月")
                arrDetItem(i).Add("現況")
                If isR Then arrDetItem(i).Add("階/階建")
                If isB Then arrDetItem(i).Add("階/階迄")
                If Not isL Then
                    arrDetItem(i).Add("階建")
                    arrDetItem(i).Add("駐車場")
                    arrDetItem(i).Add("駐車場月額")
                End If
                arrDetItem(i).Add("面積㎡")
                arrDetItem(i).Add("面積(坪)")
                arrDetItem(i).Add("建物構造")
                ' These vehicle items appear only in list 2.
                If isL Then
                    arrDetItem(i).Add("車両制限")
                    arrDetItem(i).Add("車長")
                    arrDetItem(i).Add("車幅")
                    arrDetItem(i).Add("車高")
                    arrDetItem(i).Add("重量")
                End If
                arrDetItem(i).Add("契約期間")
                arrDetItem(i).Add("更新")
                arrDetItem(i).Add("更新料")
                If isR Then arrDetItem(i).Add("棟総戸数")
                If isL Then arrDetItem(i).Add("総区画数")
                arrDetItem(i).Add("評価点")
                arrDetItem(i).Add("登録日")
                arrDetItem(i).Add("確認日")
                arrDetItem(i).Add("確認予定日")
                arrDetItem(i).Add("特色")
                If Not isB Then
                    arrDetItem(i).Add("小学校区")
                    arrDetItem(i).Add("小学校距離")
                    arrDetItem(i).Add("小学校区(距離)")
                    arrDetItem(i).Add("中学校区")
                    arrDetItem(i).Add("中学校距離")
                    arrDetItem(i).Add("中学校区(距離)")
                End If
                arrDetItem(i).Add("取引態様")
                arrDetItem(i).Add("仲介手数料")
                arrDetItem(i).Add("仲介手数料単位")
                arrDetItem(i).Add("メモ")
                arrDetItem(i).Add("バス停種別")
                arrDetItem(i).Add("バス停名")
                arrDetItem(i).Add("バス停手段")
                arrDetItem(i).Add("バス停時間")
                arrDetItem(i).Add("最寄施設距離")
                arrDetItem(i).Add("Webコメント")
                arrDetItem(i).Add("携帯Webコメント")
                ' The current values of FreeName1 to FreeName3 are copied into the lists. If they
                ' change later, the lists keep the old values until this method runs again.
                arrDetItem(i).Add(FreeName1)
                arrDetItem(i).Add(FreeName2)
                arrDetItem(i).Add(FreeName3)
                arrDetItem(i).Add("フリーテキスト")
                arrDetItem(i).Add("区分")
                arrDetItem(i).Add("保証会社詳細")
                arrDetItem(i).Add("保険")
                arrDetItem(i).Add("火災保険")
                arrDetItem(i).Add("火災保険料")
                arrDetItem(i).Add("保険期間")
                arrDetItem(i).Add("諸費用(全て)")
                arrDetItem(i).Add("諸費用名1")
                arrDetItem(i).Add("諸費用額1")
                arrDetItem(i).Add("諸費用名2")
                arrDetItem(i).Add("諸費用額2")
                arrDetItem(i).Add("諸費用名3")
                arrDetItem(i).Add("諸費用額3")
                arrDetItem(i).Add("諸費用名4")
                arrDetItem(i).Add("諸費用額4")

                ' The Clone gives the combo box its own ArrayList, so later changes to one list do
                ' not alter the other. Clone is shallow, but the elements are immutable strings.
                arrDetItemCmb(i) = DirectCast(arrDetItem(i).Clone, ArrayList)
            Next
        Catch ex As Exception
            ' Each method in this file logs its own tag and rethrows, so a failure also reaches
            ' the caller.
            cLog.WriteLog("【エラー】【CreateItemArrayDet】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub grdDetailHead_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetailHead.CellValueChanged
        ' While the form is loading, the width recount is skipped so that binding data does not
        ' trigger it for every cell.
        If Not Me.Loading Then
            ListWidthCount(875, DirectCast(sender, DataGridView), lblListWidthDet)
        End If
    End Sub


#End Region


#Region "物件詳細表示                ★"

    ''' <summary>
    ''' 物件詳細TOP部分生成
    ''' </summary>
    ''' <remarks></remarks>
    Private Function CreateDetailTop() As String
        Dim text As String = ""
        Dim sBody As String = ""
        Dim index As Integer = 0
        Try
            text = FileRead(gPath & "dyn\parts\detail_top.txt", False)

            ' Select Case True takes the first checked button. If none is checked, index stays 0
            ' and variant 0 is rendered.
            Select Case True
                Case rdbItemSyubetuDet1.Checked : index = 0
                Case rdbItemSyubetuDet2.Checked : index = 1
                Case rdbItemSyubetuDet3.Checked : index = 2
            End Select

            ' The head placeholders are filled before the items. ReplaceDetailTopItem then inserts
            ' the variant's rent placeholder, which the sample-value replacements below depend on.
            text = ReplaceDetailTopHead(text, index)

            text = ReplaceDetailTopItem(text, index, False)

            ' These sample values exist only for the preview. The saved part files keep these
            ' placeholders, because CreateDetailTopParts does not apply these replacements.
            text = Replace(text, "[[ %タイプ% ]]", "XXXXXXXX")
            text = Replace(text, "[[ %賃料(居住用)% ]]", "0万円")
            text = Replace(text, "[[ %賃料(事業用)% ]]", "0万円")
            text = Replace(text, "[[ %賃料(駐車場)% ]]", "0万円")
            text = Replace(text, "[[ %共益費_管理費% ]]", "0円")

            Return text
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateDetailTop】" & ex.Message)
            Throw ex
        End Try
    End Function

    Private Function ReplaceDetailTopHead(ByVal text As String, ByVal tar As Integer) As String
        Dim rText As String = text
        Dim sBody As String = ""
        Try
            'head更新
            For B As Integer = 0 To 2
                For i As Integer = 0 To DsDetailHead.Tables(tar).Columns.Count - 1
                    '2行目以降で値がある場合は改行を追加する
                    sBody = ""
                    ' A "<br>" is prefixed only for rows after the first and only when the cell
                    ' has text. An empty cell therefore clears its placeholder without leaving a
                    ' stray line break.
                    If Not "".Equals(DsDetailHead.Tables(tar).Rows(B).Item(i).ToString) And B > 0 Then
                        sBody = "<br>" '改行追加
                    End If

                    sBody = sBody _
                    & DsDetailHead.Tables(tar).Rows(B).Item(i).ToString
                    rText = Replace(rText, "[[ %Head" & i + 1 & "-" & B + 1 & "% ]]", sBody)
                Next
            Next


            'class名を置換
            For i As Integer = 0 To 4
                ' The variant index and i+1 are joined as text. For tar=1 and i=1, "[[ %ClassNo2%
                ' ]]" becomes "12", so each variant gets its own class names.
                rText = Replace(rText, "[[ %ClassNo" & i + 1 & "% ]]", tar & i + 1)
            Next

            Return rText
        Catch ex As Exception
            cLog.WriteLog("【エラー】【ReplaceDetailTopHead】" & ex.Message)
            Throw ex
        End Try
    End Function

    Private Function ReplaceDetailTopItem(ByVal text As String, ByVal tar As Integer, op As Boolean) As String
        Dim rText As String = text
        Dim sBody As String = ""
        Dim sHead As String = ""
        Try
            '文言置き換え

            'Index置き換え用Head作成
            sHead = ""
            ' The price marker is swapped for the rent placeholder of this variant only.
            ' CreateDetailTop later fills it with a sample amount, while saved parts keep the
            ' placeholder.
            Select Case tar
                Case 0 : sHead = "[[ %賃料(居住用)% ]]"
                Case 1 : sHead = "[[ %賃料(事業用)% ]]"
                Case 2 : sHead = "[[ %賃料(駐車場)% ]]"
            End Select
            rText = Replace(rText, "[[ %info_head_price% ]]", sHead)

            sHead = ""
            ' The extra heading is built only if name or item is set in this variant's row of
            ' DsTitleAnother. If both are empty, the marker is replaced by an empty string.
            If Not DsTitleAnother.Tables(0).Rows(tar).Item("name").ToString.Equals("") _
                Or Not DsTitleAnother.Tables(0).Rows(tar).Item("item").ToString.Equals("") Then
                '特色
                If Not DsTitleAnother.Tables(0).Rows(tar).Item("name").ToString.Equals("") Then
                    sHead = "<span class=""p01_m"">" _
                          & DsTitleAnother.Tables(0).Rows(tar).Item("name").ToString _
                          & "</span>"
                End If
                If Not DsTitleAnother.Tables(0).Rows(tar).Item("item").ToString.Equals("") Then
                    If Not sHead.Equals("") Then
                        sHead = sHead & "<span class=""p03"">" _
                            & FixedKeyDecorate(DsTitleAnother.Tables(0).Rows(tar).Item("item").ToString, modes.pc_detail, op) _
                            & "</span>"
                    Else
                        sHead = sHead & "<span class=""p03_m"">" _
                        & FixedKeyDecorate(DsTitleAnother.Tables(0).Rows(tar).Item("item").ToString, modes.pc_detail, op) _
                        & "</span>"
                    End If
                End If
            End If
            rText = Replace(rText, "[[ %info_head_another% ]]", sHead)

            'txt置換用文字列作成
            sBody = ""
            For B As Integer = 0 To 2
                For i As Integer = 0 To DsDetailItem.Tables(tar).Columns.Count - 1
                    ' Rows after the first start with "<br>". An empty cell resets sBody to "" so
                    ' that no lone break is emitted, and its "[[ %ItemN-M% ]]" placeholder is
                    ' still cleared.
                    If B > 0 Then
                        sBody = "<br>"
                    Else
                        sBody = ""
                    End If
                    ' Only non-empty cells go through FixedKeyDecorate. The op flag is passed
                    ' through unchanged, so the preview (False) and the saved parts (True) can be
                    ' decorated differently.
                    If Not DsDetailItem.Tables(tar).Rows(B).Item(i).ToString.Equals("") Then
                        sBody = sBody & FixedKeyDecorate(DsDetailItem.Tables(tar).Rows(B).Item(i).ToString, modes.pc_detail, op)
                    Else
                        sBody = ""
                    End If

                    rText = Replace _
                        (rText _
                        , "[[ %Item" & i + 1 & "-" & B + 1 & "% ]]" _
                        , sBody)

                Next
            Next

            ' Row 3 of the item table holds alignment settings for the first five columns. Only
            ' "左寄せ" and "中央" are mapped. Any other value leaves that column's text_align
            ' placeholder in the output.
            For i As Integer = 0 To 4
                'Grid参照で位置調整(Grid対象)
                Select Case DsDetailItem.Tables(tar).Rows(3).Item(i).ToString
                    Case "左寄せ"
                        rText = Replace(rText, "[[ %text_align" & i + 1 & "% ]]", "align_left")
                    Case "中央"
                        rText = Replace(rText, "[[ %text_align" & i + 1 & "% ]]", "align_center")
                End Select
            Next

            Return rText
        Catch ex As Exception
            cLog.WriteLog("【エラー】【ReplaceDetailTopItem】" & ex.Message)
            Throw ex
        End Try
    End Function

#End Region

#Region "物件詳細下部表示                ★"

    ''' <summary>
    ''' 物件詳細下部生成
    ''' </summary>
    ''' <remarks></remarks>
    Private Function CreateDetailBottom() As String
        Dim text As String = ""
        Dim sBody As String = ""
        Dim index As Integer = 0
        Try
            text = FileRead(gPath & "dyn\parts\detail_bottom.txt", False)

            ' The variant is chosen the same way as in CreateDetailTop and falls back to 0 when no
            ' button is checked.
            Select Case True
                Case rdbItemSyubetuDet1.Checked : index = 0
                Case rdbItemSyubetuDet2.Checked : index = 1
                Case rdbItemSyubetuDet3.Checked : index = 2
            End Select

            ' ReplaceDetailBottom appends an update-date placeholder after the rows. It and the
            ' map placeholder are blanked here only for the preview, and the saved bottom parts
            ' keep both.
            text = ReplaceDetailBottom(text, index, False)

            text = Replace(text, "[[ %GoogleMap% ]]", "")
            text = Replace(text, "[[ %情報更新日% ]]", "")


            Return text
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateDetailBottom】" & ex.Message)
            Throw ex
        End Try
    End Function

    Private Function ReplaceDetailBottom(ByVal text As String, ByVal tar As Integer, ByVal op As Boolean) As String
        Dim rText As String = text
        Dim detailBottomO As String = ""
        Dim sBody As String = ""
        Dim sHead As String = ""
        Try
            ' The row template is read on every call and appended once per shown row. Each copy is
            ' filled before the next one is added, so its placeholders are replaced only in that
            ' copy.
            detailBottomO = FileRead(gPath & "dyn\parts\detail_bottom_o.txt", False)

            'Index置き換え用Head作成
            sHead = ""
            ' The code prefix is written in front of the 物件番号 value, and only when op is True,
            ' that is, when part files are built.
            Select Case tar
                Case 0 : sHead = "Ck"
                Case 1 : sHead = "Cz"
                Case 2 : sHead = "Cp"
            End Select

            'txt置換用文字列作成
            For i As Integer = 0 To DsDetailBottom.Tables(tar).Rows.Count - 1
                'Check
                If DsDetailBottom.Tables(tar).Rows(i).Item(1).ToString.Equals("") _
                     And DsDetailBottom.Tables(tar).Rows(i).Item(3).ToString.Equals("") Then Continue For


                sBody = sBody _
                      & detailBottomO

                sBody = Replace(sBody, "[[ %Head1% ]]", "<th>" & DsDetailBottom.Tables(tar).Rows(i).Item(0).ToString & "</th>")

                ' With no second item, the first value spans three columns and the second heading
                ' and cell collapse to nothing. Otherwise the row gets two heading and value
                ' pairs.
                If DsDetailBottom.Tables(tar).Rows(i).Item(3).ToString.Equals("") Then
                    'Item1
                    If DsDetailBottom.Tables(tar).Rows(i).Item(1).ToString.Equals("物件番号") _
                        And op = True Then
                        sBody = Replace(sBody, "[[ %Item1% ]]", "<td colspan=""3"">" _
                            & sHead _
                            & FixedKeyDecorate(DsDetailBottom.Tables(tar).Rows(i).Item(1).ToString, modes.pc_detail, op) _
                                & "</td>")
                    Else
                        sBody = Replace(sBody, "[[ %Item1% ]]", "<td colspan=""3"">" _
                            & FixedKeyDecorate(DsDetailBottom.Tables(tar).Rows(i).Item(1).ToString, modes.pc_detail, op) _
                            & "</td>")
                    End If
                    sBody = Replace(sBody, "[[ %Head2% ]]", "")
                    'Item2
                    sBody = Replace(sBody, "[[ %Item2% ]]", "")
                Else
                    'Item1
                    If DsDetailBottom.Tables(tar).Rows(i).Item(1).ToString.Equals("物件番号") _
                        And op = True Then
                        sBody = Replace(sBody, "[[ %Item1% ]]", "<td>" _
                            & sHead _
                            & FixedKeyDecorate(DsDetailBottom.Tables(tar).Rows(i).Item(1).ToString, modes.pc_detail, op) _
                            & "</td>")
                    Else
                        sBody = Replace(sBody, "[[ %Item1% ]]", "<td>" _
                            & FixedKeyDecorate(DsDetailBottom.Tables(tar).Rows(i).Item(1).ToString, modes.pc_detail, op) _
                            & "</td>")
                    End If
                    'Item2
                    sBody = Replace(sBody, "[[ %Head2% ]]", "<th>" & DsDetailBottom.Tables(tar).Rows(i).Item(2).ToString & "</th>")
                    ' The second item is checked for 物件番号 separately, so the prefix is applied in
                    ' whichever column the item was placed.
                    If DsDetailBottom.Tables(tar).Rows(i).Item(3).ToString.Equals("物件番号") _
                        And op = True Then
                        sBody = Replace(sBody, "[[ %Item2% ]]", "<td>" _
                            & sHead _
                            & FixedKeyDecorate(DsDetailBottom.Tables(tar).Rows(i).Item(3).ToString, modes.pc_detail, op) _
                            & "</td>")
                    Else
                        sBody = Replace(sBody, "[[ %Item2% ]]", "<td>" _
                            & FixedKeyDecorate(DsDetailBottom.Tables(tar).Rows(i).Item(3).ToString, modes.pc_detail, op) _
                            & "</td>")
                    End If
                End If
            Next

            '情報更新日
            sBody = sBody _
                & "[[ %情報更新日% ]]" & vbCrLf

            ' All rows, followed by the update-date placeholder, go in one replacement. If no rows
            ' remain, only that placeholder is inserted.
            rText = Replace(rText, "[[ %Items% ]]", sBody)


            Return rText
        Catch ex As Exception
            cLog.WriteLog("【エラー】【ReplaceDetailBottom】" & ex.Message)
            Throw ex
        End Try
    End Function

#End Region

#Region "*Event"
    '物件種別切り替え
    Private Sub rdbItemSyubetuDet_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdbItemSyubetuDet1.CheckedChanged _
                                                                                                    , rdbItemSyubetuDet2.CheckedChanged _
                                                                                                    , rdbItemSyubetuDet3.CheckedChanged
        Dim index As Integer = 0
        Try
            ' The handler runs for all three buttons, which includes the one being unchecked. It
            ' is skipped during loading, when the datasets may not be bound yet.
            If Not Me.Loading Then

                Select Case True
                    Case rdbItemSyubetuDet1.Checked : index = 0
                    Case rdbItemSyubetuDet2.Checked : index = 1
                    Case rdbItemSyubetuDet3.Checked : index = 2
                End Select

                '先にデータを一度クリア
                grdDetailItem.DataSource = Nothing
                '項目設定変更
                Call ItemColumnSet(grdDetailItem, arrDetItem, 4, index)
                '新しいデータを読み込み
                grdDetailHead.DataSource = DsDetailHead.Tables(index)
                grdDetailItem.DataSource = DsDetailItem.Tables(index)
                'コンボボックスの内容を再設定
                Call ItemComboSet(grdDetailItem, 4)

                ' Row titles are set after both grids are rebound, so they apply to the new
                ' tables.
                Call RowTitleSet(grdDetailHead, grdDetailItem)

                '先にデータを一度クリア
                grdDetailBottom.DataSource = Nothing
                '項目設定変更
                Call ItemColumnSet(grdDetailBottom, arrDetItem, "DetailBottomItem", 2, index)
                '新しいデータをセット
                grdDetailBottom.DataSource = DsDetailBottom.Tables(index)

                ' Changing brackets the combo box reset, because assigning DataSource and Text can
                ' raise change events while the variant's saved title values are restored.
                Changing = True
                'comboboxの内容を再設定
                cmbTitle03.DataSource = arrDetItemCmb(index)
                txtTitle03.Text = DsTitleAnother.Tables(0).Rows(index).Item("name").ToString
                cmbTitle03.Text = DsTitleAnother.Tables(0).Rows(index).Item("item").ToString
                Changing = False

                '(仮)デフォルト設定
                Call CssSet()

                'ブラウザの読み込みを実施
                Call BrowserReLoad12()
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbItemSyubetuDet_CheckedChanged】" & ex.Message)
            ' Unlike the other methods, this handler does not rethrow. A failure is logged and
            ' shown to the user, and the form stays open.
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
#End Region

    Private Sub BrowserReLoad12()
        Dim outString As String = ""
        Try
            ' The page template is read from dyn\work and the filled copy is written to
            ' dyn\work\p, so the template keeps its placeholders for the next reload.
            outString = FileRead(gPath & "dyn\work\pc_detail.html", False)
            'TOP生成
            outString = Replace(outString, "[[ %detail_top% ]]", CreateDetailTop())

            '下部生成
            outString = Replace(outString, "[[ %detail_bottom% ]]", CreateDetailBottom())

            FileWrite(gPath & "dyn\work\p\pc_detail.html", outString, False)

            ' The browser loads the file just written, so the preview shows the current grid
            ' contents of the selected variant.
            wbMain.Navigate(gPath & "dyn\work\p\pc_detail.html")

            grdDetailHead.Focus()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【BrowserReLoad12】" & ex.Message)
            Throw ex
        End Try
    End Sub

#Region "保存処理                   ★"
    Private Sub fSave12()
        Try
            '編集中のデータを確定させる
            grdDetailItem.CommitEdit(DataGridViewDataErrorContexts.Commit)

            '各データを再度格納
            DsDetailHead.WriteXml(gPath & "dyn\DetailHead.xml", XmlWriteMode.WriteSchema)

            ' The parts below are generated while the datasets are in their converted form.
            ' FreeToAny also runs when a step fails, so DsDetailItem, DsDetailBottom and
            ' DsTitleAnother are never left converted.
            AnyToFree(DsDetailItem)
            Try
                DsDetailItem.WriteXml(gPath & "dyn\DetailItem.xml", XmlWriteMode.WriteSchema)
                AnyToFreeOdd(DsDetailBottom)
                DsDetailBottom.WriteXml(gPath & "dyn\DetailBottom.xml", XmlWriteMode.WriteSchema)
                AnyToFreeOdd(DsTitleAnother)
                DsTitleAnother.WriteXml(gPath & "dyn\TitleAnother.xml", XmlWriteMode.WriteSchema)

                ' The parts for all three variants are written here, not just the one shown, so
                ' every part file matches the saved XML.
                Call CreateDetailTopParts()
                Call CreateDetailBottomParts()
            Finally
                FreeToAny(DsDetailItem)
                FreeToAny(DsDetailBottom)
                FreeToAny(DsTitleAnother)
            End Try
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSave12】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub CreateDetailTopParts()
        Dim PartText As String = ""
        Dim PartTextO As String = ""
        Try
            PartText = FileRead(gPath & "dyn\parts\detail_top.txt", False)

            ' Each variant starts from the same unmodified template, so the replacements for one
            ' index do not carry into the next.
            For i As Integer = 0 To 2
                PartTextO = ""

                'Detail部分生成
                PartTextO = ReplaceDetailTopHead(PartText, i)
                ' Passing True enables the op-specific decoration and, in the bottom parts, the
                ' 物件番号 prefix. The sample rent and type values used in the preview are not
                ' applied.
                PartTextO = ReplaceDetailTopItem(PartTextO, i, True)
                ' Joining the integer gives file names detail_top0.txt to detail_top2.txt, one per
                ' variant index.
                FileWrite(gPath & "dyn\work\p\parts\detail_top" & i & ".txt", PartTextO, False)
            Next
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateDetailTopParts】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub CreateDetailBottomParts()
        Dim PartText As String = ""
        Dim PartTextO As String = ""
        Try
            PartText = FileRead(gPath & "dyn\parts\detail_bottom.txt", False)

            For i As Integer = 0 To 2
                PartTextO = ""

                'Detail部分生成
                PartTextO = ReplaceDetailBottom(PartText, i, True)
                FileWrite(gPath & "dyn\work\p\parts\detail_bottom" & i & ".txt", PartTextO, False)
            Next
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateDetailBottomParts】" & ex.Message)
            Throw ex
        End Try
    End Sub
#End Region

End Class
