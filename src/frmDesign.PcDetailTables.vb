' Sets up the detail-section page of the design form: three grids for the header, item and lower
' rows of the detail list, plus one separate title/item pair. Each grid's data set is read from an
' XML file in gPath's dyn folder when that file exists. Otherwise the Init…TableDet methods fill
' it with three built-in layout variants, and either way the grid is bound to the data set's first
' table. The title/item pair is kept in a three-row table, and its two change handlers write edits
' into the row picked by whichever of three radio buttons is checked. The shared Changing flag
' must be True while fSet12 fills those controls, so the handlers don't write the values being
' loaded back into the table.
Imports dreamZip.ZipEngine
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing
Imports System

Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

    'デザイン

    '詳細欄頭

    '詳細欄商品

    '詳細欄下段

    '他の項目設定


    Private Sub fSet12()

        ' The whole setup runs inside one Try. Any failure, such as an unreadable XML file or a
        ' missing grid column, is logged under this method's name and passed on to the caller, and
        ' the steps after it don't run.
        Try

            '詳細欄見出しを表示
            'DsDesignStateにあらかじめ列追加
            If DsDesignState.Tables(DesignState).Columns("headsync_det") Is Nothing Then
                ' The column is added only when the loaded state lacks it, and then it is seeded
                ' in row 0. When the column already exists, its stored value is kept as it is.
                DsDesignState.Tables(DesignState).Columns.Add("headsync_det", Type.GetType("System.String"))
                ' This needs the state table to have a row 0. The seed is the text "True" because
                ' the CBool conversion below reads the stored text; any text CBool can't convert
                ' makes that line throw into the Catch block.
                DsDesignState.Tables(DesignState).Rows(0)("headsync_det") = "True"
            End If
            '値の設定
            chkSyncHead2.Checked = CBool(DsDesignState.Tables(DesignState).Rows(0)("headsync_det").ToString)

            ' Checks the first radio button, so the title handlers write to row 0 of the title
            ' table. That is the same row whose values are loaded into txtTitle03 and cmbTitle03
            ' at the end of this method.
            rdbItemSyubetuDet1.Checked = True

            '詳細欄頭
            grdDetailHead.AutoGenerateColumns = False
            ' Reading the file and building defaults are exclusive. When the file exists,
            ' InitHeadTableDet is skipped and the grid shows whatever tables and rows the file
            ' holds.
            If File.Exists(gPath & "dyn\DetailHead.xml") Then
                '設定ファイルがあれば読み込み
                DsDetailHead.ReadXml(gPath & "dyn\DetailHead.xml")
            Else
                ' The data set name is set only on this path. On the file path, ReadXml takes it
                ' from the file. InitHeadTableDet then adds tables named DetailHead & i for i = 0,
                ' 1, 2.
                DsDetailHead.DataSetName = DetailHead
                InitHeadTableDet()
            End If
            ' Only the first table is shown. With built-in defaults this is the variant 0 table,
            ' and the other two variant tables stay in the data set without being bound.
            grdDetailHead.DataSource = DsDetailHead.Tables(0)
            ' AutoGenerateColumns is off, so each designer-made grid column is tied to the table
            ' column of the same name here. A grid column missing under that name makes the
            ' assignment throw.
            grdDetailHead.Columns("DetailHeadCol1").DataPropertyName = "DetailHeadCol1"
            grdDetailHead.Columns("DetailHeadCol2").DataPropertyName = "DetailHeadCol2"
            grdDetailHead.Columns("DetailHeadCol3").DataPropertyName = "DetailHeadCol3"
            grdDetailHead.Columns("DetailHeadCol4").DataPropertyName = "DetailHeadCol4"
            grdDetailHead.Columns("DetailHeadCol5").DataPropertyName = "DetailHeadCol5"
            grdDetailHead.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightBlue

            '詳細欄商品
            grdDetailItem.AutoGenerateColumns = False
            ' Same load-or-default pattern as the header grid, with InitItemTableDet as the
            ' default builder.
            If File.Exists(gPath & "dyn\DetailItem.xml") Then
                '設定ファイルがあれば読み込み
                DsDetailItem.ReadXml(gPath & "dyn\DetailItem.xml")
            Else
                DsDetailItem.DataSetName = DetailItem
                InitItemTableDet()
            End If
            ' FreeToAny runs on both the file path and the default path. It runs before binding,
            ' so the grid is bound to the data set as FreeToAny leaves it; the header data set is
            ' not passed to it.
            FreeToAny(DsDetailItem)
            ' As with the header, only the first table, variant 0 under defaults, is bound.
            grdDetailItem.DataSource = DsDetailItem.Tables(0)
            grdDetailItem.Columns("DetailItemCol1").DataPropertyName = "DetailItemCol1"
            grdDetailItem.Columns("DetailItemCol2").DataPropertyName = "DetailItemCol2"
            grdDetailItem.Columns("DetailItemCol3").DataPropertyName = "DetailItemCol3"
            grdDetailItem.Columns("DetailItemCol4").DataPropertyName = "DetailItemCol4"
            grdDetailItem.Columns("DetailItemCol5").DataPropertyName = "DetailItemCol5"
            grdDetailItem.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightBlue

            '詳細欄下段
            grdDetailBottom.AutoGenerateColumns = False
            ' Same load-or-default pattern for the lower block, with InitBottomTableDet as the
            ' default builder.
            If File.Exists(gPath & "dyn\DetailBottom.xml") Then
                '設定ファイルがあれば読み込み
                DsDetailBottom.ReadXml(gPath & "dyn\DetailBottom.xml")
            Else
                DsDetailBottom.DataSetName = DetailBottom
                InitBottomTableDet()
            End If
            FreeToAny(DsDetailBottom)
            ' The lower grid has four columns arranged as two name/item pairs per row.
            grdDetailBottom.DataSource = DsDetailBottom.Tables(0)
            grdDetailBottom.Columns("DetailBottomName1").DataPropertyName = "DetailBottomName1"
            grdDetailBottom.Columns("DetailBottomItem1").DataPropertyName = "DetailBottomItem1"
            grdDetailBottom.Columns("DetailBottomName2").DataPropertyName = "DetailBottomName2"
            grdDetailBottom.Columns("DetailBottomItem2").DataPropertyName = "DetailBottomItem2"
            grdDetailBottom.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightBlue


            'DGVの設定
            CreateItemArrayDet()
            ' CreateItemArrayDet has just run, ahead of these calls that take arrDetItem and of
            ' the later binding of cmbTitle03 to arrDetItemCmb(0). The item grid and the lower
            ' grid are both set up from the same arrDetItem. The string in the lower-grid call
            ' matches the prefix of its two item columns, DetailBottomItem1 and DetailBottomItem2.
            ItemColumnSet(grdDetailItem, arrDetItem, 4, 0)
            ItemComboSet(grdDetailItem, 4)
            ItemColumnSet(grdDetailBottom, arrDetItem, "DetailBottomItem", 2, 0)


            ' RowTitleSet takes both the header grid and the item grid, so it runs only after both
            ' are bound.
            RowTitleSet(grdDetailHead, grdDetailItem)
            ' 875 equals the sum of the default fourth-row values in every InitHeadTableDet
            ' variant: 250 + 250 + 145 + 115 + 115 = 875. A header read from file may hold other
            ' values.
            ListWidthCount(875, grdDetailHead, lblListWidthDet)

            '他の項目設定---------
            If File.Exists(gPath & "dyn\TitleAnother.xml") Then
                '設定ファイルがあれば読み込み
                DsTitleAnother.ReadXml(gPath & "dyn\TitleAnother.xml")
            Else
                ' Default title table, built when no file exists. It has a name column and an item
                ' column, and one row for each of the three radio buttons, indexed 0, 1 and 2 by
                ' the handlers below.
                Dim dtb As New DataTable
                dtb.TableName = TitleAnother
                dtb.Columns.Add("name")
                dtb.Columns.Add("item")
                ' Rows 0 and 1 start identical: the name is the item text in square brackets, and
                ' the item is the plain text.
                dtb.Rows.Add("[めやす賃料]", "めやす賃料")
                dtb.Rows.Add("[めやす賃料]", "めやす賃料")
                ' Row 2, which belongs to the third radio button, starts empty in both columns.
                dtb.Rows.Add("", "")
                DsTitleAnother.Tables.Add(dtb)
            End If

            'Changingフラグを一旦Trueにしてテキストボックスのプロパティ変更イベント無効化
            Changing = True
            ' Changing is set just above because setting DataSource and Text here raises the
            ' TextChanged and SelectedIndexChanged handlers. Without the flag they would write the
            ' combo's first list entry, or a half-loaded value, into the title table before row
            ' 0's stored values were restored.
            cmbTitle03.DataSource = arrDetItemCmb(0)
            ' Values come from row 0, matching the first radio button checked earlier in this
            ' method.
            txtTitle03.Text = DsTitleAnother.Tables(0).Rows(0)("name").ToString
            ' Text is set after DataSource, so the stored item replaces whatever selection binding
            ' the list produced.
            cmbTitle03.Text = DsTitleAnother.Tables(0).Rows(0)("item").ToString
            'Changingフラグを戻す
            Changing = False


        Catch ex As Exception
            ' The message is logged with the method name, then the exception is rethrown so the
            ' form's caller still sees the failure.
            cLog.WriteLog("【エラー】【fSet12】" & ex.Message)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Copies the edited title text into the name column of the title-table row chosen by the
    ''' checked radio button.
    ''' </summary>
    Private Sub txtTitle03_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle03.TextChanged

        ' Skipped while fSet12 or other loading code is filling the controls, so loaded values are
        ' not written back.
        If Changing = True Then Exit Sub

        Dim setidx As Integer = 0
        ' Select Case True takes the first checked button. If none is checked, setidx stays 0 and
        ' row 0 is written.
        Select Case True
            Case rdbItemSyubetuDet1.Checked
                setidx = 0
            Case rdbItemSyubetuDet2.Checked
                setidx = 1
            Case rdbItemSyubetuDet3.Checked
                setidx = 2
        End Select

        ' Needs the title table to have at least setidx + 1 rows; the three-row default table
        ' covers indexes 0 to 2. A file-loaded table with fewer rows makes Rows(setidx) throw
        ' here.
        DsTitleAnother.Tables(0).Rows(setidx)("name") = txtTitle03.Text

    End Sub

    ''' <summary>
    ''' Copies the combo's text into the item column of the title-table row chosen by the checked
    ''' radio button.
    ''' </summary>
    Private Sub cmbTitle03_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTitle03.SelectedIndexChanged

        ' Same guard as the text handler: no write-back while controls are being loaded.
        If Changing = True Then Exit Sub

        Dim setidx As Integer = 0
        ' Same row choice as the text handler: the first checked button wins, and row 0 is the
        ' fallback when none is checked.
        Select Case True
            Case rdbItemSyubetuDet1.Checked
                setidx = 0
            Case rdbItemSyubetuDet2.Checked
                setidx = 1
            Case rdbItemSyubetuDet3.Checked
                setidx = 2
        End Select

        ' Stores the displayed Text, not a selected value object, so the table keeps the item as
        ' plain text. The same row-count precondition as in the text handler applies.
        DsTitleAnother.Tables(0).Rows(setidx)("item") = cmbTitle03.Text

    End Sub
    ''' <summary>
    ''' Builds the three built-in header variants and appends them to DsDetailHead. It appends
    ''' rather than replaces, so calling it again on a data set that already holds these table names
    ''' makes Tables.Add throw on the duplicate name.
    ''' </summary>
    Private Sub InitHeadTableDet()
        Try
            ' Each pass builds one variant, named DetailHead0, DetailHead1 and DetailHead2 in that
            ' order, so Tables(0) is always variant 0 on this path.
            For i As Integer = 0 To 2
                Dim dt As New DataTable
                dt.TableName = DetailHead & CType(i, String)

                ' Columns are added without a type, so they are String columns and every value
                ' below, numbers included, is stored as text.
                dt.Columns.Add("DetailHeadCol1")
                dt.Columns.Add("DetailHeadCol2")
                dt.Columns.Add("DetailHeadCol3")
                dt.Columns.Add("DetailHeadCol4")
                dt.Columns.Add("DetailHeadCol5")

                ' Every variant has four rows: two rows of header labels, an empty third row, and
                ' a fourth row of numeric text. The variants share the first two columns and
                ' differ in columns 3 to 5.
                Select Case i
                    Case 0
                        dt.Rows.Add("所在地", _
                                            "沿線/駅", _
                                            "間取", _
                                            "敷金/保証金", _
                                            "築年月")
                        dt.Rows.Add("", _
                                            "バス徒歩", _
                                            "面積", _
                                            "礼金", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "", _
                                            "")
                        ' The fourth-row values total 875 in all three variants, the same figure
                        ' fSet12 passes to ListWidthCount.
                        dt.Rows.Add("250", _
                                            "250", _
                                            "145", _
                                            "115", _
                                            "115")
                    ' Variant 1 swaps the floor-plan column for area, and puts 坪/坪賃料 in the second
                    ' label row under it.
                    Case 1
                        dt.Rows.Add("所在地", _
                                            "沿線/駅", _
                                            "面積", _
                                            "敷金/保証金", _
                                            "築年月")
                        dt.Rows.Add("", _
                                            "バス徒歩", _
                                            "坪/坪賃料", _
                                            "礼金", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("250", _
                                            "250", _
                                            "145", _
                                            "115", _
                                            "115")
                    ' Variant 2 drops floor plan and area, moving deposit and key money into
                    ' columns 3 and 4 and adding structure in column 5.
                    Case 2
                        dt.Rows.Add("所在地", _
                                            "沿線/駅", _
                                            "敷金/保証金", _
                                            "礼金", _
                                            "構造")
                        dt.Rows.Add("", _
                                            "バス徒歩", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("250", _
                                            "250", _
                                            "145", _
                                            "115", _
                                            "115")
                End Select
                ' Each table is added as soon as it is built, so a failure in a later pass leaves
                ' the earlier variants already in the data set.
                DsDetailHead.Tables.Add(dt)

            Next

        Catch ex As Exception
            cLog.WriteLog("【エラー】【InitHeadTableDet】" & ex.Message)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Builds the three item-table variants that line up cell for cell with the header variants.
    ''' Each cell names the field shown under the header label in the same position, for example
    ''' header 所在地 over item 住所1. As with the header, the tables are appended to DsDetailItem.
    ''' </summary>
    Private Sub InitItemTableDet()
        Try
            For i As Integer = 0 To 2
                Dim dt As New DataTable
                ' Named DetailItem0 to DetailItem2, in the same order as the header variants, so
                ' index i of both data sets describes the same layout.
                dt.TableName = DetailItem & CType(i, String)

                dt.Columns.Add("DetailItemCol1")
                dt.Columns.Add("DetailItemCol2")
                dt.Columns.Add("DetailItemCol3")
                dt.Columns.Add("DetailItemCol4")
                dt.Columns.Add("DetailItemCol5")

                Select Case i
                    Case 0
                        dt.Rows.Add("住所1", _
                                            "沿線/駅", _
                                            "間取", _
                                            "敷金/保証金", _
                                            "西暦築年月")
                        dt.Rows.Add("", _
                                            "経路", _
                                            "面積㎡", _
                                            "礼金", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "", _
                                            "")
                        ' The fourth row holds 中央 in every column of every variant. This is the
                        ' same row position where the header table keeps its numeric values.
                        dt.Rows.Add("中央", _
                                            "中央", _
                                            "中央", _
                                            "中央", _
                                            "中央")
                    ' Mirrors header variant 1: area replaces floor plan, with 坪/坪賃料 beneath it.
                    Case 1
                        dt.Rows.Add("住所1", _
                                            "沿線/駅", _
                                            "面積㎡", _
                                            "敷金/保証金", _
                                            "西暦築年月")
                        dt.Rows.Add("", _
                                            "経路", _
                                            "坪/坪賃料", _
                                            "礼金", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("中央", _
                                            "中央", _
                                            "中央", _
                                            "中央", _
                                            "中央")

                    ' Mirrors header variant 2: deposit, key money and building structure take
                    ' columns 3 to 5.
                    Case 2
                        dt.Rows.Add("住所1", _
                                            "沿線/駅", _
                                            "敷金/保証金", _
                                            "礼金", _
                                            "建物構造")
                        dt.Rows.Add("", _
                                            "経路", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("中央", _
                                            "中央", _
                                            "中央", _
                                            "中央", _
                                            "中央")
                End Select
                ' Appended to DsDetailItem; a second call on the same data set would hit duplicate
                ' table names.
                DsDetailItem.Tables.Add(dt)

            Next

        Catch ex As Exception
            cLog.WriteLog("【エラー】【InitItemTableDet】" & ex.Message)
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Builds the three variants of the lower block, each row holding two label/field pairs. Every
    ''' variant has 20 rows in total: variant 0 has 13 filled rows and 7 blank, variant 1 has 12 and
    ''' 8, and variant 2 has 8 and 12. The row count is therefore the same whatever variant is in
    ''' use.
    ''' </summary>
    Private Sub InitBottomTableDet()
        Try
            For i As Integer = 0 To 2
                Dim dt As New DataTable
                ' Named DetailBottom0 to DetailBottom2, in the same variant order as the header
                ' and item tables.
                dt.TableName = DetailBottom & CType(i, String)

                ' Columns come in pairs: Name holds the displayed label and Item holds the field
                ' placed beside it.
                dt.Columns.Add("DetailBottomName1")
                dt.Columns.Add("DetailBottomItem1")
                dt.Columns.Add("DetailBottomName2")
                dt.Columns.Add("DetailBottomItem2")

                Select Case i
                    Case 0
                        ' Label and field are often the same text but need not be. For example, 向き
                        ' is paired with 方向, 諸費用 with 諸費用(全て), and 敷引・償却 with 敷引_償却.
                        dt.Rows.Add("物件番号", _
                                            "物件番号", _
                                            "", _
                                            "")
                        dt.Rows.Add("交通", _
                                            "交通", _
                                            "", _
                                            "")
                        dt.Rows.Add("間取詳細", _
                                            "間取詳細", _
                                            "建物構造", _
                                            "建物構造")
                        dt.Rows.Add("階/階建", _
                                            "階/階建", _
                                            "棟総戸数", _
                                            "棟総戸数")
                        dt.Rows.Add("向き", _
                                            "方向", _
                                            "駐車場", _
                                            "駐車場")
                        dt.Rows.Add("保険", _
                                            "保険", _
                                            "敷引・償却", _
                                            "敷引_償却")
                        dt.Rows.Add("契約期間", _
                                            "契約期間", _
                                            "更新料", _
                                            "更新料")
                        dt.Rows.Add("引渡時期", _
                                            "引渡時期", _
                                            "現況", _
                                            "現況")
                        dt.Rows.Add("取引態様", _
                                            "取引態様", _
                                            "仲介手数料", _
                                            "仲介手数料")
                        dt.Rows.Add("諸費用", _
                                            "諸費用(全て)", _
                                            "学区", _
                                            "学区")
                        dt.Rows.Add("フリーレント", _
                                            "フリーレント", _
                                            "", _
                                            "")
                        dt.Rows.Add("保証会社詳細", _
                                            "保証会社詳細", _
                                            "", _
                                            "")
                        ' In variant 0, 特色 has a label but an empty field, whereas variants 1 and
                        ' 2 pair it with the 特色 field.
                        dt.Rows.Add("特色", _
                                            "", _
                                            "", _
                                            "")

                        ' Blank rows pad variant 0 up to the 20-row total.
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")

                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")

                    ' Variant 1 leaves out floor-plan detail, direction, total units and school
                    ' district, and joins floor and structure on one row.
                    Case 1
                        dt.Rows.Add("物件番号", _
                                            "物件番号", _
                                            "", _
                                            "")
                        dt.Rows.Add("交通", _
                                            "交通", _
                                            "", _
                                            "")
                        dt.Rows.Add("建物構造", _
                                            "建物構造", _
                                            "階/階建", _
                                            "階/階迄")
                        dt.Rows.Add("駐車場", _
                                            "駐車場", _
                                            "", _
                                            "")
                        dt.Rows.Add("保険", _
                                            "保険", _
                                            "敷引・償却", _
                                            "敷引_償却")
                        dt.Rows.Add("契約期間", _
                                            "契約期間", _
                                            "更新料", _
                                            "更新料")
                        dt.Rows.Add("引渡時期", _
                                            "引渡時期", _
                                            "現況", _
                                            "現況")
                        dt.Rows.Add("取引態様", _
                                            "取引態様", _
                                            "仲介手数料", _
                                            "仲介手数料")
                        dt.Rows.Add("諸費用", _
                                            "諸費用(全て)", _
                                            "", _
                                            "")
                        dt.Rows.Add("フリーレント", _
                                            "フリーレント", _
                                            "", _
                                            "")
                        dt.Rows.Add("保証会社詳細", _
                                            "保証会社詳細", _
                                            "", _
                                            "")
                        dt.Rows.Add("特色", _
                                            "特色", _
                                            "", _
                                            "")

                        ' Blank rows pad variant 1 up to 20 rows.
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")

                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")

                    ' Variant 2 keeps only contract, delivery, fee and guarantee items, and adds
                    ' 車両制限 beside 保証会社詳細.
                    Case 2
                        dt.Rows.Add("物件番号", _
                                            "物件番号", _
                                            "", _
                                            "")
                        dt.Rows.Add("交通", _
                                            "交通", _
                                            "", _
                                            "")
                        dt.Rows.Add("契約期間", _
                                            "契約期間", _
                                            "更新料", _
                                            "更新料")
                        dt.Rows.Add("引渡時期", _
                                            "引渡時期", _
                                            "現況", _
                                            "現況")
                        dt.Rows.Add("取引態様", _
                                            "取引態様", _
                                            "仲介手数料", _
                                            "仲介手数料")
                        dt.Rows.Add("諸費用", _
                                            "諸費用(全て)", _
                                            "敷引・償却", _
                                            "敷引_償却")
                        dt.Rows.Add("保証会社詳細", _
                                            "保証会社詳細", _
                                            "車両制限", _
                                            "車両制限")
                        dt.Rows.Add("特色", _
                                            "特色", _
                                            "", _
                                            "")

                        ' Blank rows pad variant 2 up to 20 rows.
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")

                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")

                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")
                        dt.Rows.Add("", _
                                            "", _
                                            "", _
                                            "")

                End Select
                ' Appended to DsDetailBottom in variant order, so Tables(0) bound by fSet12 is
                ' variant 0.
                DsDetailBottom.Tables.Add(dt)

            Next

        Catch ex As Exception
            ' The message is logged with the method name and rethrown, so fSet12's own handler
            ' logs it again before passing it on.
            cLog.WriteLog("【エラー】【InitBottomTableDet】" & ex.Message)
            Throw ex
        End Try

    End Sub


End Class
