' Builds the default detail-item tables and the selectable item lists for rental property detail
' pages, then renders a preview of the detail HTML. There are three property kinds, by index: 0
' for apartment/mansion, 1 for business use and 2 for parking. InitItemTableDetSMF adds one
' two-column table per kind to the form's DsDetailItemSMF, and CreateItemArrayDetSMF fills
' arrDetItemSMF with one list of item names per kind under the same index. CreateDetailSMF reads a
' template file, takes the kind index from three radio buttons, passes both to ReplaceDetailSMF,
' and then replaces the remaining markers with fixed preview HTML. Each of the three methods logs
' any exception through cLog with its own name in brackets and then rethrows it.
Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------------
    ' フォームで使う変数
    '---------------------------------------------------------------------------------------------

#Region "■詳細(賃貸用)の項目選択初期化"
    '***********************************************************************************************
    '* プロシージャ：詳細項目選択リスト(賃貸)初期化
    '* 機能　　　　：詳細項目選択リスト(賃貸)データセット生成
    '***********************************************************************************************
    Private Sub InitItemTableDetSMF()
        ' The variable is reassigned on each pass, and every table built is handed to the DataSet,
        ' so the three tables share no rows.
        Dim dtb As DataTable
        Try
            ' Index 0 is apartment/mansion, 1 is business use and 2 is parking. The same indexes
            ' are used by arrDetItemSMF and by intItemTableKind in CreateDetailSMF.
            For yyy As Integer = 0 To 2
                ' A fresh table is needed for each index, because a DataTable can belong to only
                ' one DataSet and the table from the previous pass is already added.
                dtb = New DataTable
                ' The table name is the constant plus the index. For example, index 1 gives
                ' "DetailItemSMF1".
                dtb.TableName = DetailItemSMF & yyy

                ' Rows.Add fills values by position, so the first value of each row goes to
                ' smfDetailName and the second to smfDetailItem.
                dtb.Columns.Add("smfDetailName")                         ':項目名
                dtb.Columns.Add("smfDetailItem")                         ':項目選択

                ' Each case adds exactly 30 rows: list 0 has 30 named rows, list 1 has 27 named
                ' plus 3 blank, and list 2 has 20 named plus 10 blank.
                Select Case yyy
                    Case 0 '賃貸マンション/アパート
                        ' Column 1 is the label shown to the user and column 2 is the item name.
                        ' Every column 2 value, including the blank "", is an entry of
                        ' arrDetItemSMF at the same index. For example, "階/階迄" exists only in
                        ' list 1 and "間取" only in list 0. A new default row needs a matching entry
                        ' there.
                        dtb.Rows.Add("賃料", "賃料")
                        ' The label and the item name can differ, so lookups must use column 2.
                        ' For example, "管理費等" is shown but "共益費_管理費" is stored, and "所在地" is
                        ' stored as "住所1".
                        dtb.Rows.Add("管理費等", "共益費_管理費")
                        dtb.Rows.Add("敷金/保証金", "敷金/保証金")
                        dtb.Rows.Add("礼金", "礼金")
                        dtb.Rows.Add("めやす賃料", "めやす賃料")
                        dtb.Rows.Add("フリーレント", "フリーレント")
                        dtb.Rows.Add("タイプ", "タイプ")
                        dtb.Rows.Add("間取", "間取")
                        dtb.Rows.Add("所在地", "住所1")
                        dtb.Rows.Add("学区", "学区")
                        dtb.Rows.Add("交通", "交通")
                        dtb.Rows.Add("面積", "面積㎡")
                        dtb.Rows.Add("建物構造", "建物構造")
                        dtb.Rows.Add("階/階建", "階/階建")
                        dtb.Rows.Add("棟総戸数", "棟総戸数")
                        dtb.Rows.Add("向き", "方向")
                        dtb.Rows.Add("駐車場", "駐車場")
                        dtb.Rows.Add("保険", "保険")
                        dtb.Rows.Add("敷引・償却", "敷引_償却")
                        dtb.Rows.Add("契約期間", "契約期間")
                        dtb.Rows.Add("更新料", "更新料")
                        dtb.Rows.Add("引渡時期", "引渡時期")
                        dtb.Rows.Add("現況", "現況")
                        dtb.Rows.Add("取引態様", "取引態様")
                        dtb.Rows.Add("仲介手数料", "仲介手数料")
                        dtb.Rows.Add("築年月", "西暦築年月")
                        dtb.Rows.Add("保証会社詳細", "保証会社詳細")
                        dtb.Rows.Add("諸費用", "諸費用(全て)")
                        dtb.Rows.Add("特色", "特色")
                        dtb.Rows.Add("コメント", "携帯Webコメント")
                    Case 1 '賃貸事業用
                        dtb.Rows.Add("賃料", "賃料")
                        dtb.Rows.Add("管理費等", "共益費_管理費")
                        dtb.Rows.Add("敷金/保証金", "敷金/保証金")
                        dtb.Rows.Add("礼金", "礼金")
                        dtb.Rows.Add("めやす賃料", "めやす賃料")
                        dtb.Rows.Add("フリーレント", "フリーレント")
                        dtb.Rows.Add("タイプ", "タイプ")
                        dtb.Rows.Add("所在地", "住所1")
                        dtb.Rows.Add("交通", "交通")
                        dtb.Rows.Add("面積", "面積㎡")
                        dtb.Rows.Add("坪/坪賃料", "坪/坪賃料")
                        dtb.Rows.Add("建物構造", "建物構造")
                        ' The label is the same as in list 0, but the item is "階/階迄", which
                        ' matches what list 1 of arrDetItemSMF holds in place of "階/階建".
                        dtb.Rows.Add("階/階建", "階/階迄")
                        dtb.Rows.Add("駐車場", "駐車場")
                        dtb.Rows.Add("保険", "保険")
                        dtb.Rows.Add("敷引・償却", "敷引_償却")
                        dtb.Rows.Add("契約期間", "契約期間")
                        dtb.Rows.Add("更新料", "更新料")
                        dtb.Rows.Add("引渡時期", "引渡時期")
                        dtb.Rows.Add("現況", "現況")
                        dtb.Rows.Add("取引態様", "取引態様")
                        dtb.Rows.Add("仲介手数料", "仲介手数料")
                        dtb.Rows.Add("築年月", "西暦築年月")
                        dtb.Rows.Add("保証会社詳細", "保証会社詳細")
                        dtb.Rows.Add("諸費用", "諸費用(全て)")
                        dtb.Rows.Add("特色", "特色")
                        dtb.Rows.Add("コメント", "携帯Webコメント")
                        ' These blank rows pad the business list to the same 30 rows as list 0. A
                        ' blank item matches the "" entry at index 0 of every item list.
                        dtb.Rows.Add("", "")    '空欄行
                        dtb.Rows.Add("", "")    '空欄行
                        dtb.Rows.Add("", "")    '空欄行
                    Case 2 '駐車場
                        dtb.Rows.Add("賃料", "賃料")
                        dtb.Rows.Add("管理費等", "共益費_管理費")
                        dtb.Rows.Add("敷金/保証金", "敷金/保証金")
                        dtb.Rows.Add("礼金", "礼金")
                        dtb.Rows.Add("タイプ", "タイプ")
                        dtb.Rows.Add("所在地", "住所1")
                        dtb.Rows.Add("交通", "交通")
                        ' In the parking list the label is the shorter "構造", while the item is
                        ' still "建物構造".
                        dtb.Rows.Add("構造", "建物構造")
                        dtb.Rows.Add("敷引・償却", "敷引_償却")
                        dtb.Rows.Add("契約期間", "契約期間")
                        dtb.Rows.Add("車両制限", "車両制限")
                        dtb.Rows.Add("更新料", "更新料")
                        dtb.Rows.Add("引渡時期", "引渡時期")
                        dtb.Rows.Add("現況", "現況")
                        dtb.Rows.Add("取引態様", "取引態様")
                        dtb.Rows.Add("仲介手数料", "仲介手数料")
                        dtb.Rows.Add("保証会社詳細", "保証会社詳細")
                        dtb.Rows.Add("諸費用", "諸費用(全て)")
                        dtb.Rows.Add("特色", "特色")
                        dtb.Rows.Add("コメント", "携帯Webコメント")
                        ' Ten blank rows pad the parking list from its 20 named rows up to 30.
                        dtb.Rows.Add("", "")
                        dtb.Rows.Add("", "")
                        dtb.Rows.Add("", "")
                        dtb.Rows.Add("", "")
                        dtb.Rows.Add("", "")
                        dtb.Rows.Add("", "")
                        dtb.Rows.Add("", "")
                        dtb.Rows.Add("", "")
                        dtb.Rows.Add("", "")
                        dtb.Rows.Add("", "")
                End Select
                ' DsDetailItemSMF must already hold a DataSet, because this procedure only
                ' adds tables to it. Calling it a second time on the same DataSet fails with a
                ' duplicate table name, since DataSet table names must be unique.
                DsDetailItemSMF.Tables.Add(dtb)
            Next
        Catch ex As Exception
            ' Tables added for earlier indexes stay in DsDetailItemSMF when a later pass fails, so
            ' the DataSet can be left with only part of its tables.
            cLog.WriteLog("【エラー】【InitItemTableDetSMF】" & ex.Message)
            Throw ex
        End Try

    End Sub
