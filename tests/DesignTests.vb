Imports System.IO

''' <summary>
''' Each fact begins with Started(), which rebuilds the program folder and runs the first launch, so
''' no test depends on files left behind by another.
''' </summary>
Public Class DesignTests

    ' デザインを開き、steps をその画面で行ってから閉じる（steps の中で開くダイアログには answers を返す）。
    Private Function InDesign(ByVal steps As Action(Of frmDesign), ParamArray answers() As Object) As List(Of String)
        ' Opened puts its own closing action first, so the first modal form (the screen
        ' btnDesign_Click opens) runs steps and is closed. The answers go to the dialogs that open
        ' after it, and the returned list starts with that screen's title.
        Return Opened("btnDesign_Click", steps, answers)
    End Function

    Private Shared Function Tables(ByVal f As frmDesign, ByVal name As String) As DataTableCollection
        ' Field looks the name up only among instance non-public fields of frmDesign. An unknown
        ' name makes GetField return Nothing, so the call fails with a NullReferenceException
        ' instead of returning an empty collection.
        Return DirectCast(Field(f, name), DataSet).Tables
    End Function

    Private Shared Function Text(ByVal path As String) As String
        ' The path is relative to dyn under the output folder and joined with "/", just as Dir
        ' ends with "/".
        Return File.ReadAllText(Dir & "dyn/" & path)
    End Function

    Private Shared Function Png() As String
        ' Every call writes a blank 16x16 PNG over the same icon.png, so byte comparisons against
        ' copies check only that the file was copied unchanged.
        Using b As New Drawing.Bitmap(16, 16)
            b.Save(Dir & "icon.png", Drawing.Imaging.ImageFormat.Png)
        End Using
        Return Dir & "icon.png"
    End Function

    ' 色、フォント、文言、表示の有無を design.xml と css に、色の設定画面の作成色を color.txt に書き（二つ目の色の画面はそれを読む）、開き直すと戻る。
    <Fact>
    Public Sub ColoursFontsTextsAndFlagsAreSaved()
        Started()
        Dim reopened As String = ""
        ' The two "OK" answers go, in order, to the two colour dialogs that the picColor_Click
        ' calls open.
        InDesign(Sub(f)
                     f.ccMenuBack.txtColor.Text = "CC0000"
                     f.nmcAllFont.Value = 15
                     f.txtCompany.Text = "サンプル不動産"
                     f.chkMap.Checked = False
                     f.txtCustomFooter.Text = "<p>フッタ</p>"
                     Click(f.ccMenuFont, "picColor_Click")
                     ' 二つ目の色は color.txt の作成色を読んで開く（テストの答えは一つの画面に一度なので別の色の画面で）
                     f.ccMenuBack.ColorDialog = New ColorDialog
                     Click(f.ccMenuBack, "picColor_Click")
                     ' Click runs each handler synchronously, and a modal dialog returns before
                     ' the next line, so the save runs only after both colour dialogs have closed.
                     Click(f, "btnSave_Click")
                 End Sub, "OK", "OK")
        ' The second open has no answers and reads back whatever the save left for the menu
        ' background colour.
        InDesign(Sub(f) reopened = f.ccMenuBack.txtColor.Text)
        Dim xml As String = Text("design.xml")
        Assert.Contains("<backcolor>CC0000</backcolor>", xml)
        Assert.Contains("<fontsize>15</fontsize>", xml)
        Assert.Contains("<name>サンプル不動産</name>", xml)
        ' LF becomes CRLF, and then any doubled CR is collapsed. A file with "\n" and a file with
        ' "\r\n" both end up as "\r\n", so the indented show element matches whichever newline the
        ' XML writer used.
        Assert.Contains("<Map>" & vbCrLf & "    <show>False</show>", xml.Replace(vbLf, vbCrLf).Replace(vbCr & vbCr, vbCr))
        Assert.Contains("#menu { background: #CC0000;", Text("work/p/css/common.css"))
        Assert.Contains("font-size: 15px", Text("work/p/css/common.css"))
        Assert.Equal("<p>フッタ</p>", Text("parts/custom_footer.txt"))
        Assert.True(File.Exists(Dir & "dyn/color.txt"))
        ' Saving is expected to leave the fullupload marker in dyn.
        Assert.True(File.Exists(Dir & "dyn/fullupload"))
        Assert.Equal("CC0000", reopened)
    End Sub

    ' 入力の決まり: 色は 16 進の文字だけを受け、足りない桁は 0 で埋める。一覧・詳細の幅の行は半角数字だけ。
    <Fact>
    Public Sub ColourAndWidthEntriesFollowTheRules()
        Started()
        Dim handled As New List(Of Boolean), padded As String = "", refusals As New List(Of Boolean)
        Dim seen = InDesign(Sub(f)
                                ' The expected Handled values are True, False, False: only the
                                ' non-hex "g" is swallowed, while "A" and "5" pass.
                                For Each c As Char In "gA5"
                                    Dim k As New KeyPressEventArgs(c)
                                    CallPrivate(f.ccMenuBack, "txtColor_KeyPress", f.ccMenuBack.txtColor, k)
                                    handled.Add(k.Handled)
                                Next
                                f.ccMenuBack.txtColor.Text = "FA"
                                ' The LostFocus handler is called directly, so the padding (two
                                ' digits "FA" to "FA0000") is checked without moving focus.
                                CallPrivate(f.ccMenuBack, "txtColor_LostFocus", f.ccMenuBack.txtColor, EventArgs.Empty)
                                padded = f.ccMenuBack.txtColor.Text
                                ' Row 3 is the width row. "9O" holds a letter O and is refused,
                                ' the empty entry is refused, and "120" is accepted.
                                refusals.Add(Refused(f.grdListHead, "9O", 3))
                                refusals.Add(Refused(f.grdDetailHead, "", 3))
                                refusals.Add(Refused(f.grdListHead, "120", 3))
                            End Sub)
        ' The refusals are expected in the order True, True, False.
        Assert.Equal({True, False, False}, handled)
        Assert.Equal("FA0000", padded)
        Assert.Equal({True, True, False}, refusals)
        ' Only the two refusals raise a message, so the title list holds the screen plus two
        ' messages, and the accepted "120" adds nothing.
        Assert.Equal({"デザイン設定", "入力制限:半角数字以外は設定できません。", "入力制限:空文字は設定できません。"}, seen)
    End Sub

    ' 開いたときから、一覧・詳細の見出しの表は行の名前（１段目 … 列幅(px)）を持ち、列幅系はその列幅の行の合計（初期値 586px と 875px）を示す。
    <Fact>
    Public Sub HeadingGridsShowRowTitlesAndTheWidthTotalOnOpening()
        Started()
        Dim read As New List(Of String)
        InDesign(Sub(f)
                     For Each g As DataGridView In {f.grdListHead, f.grdDetailHead}
                         ' The tab is shown first so the grid has built its rows before they are
                         ' read.
                         Shown(g)
                         read.Add(String.Join(",", g.Rows.Cast(Of DataGridViewRow).Take(4).Select(Function(r) r.HeaderCell.Value)))
                         ' Row 3 is the width row. Its cells are summed with CInt, so the two
                         ' totals (586 and 875) must equal the labels read below.
                         read.Add("列幅系：" & g.Rows(3).Cells.Cast(Of DataGridViewCell).Sum(Function(c) CInt(c.Value)) & "px")
                     Next
                     read.Add(f.lblListWidth.Text)
                     read.Add(f.lblListWidthDet.Text)
                 End Sub)
        Assert.Equal({"１段目,２段目,３段目,列幅(px)", "列幅系：586px", "１段目,２段目,３段目,列幅(px)", "列幅系：875px", "列幅系：586px", "列幅系：875px"}, read)
    End Sub

    ' 画像の差し替え: 選んだ画像を作業用へ写し、保存で公開用へ。画像があっても画面は開ける。
    <Fact>
    Public Sub ReplacedImagesAreCopiedAndTheScreenReopens()
        Started()
        Dim icon As String = Png()
        ' Each dialog's FileName is set before its click, and the two "Open" answers accept the
        ' two file dialogs in order.
        InDesign(Sub(f)
                     f.icOneFavorite1.OpenFileDialog.FileName = icon
                     Click(f.icOneFavorite1, "picImage_Click")
                     f.icSmfHead.OpenFileDialog.FileName = icon
                     Click(f.icSmfHead, "picImage_Click")
                     Click(f, "btnSave_Click")
                 End Sub, "Open", "Open")
        Dim name As String = ""
        ' Only the screen's own title comes back, so reopening with the new images raises no
        ' message. ImageName gives the file name that is looked up in release/p/images.
        Assert.Equal({"デザイン設定"}, InDesign(Sub(f) name = f.icOneFavorite1.ImageName))
        Assert.Equal(File.ReadAllBytes(icon), File.ReadAllBytes(Dir & "dyn/release/p/images/" & name))
        Assert.Equal(File.ReadAllBytes(icon), File.ReadAllBytes(Dir & "dyn/release/s/images/search-img.png"))
        ' 画像として読めない GIF を選ぶと描画エラーを出し、選択前の GIF に戻す
        File.WriteAllText(Dir & "bad.gif", "not an image")
        ' The unreadable GIF brings up a dialog whose text contains エラー. Answering records that,
        ' lets the screen close, and then throws a plain Exception. Assert.Throws(Of Exception)
        ' needs that exact type, and the message carries the titles that were seen.
        Dim refused As Exception = Assert.Throws(Of Exception)(Sub() InDesign(Sub(f)
                                                                                  f.icImgAnime.OpenFileDialog.FileName = Dir & "bad.gif"
                                                                                  Click(f.icImgAnime, "picImage_Click")
                                                                              End Sub, "Open"))
        Assert.Contains("描画エラー:選択された画像が描画できませんでした。", refused.Message)
        ' Matching bytes between the work and release copies of loading_delay.gif show that the
        ' previous GIF was put back.
        Assert.Equal(File.ReadAllBytes(Dir & "dyn/release/p/images/loading_delay.gif"), File.ReadAllBytes(Dir & "dyn/work/p/images/loading_delay.gif"))
    End Sub

    ' PC の一覧の列: 見出しと項目を種別ごとに ListHead/ListItem.xml と eki_info_head・eki_info の部品に書く。
    <Fact>
    Public Sub PcListColumnsAreSavedForEachKind()
        Started()
        InDesign(Sub(f)
                     ' Table 1 of DsListHead is expected to land in eki_info_head1, so a table
                     ' index matches the number in the part's file name.
                     Tables(f, "DsListHead")(1).Rows(0)(0) = "写真"
                     Tables(f, "DsListItem")(0).Rows(1)(0) = "物件名"
                     Click(f, "btnSave_Click")
                 End Sub)
        Assert.Contains("写真", Text("ListHead.xml"))
        Assert.Contains("<th class=""col11"">写真", Text("work/p/parts/eki_info_head1.txt"))
        ' A value in row 1 of the item table is expected to be written after a <br> in the cell.
        Assert.Contains("<br>[[ %物件名% ]]", Text("work/p/parts/eki_info0.txt"))
    End Sub

    ' 表を載せたタブを表示する（Mono は表の窓をここで作る）。
    Private Shared Sub Shown(ByVal g As Control)
        Dim p As Control = g
        ' Walks up the parents to the enclosing tab page. A control outside any TabPage reaches a
        ' Nothing parent and fails with a NullReferenceException.
        Do Until TypeOf p Is TabPage
            p = p.Parent
        Loop
        DirectCast(p.Parent, TabControl).SelectedTab = DirectCast(p, TabPage)
        ' Selecting the tab and pumping messages lets the grid create its window and rows before
        ' the test touches them.
        Application.DoEvents()
    End Sub

    ' 表の編集の部品で選ぶ（セルに入り、編集を始め、選び、別のセルへ移る）。
    Private Shared Sub Pick(ByVal g As DataGridView, ByVal col As Integer, ByVal row As Integer, ByVal item As String)
        ' Entering the cell and calling BeginEdit creates the ComboBox editor, whose items are the
        ' choices that cell offers.
        g.CurrentCell = g(col, row)
        g.BeginEdit(True)
        ' With Nothing, the editor is only opened; nothing is picked.
        If item IsNot Nothing Then DirectCast(g.EditingControl, ComboBox).SelectedItem = item
        ' Moving to cell (0,1) ends the edit and commits it, just as a user leaving the cell
        ' would.
        g.CurrentCell = g(0, 1)
    End Sub

    ' 一覧の項目の表: 文字位置の行は自分の選択肢を出し、開いて離れただけの項目はセルの値のまま部品に書く。
    <Fact>
    Public Sub ItemGridEditorsOfferTheCellsOwnChoices()
        Started()
        Dim choices As New List(Of String)
        InDesign(Sub(f)
                     Shown(f.grdListItem)
                     ' Cell (1,3) is the text-position row, so its editor should list only the two
                     ' alignment choices.
                     f.grdListItem.CurrentCell = f.grdListItem(1, 3)
                     f.grdListItem.BeginEdit(True)
                     choices.AddRange(DirectCast(f.grdListItem.EditingControl, ComboBox).Items.Cast(Of Object).Select(Function(o) o.ToString))
                     ' Pick enters the same cell again and chooses 中央, which the output then shows
                     ' as td_center.
                     Pick(f.grdListItem, 1, 3, "中央")
                     ' Column 2, row 0 is opened and left without a choice, and its output is
                     ' expected to keep the cell's existing items.
                     Pick(f.grdListItem, 2, 0, Nothing)
                     Click(f, "btnSave_Click")
                 End Sub)
        Assert.Equal({"左寄せ", "中央"}, choices)
        Assert.Contains("<td class=""td_center"">[[ %駅名% ]]<br>[[ %住所1% ]]</td>" & vbCrLf & "<td class=""td_center"">[[ %徒歩% ]]<br>", Text("work/p/parts/eki_info0.txt").Replace(vbLf, vbCrLf).Replace(vbCr & vbCr, vbCr))
    End Sub

    ' 保存時まで戻す: 事業用の項目を編集の部品で変えた後、二度戻してから保存しても、保存した状態のまま。
    <Fact>
    Public Sub RevertTwiceAfterItemEditsThenSave()
        Started()
        InDesign(Sub(f)
                     Shown(f.grdListItem)
                     ' With the second kind selected, the edits go to table 1, which is written to
                     ' eki_info1.
                     f.rdbItemSyubetu2.Checked = True
                     Pick(f.grdListItem, 2, 0, "距離")
                     Pick(f.grdListItem, 3, 0, "物件番号")
                     ' The two reverts come straight after the picks. The assertions expect 徒歩 and
                     ' 賃料 to survive, so neither revert may land on a state with 距離 or 物件番号.
                     Click(f, "btnReturn_Click")
                     Click(f, "btnReturn_Click")
                     Click(f, "btnSave_Click")
                 End Sub)
        Assert.Contains("[[ %徒歩% ]]<br>", Text("work/p/parts/eki_info1.txt"))
        Assert.Contains("[[ %賃料% ]]", Text("work/p/parts/eki_info1.txt"))
    End Sub

    ' PC の詳細: 上部の見出しと項目、下部の表、別見出しを xml と detail_top・detail_bottom の部品に書く。
    <Fact>
    Public Sub PcDetailLayoutIsSaved()
        Started()
        InDesign(Sub(f)
                     ' Table 0 of the top heading goes to detail_top0, and table 2 of the bottom
                     ' grid goes to detail_bottom2.
                     Tables(f, "DsDetailHead")(0).Rows(0)(0) = "家賃"
                     Tables(f, "DsDetailBottom")(2).Rows(0)(0) = "区画"
                     Click(f, "btnSave_Click")
                 End Sub)
        Assert.Contains("家賃", Text("DetailHead.xml"))
        Assert.Contains("家賃", Text("work/p/parts/detail_top0.txt"))
        Assert.Contains("<th>区画</th>", Text("work/p/parts/detail_bottom2.txt"))
        Assert.True(File.Exists(Dir & "dyn/TitleAnother.xml"))
    End Sub

    ' スマートフォンの一覧: 名前と項目を ListItemSMF.xml と eki_info・favorite の部品に書く。
    <Fact>
    Public Sub SmartphoneListIsSaved()
        Started()
        InDesign(Sub(f)
                     ' The smartphone list cell is addressed by column name, not by index, and is
                     ' expected in both eki_info0 and favorite0.
                     Tables(f, "DsListItemSMF")(0).Rows(0)("smfListName1") = "月額"
                     Click(f, "btnSave_Click")
                 End Sub)
        Assert.Contains("月額", Text("ListItemSMF.xml"))
        Assert.Contains("月額", Text("work/s/parts/eki_info0.txt"))
        Assert.Contains("月額", Text("work/s/parts/favorite0.txt"))
    End Sub

    ' スマートフォンの詳細: 名前と項目を DetailItemSMF.xml と det_info の部品に書く（空の行は出さない）。
    <Fact>
    Public Sub SmartphoneDetailIsSaved()
        Started()
        InDesign(Sub(f)
                     Tables(f, "DsDetailItemSMF")(2).Rows(0)("smfDetailName") = "月額"
                     Click(f, "btnSave_Click")
                 End Sub)
        Assert.Contains("月額", Text("DetailItemSMF.xml"))
        Assert.Contains("<tr><th>月額</th>", Text("work/s/parts/det_info2.txt"))
        ' No empty heading cell and no default フリー1 row may be written for that table.
        Assert.DoesNotContain("<th></th>", Text("work/s/parts/det_info2.txt"))
        Assert.DoesNotContain("フリー1", Text("work/s/parts/det_info2.txt"))
    End Sub

    ' プレビュー: タブを替えるとその頁を作業用に書き出し（カスタムフッタ入り）、表示部がそれを読み込む。
    <Fact>
    Public Sub EveryTabWritesItsPreview()
        Started()
        Dim loaded As Boolean
        InDesign(Sub(f)
                     f.txtCustomFooter.Text = "<p>フッタ</p>"
                     ' Selecting each tab in turn is what makes that tab write its preview page.
                     For i As Integer = 0 To f.tcSettings.TabCount - 1
                         f.tcSettings.SelectedIndex = i
                     Next
                     Application.DoEvents()
                     ' Pumping, waiting 300 ms and pumping again gives the browser control time to
                     ' load before Document is checked.
                     Threading.Thread.Sleep(300)
                     Application.DoEvents()
                     loaded = f.wbMain.Document IsNot Nothing
                 End Sub)
        For Each p As String In {"head", "ensen", "search", "list", "detail", "detgroup", "theme", "pc_list", "pc_detail"}
            ' The page name is passed as the assertion message, so a failure names the missing
            ' preview.
            Assert.True(File.Exists(Dir & "dyn/work/p/" & p & ".html"), p)
        Next
        Assert.Contains("<p>フッタ</p>", Text("work/p/theme.html"))
        Assert.Contains("<li class=""link_arrow"">", Text("work/s/smf_list.html"))
        Assert.Contains("<table class=""values"">", Text("work/s/smf_det.html"))
        Assert.True(loaded)
    End Sub

    ' 保存時まで戻す: 保存後の変更を捨てて保存した状態に戻る（見出しの表は増えない）。
    <Fact>
    Public Sub RevertGoesBackToTheLastSave()
        Started()
        Dim colour As String = "", rows As New List(Of Integer)
        InDesign(Sub(f)
                     f.ccMenuBack.txtColor.Text = "00CC00"
                     ' The save marks the green colour as the state to return to. The later blue
                     ' colour and the head cell change are unsaved.
                     Click(f, "btnSave_Click")
                     f.ccMenuBack.txtColor.Text = "0000CC"
                     Tables(f, "DsListHead")(0).Rows(0)(0) = "変更"
                     Click(f, "btnReturn_Click")
                     Click(f, "btnReturn_Click")
                     colour = f.ccMenuBack.txtColor.Text
                     ' The first entry is the length of the reverted head cell. The next three are
                     ' row counts, which the test expects to stay at 3 each after two reverts.
                     rows.Add(Tables(f, "DsListHead")(0).Rows(0)(0).ToString.Length)
                     For Each n As String In {"DsTitleAnother", "DsListTitleSMF", "DsDetailTitleSMF"}
                         rows.Add(Tables(f, n)(0).Rows.Count)
                     Next
                 End Sub)
        Assert.Equal("00CC00", colour)
        Assert.Equal({2, 3, 3, 3}, rows)
    End Sub

    ' 初期化: dyn\orig の design.xml に戻し、沿線・駅 / 地域・地区を聞いて画面を開き直す。
    <Fact>
    Public Sub ResetRestoresTheOriginalDesignAndAsksTheAreas()
        Started()
        Dim seen = InDesign(Sub(f)
                                f.ccMenuBack.txtColor.Text = "00CC00"
                                Click(f, "btnSave_Click")
                                Click(f, "btnReset_Click")
                            End Sub, "Yes", "Yes", "OK", "地域・地区", "Yes", CType(Sub(s As Form) s.Close(), Action(Of Form)))
        Assert.Contains("<backcolor>336699</backcolor>", Text("design.xml"))
        ' Choosing 地域・地区 is expected to write flag 1 to areas.xml.
        Assert.Contains("<flag>1</flag>", Text("areas.xml"))
        Assert.Equal("デザイン設定", seen.Last())
        Assert.Equal(7, seen.Count)
    End Sub

    ' 配置と同期の設定は閉じるときに design_state.xml に残り、次に開くと戻る。
    <Fact>
    Public Sub LayoutAndSyncPreferencesAreKept()
        Started()
        Dim sync As Boolean
        InDesign(Sub(f)
                     f.chkSyncHead.Checked = True
                     ' Nothing is saved here. The state file is written when Opened closes the
                     ' screen, and the second open reads the checkbox back.
                     Click(f, "picOrientation_Click")
                 End Sub)
        InDesign(Sub(f) sync = f.chkSyncHead.Checked)
        Dim xml As String = Text("design_state.xml")
        Assert.Contains("<headsync>True</headsync>", xml)
        Assert.True(sync)
    End Sub

End Class
