' Builds search-condition files and template parts, and loads the category and feature grids for
' the settings form. fSave2 turns the checked type boxes and every table in DsValues into a quoted
' key/value CSV and into HTML option lists. It splices those lists into three numbered sets of
' templates and writes them under dyn\work, accepting the DsValues changes only after every write
' succeeds. fSet3 fills DsCategory, DsToku and DsTrait from the database with tables named by type
' number, so GridSet and the three radio handlers can rebind the grids by type. The shared Loading
' flag stops the radio handlers from re-entering while the grids are rebound.
Imports C7_DynamicHP

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region "変数宣言 ------------------------------------------------------------------------"
#End Region '変数宣言 ------------------------------------------------------------------

#Region "関数定義 ------------------------------------------------------------------------"
    '******************************************************************************
    '機能：ヘッダー付き「cond_base_settings.csv」に保存する処理
    '引数：なし
    '戻値：なし
    '機能説明：基本条件設定を別形式（ヘッダー付きCSV）に保存する
    '備考：
    '******************************************************************************
    Private Sub fSave2()
        Try
            '種別
            Dim strSyubetu As String = ""

            ' The type boxes are joined in fixed order 0, 1, 2, with "/" only between picked
            ' values. For example, boxes 1 and 3 checked give "0/2", and the finished line is
            ' "sb","0/2" plus CRLF. With no box checked the line is "sb","".
            If chkSyubetu1.Checked = True Then
                strSyubetu = "0"
            End If

            If chkSyubetu2.Checked = True Then
                If strSyubetu <> "" Then
                    strSyubetu &= "/" & "1"
                Else
                    strSyubetu = "1"
                End If
            End If

            If chkSyubetu3.Checked = True Then
                If strSyubetu <> "" Then
                    strSyubetu &= "/" & "2"
                Else
                    strSyubetu = "2"
                End If
            End If

            strSyubetu = """sb"",""" & strSyubetu & """" & vbCrLf


            ' strLine collects the CSV lines for each table. The other strings collect HTML option
            ' lists in pairs or fours per table: one copy at 10-space indentation for the left and
            ' cond_set templates, and one at 16-space indentation for the right template, as the
            ' substitutions below show.
            Dim strLine As String = ""
            Dim strKakaku As String = ""            '賃料と駐車場賃料（///）
            Dim strJutaku As String = ""            '賃料（東西）
            Dim strPCKakaku As String = ""          '賃料（東西）
            Dim strPKakaku As String = ""           '賃料（東西）
            Dim strJTJutaku As String = ""          '賃料（東西）
            Dim strTPKakaku As String = ""          '賃料（東西）
            Dim strJPKakaku As String = ""          '賃料（東西）
            Dim strTKakaku As String = ""           '賃料（東西）
            Dim strPTKakaku As String = ""          '賃料（東西）
            Dim strMen As String = ""               '面積（東西）
            Dim strMenJ As String = ""              '面積（東西）
            Dim strRoom As String = ""              '部屋数
            Dim strRoomP As String = ""             '部屋数
            Dim strNen As String = ""               '築年数（東西）
            Dim strPCNen As String = ""             '築年数（東西）
            Dim strWalkOption As String = ""        '賃料設定画面の徒歩設定
            Dim strWalkOptionS As String = ""        '賃料設定画面の徒歩設定(SP)
            Dim strWalkOptionP As String = ""        '賃料設定画面の徒歩設定(PC)
            For Each t As DataTable In DsValues.Tables
                strKakaku = ""
                ' A Nothing filter selects every current row, and Select leaves out rows marked
                ' deleted, so the CSV reflects pending deletions. Rows are ordered by clmValues
                ' and joined with "/", so values 3, 5 and 10 give "3/5/10".
                Dim drSelect() As DataRow = t.Select(Nothing, "clmValues ASC")
                If drSelect IsNot Nothing AndAlso drSelect.Length > 0 Then
                    For Each dr1 As DataRow In drSelect
                        If strKakaku <> "" Then
                            strKakaku &= "/" & dr1("clmValues").ToString
                        Else
                            strKakaku = dr1("clmValues").ToString
                        End If
                    Next
                Else
                    ' An empty table stores a single space so that its key is still written. Trim
                    ' then turns the space into an empty value, so an empty room table writes
                    ' "roomf","".
                    strKakaku = " "
                End If
                If strKakaku <> "" Then
                    ' Key naming depends on the table. Price and price_p each write an f line and
                    ' a t line with the same values, for example pricef and pricet. Area writes
                    ' barea and larea, room writes only roomf, and any other table, such as walk
                    ' or old, uses its own name as the key.
                    Select Case t.TableName
                        Case "price"    '賃料
                            strKakaku = """" & t.TableName & "f"",""" & strKakaku.Trim & """" & vbCrLf & """" & t.TableName & "t"",""" & strKakaku.Trim & """" & vbCrLf
                        Case "price_p"
                            strKakaku = """" & t.TableName & "f"",""" & strKakaku.Trim & """" & vbCrLf & """" & t.TableName & "t"",""" & strKakaku.Trim & """" & vbCrLf
                        Case "area"     '面積
                            strKakaku = """b" & t.TableName & """,""" & strKakaku.Trim & """" & vbCrLf & """l" & t.TableName & """,""" & strKakaku.Trim & """" & vbCrLf
                        Case "room"     '部屋数
                            strKakaku = """" & t.TableName & "f"",""" & strKakaku.Trim & """" & vbCrLf
                        Case Else
                            strKakaku = """" & t.TableName & """,""" & strKakaku.Trim & """" & vbCrLf
                    End Select
                End If
                ' Lines accumulate in DsValues table order; the type line is put in front only
                ' after the loop.
                strLine &= strKakaku

                ' The option lists below walk t.Rows in stored order, not the clmValues order used
                ' for the CSV, and skip deleted rows by checking RowState themselves.
                Select Case t.TableName
                    Case "price"    '賃料
                        For Each dr1 As DataRow In t.Rows
                            If dr1.RowState <> DataRowState.Deleted Then    '削除扱いでなかったら
                                ' Separators go only between entries. strJutaku serves as the
                                ' marker for all four price lists because they grow together, so
                                ' none of them gets a leading or trailing CRLF.
                                If strJutaku <> "" Then
                                    strJutaku &= vbCrLf
                                    strJTJutaku &= vbCrLf
                                    strTKakaku &= vbCrLf
                                    strPTKakaku &= vbCrLf
                                End If
                                ' Each option carries a [[ %keyVALUE_sel% ]] marker that stays in
                                ' the written template. For value 5, the From list gets [[
                                ' %pricef5_sel% ]] and the To list gets [[ %pricet5_sel% ]], and
                                ' the label reads 5万円.
                                strJutaku &= "          <option value=""" & dr1.Item(0).ToString & """[[ %pricef" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "万円</option>"
                                strJTJutaku &= "          <option value=""" & dr1.Item(0).ToString & """[[ %pricet" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "万円</option>"
                                strTKakaku &= "                <option value=""" & dr1.Item(0).ToString & """[[ %pricef" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "万円</option>"
                                strPTKakaku &= "                <option value=""" & dr1.Item(0).ToString & """[[ %pricet" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "万円</option>"
                            End If
                        Next
                    Case "price_p"
                        For Each dr1 As DataRow In t.Rows
                            If dr1.RowState <> DataRowState.Deleted Then    '削除扱いでなかったら
                                If strPKakaku <> "" Then
                                    strPKakaku &= vbCrLf
                                    strPCKakaku &= vbCrLf
                                    strJPKakaku &= vbCrLf
                                    strTPKakaku &= vbCrLf
                                End If
                                ' Parking rent options carry their own price_pf/price_pt
                                ' selection markers.
                                strPKakaku &= "          <option value=""" & dr1.Item(0).ToString & """[[ %price_pf" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "万円</option>"
                                strPCKakaku &= "          <option value=""" & dr1.Item(0).ToString & """[[ %price_pt" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "万円</option>"
                                strJPKakaku &= "                <option value=""" & dr1.Item(0).ToString & """[[ %price_pf" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "万円</option>"
                                strTPKakaku &= "                <option value=""" & dr1.Item(0).ToString & """[[ %price_pt" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "万円</option>"
                            End If
                        Next
                    Case "area"     '面積
                        For Each dr1 As DataRow In t.Rows
                            If dr1.RowState <> DataRowState.Deleted Then    '削除扱いでなかったら
                                If strMen <> "" Then
                                    strMen &= vbCrLf
                                    strMenJ &= vbCrLf
                                End If
                                ' Area options use only the barea marker with an 以上 label; the
                                ' larea key written to the CSV gets no option list here.
                                strMen &= "          <option value=""" & dr1.Item(0).ToString & """[[ %barea" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "m&sup2以上</option>"
                                strMenJ &= "                <option value=""" & dr1.Item(0).ToString & """[[ %barea" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "m&sup2以上</option>"
                            End If
                        Next
                    Case "room"     '部屋数
                        For Each dr1 As DataRow In t.Rows
                            If dr1.RowState <> DataRowState.Deleted Then    '削除扱いでなかったら
                                If strRoom <> "" Then
                                    strRoom &= vbCrLf
                                    strRoomP &= vbCrLf
                                End If
                                ' Room options use the roomf marker, matching the single roomf key
                                ' written to the CSV.
                                strRoom &= "          <option value=""" & dr1.Item(0).ToString & """[[ %roomf" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "部屋以上</option>"
                                strRoomP &= "                <option value=""" & dr1.Item(0).ToString & """[[ %roomf" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "部屋以上</option>"
                            End If
                        Next
                    Case "old"      '築年数
                        For Each dr1 As DataRow In t.Rows
                            If dr1.RowState <> DataRowState.Deleted Then    '削除扱いでなかったら
                                If strNen <> "" Then
                                    strNen &= vbCrLf
                                    strPCNen &= vbCrLf
                                End If
                                ' Value 1 is labelled 新築 instead of "1年以内". It keeps the same
                                ' value and the old1_sel marker, so selection matching is
                                ' unchanged.
                                If dr1.Item(0).ToString = "1" Then          '築年数=1（「新築」文字を使用するため）は、以下の処理を行う
                                    strNen &= "          <option value=""1""[[ %old1_sel% ]]>新築</option>"
                                    strPCNen &= "                <option value=""1""[[ %old1_sel% ]]>新築</option>"
                                Else
                                    strNen &= "          <option value=""" & dr1.Item(0).ToString & """[[ %old" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "年以内</option>"
                                    strPCNen &= "                <option value=""" & dr1.Item(0).ToString & """[[ %old" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "年以内</option>"
                                End If
                            End If
                        Next
                    Case "walk"     '徒歩
                        ' Unlike the other lists, the walk markup is built whole here in three
                        ' layouts: a div block, a titled list and a table row. Each opens with a
                        ' -1 指定なし option, and every option line ends in CRLF. If DsValues has no
                        ' walk table, these strings stay empty and the placeholder is replaced
                        ' with nothing.
                        strWalkOption = "      <div class=""c01 under_line_dotted"">" & vbCrLf & _
                                            "        <p>徒歩</p>" & vbCrLf & _
                                            "        <select name=""walk"">" & vbCrLf & _
                                            "          <option value=""-1""[[ %walk-1_sel% ]]>指定なし</option>" & vbCrLf
                        strWalkOptionS = "  <div class=""st_titles""><span>徒歩</span></div>" & vbCrLf & _
                                            "  <ul>" & vbCrLf & _
                                            "    <li>" & vbCrLf & _
                                            "      <div class=""no_label"">" & vbCrLf & _
                                            "        <select name=""walk"">" & vbCrLf & _
                                            "          <option value=""-1""[[ %walk-1_sel% ]]>指定なし</option>" & vbCrLf
                        strWalkOptionP = "          <tr>" & vbCrLf & _
                                            "            <th>徒歩</th>" & vbCrLf & _
                                            "            <td>" & vbCrLf & _
                                            "              <select name=""walk"">" & vbCrLf & _
                                            "                <option value=""-1""[[ %walk-1_sel% ]]>指定なし</option>" & vbCrLf
                        ' A walk value of 10 becomes an option with value 10, marker walk10_sel
                        ' and the label 10分以内, added to all three layouts.
                        For Each dr1 As DataRow In t.Rows
                            If dr1.RowState <> DataRowState.Deleted Then    '削除扱いでなかったら
                                strWalkOption &= "          <option value=""" & dr1.Item(0).ToString & """[[ %walk" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "分以内</option>" & vbCrLf
                                strWalkOptionS &= "          <option value=""" & dr1.Item(0).ToString & """[[ %walk" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "分以内</option>" & vbCrLf
                                strWalkOptionP &= "                <option value=""" & dr1.Item(0).ToString & """[[ %walk" & dr1.Item(0).ToString & "_sel% ]]>" & dr1.Item(0).ToString & "分以内</option>" & vbCrLf
                            End If
                        Next
                        strWalkOption &= "        </select>" & vbCrLf & _
                                        "      </div>"     '賃料設定画面の徒歩設定の組み立て
                        strWalkOptionS &= "        </select>" & vbCrLf & _
                                        "      </div>" & vbCrLf & _
                                        "    </li>" & vbCrLf & _
                                        "  </ul>"     '賃料設定画面の徒歩設定の組み立て
                        strWalkOptionP &= "              </select>" & vbCrLf & _
                                        "            </td>" & vbCrLf & _
                                        "          </tr>"     '賃料設定画面の徒歩設定の組み立て
                End Select
            Next

            Dim strBlankOption As String = ""       '物件概要の賃料、部屋数（///）
            ' The same lists are spliced into three template sets with suffixes 0 to 2. Each pass
            ' reads from dyn\parts and writes the filled copy under dyn\work, so the source
            ' templates keep their placeholders for the next save.
            For i As Integer = 0 To 2
                strBlankOption = cEnc.FileRead(gPath & "dyn\parts\left_cond_base_set" & i & ".txt", False)
                strBlankOption = Replace(strBlankOption, "[[ %賃料リストFrom% ]]", strJutaku)
                strBlankOption = Replace(strBlankOption, "[[ %賃料リストTo% ]]", strJTJutaku)
                strBlankOption = Replace(strBlankOption, "[[ %賃料(駐車場)リストFrom% ]]", strPKakaku)
                strBlankOption = Replace(strBlankOption, "[[ %賃料(駐車場)リストTo% ]]", strPCKakaku)
                strBlankOption = Replace(strBlankOption, "[[ %面積リスト% ]]", strMen)
                strBlankOption = Replace(strBlankOption, "[[ %部屋数リスト% ]]", strRoom)
                strBlankOption = Replace(strBlankOption, "[[ %築年数リスト% ]]", strNen)
                ' When AreaMode is True, the walk placeholder is removed instead of filled, and
                ' the same check is repeated for all three templates.
                If AreaMode = False Then
                    strBlankOption = Replace(strBlankOption, "[[ %徒歩リスト% ]]", strWalkOption)
                Else
                    strBlankOption = Replace(strBlankOption, "[[ %徒歩リスト% ]]", "")
                End If
                ' The left and right templates are written to the p folder, and the cond_set
                ' template to the s folder.
                cEnc.FileWrite(gPath & "dyn\work\p\parts\left_cond_base_set" & i & ".txt", strBlankOption, False)    '完成形を、分解前パーツに記録　※PC版パーツの完成版

                strBlankOption = cEnc.FileRead(gPath & "dyn\parts\cond_set" & i & ".txt", False)
                strBlankOption = Replace(strBlankOption, "[[ %賃料リストFrom% ]]", strJutaku)
                strBlankOption = Replace(strBlankOption, "[[ %賃料リストTo% ]]", strJTJutaku)
                strBlankOption = Replace(strBlankOption, "[[ %賃料(駐車場)リストFrom% ]]", strPKakaku)
                strBlankOption = Replace(strBlankOption, "[[ %賃料(駐車場)リストTo% ]]", strPCKakaku)
                strBlankOption = Replace(strBlankOption, "[[ %面積リスト% ]]", strMen)
                strBlankOption = Replace(strBlankOption, "[[ %部屋数リスト% ]]", strRoom)
                strBlankOption = Replace(strBlankOption, "[[ %築年数リスト% ]]", strNen)
                If AreaMode = False Then
                    strBlankOption = Replace(strBlankOption, "[[ %徒歩リスト% ]]", strWalkOptionS)
                Else
                    strBlankOption = Replace(strBlankOption, "[[ %徒歩リスト% ]]", "")
                End If
                cEnc.FileWrite(gPath & "dyn\work\s\parts\cond_set" & i & ".txt", strBlankOption, False)    '完成形を、分解前パーツに記録　※パーツの完成版

                ' The right template gets the 16-space lists. Its price From and To placeholders
                ' take the pricef and pricet lists, and its parking placeholders take the price_pf
                ' and price_pt lists, the same marker mapping as the left template.
                strBlankOption = cEnc.FileRead(gPath & "dyn\parts\right_cond_base_set" & i & ".txt", False)
                strBlankOption = Replace(strBlankOption, "[[ %賃料リストFrom% ]]", strTKakaku)
                strBlankOption = Replace(strBlankOption, "[[ %賃料リストTo% ]]", strPTKakaku)
                strBlankOption = Replace(strBlankOption, "[[ %賃料(駐車場)リストFrom% ]]", strJPKakaku)
                strBlankOption = Replace(strBlankOption, "[[ %賃料(駐車場)リストTo% ]]", strTPKakaku)
                strBlankOption = Replace(strBlankOption, "[[ %面積リスト% ]]", strMenJ)
                strBlankOption = Replace(strBlankOption, "[[ %部屋数リスト% ]]", strRoomP)
                strBlankOption = Replace(strBlankOption, "[[ %築年数リスト% ]]", strPCNen)
                If AreaMode = False Then
                    strBlankOption = Replace(strBlankOption, "[[ %徒歩リスト% ]]", strWalkOptionP)
                Else
                    strBlankOption = Replace(strBlankOption, "[[ %徒歩リスト% ]]", "")
                End If
                cEnc.FileWrite(gPath & "dyn\work\p\parts\right_cond_base_set" & i & ".txt", strBlankOption, False)    '完成形を、分解前パーツに記録　※パーツの完成版

            Next

            '選択されたリストを上部に追加する
            '先頭の「sb」と種別分を追加する
            strLine = strSyubetu & strLine
            '記録
            cEnc.FileWrite(gPath & "dyn\work\p\settings\cond_base_settings.csv", strLine, False)

            ' Changes are committed only here. Any failed read or write above jumps to Catch
            ' first, which leaves DsValues with its added, changed and deleted rows still pending.
            DsValues.AcceptChanges()

        Catch ex As Exception
            ' The error is logged with the method name and rethrown for the caller to handle.
            cLog.WriteLog("【エラー】【fSave2】" & ex.Message)
            Throw ex
        End Try
    End Sub

    '******************************************************************************
    '機能：初期表示
    '引数：なし
    '戻値：なし
    '機能説明：
    '備考：
    '******************************************************************************
    Private Sub fSet3()
        Dim cn As System.Data.OleDb.OleDbConnection
        ' If no radio button is checked, the grids start on type 0.
        Dim syubetu As Integer = 0  'ラジオボタンから選択された種別を入れる

        If rdbSyubetu1.Checked = True Then
            syubetu = 0
        ElseIf rdbSyubetu2.Checked = True Then
            syubetu = 1
        ElseIf rdbSyubetu3.Checked = True Then
            syubetu = 2
        End If
        cn = Nothing
        ' The connection is opened outside Try, and Finally closes it whatever happens inside.
        cn = clsDB.OpenDB(False)
        Try
            ' Category tables are added in type order and named "0" to "2", so each table's index
            ' and name both equal its type number, which GridSet relies on when it rebinds by
            ' index. Adding a table whose name already exists throws, so DsCategory, DsToku and
            ' DsTrait must start empty.
            For i As Integer = 0 To 2
                Dim dt As DataTable
                dt = Nothing
                dt = clsDB.GetDataFromSql(cn, "SELECT * FROM Category WHERE Syubetu = " & i & " ORDER BY Sort_no ASC")
                dt.TableName = i.ToString
                DsCategory.Tables.Add(dt)
            Next

            grdCategory.AutoGenerateColumns = False
            ' Columns are mapped by name after binding because automatic column generation is off.
            ' The named designer columns must exist, or the lookups fail.
            grdCategory.DataSource = DsCategory.Tables(syubetu)
            grdCategory.Columns("clmCategory_no").DataPropertyName = "Category_no"
            grdCategory.Columns("clmCategoryName").DataPropertyName = "Category_name"
            grdCategory.Columns("clmCategory_no").Visible = False

            ' Feature master tables follow the same naming as the categories, with one table per
            ' type ordered by 表示順番.
            For i As Integer = 0 To 2
                Dim tdt As DataTable
                tdt = Nothing
                tdt = clsDB.GetDataFromSql(cn, "SELECT * FROM 特色マスタ WHERE 種別番号 = " & i & " ORDER BY 表示順番 ASC")
                tdt.TableName = i.ToString
                DsToku.Tables.Add(tdt)
            Next

            grdTokusyoku.AutoGenerateColumns = False
            grdTokusyoku.DataSource = DsToku.Tables(syubetu)
            grdTokusyoku.Columns("clmTokusyoku_id").DataPropertyName = "ID"
            grdTokusyoku.Columns("clmTokusyoku_no").DataPropertyName = "特色No"
            grdTokusyoku.Columns("clmTokusyokuName").DataPropertyName = "特色名称"
            grdTokusyoku.Columns("clmSort_no").DataPropertyName = "表示順番"
            grdTokusyoku.Columns("clmTokusyoku_no").Visible = False
            grdTokusyoku.Columns("clmSort_no").Visible = False

            ' Trait rows whose Origin_no matches no 特色マスタ ID are deleted from the database before
            ' the trait tables are read. This drops orphans that the inner join below would hide
            ' anyway.
            clsDB.UpdateData(cn, "DELETE FROM Trait WHERE NOT EXISTS (SELECT * FROM 特色マスタ WHERE Trait.Origin_no = 特色マスタ.ID)", Nothing, False)

            'テーブルごと分ける
            For i As Integer = 0 To 2
                ' One trait table is loaded per category and named "type-position". The position
                ' is the category's row index in Sort_no order, not its Category_no, so the third
                ' category of type 1 gives table "1-2".
                For j As Integer = 0 To DsCategory.Tables(i).Rows.Count - 1
                    Dim tdt As DataTable
                    tdt = Nothing
                    tdt = clsDB.GetDataFromSql(cn, "SELECT Trait.*, 特色マスタ.* FROM Trait INNER JOIN 特色マスタ ON Trait.Origin_no = 特色マスタ.ID WHERE Syubetu = " & i & " AND Category_no = " & DsCategory.Tables(i).Rows(j).Item("Category_no").ToString & " ORDER BY Sort_no ASC")
                    tdt.TableName = i & "-" & j
                    DsTrait.Tables.Add(tdt)
                Next
            Next

            grdTrait.AutoGenerateColumns = False
            ' The trait grid opens on the first category of the selected type. If that type has no
            ' categories, no "type-0" table exists and the name lookup yields Nothing.
            grdTrait.DataSource = DsTrait.Tables(syubetu & "-0")
            grdTrait.Columns("clmTrait_no").DataPropertyName = "Origin_no"
            grdTrait.Columns("clmTokuName").DataPropertyName = "特色名称"
            grdTrait.Columns("clmShowName").DataPropertyName = "Trait_name"
            grdTrait.Columns("clmTraitSort_no").DataPropertyName = "Sort_no"
            grdTrait.Columns("clmTrait_no").Visible = False
            grdTrait.Columns("clmTraitSort_no").Visible = False

            ' GridColorChange runs only after all three grids are bound.
            GridColorChange()

        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet3】" & ex.Message)
            Throw ex
        Finally
            clsDB.CloseDB(cn)
        End Try
    End Sub

    '******************************************************************************
    '機能：特色と特色カテゴリテーブル表示
    '機能説明：掲載種別（不動産会社様）の選択に応じて表示するデータを種別ごとに表示
    '引数：arg 種別
    '戻値：なし
    '備考：
    '******************************************************************************
    Private Sub GridSet(ByVal arg As Integer)
        Try
            ' The category grid is rebound with Loading forced to False and then restored to True,
            ' so code run during this rebind sees Loading as False. When Loading is already False,
            ' the rebind happens directly. The feature grid is rebound afterwards, and the trait
            ' grid stays on its current table.
            If Loading = True Then
                Loading = False
                grdCategory.DataSource = DsCategory.Tables(arg)
                Loading = True
            Else
                grdCategory.DataSource = DsCategory.Tables(arg)

            End If
            grdTokusyoku.DataSource = DsToku.Tables(arg)
            GridColorChange()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【GridSet】" & ex.Message)
            Throw ex
        End Try
    End Sub

    '******************************************************************************
    '機能：ラジオボタン押下時のグリッド表示
    '機能説明：ラジオボタンが押された瞬間の処理
    '引数：なし
    '戻値：なし
    '備考：
    '******************************************************************************
    Private Sub rdbSyubetu1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSyubetu1.CheckedChanged
        Try
            ' Switching type raises CheckedChanged on both the button being cleared and the button
            ' being set; only the newly checked one calls GridSet. Loading is held True meanwhile,
            ' so a nested change event does nothing. Errors are logged and shown in a message box
            ' rather than rethrown.
            If Loading = False Then
                Loading = True
                If rdbSyubetu1.Checked = True Then GridSet(0)
                Loading = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbSyubetu1_CheckedChanged】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' Same guard and flow as the first handler, rebinding to type 1.
    ''' </summary>
    Private Sub rdbSyubetu2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSyubetu2.CheckedChanged
        Try
            If Loading = False Then
                Loading = True
                If rdbSyubetu2.Checked = True Then GridSet(1)
                Loading = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbSyubetu2_CheckedChanged】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' Same guard and flow as the first handler, rebinding to type 2.
    ''' </summary>
    Private Sub rdbSyubetu3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSyubetu3.CheckedChanged
        Try
            If Loading = False Then
                Loading = True
                If rdbSyubetu3.Checked = True Then GridSet(2)
                Loading = False
            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbSyubetu3_CheckedChanged】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

#End Region '関数定義 --------------------------------------------------------------------
End Class