#End Region

#Region "■詳細(賃貸用)の項目配列作成"
    '***********************************************************************************************
    '* プロシージャ：詳細項目選択リスト(賃貸)の項目配列作成
    '* 機能　　　　：詳細項目選択リスト(賃貸)の項目配列作成
    '***********************************************************************************************
    Private Sub CreateItemArrayDetSMF()
        ' Exactly one of these three flags is set on each pass. It marks which kind the list at
        ' index i is being built for.
        Dim bIsL As Boolean = False
        Dim bIsB As Boolean = False
        Dim bIsP As Boolean = False

        Try
            For i As Integer = 0 To 2
                ' The flags are cleared first so that a flag set on the previous pass does not
                ' carry into this one.
                bIsL = False
                bIsB = False
                bIsP = False

                Select Case i
                    Case 0
                        bIsL = True
                    Case 1
                        bIsB = True
                    Case 2
                        bIsP = True
                End Select

                ' arrDetItemSMF must already be dimensioned with an upper bound of at least 2
                ' before this runs. Each pass replaces the list at that index with a new one.
                arrDetItemSMF(i) = New ArrayList
                ' Every list starts with a blank entry at index 0, followed by "物件画像" and "賃料" at
                ' indexes 1 and 2.
                arrDetItemSMF(i).Add("")
                arrDetItemSMF(i).Add("物件画像")
                arrDetItemSMF(i).Add("賃料") 'マンションは賃料　事務所/店舗は賃料(坪単価)　駐車場 は賃料　賃貸住宅は賃料　売り住宅は価格

                ' The kind-specific rent entry is always at index 3. For example, list 0 gets
                ' "賃料(居住用)" there and list 2 gets "賃料(駐車場)". From this point on, the lists differ
                ' in content and length.
                If bIsL = True Then
                    arrDetItemSMF(i).Add("賃料(居住用)")
                End If

                If bIsB = True Then
                    arrDetItemSMF(i).Add("賃料(事業用)")
                End If

                If bIsP = True Then
                    arrDetItemSMF(i).Add("賃料(駐車場)")
                End If

                arrDetItemSMF(i).Add("物件番号")
                arrDetItemSMF(i).Add("物件コード")
                arrDetItemSMF(i).Add("タイプ")
                arrDetItemSMF(i).Add("交通")
                arrDetItemSMF(i).Add("経路")
                arrDetItemSMF(i).Add("経路2")
                arrDetItemSMF(i).Add("経路3")

                arrDetItemSMF(i).Add("最寄施設")
                ' "学区" goes into lists 0 and 2 only. This matches the default rows, where only
                ' list 0 uses it.
                If bIsB = False Then
                    arrDetItemSMF(i).Add("学区")
                End If
                arrDetItemSMF(i).Add("沿線")      '路線
                arrDetItemSMF(i).Add("駅名")
                arrDetItemSMF(i).Add("バス")
                arrDetItemSMF(i).Add("徒歩")
                arrDetItemSMF(i).Add("距離")
                arrDetItemSMF(i).Add("沿線2")
                arrDetItemSMF(i).Add("駅名2")
                arrDetItemSMF(i).Add("バス2")
                arrDetItemSMF(i).Add("徒歩2")
                arrDetItemSMF(i).Add("距離2")
                arrDetItemSMF(i).Add("沿線3")
                arrDetItemSMF(i).Add("駅名3")
                arrDetItemSMF(i).Add("バス3")
                arrDetItemSMF(i).Add("徒歩3")
                arrDetItemSMF(i).Add("距離3")

                arrDetItemSMF(i).Add("共益費_管理費")
                arrDetItemSMF(i).Add("礼金")
                arrDetItemSMF(i).Add("敷金/保証金")
                arrDetItemSMF(i).Add("敷金")
                arrDetItemSMF(i).Add("保証金")
                arrDetItemSMF(i).Add("敷引_償却")
                arrDetItemSMF(i).Add("入居費用")

                '※PCサイト用
                If bIsP = False Then
                    arrDetItemSMF(i).Add("坪/坪賃料")
                    arrDetItemSMF(i).Add("坪賃料")
                End If
                If bIsB = True Then
                    arrDetItemSMF(i).Add("坪管理費")
                End If
                If bIsP = False Then
                    arrDetItemSMF(i).Add("めやす賃料") '現在賃料が(賃料:共益費+駐車場)になっているため他システムとめやす賃料を比較する場合、手動で設定する
                    arrDetItemSMF(i).Add("フリーレント")
                End If

                arrDetItemSMF(i).Add("物件名")
                arrDetItemSMF(i).Add("物件名フリガナ")
                ' These two checks are complementary, so lists 0 and 1 each get "号室" and the
                ' parking list gets "区画番号" instead.
                If bIsP = False Then
                    arrDetItemSMF(i).Add("号室")
                End If
                If bIsP = True Then
                    arrDetItemSMF(i).Add("区画番号")
                End If

                ' These are residential-only items. They include "間取" and "方向", which list 0 of
                ' the default table uses as items.
                If bIsL = True Then
                    arrDetItemSMF(i).Add("部屋数")

                    arrDetItemSMF(i).Add("間取")
                    arrDetItemSMF(i).Add("間取詳細")
                    arrDetItemSMF(i).Add("方向")
                End If

                arrDetItemSMF(i).Add("住所1")
                arrDetItemSMF(i).Add("住所2")

                '※PCサイト用
                If bIsP = False Then
                    arrDetItemSMF(i).Add("西暦築年月")
                    arrDetItemSMF(i).Add("築年数")
                End If

                arrDetItemSMF(i).Add("引渡時期")
                arrDetItemSMF(i).Add("引渡年月")
                arrDetItemSMF(i).Add("現況")

                ' Each kind gets at most one floor item: list 0 gets "階/階建", list 1 gets "階/階迄",
                ' and list 2 gets neither. The default tables follow the same pattern.
                If bIsL = True Then
                    arrDetItemSMF(i).Add("階/階建")
                End If
                If bIsB = True Then
                    arrDetItemSMF(i).Add("階/階迄")
                End If

                '※PCサイト用
                If bIsP = False Then
                    arrDetItemSMF(i).Add("階建")
                    arrDetItemSMF(i).Add("駐車場")
                    arrDetItemSMF(i).Add("駐車場月額")
                End If

                arrDetItemSMF(i).Add("面積㎡")
                arrDetItemSMF(i).Add("面積(坪)")
                arrDetItemSMF(i).Add("建物構造")

                ' These are parking-only vehicle limit items. "車両制限" is the one used by a default
                ' row of list 2.
                If bIsP = True Then
                    arrDetItemSMF(i).Add("車両制限")
                    arrDetItemSMF(i).Add("車長")
                    arrDetItemSMF(i).Add("車幅")
                    arrDetItemSMF(i).Add("車高")
                    arrDetItemSMF(i).Add("重量")
                End If

                arrDetItemSMF(i).Add("契約期間")
                arrDetItemSMF(i).Add("更新")
                arrDetItemSMF(i).Add("更新料")
                ' "棟総戸数" goes into list 0 only, the one kind whose default table has a row for it.
                If bIsL = True Then
                    arrDetItemSMF(i).Add("棟総戸数")
                End If

                If bIsP = True Then
                    arrDetItemSMF(i).Add("総区画数")
                End If

                arrDetItemSMF(i).Add("評価点")
                arrDetItemSMF(i).Add("登録日")
                arrDetItemSMF(i).Add("確認日")
                arrDetItemSMF(i).Add("確認予定日")

                arrDetItemSMF(i).Add("特色")

                '※PCサイト用
                If bIsB = False Then
                    arrDetItemSMF(i).Add("小学校区")
                    arrDetItemSMF(i).Add("小学校距離")
                    arrDetItemSMF(i).Add("小学校区(距離)")
                    arrDetItemSMF(i).Add("中学校区")
                    arrDetItemSMF(i).Add("中学校距離")
                    arrDetItemSMF(i).Add("中学校区(距離)")
                End If

                arrDetItemSMF(i).Add("取引態様")
                arrDetItemSMF(i).Add("仲介手数料")
                arrDetItemSMF(i).Add("仲介手数料単位")

                arrDetItemSMF(i).Add("メモ")
                arrDetItemSMF(i).Add("バス停種別")
                arrDetItemSMF(i).Add("バス停名")
                arrDetItemSMF(i).Add("バス停手段")
                arrDetItemSMF(i).Add("バス停時間")

                arrDetItemSMF(i).Add("最寄施設距離")

                arrDetItemSMF(i).Add("Webコメント")
                arrDetItemSMF(i).Add("携帯Webコメント")

                ' The three free-name entries are added with the values they hold when this runs,
                ' not as fixed text. If two of them are equal, the list holds duplicate names.
                arrDetItemSMF(i).Add(FreeName1)
                arrDetItemSMF(i).Add(FreeName2)
                arrDetItemSMF(i).Add(FreeName3)

                arrDetItemSMF(i).Add("フリーテキスト")

                arrDetItemSMF(i).Add("区分")
                arrDetItemSMF(i).Add("保証会社詳細")

                arrDetItemSMF(i).Add("保険")
                arrDetItemSMF(i).Add("火災保険")
                arrDetItemSMF(i).Add("火災保険料")
                arrDetItemSMF(i).Add("保険期間")

                ' "諸費用(全て)" is the item that all three default tables use for their "諸費用" row. The
                ' numbered name and amount pairs after it run from 1 to 4.
                arrDetItemSMF(i).Add("諸費用(全て)")
                arrDetItemSMF(i).Add("諸費用名1")
                arrDetItemSMF(i).Add("諸費用額1")
                arrDetItemSMF(i).Add("諸費用名2")
                arrDetItemSMF(i).Add("諸費用額2")
                arrDetItemSMF(i).Add("諸費用名3")
                arrDetItemSMF(i).Add("諸費用額3")
                arrDetItemSMF(i).Add("諸費用名4")
                arrDetItemSMF(i).Add("諸費用額4")
            Next

        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateItemArrayDetSMF】" & ex.Message)
            Throw ex
        End Try

    End Sub
