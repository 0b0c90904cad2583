' Builds the smartphone detail-page HTML from one item table per property kind (three radio
' buttons pick index 0 to 2) and a shared title table, previews it in wbMain, and saves it. A kind
' change rebinds grdDetailItemSMF to that kind's table, loads its title into the text box and
' combo, and calls BrowserReLoad14, which fills a work template and navigates to a copy. fSave14
' commits grid edits, writes both DataSets to XML, stores the comment in DsDesignSet and calls
' CreateDetailSMFParts, which runs ReplaceDetailSMF once per kind. PreviewSet chooses the preview
' for each settings tab, fSet15 loads the theme controls, and btnReload_Click rebuilds the preview
' for the current tab.
Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

    '共通Object----------------------------------------
    '--------------------------------------------------

    Private Function ReplaceDetailSMF(ByVal text As String, ByVal tar As Integer, ByVal op As Boolean) As String
        Dim Result As String
        Dim WorkText As String = text
        Dim ReplaceParts As String = ""

        Dim ReplaceBase As String = ""
        Dim ReplaceTo As String = ""

        Dim ReplaceBaseBuff As String = ""
        Dim ReplaceToBuff As String = ""
        Dim row As Integer
        Dim col As Integer
        Try
            '最上部見出し部
            If DsDetailTitleSMF.Tables(0).Rows(tar)("name").ToString <> "" Or DsDetailTitleSMF.Tables(0).Rows(tar)("item").ToString <> "" Then
                If DsDetailTitleSMF.Tables(0).Rows(tar)("name").ToString <> "" Then
                    ReplaceParts = DsDetailTitleSMF.Tables(0).Rows(tar)("name").ToString
                End If
                If DsDetailTitleSMF.Tables(0).Rows(tar)("item").ToString <> "" Then
                    ReplaceParts &= FixedKeyDecorate(DsDetailTitleSMF.Tables(0).Rows(tar)("item").ToString, modes.smf_detail_title, op)
                End If
            End If
            WorkText = Replace(WorkText, "[[ %Detail_Title1% ]]", ReplaceParts)

            '注釋
            ReplaceParts = ""
            ' The Point block appears only when the combo has text; otherwise the placeholder is
            ' replaced with an empty string.
            If cmbDetailCommentSMF.Text <> "" Then
                ReplaceParts = "<div class=""bukken_comment"">"
                ReplaceParts &= "<div class=""point_icon"">Point</div>"
                ReplaceParts &= "<p>" & FixedKeyDecorate(cmbDetailCommentSMF.Text, modes.smf_detail, op) & "</p>"
                ReplaceParts &= "</div>"
            End If
            WorkText = Replace(WorkText, "[[ %Detail_Comment% ]]", ReplaceParts)

            '内容
            ReplaceParts = ""
            ' The row template holds [[ %Head% ]] and [[ %Item% ]]. It is read once and appended
            ' for each row. tar indexes both Tables(tar) here and Rows(tar) of the title table, so
            ' both must have an entry for that index.
            ReplaceBase = cEnc.FileRead(gPath & "dyn\parts\det_info_s_o.txt", False)
            For row = 0 To DsDetailItemSMF.Tables(tar).Rows.Count - 1
                ' A row whose column 1 is empty adds nothing, not even an empty table row.
                If DsDetailItemSMF.Tables(tar).Rows(row).Item(1).ToString = "" Then
                    Continue For
                ElseIf DsDetailItemSMF.Tables(tar).Rows(row).Item(1).ToString = "めやす賃料" Or DsDetailItemSMF.Tables(tar).Rows(row).Item(1).ToString = "フリーレント" Or DsDetailItemSMF.Tables(tar).Rows(row).Item(1).ToString = "保証会社詳細" Then
                    If op Then
                        ReplaceParts &= FixedKeyDecorate(DsDetailItemSMF.Tables(tar).Rows(row).Item(1).ToString, modes.smf_detail, op) & vbCrLf
                    Else
                        ReplaceParts &= ReplaceBase
                        ReplaceBaseBuff = DsDetailItemSMF.Tables(tar).Rows(row).Item(0).ToString
                        ' Replacing across the whole accumulated string only hits the template
                        ' just appended, because every earlier row's placeholders were already
                        ' consumed.
                        ReplaceParts = Replace(ReplaceParts, "[[ %Head% ]]", ReplaceBaseBuff)
                        ReplaceBaseBuff = "<td class=""values"">" & FixedKeyDecorate(DsDetailItemSMF.Tables(tar).Rows(row).Item(1).ToString, modes.smf_detail, op) & "</td>"
                        ReplaceParts = Replace(ReplaceParts, "[[ %Item% ]]", ReplaceBaseBuff)
                    End If
                Else
                    ReplaceParts &= ReplaceBase
                    ' Column 0 fills [[ %Head% ]] and every other column targets [[ %Item% ]].
                    ' Column 1 is never empty on this branch and consumes that placeholder, so
                    ' columns 2 and up find nothing left to replace.
                    For col = 0 To DsDetailItemSMF.Tables(tar).Columns.Count - 1
                        If col = 0 Then
                            ReplaceTo = "[[ %Head% ]]"
                        Else
                            ReplaceTo = "[[ %Item% ]]"
                        End If
                        ' An empty cell still replaces its placeholder with "", so an empty column
                        ' 0 yields a row with a blank head.
                        If DsDetailItemSMF.Tables(tar).Rows(row).Item(col).ToString <> "" Then
                            If col = 1 Then
                                Select Case DsDetailItemSMF.Tables(tar).Rows(row).Item(col).ToString
                                    ' The rent keys get the extra "price" class; every other key
                                    ' gets the plain "values" cell.
                                    Case "賃料", "賃料(居住用)", "賃料(事業用)", "賃料(駐車場)"
                                        ReplaceToBuff = "<td class=""values price"">" & FixedKeyDecorate(DsDetailItemSMF.Tables(tar).Rows(row).Item(col).ToString, modes.smf_detail, op) & "</td>"
                                    Case Else
                                        ReplaceToBuff = "<td class=""values"">" & FixedKeyDecorate(DsDetailItemSMF.Tables(tar).Rows(row).Item(col).ToString, modes.smf_detail, op) & "</td>"
                                End Select
                            Else
                                ' The head text from column 0 is inserted as is, without
                                ' FixedKeyDecorate or a td wrapper.
                                ReplaceToBuff = DsDetailItemSMF.Tables(tar).Rows(row).Item(col).ToString
                            End If
                        Else
                            ReplaceToBuff = ""
                        End If
                        ReplaceParts = Replace(ReplaceParts, ReplaceTo, ReplaceToBuff)
                    Next
                End If
            Next
            WorkText = Replace(WorkText, "[[ %Items% ]]", ReplaceParts)

            Result = WorkText
        Catch ex As Exception
            ' The error is logged with the method name and rethrown, so the caller decides whether
            ' to show it.
            cLog.WriteLog("【エラー】【ReplaceDetailSMF】" & ex.Message)
            Throw ex
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked as well as the one being checked. Select
    ''' Case True takes the first checked button, and Tgt stays 0 if none is checked.
    ''' </summary>
    Private Sub rdbItemSyubetuDetS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbItemSyubetuDetS1.CheckedChanged, rdbItemSyubetuDetS2.CheckedChanged, rdbItemSyubetuDetS3.CheckedChanged
        Dim Tgt As Integer = 0
        Try
            ' Loading suppresses rebinding and preview while the form is still being filled.
            If Loading = False Then
                Select Case True
                    Case rdbItemSyubetuDetS1.Checked
                        Tgt = 0
                    Case rdbItemSyubetuDetS2.Checked
                        Tgt = 1
                    Case rdbItemSyubetuDetS3.Checked
                        Tgt = 2
                End Select
                ' The grid is bound directly to the kind's table, so edits go straight into
                ' DsDetailItemSMF.Tables(Tgt).
                grdDetailItemSMF.DataSource = DsDetailItemSMF.Tables(Tgt)
                ItemColumnSet(grdDetailItemSMF, arrDetItemSMF, "smfDetailItem", Tgt)
                ListTitleChanging = True
                txtDetailTitleSMF.Text = DsDetailTitleSMF.Tables(0).Rows(Tgt)("name").ToString
                cmbDetailTitleSMF.Text = DsDetailTitleSMF.Tables(0).Rows(Tgt)("item").ToString

                ListTitleChanging = False
                ' The preview is regenerated for the newly chosen kind after the grid and title
                ' fields are switched.
                BrowserReLoad14()

            End If
        Catch ex As Exception
            cLog.WriteLog("【エラー】【rdbItemSyubetuDetS_CheckedChanged】" & ex.Message)
            ' Unlike the helpers it calls, this handler swallows the exception after logging and
            ' shows a message box.
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
        End Try
    End Sub
    Private Sub BrowserReLoad14()
        Dim dat As String = ""
        Try
            ' The template under work\ keeps its [[ %det_item% ]] placeholder, because the filled
            ' result is written to the s\ subfolder, so every reload starts from a clean template.
            dat = cEnc.FileRead(gPath & "dyn\work\smf_det.html", False)
            dat = Replace(dat, "[[ %det_item% ]]", CreateDetailSMF())
            cEnc.FileWrite(gPath & "dyn\work\s\smf_det.html", dat, False)
            wbMain.Navigate(gPath & "dyn\work\s\smf_det.html")
            ' Focus returns to the grid so editing can continue after the browser navigates.
            grdDetailItemSMF.Focus()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【BrowserReLoad14】" & ex.Message)
            Throw ex
        End Try
    End Sub
    Private Sub fSave14()
        Try
            ' CommitEdit pushes a cell still being edited into the bound table; without it, that
            ' last value would be missing from the XML and the parts.
            grdDetailItemSMF.CommitEdit(DataGridViewDataErrorContexts.Commit)
            ' The XML is written after AnyToFreeOdd, and FreeToAny runs only after the parts are
            ' built. The saved file and the generated parts therefore see the data in the same
            ' state. FreeToAny also runs when a step fails.
            AnyToFreeOdd(DsDetailItemSMF)
            Try
                DsDetailItemSMF.WriteXml(gPath & "dyn\DetailItemSMF.xml", XmlWriteMode.WriteSchema)
                DsDetailTitleSMF.WriteXml(gPath & "dyn\DetailTitleSMF.xml", XmlWriteMode.WriteSchema)
                ' The comment is only stored in DsDesignSet in memory here; nothing in this method
                ' writes DsDesignSet to disk.
                DsDesignSet.Tables(DetailCommentSMF).Rows(0).Item("item") = cmbDetailCommentSMF.Text
                CreateDetailSMFParts()
            Finally
                FreeToAny(DsDetailItemSMF)
            End Try
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSave14】" & ex.Message)
            Throw ex
        End Try
    End Sub
    Private Sub CreateDetailSMFParts()
        Dim WorkPattern As String = ""
        Dim WorkText As String = ""
        Dim Loop1 As Integer
        Try
            ' The outer template is read once and reused for all three kinds.
            WorkPattern = cEnc.FileRead(gPath & "dyn\parts\det_info_s.txt", False)
            ' The bound is fixed at three kinds, matching the three radio buttons, so the item
            ' DataSet needs tables 0 to 2 and the title table rows 0 to 2.
            For Loop1 = 0 To 2
                WorkText = ""
                ' op True selects the part-file form, in which the special keys become bare
                ' decorated text instead of table rows.
                WorkText = ReplaceDetailSMF(WorkPattern, Loop1, True)
                ' Each kind gets its own file, det_info0.txt through det_info2.txt, and a rerun
                ' overwrites them.
                cEnc.FileWrite(gPath & "dyn\work\s\parts\det_info" & Loop1 & ".txt", WorkText, False)
            Next
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateDetailSMFParts】" & ex.Message)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Each keystroke writes the name back to the title row of the kind selected now, found with
    ''' the same radio-button order as the kind-change handler.
    ''' </summary>
    Private Sub txtDetailTitleSMF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDetailTitleSMF.TextChanged
        If DetailTitleChanging = False Then
            Dim Tgt As Integer = 0
            Select Case True
                Case rdbItemSyubetuDetS1.Checked
                    Tgt = 0
                Case rdbItemSyubetuDetS2.Checked
                    Tgt = 1
                Case rdbItemSyubetuDetS3.Checked
                    Tgt = 2
            End Select
            DsDetailTitleSMF.Tables(0).Rows(Tgt)("name") = txtDetailTitleSMF.Text
        End If
    End Sub
    ''' <summary>
    ''' This handler runs on SelectedIndexChanged, so only a choice from the list updates the item
    ''' column; text typed into the combo is not written back here.
    ''' </summary>
    Private Sub cmbDetailTitleSMF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDetailTitleSMF.SelectedIndexChanged
        If DetailTitleChanging = False Then
            Dim Tgt As Integer = 0
            Select Case True
                Case rdbItemSyubetuDetS1.Checked
                    Tgt = 0
                Case rdbItemSyubetuDetS2.Checked
                    Tgt = 1
                Case rdbItemSyubetuDetS3.Checked
                    Tgt = 2
            End Select
            DsDetailTitleSMF.Tables(0).Rows(Tgt)("item") = cmbDetailTitleSMF.Text
        End If
    End Sub

    Private Sub fSet15()
        Try
            ' If no Theme table exists, one is created with a single default row, so the reads
            ' below always find Rows(0).
            If DsDesignSet.Tables("Theme") Is Nothing Then
                Dim newTable As New DataTable
                newTable.Columns.Add("backcolor", Type.GetType("System.String"))
                newTable.Columns.Add("fontcolor", Type.GetType("System.String"))
                newTable.Columns.Add("bordercolor", Type.GetType("System.String"))
                newTable.Columns.Add("fontsize", Type.GetType("System.Int32"))
                ' Colors are stored as six-digit hex strings without a leading '#', and the font
                ' size as an Int32.
                newTable.Rows.Add(New Object() {"FFE3E3", "333333", "EE6666", 24})
                newTable.TableName = "Theme"
                DsDesignSet.Tables.Add(newTable)
            End If
            ccThemeBack.txtColor.Text = DsDesignSet.Tables("Theme").Rows(0)("backcolor").ToString
            ccThemeFont.txtColor.Text = DsDesignSet.Tables("Theme").Rows(0)("fontcolor").ToString
            ccThemeBorder.txtColor.Text = DsDesignSet.Tables("Theme").Rows(0)("bordercolor").ToString
            ' The font size is converted to a string and parsed back with StringToInt before being
            ' assigned to the numeric control.
            nmcThemeFont.Value = StringToInt(DsDesignSet.Tables("Theme").Rows(0)("fontsize").ToString)
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet15】" & ex.Message)
            Throw ex
        End Try
    End Sub
    Private Sub tcSettings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcSettings.SelectedIndexChanged
        Try
            ' Switching tabs only rebuilds the preview; the style step that btnReload_Click runs
            ' first is not called here.
            PreviewSet()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【tcSettings_SelectedIndexChanged】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
        End Try
    End Sub
    Private Sub PreviewSet()
        Dim dat As String = ""
        Try
            ' Most tabs copy a work\ template into work\p\, substituting the custom footer text,
            ' then navigate to the copy and focus that tab's first control. The four item tabs
            ' delegate to their BrowserReLoad methods, and a tab name not listed does nothing.
            Select Case tcSettings.SelectedTab.Name
                Case "tabAll"
                    ' The tabAll page is copied unchanged, with no footer substitution.
                    dat = cEnc.FileRead(gPath & "dyn\work\head.html", False)
                    cEnc.FileWrite(gPath & "dyn\work\p\head.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\head.html")
                    ccMenuBack.Focus()
                Case "tabLines"
                    dat = cEnc.FileRead(gPath & "dyn\work\ensen.html", False)
                    dat = Replace(dat, "[[ %custom_footer% ]]", txtCustomFooter.Text)
                    cEnc.FileWrite(gPath & "dyn\work\p\ensen.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\ensen.html")
                    icEnsenTitle.Focus()
                Case "tabCond"
                    dat = cEnc.FileRead(gPath & "dyn\work\search.html", False)
                    dat = Replace(dat, "[[ %custom_footer% ]]", txtCustomFooter.Text)
                    cEnc.FileWrite(gPath & "dyn\work\p\search.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\search.html")
                    icSearchTitle.Focus()
                Case "tabList"
                    dat = cEnc.FileRead(gPath & "dyn\work\list.html", False)
                    dat = Replace(dat, "[[ %custom_footer% ]]", txtCustomFooter.Text)
                    cEnc.FileWrite(gPath & "dyn\work\p\list.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\list.html")
                    icListSearchLink1.Focus()
                Case "tabLeftConsole"
                    ' tabLeftConsole and tabOther reuse the list page as their preview and differ
                    ' only in which control gets focus.
                    dat = cEnc.FileRead(gPath & "dyn\work\list.html", False)
                    dat = Replace(dat, "[[ %custom_footer% ]]", txtCustomFooter.Text)
                    cEnc.FileWrite(gPath & "dyn\work\p\list.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\list.html")
                    icSimple1.Focus()
                Case "tabDetail"
                    dat = cEnc.FileRead(gPath & "dyn\work\detail.html", False)
                    dat = Replace(dat, "[[ %custom_footer% ]]", txtCustomFooter.Text)
                    cEnc.FileWrite(gPath & "dyn\work\p\detail.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\detail.html")
                    ccUpperHeadBack.Focus()
                Case "tabDetGroup"
                    dat = cEnc.FileRead(gPath & "dyn\work\detgroup.html", False)
                    dat = Replace(dat, "[[ %custom_footer% ]]", txtCustomFooter.Text)
                    cEnc.FileWrite(gPath & "dyn\work\p\detgroup.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\detgroup.html")
                    icDetCollectSelect1.Focus()
                Case "tabOther"
                    dat = cEnc.FileRead(gPath & "dyn\work\list.html", False)
                    dat = Replace(dat, "[[ %custom_footer% ]]", txtCustomFooter.Text)
                    cEnc.FileWrite(gPath & "dyn\work\p\list.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\list.html")
                    ccPriceFont.Focus()
                Case "tabCustom"
                    ' The custom tab previews the line page so the footer text just edited is
                    ' shown in place.
                    dat = cEnc.FileRead(gPath & "dyn\work\ensen.html", False)
                    dat = Replace(dat, "[[ %custom_footer% ]]", txtCustomFooter.Text)
                    cEnc.FileWrite(gPath & "dyn\work\p\ensen.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\ensen.html")
                    txtCustomFooter.Focus()
                Case "tabListItems"
                    ' The item tabs build their own previews from grid data instead of copying a
                    ' fixed page.
                    BrowserReLoad11()
                Case "tabDetailItems"
                    BrowserReLoad12()
                Case "tabListItemsSMF"
                    BrowserReLoad13()
                Case "tabDetailItemsSMF"
                    BrowserReLoad14()
                Case "tabTheme"
                    dat = cEnc.FileRead(gPath & "dyn\work\theme.html", False)
                    dat = Replace(dat, "[[ %custom_footer% ]]", txtCustomFooter.Text)
                    cEnc.FileWrite(gPath & "dyn\work\p\theme.html", dat, False)
                    wbMain.Navigate(gPath & "dyn\work\p\theme.html")
                    ccThemeBack.Focus()
            End Select
        Catch ex As Exception
            cLog.WriteLog("【エラー】【PreviewSet】" & ex.Message)
            Throw ex
        End Try
    End Sub

    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        Try
            ' CssSet runs before the preview is rebuilt. A failure in either is logged and shown
            ' to the user, not rethrown.
            CssSet()
            PreviewSet()
        Catch ex As Exception
            cLog.WriteLog("【エラー】【btnReload_Click】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
        End Try
    End Sub
End Class
