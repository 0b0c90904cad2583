Imports System.IO
Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the placeholders in the stylesheet templates with the colors, font name and sizes
    ''' currently entered on the form, and writes one finished file per template into the work
    ''' folder. It runs first in AllSave, before ReflectSettings copies the same values into
    ''' DsDesignSet. The stylesheets therefore take their values from the controls directly, not
    ''' from the dataset.
    ''' </summary>
    Private Sub CssSet()
        Dim replaceString As String = ""
        ' One buffer is reused for every stylesheet. Each FileRead replaces its whole contents, so
        ' nothing from one template carries over into the next.
        Dim cssString As String = ""

        ' Every path is gPath joined to a relative path that starts with "dyn\", so gPath has to
        ' end with a backslash for the file names to come out right.
        Try
            'common.css
            cssString = cEnc.FileRead(gPath + "dyn\css\common.css", False)
            ' Placeholders must match the template text exactly, spaces included. Replace swaps
            ' every occurrence, and any placeholder left unmatched is written out unchanged.
            cssString = Replace(cssString, "[[ %hmback% ]]", ccMenuBack.txtColor.Text)
            ' The closing "% ]]" keeps "[[ %hmback% ]]" from matching inside "[[ %hmback2% ]]", so
            ' the order of these two lines does not matter.
            cssString = Replace(cssString, "[[ %hmback2% ]]", SubColor(ccMenuBack.txtColor.Text))
            ' The text of each color box goes into the CSS exactly as typed, with no conversion.
            ' These are the same strings that ReflectSettings later stores.
            cssString = Replace(cssString, "[[ %hmfont% ]]", ccMenuFont.txtColor.Text)
            cssString = Replace(cssString, "[[ %acfont% ]]", ccAccount.txtColor.Text)
            cssString = Replace(cssString, "[[ %actfont% ]]", ccActFont.txtColor.Text)
            cssString = Replace(cssString, "[[ %nextfont% ]]", ccNextFont.txtColor.Text)
            cssString = Replace(cssString, "[[ %fontcolor% ]]", ccAllFont.txtColor.Text)
            cssString = Replace(cssString, "[[ %fonttype% ]]", txtAllFont.Text)
            ' Only the number from the NumericUpDown is inserted, so any unit has to come from the
            ' template text around the placeholder.
            cssString = Replace(cssString, "[[ %fontsize% ]]", nmcAllFont.Value.ToString)
            cssString = Replace(cssString, "[[ %unback% ]]", ccHeadUnder.txtColor.Text) 'メニュー、アカウント下線色
            cssString = Replace(cssString, "[[ %unback2% ]]", SubColor(ccHeadUnder.txtColor.Text)) 'メニュー、アカウント下線色（スクロール時）
            cssString = Replace(cssString, "[[ %consborder% ]]", ccSimpleBorder.txtColor.Text)
            ' The price color is filled into common.css, list.css and detail.css from this same
            ' control, so one setting changes the price text in all three stylesheets.
            cssString = Replace(cssString, "[[ %pricecolor% ]]", ccPriceFont.txtColor.Text)
            cssString = Replace(cssString, "[[ %otherborder% ]]", ccOtherBorder.txtColor.Text)
            cssString = Replace(cssString, "[[ %recback% ]]", ccRecommendBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %recfont% ]]", ccRecommendFont.txtColor.Text)
            ' Templates are read from dyn\css and written to dyn\work\p\css, so the templates keep
            ' their placeholders and can be filled again on every save.
            cEnc.FileWrite(gPath + "dyn\work\p\css\common.css", cssString, False)

            ' line.css
            cssString = cEnc.FileRead(gPath + "dyn\css\line.css", False)
            ' line.css takes its colors and font size from the Ensen controls, the same values
            ' ReflectSettings later stores in the "Ensen" table.
            cssString = Replace(cssString, "[[ %enback% ]]", ccEnsenBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %enfont% ]]", ccEnsenFont.txtColor.Text)
            cssString = Replace(cssString, "[[ %enfontsize% ]]", nmcEnsenFont.Value.ToString)
            cEnc.FileWrite(gPath + "dyn\work\p\css\line.css", cssString, False)

            'cond.css
            cssString = cEnc.FileRead(gPath + "dyn\css\cond.css", False)
            ' cond.css has a single placeholder, the background color from ccSearchBack.
            cssString = Replace(cssString, "[[ %condback% ]]", ccSearchBack.txtColor.Text)
            cEnc.FileWrite(gPath + "dyn\work\p\css\cond.css", cssString, False)

            'list.css
            cssString = cEnc.FileRead(gPath + "dyn\css\list.css", False)
            ' These list background colors match the columns of the "ListBackColor" table that
            ' ReflectSettings fills: sort, item, select, icon and hover.
            cssString = Replace(cssString, "[[ %sortback% ]]", ccSortBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %itemback% ]]", ccItemBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %chkback% ]]", ccSelectBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %iconback% ]]", ccIconBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %hoverback% ]]", ccHoverBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %listborder% ]]", ccListBorder.txtColor.Text)
            cssString = Replace(cssString, "[[ %pricecolor% ]]", ccPriceFont.txtColor.Text)
            ' The loops fill 21 placeholders, col01_width through col27_width, one for each column
            ' read from the first three tables of DsListHead. For i = 0 and j = 7 the name built
            ' is "[[ %col07_width% ]]", and its value is Tables(0).Rows(3)(6).ToString.
            For i As Integer = 0 To 2
                For j As Integer = 1 To 7
                    ' Column widths come from the fourth row of each of the first three tables, so
                    ' each table needs at least 4 rows and 7 columns. For example, i = 1 and j = 3
                    ' fills "[[ %col13_width% ]]" with Tables(1).Rows(3)(2).
                    cssString = Replace(cssString, "[[ %col" + CStr(i) + CStr(j) + "_width% ]]", DsListHead.Tables(i).Rows(3)(j - 1).ToString)
                Next j
            Next i
            cssString = Replace(cssString, "[[ %themeback% ]]", ccThemeBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %themefont% ]]", ccThemeFont.txtColor.Text)
            cssString = Replace(cssString, "[[ %themeborder% ]]", ccThemeBorder.txtColor.Text)
            cssString = Replace(cssString, "[[ %themefontsize% ]]", nmcThemeFont.Value.ToString)
            ' list.css is saved only after all its placeholders are filled. If the width loops
            ' fail, the previous list.css in the work folder is left as it was, while common.css,
            ' line.css and cond.css have already been rewritten.
            cEnc.FileWrite(gPath + "dyn\work\p\css\list.css", cssString, False)

            'detail.css
            cssString = cEnc.FileRead(gPath + "dyn\css\detail.css", False)
            ' The font name is filled into detail.css as well as common.css, from the same
            ' txtAllFont box.
            cssString = Replace(cssString, "[[ %fonttype% ]]", txtAllFont.Text)
            cssString = Replace(cssString, "[[ %hupback% ]]", ccUpperHeadBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %hupitemback% ]]", ccUpperItemBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %hupborder% ]]", ccUpperBorder.txtColor.Text)
            cssString = Replace(cssString, "[[ %hupstback% ]]", ccEmphasisBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %hupstborder% ]]", ccEmphasisBorder.txtColor.Text)
            cssString = Replace(cssString, "[[ %hupstfont% ]]", ccEmphasisFont.txtColor.Text)
            cssString = Replace(cssString, "[[ %goodborder% ]]", ccGoodBorder.txtColor.Text)
            cssString = Replace(cssString, "[[ %hunback% ]]", ccUnderBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %hunborder% ]]", ccUnderBorder.txtColor.Text)
            cssString = Replace(cssString, "[[ %mapborder% ]]", ccMapBorder.txtColor.Text)
            cssString = Replace(cssString, "[[ %inqback% ]]", ccInquiryBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %inqborder% ]]", ccInquiryBorder.txtColor.Text)
            cssString = Replace(cssString, "[[ %collback% ]]", ccDetCollectBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %singleback% ]]", ccDetSingleBack.txtColor.Text)
            cssString = Replace(cssString, "[[ %pricecolor% ]]", ccPriceFont.txtColor.Text)
            ' For i = 2 and j = 5 the name built is "[[ %col25_width% ]]", and its value comes
            ' from DsDetailHead.Tables(2).Rows(3)(4).
            For i As Integer = 0 To 2
                For j As Integer = 1 To 5
                    ' Same placeholder names as in list.css, but here they take widths from
                    ' DsDetailHead, and only 5 columns (j = 1 To 5) per table are read.
                    cssString = Replace(cssString, "[[ %col" + CStr(i) + CStr(j) + "_width% ]]", DsDetailHead.Tables(i).Rows(3)(j - 1).ToString)
                Next j
            Next i
            cEnc.FileWrite(gPath + "dyn\work\p\css\detail.css", cssString, False)

            'list_map.css
            cssString = cEnc.FileRead(gPath + "dyn\css\list_map.css", False)
            ' list_map.css has no placeholders. It is copied as is so the work folder still gets a
            ' complete set of stylesheets.
            cEnc.FileWrite(gPath + "dyn\work\p\css\list_map.css", cssString, False)

        Catch ex As Exception
            ' The log entry is a fixed prefix followed only by the exception message.
            cLog.WriteLog("【エラー】【CssSet】" + ex.Message)
            ' The error is logged here and rethrown, so AllSave stops before ReflectSettings. Any
            ' stylesheets already written to the work folder stay as they are.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Copies the control values that CssSet used into the first row of the tables of DsDesignSet,
    ''' along with the text fields, the check boxes and the limit from nmcMkLimit. AllSave then
    ''' writes that dataset to design.xml. Every table named here must exist and hold at least one
    ''' row. A missing table or row raises an error, which is logged and rethrown to AllSave.
    ''' </summary>
    Private Sub ReflectSettings()
        Try
            'ヘッダーメニュー
            DsDesignSet.Tables("HeaderMenu").Rows(0)("backcolor") = ccMenuBack.txtColor.Text
            ' Colors are stored as the raw text of the color boxes, the same strings that were
            ' inserted into the stylesheets.
            DsDesignSet.Tables("HeaderMenu").Rows(0)("fontcolor") = ccMenuFont.txtColor.Text
            DsDesignSet.Tables("HeaderMenu").Rows(0)("accolor") = ccAccount.txtColor.Text

            '更新日
            DsDesignSet.Tables("UpdateDate").Rows(0)("actcolor") = ccActFont.txtColor.Text
            DsDesignSet.Tables("UpdateDate").Rows(0)("nextcolor") = ccNextFont.txtColor.Text

            'All
            DsDesignSet.Tables("All").Rows(0)("fontcolor") = ccAllFont.txtColor.Text
            DsDesignSet.Tables("All").Rows(0)("fonttype") = txtAllFont.Text
            ' The NumericUpDown value is stored as a Decimal, while the CSS gets its string form.
            DsDesignSet.Tables("All").Rows(0)("fontsize") = nmcAllFont.Value

            'ヘッダー下線
            DsDesignSet.Tables("HeadUnder").Rows(0)("linecolor") = ccHeadUnder.txtColor.Text

            'コピーライト
            DsDesignSet.Tables("CopyRight").Rows(0)("copyright") = txtCopyRight.Text

            '選択メニュー
            DsDesignSet.Tables("Ensen").Rows(0)("backcolor") = ccEnsenBack.txtColor.Text
            DsDesignSet.Tables("Ensen").Rows(0)("fontcolor") = ccEnsenFont.txtColor.Text
            ' As with the overall font size, the Decimal value itself is stored, not its text.
            DsDesignSet.Tables("Ensen").Rows(0)("fontsize") = nmcEnsenFont.Value

            '検索条件
            DsDesignSet.Tables("Search").Rows(0)("backcolor") = ccSearchBack.txtColor.Text

            'ListBackColor
            DsDesignSet.Tables("ListBackColor").Rows(0)("sort") = ccSortBack.txtColor.Text
            DsDesignSet.Tables("ListBackColor").Rows(0)("item") = ccItemBack.txtColor.Text
            DsDesignSet.Tables("ListBackColor").Rows(0)("select") = ccSelectBack.txtColor.Text
            DsDesignSet.Tables("ListBackColor").Rows(0)("icon") = ccIconBack.txtColor.Text
            DsDesignSet.Tables("ListBackColor").Rows(0)("hover") = ccHoverBack.txtColor.Text

            'リストボーダー
            DsDesignSet.Tables("ListBorder").Rows(0)("color") = ccListBorder.txtColor.Text

            '地図検索
            DsDesignSet.Tables("MapList").Rows(0)("show") = chkMapList.Checked
            ' Check box states are stored here as Boolean values. DsDesignState in btnReturn_Click
            ' stores the strings "True" or "False" instead.
            DsDesignSet.Tables("MapList").Rows(0)("limit") = nmcMkLimit.Value

            '単純ボーダー線
            DsDesignSet.Tables("SimpleBorder").Rows(0)("color") = ccSimpleBorder.txtColor.Text

            '物件情報枠
            DsDesignSet.Tables("UpperInfo").Rows(0)("headbackcolor") = ccUpperHeadBack.txtColor.Text
            DsDesignSet.Tables("UpperInfo").Rows(0)("itembackcolor") = ccUpperItemBack.txtColor.Text
            DsDesignSet.Tables("UpperInfo").Rows(0)("bordercolor") = ccUpperBorder.txtColor.Text

            '重要項目
            DsDesignSet.Tables("Emphasis").Rows(0)("backcolor") = ccEmphasisBack.txtColor.Text
            DsDesignSet.Tables("Emphasis").Rows(0)("bordercolor") = ccEmphasisBorder.txtColor.Text
            DsDesignSet.Tables("Emphasis").Rows(0)("fontcolor") = ccEmphasisFont.txtColor.Text

            '物件の魅力
            DsDesignSet.Tables("Good").Rows(0)("bordercolor") = ccGoodBorder.txtColor.Text

            'アンダー情報
            DsDesignSet.Tables("UnderInfo").Rows(0)("backcolor") = ccUnderBack.txtColor.Text
            DsDesignSet.Tables("UnderInfo").Rows(0)("bordercolor") = ccUnderBorder.txtColor.Text

            '地図
            DsDesignSet.Tables("Map").Rows(0)("show") = chkMap.Checked
            DsDesignSet.Tables("Map").Rows(0)("bordercolor") = ccMapBorder.txtColor.Text

            'お問い合わせ
            DsDesignSet.Tables("Inquiry").Rows(0)("detail") = chkInquiry.Checked
            ' The inquiry settings are split over two tables: the check box goes to "Inquiry" and
            ' the colors go to "InquiryItem".
            DsDesignSet.Tables("InquiryItem").Rows(0)("backcolor") = ccInquiryBack.txtColor.Text
            DsDesignSet.Tables("InquiryItem").Rows(0)("bordercolor") = ccInquiryBorder.txtColor.Text
            DsDesignSet.Tables("Collect").Rows(0)("backcolor") = ccDetCollectBack.txtColor.Text
            DsDesignSet.Tables("Single").Rows(0)("backcolor") = ccDetSingleBack.txtColor.Text

            '価格文字色（一覧、詳細両方）
            DsDesignSet.Tables("Price").Rows(0)("fontcolor") = ccPriceFont.txtColor.Text

            'その他の枠
            DsDesignSet.Tables("Other").Rows(0)("bordercolor") = ccOtherBorder.txtColor.Text

            'おすすめの物件
            DsDesignSet.Tables("Recommend").Rows(0)("backcolor") = ccRecommendBack.txtColor.Text
            DsDesignSet.Tables("Recommend").Rows(0)("fontcolor") = ccRecommendFont.txtColor.Text

            '会社名
            DsDesignSet.Tables("Company").Rows(0)("name") = txtCompany.Text

            '地域名
            DsDesignSet.Tables("Area").Rows(0)("name") = txtArea.Text

            '電話番号
            DsDesignSet.Tables("Tel").Rows(0)("number") = txtTel.Text

            'コード読み込み設定
            DsDesignSet.Tables("CodeUse").Rows(0)("use") = chkCode.Checked

            'スライドトグル位置
            DsDesignSet.Tables("SlideToggle").Rows(0)("open") = chkSlideToggle.Checked

            '更新日
            DsDesignSet.Tables("DateShow").Rows(0)("show") = chkUpdateDate.Checked

            'YoutubeURL設定
            DsDesignSet.Tables("Youtube").Rows(0)("show") = chkYoutube.Checked

            'テーマカラー
            DsDesignSet.Tables("Theme").Rows(0)("backcolor") = ccThemeBack.txtColor.Text
            DsDesignSet.Tables("Theme").Rows(0)("fontcolor") = ccThemeFont.txtColor.Text
            DsDesignSet.Tables("Theme").Rows(0)("bordercolor") = ccThemeBorder.txtColor.Text
            ' After this last table value, the footer text is written straight to its own file
            ' rather than into the dataset. It reaches disk at once, while the dataset values are
            ' saved only when AllSave calls WriteXml, so a later failure in AllSave still leaves
            ' the new footer in place.
            DsDesignSet.Tables("Theme").Rows(0)("fontsize") = nmcThemeFont.Value

            'カスタムフッター
            cEnc.FileWrite(gPath + "dyn\parts\custom_footer.txt", txtCustomFooter.Text, False)

        Catch ex As Exception
            ' The error is logged under this method's name and rethrown, so AllSave's handler
            ' shows the message box.
            cLog.WriteLog("【エラー】【ReflectSettings】" + ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Saves through AllSave, which handles its own errors, then refreshes wbMain so its page is
    ''' loaded again after the save.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'デザイン・ページ情報の保存処理
        AllSave()
        ' Runs after AllSave returns, including after a failed save.
        wbMain.Refresh()
    End Sub

    ''' <summary>
    ''' Runs the whole save in a fixed order: stylesheets, dataset, fSave11 to fSave14, design.xml,
    ''' then the copy of the image folders into release. Any exception skips the remaining steps, is
    ''' logged, and is reported in a message box instead of being thrown to the caller. The
    ''' completion label appears only when every step has finished.
    ''' </summary>
    Public Sub AllSave()
        Try
            Me.Cursor = Cursors.WaitCursor()
            'ユーザー設定反映
            CssSet()
            ' ReflectSettings must come before WriteXml below, because it is what puts the current
            ' control values into DsDesignSet. Without it, the values loaded earlier would be
            ' written out again.
            ReflectSettings()

            'デザイン情報保存
            fSave11()
            ' fSave11 to fSave14 run in sequence. If one throws, the later ones, design.xml and
            ' the image copy are all skipped.
            fSave12()
            fSave13()
            fSave14()

            'デザインXML
            DsDesignSet.WriteXml(gPath + "dyn\design.xml")

            'リリースに展開
            My.Computer.FileSystem.CopyDirectory(gPath + "dyn\work\p\images", gPath + "dyn\release\p\images", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            ' The p and s image folders are copied from work to release. With
            ' UIOption.OnlyErrorDialogs only error dialogs can appear, and
            ' UICancelOption.DoNothing means that cancelling such a dialog does not raise an
            ' exception.
            My.Computer.FileSystem.CopyDirectory(gPath + "dyn\work\s\images", gPath + "dyn\release\s\images", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

            'CKeditor使用確認フラグ作成
            If Not File.Exists(gPath + "dyn\fullupload") Then
                ' File.Create returns an open stream, and disposing it at once leaves an empty
                ' file with no handle held. The file's existence is the flag, so it is created
                ' once and left untouched on later saves.
                File.Create(gPath + "dyn\fullupload").Dispose()
            End If

            '保存完了メッセージ表示
            lblSaveEnd.Location = New System.Drawing.Point((Me.Size.Width / 2) - 53, (Me.Size.Height / 2) - 10)
            lblSaveEnd.Visible = True
            ' Timer1 hides the label on its first tick, so the message shows for one timer
            ' interval.
            Timer1.Start()
        Catch ex As Exception
            ' CssSet and ReflectSettings log their own errors before rethrowing, so a failure
            ' there is logged twice: once under that method's name and once here.
            cLog.WriteLog("【エラー】【AllSave】" + ex.Message)
            MsgBox("データ保存エラーが発生しました。", MsgBoxStyle.Critical, "エラー")
            ' Errors are not passed on to the caller, so btnSave_Click refreshes the preview
            ' whether or not the save succeeded. The Finally block still resets the cursor.
            Exit Sub
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblSaveEnd.Visible = False
        ' Stopping here makes the timer fire only once per save.
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Reloads the screen. It remembers the four groups of rdbItemSyubetu radio buttons and the
    ''' header sync check boxes, and replaces the data sets behind the grids with empty ones. It
    ''' then calls frmSet to load the settings again, restores the radio selections and rebuilds the
    ''' preview. The form stays hidden during the reload.
    ''' </summary>
    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        ' The radio selections are captured before frmSet reloads the screen and are applied again
        ' afterwards.
        Dim DesignIndex As Integer
        Dim DetailIndex As Integer
        Dim SmfIndex As Integer
        Dim SmfDetIndex As Integer

        Try
            Me.Cursor = Cursors.WaitCursor()

            ' Loading is True while the data sets are replaced and frmSet runs.
            Loading = True

            ' The form stays hidden while it reloads. It is shown again in Finally.
            Me.Hide()

            DesignIndex = 0
            ' Select Case True takes the first checked button. If none is checked the index stays
            ' 0, and the first button is selected after reloading.
            Select Case True
                Case rdbItemSyubetu1.Checked
                    DesignIndex = 0
                Case rdbItemSyubetu2.Checked
                    DesignIndex = 1
                Case rdbItemSyubetu3.Checked
                    DesignIndex = 2
            End Select

            ' Each group is read the same way. The stored index 0, 1 or 2 stands for the first,
            ' second or third button of that group when it is restored below.
            DetailIndex = 0
            Select Case True
                Case rdbItemSyubetuDet1.Checked
                    DetailIndex = 0
                Case rdbItemSyubetuDet2.Checked
                    DetailIndex = 1
                Case rdbItemSyubetuDet3.Checked
                    DetailIndex = 2
            End Select

            SmfIndex = 0
            Select Case True
                Case rdbItemSyubetuS1.Checked
                    SmfIndex = 0
                Case rdbItemSyubetuS2.Checked
                    SmfIndex = 1
                Case rdbItemSyubetuS3.Checked
                    SmfIndex = 2
            End Select

            SmfDetIndex = 0
            Select Case True
                Case rdbItemSyubetuDetS1.Checked
                    SmfDetIndex = 0
                Case rdbItemSyubetuDetS2.Checked
                    SmfDetIndex = 1
                Case rdbItemSyubetuDetS3.Checked
                    SmfDetIndex = 2
            End Select


            ' Mono は結び付けた表を空にしても表の現在のセルを残し、結び直すときに無い行を離れようとして失敗する（.NET は外す）ため、先に外す。
            For Each grd As DataGridView In {grdListHead, grdListItem, grdDetailHead, grdDetailItem, grdDetailBottom, grdListItemSMF, grdDetailItemSMF}
                grd.CurrentCell = Nothing
            Next

            '一旦存在するデータセットを初期化
            If Me.DsListHead Is Nothing = False Then
                ' Each data set is cleared and disposed, and then the field gets a new empty
                ' DataSet. A field that is Nothing is skipped and stays Nothing, because the new
                ' DataSet is created only inside the If.
                Me.DsListHead.Clear()
                Me.DsListHead.Dispose()
                Me.DsListHead = Nothing
                Me.DsListHead = New DataSet()
            End If
            If Me.DsListItem Is Nothing = False Then
                Me.DsListItem.Clear()
                Me.DsListItem.Dispose()
                Me.DsListItem = Nothing
                Me.DsListItem = New DataSet()
            End If
            If Me.DsDetailHead Is Nothing = False Then
                Me.DsDetailHead.Clear()
                Me.DsDetailHead.Dispose()
                Me.DsDetailHead = Nothing
                Me.DsDetailHead = New DataSet()
            End If
            If Me.DsDetailItem Is Nothing = False Then
                Me.DsDetailItem.Clear()
                Me.DsDetailItem.Dispose()
                Me.DsDetailItem = Nothing
                Me.DsDetailItem = New DataSet()
            End If
            If Me.DsDetailBottom Is Nothing = False Then
                Me.DsDetailBottom.Clear()
                Me.DsDetailBottom.Dispose()
                Me.DsDetailBottom = Nothing
                Me.DsDetailBottom = New DataSet()
            End If
            If Me.DsListItemSMF Is Nothing = False Then
                Me.DsListItemSMF.Clear()
                Me.DsListItemSMF.Dispose()
                Me.DsListItemSMF = Nothing
                Me.DsListItemSMF = New DataSet()
            End If
            If Me.DsDetailItemSMF Is Nothing = False Then
                Me.DsDetailItemSMF.Clear()
                Me.DsDetailItemSMF.Dispose()
                Me.DsDetailItemSMF = Nothing
                Me.DsDetailItemSMF = New DataSet()
            End If
            ' 見出しの三つも作り直す（古いものに読み足すと行が増え、XML が無いと表の名前が重なる）。
            Me.DsTitleAnother = New DataSet()
            ' Unlike the seven data sets above, these three are replaced whether or not they were
            ' Nothing.
            Me.DsListTitleSMF = New DataSet()
            Me.DsDetailTitleSMF = New DataSet()

            '-----------------------------------------
            'ユーザー設定を行う前に現在の状態を保持
            '-----------------------------------------
            DsDesignState.Tables(DesignState).Rows(0)("headsync") = chkSyncHead.Checked.ToString
            ' The four sync check boxes are saved as the strings "True" or "False" in the first
            ' row of the DesignState table before frmSet runs. For example, a checked chkSyncHead
            ' stores "True" under "headsync".
            DsDesignState.Tables(DesignState).Rows(0)("headsync_det") = chkSyncHead2.Checked.ToString
            DsDesignState.Tables(DesignState).Rows(0)("headsync_smf") = chkSyncHead3.Checked.ToString
            DsDesignState.Tables(DesignState).Rows(0)("headsync_det_smf") = chkSyncHead4.Checked.ToString

            'ユーザー設定を読み込み
            frmSet()

            '画面のwbMainをクリアする
            wbMain.Refresh()

            ' Loading is cleared before the radio buttons are set again, so those Checked changes
            ' happen with Loading False.
            Loading = False


            ' Each restored index checks the same button it was read from, so after the reload the
            ' four groups show the selections they had before.
            Select Case DesignIndex
                Case 0
                    rdbItemSyubetu1.Checked = True
                Case 1
                    rdbItemSyubetu2.Checked = True
                Case 2
                    rdbItemSyubetu3.Checked = True
            End Select

            Select Case DetailIndex
                Case 0
                    rdbItemSyubetuDet1.Checked = True
                Case 1
                    rdbItemSyubetuDet2.Checked = True
                Case 2
                    rdbItemSyubetuDet3.Checked = True
            End Select

            Select Case SmfIndex
                Case 0
                    rdbItemSyubetuS1.Checked = True
                Case 1
                    rdbItemSyubetuS2.Checked = True
                Case 2
                    rdbItemSyubetuS3.Checked = True
            End Select

            ' The preview below is built only after all four groups have been restored, so it
            ' follows the previous selections.
            Select Case SmfDetIndex
                Case 0
                    rdbItemSyubetuDetS1.Checked = True
                Case 1
                    rdbItemSyubetuDetS2.Checked = True
                Case 2
                    rdbItemSyubetuDetS3.Checked = True
            End Select

            'プレビュー更新
            PreviewSet()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnReturn_Click】" + ex.Message)
            ' The reload error is logged and shown here and not rethrown, so the caller sees no
            ' exception.
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
            ' The Finally block still runs. It shows the form again and clears Loading, so the
            ' form never stays hidden after an error.
            Exit Sub
        Finally
            Me.Show()
            Loading = False
            Me.Cursor = Cursors.Default()
        End Try
    End Sub

End Class