#End Region

#Region "■詳細HTMLの作成(シンプル物件概要)"
    '***********************************************************************************************
    '* プロシージャ：詳細HTMLの作成(シンプル物件概要)
    '* 機能　　　　：詳細HTML作成処理
    '*===============================================================================================
    '* (戻り値)    　詳細HTML
    '***********************************************************************************************
    Private Function CreateDetailSMF() As String
        ' The template text is kept in this variable, and each replacement step below rewrites it
        ' in place.
        Dim strFiletxt As String = ""
        Dim strOutTxt As String = ""        ' 作成後の文字列

        Dim intItemTableKind As Integer = 0

        Try

            ' The template path is built by appending a fixed relative path to gPath. Any failure
            ' to read it goes to the Catch block below.
            strFiletxt = cEnc.FileRead(gPath & "dyn\parts\det_info_s.txt", False)

            ' If none of the three radio buttons is checked, intItemTableKind keeps its initial
            ' value of 0, so the apartment kind is used.
            If rdbItemSyubetuDetS1.Checked Then
                intItemTableKind = 0
            ElseIf rdbItemSyubetuDetS2.Checked Then
                intItemTableKind = 1
            ElseIf rdbItemSyubetuDetS3.Checked Then
                intItemTableKind = 2
            End If

            ' The kind index picked above is passed along so that ReplaceDetailSMF works with the
            ' same index used for DsDetailItemSMF and arrDetItemSMF.
            strFiletxt = ReplaceDetailSMF(strFiletxt, intItemTableKind, False)

            ' The rent marker is removed here, after ReplaceDetailSMF has already run.
            strFiletxt = Replace(strFiletxt, "[[ %賃料% ]]", "") '削除

            ' Replace swaps every occurrence of the marker and leaves the text unchanged when the
            ' marker is absent. Here the image marker becomes a fixed 80x60 placeholder image.
            strFiletxt = Replace(strFiletxt, "[[ %物件画像% ]]", "<div style=""text-align:center;""><img src=""./images/now_printing.png"" style=""width: 80px; height: 60px"" alt=""物件写真"" title=""物件写真""></div>")
            ' The call button shows the literal "XXXX" where a property number would go.
            strFiletxt = Replace(strFiletxt, "[[ %電話番号ボタン% ]]", "<div class=""caller"">" & _
                                                                            "  <button type=""button"">電話でお問合せ<br>物件番号「<span style=""font-size: 24px;"">XXXX</span>」を<br>お伝えください。</button>" & _
                                                                            "</div>")

            ' The map and video markers are dropped entirely, so the preview contains neither of
            ' them.
            strFiletxt = Replace(strFiletxt, "[[ %GoogleMap% ]]", "") ': 変換後文字列置き換え(削除)
            strFiletxt = Replace(strFiletxt, "[[ %Youtube% ]]", "") ': 変換後文字列置き換え(削除)

            ' The result is the template after every replacement, with nothing else added.
            strOutTxt = strFiletxt

            Return strOutTxt

        Catch ex As Exception
            ' No partial HTML is returned on failure, because the exception is rethrown after it
            ' is logged.
            cLog.WriteLog("【エラー】【CreateDetailSMF】" & ex.Message)
            Throw ex
        End Try

    End Function
#End Region

End Class
