' Sets up, previews and saves the smartphone list layout on the design form for three property
' types, chosen by radio buttons with indexes 0, 1 and 2. fSet13 loads or builds the item dataset
' and the title table, binds the grid and fills the per-type item choice lists. The item dataset
' holds one table per type, each with four rows of four label/item column pairs; the title table
' holds one row per type. Switching type rebinds the grid to that type's table and refreshes the
' browser preview, which BrowserReLoad13 builds through CreateListSMF and ReplaceListSMF. fSave13
' writes both datasets to XML and regenerates the per-type parts files with the same tag
' replacement, while the ListTitleChanging and Loading flags stop control updates made in code
' from being written back or reloading the preview.
Imports C7.cConst
Imports C7.cMember
Imports C7.cEncryption
Imports C7.cLog
Imports System.Xml
Imports System.IO
Imports EM.Common.cIniFile
Imports EM.Common.cError
Imports C7

Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form


#Region "スマートフォンリスト"

    ''' <summary>
    ''' スマートフォンリスト設定のフォーム立ち上げ時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fSet13()

        Dim dtParts As DataTable

        Try
            ' Older design-state data may lack this column. Adding it with "True" turns header
            ' sync on by default, and a value already saved is kept as is. Row 0 of the state
            ' table must already exist.
            If Me.DsDesignState.Tables(Me.DesignState).Columns("headsync_smf") Is Nothing Then
                Me.DsDesignState.Tables(Me.DesignState).Columns.Add("headsync_smf", Type.GetType("System.String"))
                Me.DsDesignState.Tables(Me.DesignState).Rows(0).Item("headsync_smf") = "True"
            End If
            ' VB converts the stored string to Boolean on assignment, so the column must hold text
            ' such as "True" or "False".
            Me.chkSyncHead3.Checked = Me.DsDesignState.Tables(Me.DesignState).Rows(0).Item("headsync_smf").ToString

            ' The change handler does nothing while Loading is set; otherwise checking this button
            ' would also rebuild the preview here.
            Me.rdbItemSyubetuS1.Checked = True

            ' The grid columns are predefined and mapped by name below, so auto-generation is off
            ' to avoid a second set of columns.
            Me.grdListItemSMF.AutoGenerateColumns = False

            ' A saved file restores the user's layout; otherwise three default tables are built,
            ' one per type.
            If File.Exists(gPath & "dyn\ListItemSMF.xml") Then
                Me.DsListItemSMF.ReadXml(gPath & "dyn\ListItemSMF.xml")
            Else
                Me.DsListItemSMF.DataSetName = Me.ListItemSMF
                Me.InitItemTableSMF()
            End If
            ' Runs on both the loaded and the built dataset; fSave13 pairs AnyToFreeOdd with
            ' FreeToAny around the write.
            FreeToAny(Me.DsListItemSMF)
            ' Table 0 matches the first radio button checked above.
            Me.grdListItemSMF.DataSource = Me.DsListItemSMF.Tables(0)

            ' Each grid column is bound to the DataTable column of the same name, so these names
            ' must match those created in InitItemTableSMF or stored in the XML.
            Me.grdListItemSMF.Columns("smfListName1").DataPropertyName = "smfListName1"
            Me.grdListItemSMF.Columns("smfListItem1").DataPropertyName = "smfListItem1"
            Me.grdListItemSMF.Columns("smfListName2").DataPropertyName = "smfListName2"
            Me.grdListItemSMF.Columns("smfListItem2").DataPropertyName = "smfListItem2"
            Me.grdListItemSMF.Columns("smfListName3").DataPropertyName = "smfListName3"
            Me.grdListItemSMF.Columns("smfListItem3").DataPropertyName = "smfListItem3"
            Me.grdListItemSMF.Columns("smfListName4").DataPropertyName = "smfListName4"
            Me.grdListItemSMF.Columns("smfListItem4").DataPropertyName = "smfListItem4"

            Me.grdListItemSMF.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue

            ' The choice lists must exist before ItemColumnSet reads them.
            Me.CreateItemArrayListSMF()

            ' Passes the whole array with type index 0; the type change handler makes the same
            ' call with the newly selected index.
            Me.ItemColumnSet(Me.grdListItemSMF, arrListItemSMF, "smfListItem", 4, 0)

            '一覧タイトルDataTable
            If File.Exists(gPath & "dyn\ListTitleSMF.xml") Then
                Me.DsListTitleSMF.ReadXml(gPath & "dyn\ListTitleSMF.xml")
            Else
                ' The default titles hold one row per type in radio order, so the row index equals
                ' the type index used by ReplaceListSMF and the handlers. All three start with
                ' empty name text.
                dtParts = New DataTable
                dtParts.TableName = Me.ListTitleSMF
                dtParts.Columns.Add("name")
                dtParts.Columns.Add("item")
                dtParts.Rows.Add(New Object() {"", "物件名"})
                dtParts.Rows.Add(New Object() {"", "物件名"})
                '09/06/04 間取を選択したくない要望があったため、住所1を入れておく
                dtParts.Rows.Add(New Object() {"", "住所1"})
                Me.DsListTitleSMF.Tables.Add(dtParts)
            End If
            ' Set while the controls are filled so their change handlers do not write the same
            ' values back into the table.
            Me.ListTitleChanging = True
            Me.txtListTitleSMF.Text = Me.DsListTitleSMF.Tables(0).Rows(0).Item("name").ToString
            Me.cmbListTitleSMF.Text = Me.DsListTitleSMF.Tables(0).Rows(0).Item("item").ToString
            Me.ListTitleChanging = False

        Catch ex As Exception
            ' Logged with the method name and then rethrown, so the caller decides how to report
            ' the failure.
            cLog.WriteLog("【エラー】【fSet13】" + ex.Message)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' スマートフォン一覧の表設定用初期テーブルを作成する.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitItemTableSMF()

        Dim dtParts As DataTable

        Try
            ' Builds one table per type, with suffix 0 to 2, in type order, so the table index
            ' used by ReplaceListSMF equals the radio index.
            For i As Integer = 0 To 2

                dtParts = New DataTable
                dtParts.TableName = Me.ListItemSMF + CStr(i)
                ' Four pairs of columns. The Name columns hold literal text inserted as is, and
                ' the Item columns hold item keys that ReplaceListSMF passes through
                ' FixedKeyDecorate. That split depends on this column order.
                dtParts.Columns.Add("smfListName1")
                dtParts.Columns.Add("smfListItem1")
                dtParts.Columns.Add("smfListName2")
                dtParts.Columns.Add("smfListItem2")
                dtParts.Columns.Add("smfListName3")
                dtParts.Columns.Add("smfListItem3")
                dtParts.Columns.Add("smfListName4")
                dtParts.Columns.Add("smfListItem4")

                Select Case i

                    Case 0  ' 賃貸
                        dtParts.Rows.Add(New Object() {"賃料：", "賃料", "", "", "", "", "", ""})
                        dtParts.Rows.Add(New Object() {"間取：", "間取", "　面積：", "面積㎡", "", "", "", ""})
                        dtParts.Rows.Add(New Object() {"築年月：", "西暦築年月", "", "", "", "", "", ""})
                        dtParts.Rows.Add(New Object() {"", "沿線", "・", "駅名", "：", "経路", "", ""})

                    Case 1  ' 売買
                        dtParts.Rows.Add(New Object() {"賃料：", "賃料", "", "", "", "", "", ""})
                        dtParts.Rows.Add(New Object() {"建物構造：", "建物構造", "　面積：", "面積㎡", "", "", "", ""})
                        dtParts.Rows.Add(New Object() {"築年月：", "西暦築年月", "", "", "", "", "", ""})
                        dtParts.Rows.Add(New Object() {"", "沿線", "・", "駅名", "：", "経路", "", ""})

                    Case 2  ' 物件
                        dtParts.Rows.Add(New Object() {"賃料：", "賃料", "", "", "", "", "", ""})
                        dtParts.Rows.Add(New Object() {"タイプ：", "タイプ", "", "", "", "", "", ""})
                        dtParts.Rows.Add(New Object() {"構造：", "建物構造", "", "", "", "", "", ""})
                        dtParts.Rows.Add(New Object() {"", "沿線", "・", "駅名", "：", "経路", "", ""})

                End Select

                ' Tables are added in loop order, which ReplaceListSMF relies on when it picks
                ' Tables(tar).
                Me.DsListItemSMF.Tables.Add(dtParts)

            Next

        Catch ex As Exception
            cLog.WriteLog("【エラー】【InitItemTableSMF】" + ex.Message)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' スマートフォン一覧表示項目ListのArrayListを設定する.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateItemArrayListSMF()

        Dim bChin As Boolean = False    ' 賃貸一覧用の項目か
        Dim bKai As Boolean = False     ' 賃貸(事業用)一覧用の項目か
        Dim bTyu As Boolean = False     ' 駐車場一覧用の項目か

        Try
            ' One list per type, stored at the matching index of arrListItemSMF, which must
            ' already hold at least three slots.
            For intTar As Integer = 0 To 2

                ' Reset on each pass so only the current type's flag is true.
                bChin = False   ' 賃貸一覧用の項目か
                bKai = False   ' 賃貸(事業用)一覧用の項目か
                bTyu = False   ' 駐車場一覧用の項目か

                Select Case intTar

                    Case 0  ' 賃貸
                        bChin = True
                    Case 1  ' 賃貸(事業用)
                        bKai = True
                    Case 2  ' 駐車場
                        bTyu = True

                End Select

                ' A fresh list each time, so calling the method again replaces the entries instead
                ' of appending to them.
                Me.arrListItemSMF(intTar) = New ArrayList

                ' The empty entry gives an item cell an empty choice, which ReplaceListSMF renders
                ' as empty text.
                Me.arrListItemSMF(intTar).Add("")
                Me.arrListItemSMF(intTar).Add("物件画像")
                Me.arrListItemSMF(intTar).Add("賃料")
                ' Type-specific rent entry; exactly one of these three is added to each list.
                If bChin Then Me.arrListItemSMF(intTar).Add("賃料(居住用)")
                If bKai Then Me.arrListItemSMF(intTar).Add("賃料(事業用)")
                If bTyu Then Me.arrListItemSMF(intTar).Add("賃料(駐車場)")
                Me.arrListItemSMF(intTar).Add("物件番号")
                Me.arrListItemSMF(intTar).Add("物件コード")
                Me.arrListItemSMF(intTar).Add("タイプ")
                Me.arrListItemSMF(intTar).Add("選択経路")
                Me.arrListItemSMF(intTar).Add("選択沿線")
                Me.arrListItemSMF(intTar).Add("選択駅")
                Me.arrListItemSMF(intTar).Add("選択駅バス")
                Me.arrListItemSMF(intTar).Add("選択駅徒歩")
                Me.arrListItemSMF(intTar).Add("選択駅距離")
                Me.arrListItemSMF(intTar).Add("経路")
                Me.arrListItemSMF(intTar).Add("経路2")
                Me.arrListItemSMF(intTar).Add("経路3")
                Me.arrListItemSMF(intTar).Add("沿線")
                Me.arrListItemSMF(intTar).Add("駅名")
                Me.arrListItemSMF(intTar).Add("バス")
                Me.arrListItemSMF(intTar).Add("徒歩")
                Me.arrListItemSMF(intTar).Add("距離")
                Me.arrListItemSMF(intTar).Add("沿線2")
                Me.arrListItemSMF(intTar).Add("駅名2")
                Me.arrListItemSMF(intTar).Add("バス2")
                Me.arrListItemSMF(intTar).Add("徒歩2")
                Me.arrListItemSMF(intTar).Add("距離2")
                Me.arrListItemSMF(intTar).Add("沿線3")
                Me.arrListItemSMF(intTar).Add("駅名3")
                Me.arrListItemSMF(intTar).Add("バス3")
                Me.arrListItemSMF(intTar).Add("徒歩3")
                Me.arrListItemSMF(intTar).Add("距離3")
                Me.arrListItemSMF(intTar).Add("共益費_管理費")
                Me.arrListItemSMF(intTar).Add("礼金")
                '09/12/02 敷引、敷金/保証金、敷金、保証金を追加
                Me.arrListItemSMF(intTar).Add("敷金/保証金")
                Me.arrListItemSMF(intTar).Add("敷金")
                Me.arrListItemSMF(intTar).Add("保証金")
                Me.arrListItemSMF(intTar).Add("敷引_償却")
                '09/02/25 入居時費用を追加
                Me.arrListItemSMF(intTar).Add("入居費用")
                ' How the flags shape the lists: type 2 gets 区画番号, 総区画数 and the vehicle size
                ' items, but no 坪賃料, 号室, build-date, floor or parking entries. Only type 1 gets
                ' 坪管理費 and 階/階迄, and it alone lacks the school districts.
                If bTyu = False Then Me.arrListItemSMF(intTar).Add("坪賃料")
                If bKai Then Me.arrListItemSMF(intTar).Add("坪管理費")
                Me.arrListItemSMF(intTar).Add("物件名")
                Me.arrListItemSMF(intTar).Add("物件名フリガナ")
                If bTyu = False Then Me.arrListItemSMF(intTar).Add("号室")
                If bTyu Then Me.arrListItemSMF(intTar).Add("区画番号")
                If bChin Then
                    Me.arrListItemSMF(intTar).Add("部屋数")
                    Me.arrListItemSMF(intTar).Add("間取")
                    Me.arrListItemSMF(intTar).Add("間取詳細")
                    Me.arrListItemSMF(intTar).Add("方向")
                End If
                Me.arrListItemSMF(intTar).Add("住所1")
                Me.arrListItemSMF(intTar).Add("住所2")
                If bTyu = False Then
                    Me.arrListItemSMF(intTar).Add("西暦築年月")
                    Me.arrListItemSMF(intTar).Add("築年数")
                End If
                Me.arrListItemSMF(intTar).Add("現況")
                If bChin Then
                    Me.arrListItemSMF(intTar).Add("階/階建")
                End If
                If bKai Then
                    Me.arrListItemSMF(intTar).Add("階/階迄")
                End If
                If bTyu = False Then
                    Me.arrListItemSMF(intTar).Add("階建")
                    Me.arrListItemSMF(intTar).Add("駐車場")
                    Me.arrListItemSMF(intTar).Add("駐車場月額")
                End If
                Me.arrListItemSMF(intTar).Add("面積㎡")
                Me.arrListItemSMF(intTar).Add("面積(坪)")
                Me.arrListItemSMF(intTar).Add("建物構造")
                If bTyu Then
                    Me.arrListItemSMF(intTar).Add("車長")
                    Me.arrListItemSMF(intTar).Add("車幅")
                    Me.arrListItemSMF(intTar).Add("車高")
                    Me.arrListItemSMF(intTar).Add("重量")
                End If
                Me.arrListItemSMF(intTar).Add("契約期間")
                Me.arrListItemSMF(intTar).Add("更新")
                Me.arrListItemSMF(intTar).Add("更新料")
                If bChin Then Me.arrListItemSMF(intTar).Add("棟総戸数")
                If bTyu Then Me.arrListItemSMF(intTar).Add("総区画数")
                Me.arrListItemSMF(intTar).Add("登録日")
                Me.arrListItemSMF(intTar).Add("確認日")
                Me.arrListItemSMF(intTar).Add("確認予定日")
                Me.arrListItemSMF(intTar).Add("特色")
                If bKai = False Then
                    Me.arrListItemSMF(intTar).Add("小学校区")
                    Me.arrListItemSMF(intTar).Add("中学校区")
                End If
                Me.arrListItemSMF(intTar).Add("取引態様")
                Me.arrListItemSMF(intTar).Add("仲介手数料")
                Me.arrListItemSMF(intTar).Add("仲介手数料単位")
                Me.arrListItemSMF(intTar).Add("メモ")
                Me.arrListItemSMF(intTar).Add("バス停種別")
                Me.arrListItemSMF(intTar).Add("バス停名")
                Me.arrListItemSMF(intTar).Add("バス停手段")
                Me.arrListItemSMF(intTar).Add("バス停時間")
                Me.arrListItemSMF(intTar).Add("最寄施設距離")
                Me.arrListItemSMF(intTar).Add("Webコメント")
                Me.arrListItemSMF(intTar).Add("携帯Webコメント")
                ' These entries come from form members, so they hold whatever text those members
                ' have when the list is built.
                Me.arrListItemSMF(intTar).Add(Me.FreeName1)
                Me.arrListItemSMF(intTar).Add(Me.FreeName2)
                Me.arrListItemSMF(intTar).Add(Me.FreeName3)
                Me.arrListItemSMF(intTar).Add("フリーテキスト")
                Me.arrListItemSMF(intTar).Add("区分")

                Me.arrListItemSMF(intTar).Add("火災保険")
                Me.arrListItemSMF(intTar).Add("火災保険料")
                Me.arrListItemSMF(intTar).Add("保険期間")

                '09/04/24 諸費用項目を追加
                Me.arrListItemSMF(intTar).Add("諸費用名1")
                Me.arrListItemSMF(intTar).Add("諸費用額1")
                Me.arrListItemSMF(intTar).Add("諸費用名2")
                Me.arrListItemSMF(intTar).Add("諸費用額2")
                Me.arrListItemSMF(intTar).Add("諸費用名3")
                Me.arrListItemSMF(intTar).Add("諸費用額3")
                Me.arrListItemSMF(intTar).Add("諸費用名4")
                Me.arrListItemSMF(intTar).Add("諸費用額4")

            Next

        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateItemArrayListSMF】" + ex.Message)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' スマートフォン一覧用html文字列を作成する.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateListSMF() As String

        Dim strWork As String = ""
        Dim strEach As String = ""
        Dim intSyumoku As Integer = 0   ' 種目(0=賃貸,1=事業用,2=駐車場)

        Try
            '一覧html取得
            strWork = cEnc.FileRead(gPath & "dyn\parts\eki_info_s.txt", False)

            ' Select Case True takes the first checked button; if none is checked, the type stays
            ' 0.
            Select Case True
                Case rdbItemSyubetuS1.Checked   ' 賃貸
                    intSyumoku = 0
                Case rdbItemSyubetuS2.Checked   ' 売買
                    intSyumoku = 1
                Case rdbItemSyubetuS3.Checked   ' 駐車場
                    intSyumoku = 2
            End Select
            ' op is False for the preview; the saved parts files are built with True.
            strWork = ReplaceListSMF(strWork, intSyumoku, False)

            '残ったタグを消す
            strWork = Replace(strWork, "[[ %Detail_Link% ]]", "")
            strWork = Replace(strWork, "[[ %タイプ% ]]", "XXXXXXXX")
            strWork = Replace(strWork, "[[ %沿線% ]]", "XXXXXXXX")
            strWork = Replace(strWork, "[[ %駅名% ]]", "XXXXXXXX")
            strWork = Replace(strWork, "[[ %部屋数% ]]", "XXXXXXXX")
            strWork = Replace(strWork, "[[ %間取% ]]", "XXXXXXXX")
            strWork = Replace(strWork, "[[ %物件画像% ]]", "<img src=""./images/now_printing.png"" style=""width: 80px; height: 60px;"" alt=""物件写真"" title=""物件写真"">")
            '矢印
            strWork = Replace(strWork, "[[ %Arrow_Class% ]]", "link_arrow")
            strWork = Replace(strWork, "[[ %物件状態% ]]", "")

            Return strWork

        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateListSMF】" + ex.Message)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' 指定タイプのスマートフォン一覧htmlを作成して返す.
    ''' </summary>
    ''' <param name="text"></param>
    ''' <param name="tar"></param>
    ''' <param name="op"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReplaceListSMF(ByVal text As String, ByVal tar As Integer, ByVal op As Boolean) As String

        Dim strWork As String = text
        Dim strEach As String = ""
        Dim i, j As Integer

        Try

            '一覧タイトル
            If Me.DsListTitleSMF.Tables(0).Rows(tar).Item("name").ToString = "" And Me.DsListTitleSMF.Tables(0).Rows(tar).Item("item").ToString = "" Then

            Else
                If Me.DsListTitleSMF.Tables(0).Rows(tar).Item("name").ToString <> "" Then

                    strEach = Me.DsListTitleSMF.Tables(0).Rows(tar).Item("name").ToString

                End If
                If Me.DsListTitleSMF.Tables(0).Rows(tar).Item("item").ToString <> "" Then

                    strEach &= Me.FixedKeyDecorate(Me.DsListTitleSMF.Tables(0).Rows(tar).Item("item").ToString, modes.smf_list, op)

                End If
            End If

            strWork = Replace(strWork, "[[ %List_Title% ]]", strEach)
            strEach = ""

            '項目
            For i = 0 To Me.DsListItemSMF.Tables(tar).Rows.Count - 1

                For j = 0 To Me.DsListItemSMF.Tables(tar).Columns.Count - 1

                    If Me.DsListItemSMF.Tables(tar).Rows(i).Item(j).ToString <> "" Then

                        ' Zero-based columns 1, 3, 5 and 7 are the Item columns and are decorated;
                        ' the Name columns are inserted literally.
                        If j = 1 Or j = 3 Or j = 5 Or j = 7 Then

                            strEach = Me.FixedKeyDecorate(Me.DsListItemSMF.Tables(tar).Rows(i).Item(j).ToString, modes.smf_list, op)

                        Else

                            strEach = Me.DsListItemSMF.Tables(tar).Rows(i).Item(j).ToString

                        End If

                    Else

                        strEach = ""

                    End If

                    strWork = Replace(strWork, "[[ %Item" & CStr(i + 1) & "-" & CStr(j + 1) & "% ]]", strEach)

                Next

            Next

            Return strWork

        Catch ex As Exception
            cLog.WriteLog("【エラー】【ReplaceListSMF】" + ex.Message)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Handles all three buttons. CheckedChanged fires both for the button being unchecked and for
    ''' the one being checked, so one switch can run the body more than once. Select Case True
    ''' always reads the button that is checked when the handler runs.
    ''' </summary>
    Private Sub rdbItemSyubetuS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbItemSyubetuS1.CheckedChanged, rdbItemSyubetuS2.CheckedChanged, rdbItemSyubetuS3.CheckedChanged

        Dim intTar As Integer = 0

        Try
            ' Skipped while Loading is set, so setup code can check a button without rebuilding
            ' the preview.
            If Not Me.Loading Then

                Select Case True
                    Case Me.rdbItemSyubetuS1.Checked   ' 賃貸
                        intTar = 0
                    Case Me.rdbItemSyubetuS2.Checked   ' 売買
                        intTar = 1
                    Case Me.rdbItemSyubetuS3.Checked   ' 駐車場
                        intTar = 2
                End Select

                ' The grid is rebound to the type's own table, so edits go straight into that
                ' table and nothing has to be copied when switching back.
                Me.grdListItemSMF.DataSource = Me.DsListItemSMF.Tables(intTar)
                Me.ItemColumnSet(Me.grdListItemSMF, Me.arrListItemSMF, "smfListItem", 4, intTar)
                '一覧タイトル
                Me.ListTitleChanging = True
                Me.txtListTitleSMF.Text = Me.DsListTitleSMF.Tables(0).Rows(intTar).Item("name").ToString
                Me.cmbListTitleSMF.Text = Me.DsListTitleSMF.Tables(0).Rows(intTar).Item("item").ToString
                Me.ListTitleChanging = False

                ' The preview is rebuilt after the grid and title controls are switched, so it
                ' shows the new type.
                Me.BrowserReLoad13()

            End If

        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbItemSyubetuS_CheckedChanged】" + ex.Message)
            ' As an event handler it reports the error to the user instead of rethrowing.
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try

    End Sub

    ''' <summary>
    ''' スマートフォン一覧のプレビュー画面にhtmlを反映する.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BrowserReLoad13()

        Dim strWork As String = ""

        Try
            ' The template is read from one path and the result is written to another, so the [[
            ' %list_item% ]] tag survives for the next reload.
            strWork = cEnc.FileRead(gPath & "dyn\work\smf_list.html", False)

            '一覧項目
            strWork = Replace(strWork, "[[ %list_item% ]]", Me.CreateListSMF)

            cEnc.FileWrite(gPath & "dyn\work\s\smf_list.html", strWork, False)

            ' The browser loads the file just written, so the write must finish before navigating.
            Me.wbMain.Navigate(gPath & "dyn\work\s\smf_list.html")

            Me.grdListItemSMF.Focus()

        Catch ex As Exception
            cLog.WriteLog("【エラー】【BrowserReLoad13】" + ex.Message)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' スマートフォン一覧のデータを保存する.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fSave13()

        Try
            ' Pushes a cell that is still being edited into the DataTable; without this the last
            ' edit would be missing from the file.
            Me.grdListItemSMF.CommitEdit(DataGridViewDataErrorContexts.Commit)

            ' AnyToFreeOdd runs before the write and FreeToAny runs in Finally. The in-memory
            ' dataset is therefore returned to the form the grid uses even if writing or part
            ' generation fails.
            Me.AnyToFreeOdd(Me.DsListItemSMF)
            Try
                ' WriteSchema stores the column definitions, so ReadXml in fSet13 rebuilds all
                ' three tables with all their columns even when cells are empty.
                Me.DsListItemSMF.WriteXml(gPath & "dyn\ListItemSMF.xml", System.Data.XmlWriteMode.WriteSchema)
                ' The parts are generated while the dataset is in the same state as the file just
                ' written.
                Me.CreateListSMFParts()
            Finally
                Me.FreeToAny(Me.DsListItemSMF)
            End Try

            '一覧タイトル保存
            Me.DsListTitleSMF.WriteXml(gPath & "dyn\ListTitleSMF.xml", System.Data.XmlWriteMode.WriteSchema)


        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSave13】" + ex.Message)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' スマートフォン一覧の外部パーツファイルを作成する.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateListSMFParts()

        Dim strEki As String = ""
        Dim strFav As String = ""
        Dim strWork As String = ""

        Try

            ' Both templates are read once and reused for each type, since ReplaceListSMF returns
            ' a new string and leaves its input unchanged.
            strEki = cEnc.FileRead(gPath & "dyn\parts\eki_info_s.txt", False)
            strFav = cEnc.FileRead(gPath & "dyn\parts\favorite_info_s.txt", False)

            ' Writes six files, eki_info0 to eki_info2 and favorite0 to favorite2, where the digit
            ' is the type index. These output parts pass op True to FixedKeyDecorate.
            For i As Integer = 0 To 2

                strWork = ""
                strWork = Me.ReplaceListSMF(strEki, i, True)
                cEnc.FileWrite(gPath & "dyn\work\s\parts\eki_info" & CStr(i) & ".txt", strWork, False)

                strWork = ""
                strWork = Me.ReplaceListSMF(strFav, i, True)
                cEnc.FileWrite(gPath & "dyn\work\s\parts\favorite" & CStr(i) & ".txt", strWork, False)

            Next

        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateListSMFParts】" + ex.Message)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Stores the typed name in the title row of the checked type. It is ignored while
    ''' ListTitleChanging is set, so filling the box in code does not write back.
    ''' </summary>
    Private Sub txtListTitleSMF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtListTitleSMF.TextChanged

        Dim intTar As Integer = 0

        If Not Me.ListTitleChanging Then

            Select Case True
                Case Me.rdbItemSyubetuS1.Checked   ' 賃貸
                    intTar = 0
                Case Me.rdbItemSyubetuS2.Checked   ' 売買
                    intTar = 1
                Case Me.rdbItemSyubetuS3.Checked   ' 駐車場
                    intTar = 2
            End Select

            Me.DsListTitleSMF.Tables(0).Rows(intTar).Item("name") = Me.txtListTitleSMF.Text

        End If


    End Sub

    ''' <summary>
    ''' Only a change of selected index writes the item; text typed into the combo without changing
    ''' the selection is not stored by this handler.
    ''' </summary>
    Private Sub cmbListTitleSMF_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbListTitleSMF.SelectedIndexChanged

        Dim intTar As Integer = 0

        If Not Me.ListTitleChanging Then

            Select Case True
                Case Me.rdbItemSyubetuS1.Checked   ' 賃貸
                    intTar = 0
                Case Me.rdbItemSyubetuS2.Checked   ' 売買
                    intTar = 1
                Case Me.rdbItemSyubetuS3.Checked   ' 駐車場
                    intTar = 2
            End Select
            ' The row index follows the checked type, so each type keeps its own title item.
            Me.DsListTitleSMF.Tables(0).Rows(intTar).Item("item") = Me.cmbListTitleSMF.Text

        End If


    End Sub


#End Region

    ''' <summary>
    ''' Starts the smartphone detail setup the same way fSet13 sets up the list. It sets a sync flag
    ''' that defaults to "True", checks the first type, and loads the item dataset from
    ''' DetailItemSMF.xml or builds it with InitItemTableDetSMF. It then binds the two-column grid
    ''' to table 0 and loads or builds a three-row title table.
    ''' </summary>
    Private Sub fSet14()

        Dim dtParts As DataTable

        Try
            ' A separate header-sync flag for the detail screen, upgraded the same way as
            ' headsync_smf.
            If Me.DsDesignState.Tables(Me.DesignState).Columns("headsync_det_smf") Is Nothing Then
                Me.DsDesignState.Tables(Me.DesignState).Columns.Add("headsync_det_smf", Type.GetType("System.String"))
                Me.DsDesignState.Tables(Me.DesignState).Rows(0).Item("headsync_det_smf") = "True"
            End If
            Me.chkSyncHead4.Checked = Me.DsDesignState.Tables(Me.DesignState).Rows(0).Item("headsync_det_smf").ToString


            Me.rdbItemSyubetuDetS1.Checked = True           '賃貸

            'スマートフォン詳細初期表示
            Me.grdDetailItemSMF.AutoGenerateColumns = False

            If File.Exists(gPath & "dyn\DetailItemSMF.xml") Then
                Me.DsDetailItemSMF.ReadXml(gPath & "dyn\DetailItemSMF.xml")
            Else
                Me.DsDetailItemSMF.DataSetName = Me.DetailItemSMF
                Me.InitItemTableDetSMF()
            End If

            FreeToAny(Me.DsDetailItemSMF)

            Me.grdDetailItemSMF.DataSource = Me.DsDetailItemSMF.Tables(0)
            Me.grdDetailItemSMF.Columns("smfDetailName").DataPropertyName = "smfDetailName"
            Me.grdDetailItemSMF.Columns("smfDetailItem").DataPropertyName = "smfDetailItem"

            Me.grdDetailItemSMF.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue

            Me.CreateItemArrayDetSMF()
            ' Unlike the list grid, this call takes no column count, only the item prefix and type
            ' index 0.
            Me.ItemColumnSet(Me.grdDetailItemSMF, arrDetItemSMF, "smfDetailItem", 0)

            '詳細タイトルDataTable
            If File.Exists(gPath & "dyn\DetailTitleSMF.xml") Then
                Me.DsDetailTitleSMF.ReadXml(gPath & "dyn\DetailTitleSMF.xml")
            Else
                dtParts = New DataTable
                dtParts.TableName = Me.DetailTitleSMF
                dtParts.Columns.Add("name")
                dtParts.Columns.Add("item")
                dtParts.Rows.Add(New Object() {"", "物件名"})
                dtParts.Rows.Add(New Object() {"", "物件名"})
                '09/06/04 間取を選択したくない要望があったため、住所1を入れておく
                dtParts.Rows.Add(New Object() {"", "住所1"})
                Me.DsDetailTitleSMF.Tables.Add(dtParts)
            End If
            ' DetailTitleChanging plays the same role for the detail title controls that
            ' ListTitleChanging plays for the list title controls.
            Me.DetailTitleChanging = True
            Me.txtDetailTitleSMF.Text = Me.DsDetailTitleSMF.Tables(0).Rows(0).Item("name").ToString
            Me.cmbDetailTitleSMF.Text = Me.DsDetailTitleSMF.Tables(0).Rows(0).Item("item").ToString
            Me.DetailTitleChanging = False

            ' 負担費用コメント
            If Me.DsDesignSet.Tables(Me.DetailCommentSMF) Is Nothing Then
                dtParts = New DataTable
                dtParts.TableName = Me.DetailCommentSMF
                dtParts.Columns.Add("item", Type.GetType("System.String"))
                dtParts.Rows.Add(New Object() {""})

                Me.DsDesignSet.Tables.Add(dtParts)

            End If

            Me.cmbDetailCommentSMF.Text = Me.DsDesignSet.Tables(Me.DetailCommentSMF).Rows(0).Item("item").ToString

        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet14】" + ex.Message)
            Throw ex
        End Try

    End Sub

#Region "スマートフォン詳細"

#End Region

End Class
