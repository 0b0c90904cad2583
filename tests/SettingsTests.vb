Imports System.IO

''' <summary>
''' Drives the settings form through its handlers, grid events and keys, then checks what saving
''' wrote to the database and to the XML, CSV, INI and part files under Dir. Each test calls a setup
''' helper first and does its edits inside a lambda passed to InSettings. Assertions run only after
''' the form has closed, and several tests open the form a second time to confirm the saved state is
''' read back. The list InSettings returns is compared with window titles and "title:message"
''' strings, so it also fixes the order in which dialogs appear.
''' </summary>
Public Class SettingsTests

    ' 各種設定を開き、steps をその画面で行ってから閉じる（steps の中で開くダイアログには answers を返す）。
    Private Function InSettings(ByVal steps As Action(Of frmSettings), ParamArray answers() As Object) As List(Of String)
        ' Each call opens a new settings form. The answers go to the dialogs that steps opens, in
        ' order: the search test gives three answers to three clicks.
        Return Opened("btnSettings_Click", steps, answers)
    End Function

    ' お勧め物件の「検索」と検索条件表示の「検索条件編集」はホストの検索画面を開き、そこで選んだ
    ' 種別に呼出し元のラジオを切り替えて、その種別の物件・検索条件セットを一覧にする。
    <Fact>
    Public Sub SearchDialogSwitchesTheTypeAndListsIt()
        Started()
        ' The lambda stores its results in these lists because the assertions run after the form
        ' has closed.
        Dim listed As New List(Of Integer), sets As New List(Of String), checks As New List(Of Boolean)
        Dim seen = InSettings(Sub(f)
                                  ' This click gets the first answer, Choose("事業用"). That answer
                                  ' should turn on rdbRecSyubetu2 and fill grdBukken with
                                  ' properties of that type.
                                  Click(f, "btnSearch_Click")
                                  checks.Add(f.rdbRecSyubetu2.Checked)
                                  ' This reads the property-number column of the table bound to
                                  ' the grid, so the expected order 202, 201 is the row order of
                                  ' that table.
                                  listed.AddRange(DirectCast(f.grdBukken.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("物件番号"))))
                                  ' This click gets the second answer, Choose("駐車場"). It switches
                                  ' the search-set side to the parking radio and lists that type's
                                  ' sets.
                                  Click(f, "btnSearchSet_Click")
                                  checks.Add(f.rdbParking.Checked)
                                  sets.AddRange(DirectCast(f.grdSearchSet.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("SetName").ToString))
                                  ' キャンセルでは種別も一覧も変わらない
                                  Click(f, "btnSearch_Click")
                                  checks.Add(f.rdbRecSyubetu2.Checked)
                              End Sub, Choose("事業用"), Choose("駐車場"), "キャンセル")
        ' There are four titles: the settings form, then one search window for each of the three
        ' clicks, the cancelled one included.
        Assert.Equal({"各種設定", "物件検索", "物件検索", "物件検索"}, seen)
        ' The third True shows that cancelling left the commercial radio checked.
        Assert.Equal({True, True, True}, checks)
        Assert.Equal({202, 201}, listed)
        Assert.Equal({"駅近駐車場"}, sets)
    End Sub

    ''' <summary>
    ''' This works only for grids bound directly to a DataTable. Writing through the returned rows
    ''' skips the grid's cell validation, which is why the tests use it for edits that are not meant
    ''' to be checked.
    ''' </summary>
    Private Shared Function Table(ByVal grd As DataGridView) As DataTable
        Return DirectCast(grd.DataSource, DataTable)
    End Function

    ' タブを順に表示する（Mono は表をここで初めて作る）。
    Private Shared Sub ShowAllTabs(ByVal f As frmSettings)
        For i As Integer = 0 To f.TabControl.TabCount - 1
            ' Each tab is selected in turn, and DoEvents runs that tab's selection and layout
            ' handlers before the next tab is selected.
            f.TabControl.SelectedIndex = i
            Application.DoEvents()
        Next
    End Sub

    ' 駅/地区表示: 駅の表示の印を保存し、静的ページと同期しないときは動的表示だけを変え、その設定を stations.xml に書く。
    <Fact>
    Public Sub StationTicksAreSavedWithTheSyncSetting()
        Started()
        Dim reopened As Boolean
        InSettings(Sub(f)
                       ' 高円寺 is ticked before sync is switched on, so the first save has to set
                       ' both of its flags; the expected sum is 2.
                       Table(f.grdStation).Select("駅名 = '高円寺'")(0)("HP表示") = True
                       ' This first save happens while chkStatic is still off.
                       f.AllSave()
                       f.chkStatic.Checked = True
                       ' This edit is made with sync on. The expected sum of 1 for 新宿 means
                       ' exactly one of its two flags is still set after the second save.
                       Table(f.grdStation).Select("駅名 = '新宿'")(0)("動的表示") = False
                       f.AllSave()
                   End Sub)
        ' The checkbox is read from a freshly opened form, so True shows that the setting was
        ' loaded back from stations.xml.
        InSettings(Sub(f) reopened = f.chkStatic.Checked)
        ' SQLite adds the two flag columns as integers, which gives a Long: 2 means both flags are
        ' set and 1 means only one is.
        Assert.Equal(2L, Sql("SELECT HP表示 + 動的表示 FROM 駅名マスタ WHERE 駅名 = '高円寺'"))
        Assert.Equal(1L, Sql("SELECT HP表示 + 動的表示 FROM 駅名マスタ WHERE 駅名 = '新宿'"))
        Assert.Contains("<Sync>True</Sync>", File.ReadAllText(Dir & "dyn/stations.xml"))
        Assert.True(reopened)
    End Sub

    ' 検索条件項目値: 利用者と同じく新しい行に打ち込んで値を二つ足し、選んだ値を Delete キーで消すと、値の一覧と表示種別を
    ' cond_base_settings.csv に書き、部品の雛形に選択肢を埋める。
    <Fact>
    Public Sub ConditionValuesGoToTheCsvAndTheParts()
        Started()
        Dim reopened As Integer
        InSettings(Sub(f)
                       Dim g As DataGridView = f.grdCondValue
                       ' Refused returns True when the typed value is rejected, so False means
                       ' 70000 was committed into the new row.
                       Assert.False(Refused(g, "70000", g.NewRowIndex))
                       Assert.False(Refused(g, "150000", g.NewRowIndex))
                       ' Row 1 holds 50000, the second of the seeded values 30000/50000/100000. It
                       ' is the only value missing from the csv checked below.
                       g.CurrentCell = g(0, 1)
                       ' Calling the protected OnKeyDown sends Delete down the same path as a real
                       ' keypress, so the row is removed by the grid's own handling.
                       CallPrivate(g, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                       ' With the third type unticked, the sb record that save writes first lists
                       ' only 0/1.
                       f.chkSyubetu3.Checked = False
                       f.AllSave()
                   End Sub)
        ' The row count is the three seeded values plus two added and minus one deleted, which is
        ' 4.
        InSettings(Sub(f) reopened = Table(f.grdCondValue).Rows.Count)
        Dim csv As String = File.ReadAllText(Dir & "dyn/work/p/settings/cond_base_settings.csv")
        ' StartsWith checks that the sb record is the first line of the file and that it ends with
        ' CRLF.
        Assert.StartsWith("""sb"",""0/1""" & vbCrLf, csv)
        Assert.Contains("""pricef"",""30000/70000/100000/150000""", csv)
        ' The new value 70000 must also appear as an option in the left-hand part template for set
        ' 0.
        Assert.Contains("<option value=""70000""[[ %pricef70000_sel% ]]>", File.ReadAllText(Dir & "dyn/work/p/parts/left_cond_base_set0.txt"))
        Assert.Contains("<option value=""5000""[[ %price_pf5000_sel% ]]>", File.ReadAllText(Dir & "dyn/work/p/parts/left_cond_base_set2.txt"))
        ' The parts for the s folder are regenerated too, with a placeholder whose name contains
        ' -1.
        Assert.Contains("[[ %walk-1_sel% ]]", File.ReadAllText(Dir & "dyn/work/s/parts/cond_set2.txt"))
        Assert.Equal(4, reopened)
    End Sub

    ' 表の入力検査（打ち込んで確定する）: 値の一覧は小数も取り、カテゴリ名は空と記号 " ' ~ ^ | ; をメッセージで断る。
    <Fact>
    Public Sub GridInputRulesRefuseEmptyNamesAndSymbols()
        Started()
        Dim refusals As New List(Of Boolean)
        Dim seen = InSettings(Sub(f)
                                  ' A decimal value is accepted in the value list, so the first
                                  ' Refused is False and no message is shown.
                                  refusals.Add(Refused(f.grdCondValue, "75000.5"))
                                  refusals.Add(Refused(f.grdCategory, ""))
                                  ' The pipe is one of the refused symbols. The next line checks
                                  ' that the same rule applies in the type-category grid, there
                                  ' with an apostrophe.
                                  refusals.Add(Refused(f.grdCategory, "設備|2"))
                                  refusals.Add(Refused(f.grdTypeCategory, "集合'住宅"))
                                  ' A plain name is accepted, which shows that the rejection above
                                  ' came from the symbol.
                                  refusals.Add(Refused(f.grdTypeCategory, "共同住宅"))
                              End Sub)
        Assert.Equal({False, True, True, True, False}, refusals)
        ' This skips the form title and keeps only the first line of each of the next two
        ' messages, cut at the first CR or LF. Any text after that line is ignored.
        Assert.Equal({"入力制限:空文字は設定できません。", "入力制限:設定できない記号が入力されています。"}, seen.Skip(1).Take(2).Select(Function(m) m.Split(ChrW(13), ChrW(10))(0)))
        ' The form title plus three refusals makes 4. Accepted values add no entry.
        Assert.Equal(4, seen.Count)
    End Sub

    ' 検索条件項目値: 新しい行に打ち込んだ数字でない値はコードの検査が「半角数字以外」のメッセージで断り、直すか Esc で止めるまで
    ' タブは切り替わらず、条件の一覧も開かない。Esc でその行は消え、その後の保存、条件の切り替え、行のクリックでも表は壊れず、保存した一覧も元のまま。
    <Fact>
    Public Sub NonNumberValueGetsTheMessageAndLeavesTheGridWhole()
        Started()
        Dim rows As Integer, tab As Integer, dropped As Boolean
        Dim seen = InSettings(Sub(f)
                                  Dim g As DataGridView = f.grdCondValue
                                  f.TabControl.SelectedTab = f.tabCondValue
                                  ' The edit starts in the grid's new row, so the bad value is
                                  ' never part of a committed row.
                                  g.CurrentCell = g(0, g.NewRowIndex)
                                  g.BeginEdit(True)
                                  g.EditingControl.Text = "abc"
                                  ' EndEdit returns False because the value check cancels the
                                  ' commit and leaves the cell in edit mode.
                                  Assert.False(g.EndEdit())
                                  ' This tries to leave the tab while the invalid edit is open.
                                  ' The index read on the next line is expected to stay 1.
                                  f.TabControl.SelectedIndex = 0
                                  tab = f.TabControl.SelectedIndex
                                  ' The condition dropdown is expected not to open while the
                                  ' invalid edit is pending.
                                  f.cmbCond.DroppedDown = True
                                  Application.DoEvents()
                                  dropped = f.cmbCond.DroppedDown
                                  ' Escape goes through ProcessDialogKey like a real key. It
                                  ' cancels the edit, and the uncommitted new row goes with it.
                                  CallPrivate(g, "ProcessDialogKey", Keys.Escape)
                                  Application.DoEvents()
                                  f.btnSave.PerformClick()
                                  ' Changing the condition to index 2 and back reloads the value
                                  ' grid after the save.
                                  f.cmbCond.SelectedIndex = 2
                                  f.cmbCond.SelectedIndex = 0
                                  ' The click lands 5 pixels inside cell (0,1), using the cell's
                                  ' own display rectangle, so it hits a real cell.
                                  Dim r As Drawing.Rectangle = g.GetCellDisplayRectangle(0, 1, False)
                                  CallPrivate(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 5, 0))
                                  rows = g.RowCount
                              End Sub)
        ' Only one message appears, even though the tab switch, the dropdown, the save and the
        ' click all came after the bad entry.
        Assert.Equal({"各種設定", "入力制限:半角数字以外は設定できません。"}, seen)
        Assert.Equal(1, tab)
        Assert.False(dropped)
        ' RowCount counts the grid's new-row placeholder, so 4 means the three seeded values plus
        ' that row.
        Assert.Equal(4, rows)
        ' The saved list still matches the seeded values, so the saves did not write the rejected
        ' "abc".
        Assert.Contains("""pricef"",""30000/50000/100000""", File.ReadAllText(Dir & "dyn/work/p/settings/cond_base_settings.csv"))
    End Sub

    ' 特色表示・タイプ表示: 新しい行に打ち込み始めて Esc で止めたカテゴリは .NET と同じく足されず、その後に足したカテゴリだけが保存される。
    <Fact>
    Public Sub CategoryStoppedWithEscIsNotAdded()
        Started()
        InSettings(Sub(f)
                       For Each g As DataGridView In {f.grdCategory, f.grdTypeCategory}
                           ' This keeps the current column and moves to the new row, so the typed
                           ' "x" goes into an uncommitted row.
                           g.CurrentCell = g(g.CurrentCell.ColumnIndex, g.NewRowIndex)
                           g.BeginEdit(True)
                           g.EditingControl.Text = "x"
                           ' The first Escape cancels the cell edit and the second drops the new
                           ' row, as the standard DataGridView does.
                           CallPrivate(g, "ProcessDialogKey", Keys.Escape)
                           CallPrivate(g, "ProcessDialogKey", Keys.Escape)
                           Application.DoEvents()
                           ' Adding a real category afterwards checks that the grid can still take
                           ' new rows after the cancelled one.
                           Assert.False(Refused(g, "住環境", g.NewRowIndex))
                       Next
                       f.AllSave()
                   End Sub)
        ' The subquery sorts by Sort_no so that group_concat joins the names in display order: the
        ' seeded 設備, then 住環境, with no "x".
        Assert.Equal("設備,住環境", Sql("SELECT group_concat(Category_name) FROM (SELECT Category_name FROM Category WHERE Syubetu = 0 ORDER BY Sort_no)"))
        Assert.Equal("集合住宅,住環境", Sql("SELECT group_concat(Category_name) FROM (SELECT Category_name FROM CategoryType WHERE Syubetu = 0 ORDER BY Sort_no)"))
    End Sub

    ' タイプ表示: ランクをカテゴリから外し、カテゴリ名を変えると CategoryType と Kind を書き直す（タブを見ただけでは増えない）。
    <Fact>
    Public Sub TypeCategoriesAndRanksAreRewritten()
        Started()
        InSettings(Sub(f)
                       ' This has to run before the edits so that grdType has rows whose cells can
                       ' be changed.
                       ShowAllTabs(f)
                       ' Unticking row 1 takes that rank out of the category, which leaves only
                       ' マンション in Kind for type 0.
                       f.grdType.Rows(1).Cells("clmTypeCheck").Value = False
                       ' The category is renamed through the DataRow, which skips grid validation,
                       ' and save still rewrites CategoryType.
                       Table(f.grdTypeCategory).Rows(0)("Category_name") = "共同住宅"
                       f.AllSave()
                   End Sub)
        Assert.Equal("マンション", Sql("SELECT group_concat(Kind_name) FROM Kind WHERE Syubetu = 0"))
        Assert.Equal("共同住宅", Sql("SELECT Category_name FROM CategoryType WHERE Syubetu = 0"))
        ' The Syubetu 1 rows are expected to keep their single Kind row.
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM Kind WHERE Syubetu = 1"))
    End Sub

    ' タイプ表示と特色表示のチェックは、利用者のクリックでその場でカテゴリに入り、外れる（別のセルへ移らなくても）。
    Private Shared Function Live(ByVal grd As DataGridView) As Integer
        ' Rows that are marked Deleted stay in the DataTable until AcceptChanges, so they have to
        ' be excluded when counting what the category now holds.
        Return Table(grd).Rows.Cast(Of DataRow).Count(Function(r) r.RowState <> DataRowState.Deleted)
    End Function

    <Fact>
    Public Sub TicksTakeEffectOnTheClick()
        Started()
        Dim counts As New List(Of Integer)
        InSettings(Sub(f)
                       For Each g As DataGridView In {f.grdType, f.grdTokusyoku, f.grdType}
                           ' The check column depends on the grid, and so does the row: row 1 for
                           ' types and row 2 for traits. grdType is visited twice, so its second
                           ' visit clicks the same cell again.
                           Dim col As Integer = If(g Is f.grdType, g.Columns("clmTypeCheck").Index, g.Columns("clmTokuCheck").Index), row As Integer = If(g Is f.grdType, 1, 2)
                           g.CurrentCell = g(col, row)
                           ' OnCellContentClick is raised with no move to another cell, which
                           ' tests that the tick takes effect at once.
                           CallPrivate(g, "OnCellContentClick", New DataGridViewCellEventArgs(col, row))
                           ' After each click this counts the live rows of the linked grid:
                           ' grdKind for types and grdTrait for traits.
                           counts.Add(Live(If(g Is f.grdType, f.grdKind, f.grdTrait)))
                       Next
                   End Sub)
        ' Each value reflects one click: 1 after unticking type row 1, 3 after ticking trait row
        ' 2, and 2 after the same type row is clicked again.
        Assert.Equal({1, 3, 2}, counts)
    End Sub

    ' 特色表示・タイプ表示: 利用者と同じく新しい行に打ち込んでカテゴリを足し、元のカテゴリを Delete キーで消し、足したカテゴリに
    ' 特色・タイプをチェックし、名前を変えて新しい行へ移ると、そのとおりに保存される（消したカテゴリのチェックも消える）。
    <Fact>
    Public Sub CategoriesAreAddedRenamedAndDeletedInTheGrid()
        Started()
        InSettings(Sub(f)
                       For Each g As DataGridView In {f.grdCategory, f.grdTypeCategory}
                           ' ticks is the grid whose check column links items to the category grid
                           ' g.
                           Dim ticks As DataGridView = If(g Is f.grdCategory, f.grdTokusyoku, f.grdType), col As Integer = ticks.Columns(If(g Is f.grdCategory, "clmTokuCheck", "clmTypeCheck")).Index
                           g.CurrentCell = g(0, 0)
                           ' The new category is typed into the new row before the original is
                           ' deleted, so the grid is never left empty.
                           Assert.False(Refused(g, "住環境", g.NewRowIndex))
                           g.CurrentCell = g(0, 0)
                           ' This deletes the original category at row 0, and with it the ticks
                           ' that pointed to that category.
                           CallPrivate(g, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                           Application.DoEvents()
                           ticks.CurrentCell = ticks(col, 0)
                           ' The tick on row 0 of the linked grid goes to the category that is now
                           ' current, the one just added.
                           CallPrivate(ticks, "OnCellContentClick", New DataGridViewCellEventArgs(col, 0))
                           ' The added category, now at row 0, is renamed to 住まい. The move to the
                           ' new row on the next line ends that edit.
                           Assert.False(Refused(g, "住まい", 0))
                           g.CurrentCell = g(0, g.NewRowIndex)
                       Next
                       f.AllSave()
                   End Sub)
        ' A single name:item pair shows three things: the deleted category's rows are gone, the
        ' new category was saved under its new name, and it carries only the one ticked item.
        Assert.Equal("住まい:オートロック", Sql("SELECT group_concat(c.Category_name || ':' || t.Trait_name) FROM Category c LEFT JOIN Trait t ON t.Syubetu = c.Syubetu AND t.Category_no = c.Category_no WHERE c.Syubetu = 0"))
        Assert.Equal("住まい:マンション", Sql("SELECT group_concat(c.Category_name || ':' || k.Kind_name) FROM CategoryType c LEFT JOIN Kind k ON k.Syubetu = c.Syubetu AND k.Category_no = c.Category_no WHERE c.Syubetu = 0"))
    End Sub

    ' 特色表示: 特色をカテゴリに加え、表示名を付けると Category と Trait を書き直す（タブを見ただけでは増えない）。
    <Fact>
    Public Sub TraitsAreAddedWithTheirDisplayNames()
        Started()
        ' This sets a trait name that is longer than the display name can hold, so that the
        ' truncation can be seen.
        Sql("UPDATE 特色マスタ SET 特色名称 = 'ペット可（小型犬・猫のみ、二匹まで、敷金一か月追加）' WHERE ID = 3")
        InSettings(Sub(f)
                       ShowAllTabs(f)
                       f.grdTokusyoku.Rows(2).Cells("clmTokuCheck").Value = True
                       ' Adding the trait copies the first 20 characters of the master name into
                       ' Trait_name.
                       Assert.Equal("ペット可（小型犬・猫のみ、二匹まで、敷金", Table(f.grdTrait).Select("Origin_no = 3")(0)("Trait_name"))
                       Table(f.grdTrait).Select("Origin_no = 3")(0)("Trait_name") = "ペット相談"
                       f.AllSave()
                   End Sub)
        ' Trait_name is the name typed into the grid, ペット相談. The rows are sorted by Origin_no and
        ' put after the two seeded traits.
        Assert.Equal("オートロック,バストイレ別,ペット相談", Sql("SELECT group_concat(Trait_name) FROM (SELECT Trait_name FROM Trait WHERE Syubetu = 0 AND Category_no = 1 ORDER BY Origin_no)"))
        ' Four rows in the whole table means ticking added exactly one trait.
        Assert.Equal(4L, Sql("SELECT COUNT(*) FROM Trait"))
    End Sub

    ' 検索条件表示: 並べ替え、名前とコメント（名前は必須）、すべて表示、アイコンの設定と削除を SearchSet と画像に保存する。
    <Fact>
    Public Sub SearchSetsAreReorderedRenamedShownAndGetIcons()
        Started()
        ' A blank 16×16 PNG is enough to act as the icon file.
        Using b As New Drawing.Bitmap(16, 16)
            b.Save(Dir & "icon.png", Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim icons As New List(Of Boolean)
        Dim seen = InSettings(Sub(f)
                                  f.grdSearchSet.CurrentCell = f.grdSearchSet(2, 1)
                                  ' This moves the set at row 1 up to row 0, which is why ペット歓迎
                                  ' comes first in the saved order.
                                  Click(f, "btnUP_Click")
                                  ' A double-click on column 2 opens the comment dialog. The first
                                  ' answer after steps, the Action, fills in that dialog.
                                  CallPrivate(f, "grdSearchSet_CellDoubleClick", f.grdSearchSet, New DataGridViewCellEventArgs(2, 0))
                                  Click(f, "tsmiAll_Click")
                                  ' The file name is set ahead of time, and the "Open" answer
                                  ' accepts the dialog with this file.
                                  f.OpenFileDialog.FileName = Dir & "icon.png"
                                  ' A click on column 5 of row 0 picks the icon for the set now
                                  ' shown first.
                                  CallPrivate(f, "grdSearchSet_CellClick", f.grdSearchSet, New DataGridViewCellEventArgs(5, 0))
                                  ' Icons are read from the bound table in its own row order. The
                                  ' third expected value comes from the check on the next save.
                                  icons.AddRange(Table(f.grdSearchSet).Rows.Cast(Of DataRow).Select(Function(r) TypeOf r("Icon") Is Drawing.Image))
                                  f.AllSave()
                                  icons.Add(File.Exists(Dir & "dyn/release/p/images/SetIcon2.png"))
                                  f.grdSearchSet.CurrentCell = f.grdSearchSet(2, 0)
                                  ' Deleting the icon and saving removes SetIcon2.png, as the
                                  ' final assertion checks.
                                  Click(f, "tsmiDeleteIcon_Click")
                                  f.AllSave()
                                  ' 表に出した駐車場のセット（表の現在行）を全てクリアして保存する
                                  f.rdbParking.Checked = True
                                  Click(f, "tsmiClear_Click")
                                  f.AllSave()
                              End Sub,
                              CType(Sub(c As Form)
                                        Dim sc As frmSearchComment = DirectCast(c, frmSearchComment)
                                        ' A name made only of a space is refused with the message
                                        ' checked at seen(2). The dialog stays open for the second
                                        ' try.
                                        sc.txtSetName.Text = " "
                                        sc.btnAccept.PerformClick()
                                        sc.txtSetName.Text = "ペット歓迎"
                                        sc.btnAccept.PerformClick()
                                    End Sub, Action(Of Form)), "OK", "Open")
        ' seen(0) is the settings form and seen(1) is the comment dialog, so the message is at
        ' index 2.
        Assert.Equal("入力確認:検索条件名が空欄です。", seen(2))
        Assert.Equal("ペット歓迎,10万円以下", Sql("SELECT group_concat(SetName) FROM (SELECT SetName FROM SearchSet WHERE Syubetu = 0 ORDER BY SortNo)"))
        ' "Show all" sets ShowHP on both type-0 sets, which makes the sum 2.
        Assert.Equal(2L, Sql("SELECT SUM(ShowHP) FROM SearchSet WHERE Syubetu = 0"))
        Assert.Equal(0L, Sql("SELECT SUM(ShowHP) FROM SearchSet WHERE Syubetu = 2"))
        Assert.Equal({False, True, True}, icons)
        Assert.False(File.Exists(Dir & "dyn/release/p/images/SetIcon2.png"))
    End Sub

    ' 検索条件表示の並べ替え: ↓↑ を続けて押すたびに選んだセットが動き、保存した SortNo が後に付く。
    <Fact>
    Public Sub SearchSetsMoveOnEveryUpAndDown()
        Started()
        Dim names As New List(Of String)
        InSettings(Sub(f)
                       ' The set at row 0 is selected first, and each button click below should
                       ' carry it along.
                       f.grdSearchSet.CurrentCell = f.grdSearchSet(2, 0)
                       For Each b As String In {"btnDOWN_Click", "btnUP_Click", "btnDOWN_Click", "btnUP_Click", "btnDOWN_Click"}
                           Click(f, b)
                           ' Row index and set name are recorded together, so the alternating 1
                           ' and 0 with one name shows the selected set moved on every click.
                           names.Add(f.grdSearchSet.CurrentRow.Index & ":" & f.grdSearchSet.CurrentRow.Cells("clmSetName").Value.ToString)
                       Next
                       ' 後の種別（駐車場）のセットの更新が行き先の無いまま失敗した保存は全体を戻し、次の保存が居住用の並びも書く
                       DirectCast(Field(f, "DsSet"), DataSet).Tables("SearchSet2").Rows(0)("ShowHP") = False
                       ' With the row deleted, the save on the next line cannot update SetID 3.
                       Sql("DELETE FROM SearchSet WHERE SetID = 3")
                       f.AllSave()
                       Sql("INSERT INTO SearchSet VALUES (3, 2, '駅近駐車場', '', 1, 1)")
                       ' After the row is put back, this save writes both the parking ShowHP
                       ' change and the residential order.
                       f.AllSave()
                   End Sub)
        Assert.Equal({"1:10万円以下", "0:10万円以下", "1:10万円以下", "0:10万円以下", "1:10万円以下"}, names)
        ' Five moves, three down and two up, leave 10万円以下 one place lower, after ペット可.
        Assert.Equal("ペット可,10万円以下", Sql("SELECT group_concat(SetName) FROM (SELECT SetName FROM SearchSet WHERE Syubetu = 0 ORDER BY SortNo)"))
        ' The ShowHP edit was kept after the failed save and written by the second one.
        Assert.Equal(0L, Sql("SELECT SUM(ShowHP) FROM SearchSet WHERE SetID = 3"))
    End Sub

    ' メール送受信: アドレス、テンプレート、署名を settings.xml に書く。保存は fullupload を作り、作業中の画像を公開用へ写す。
    <Fact>
    Public Sub MailSettingsAreWritten()
        Started()
        Dim reopened As String = ""
        InSettings(Sub(f)
                       f.txtAddress.Text = "office@example.jp"
                       f.txtSubject1.Text = "仮登録のお知らせ"
                       f.txtSign.Text = "不動産サンプル 受付"
                       f.AllSave()
                   End Sub)
        ' The address is read from a new form, so it shows settings.xml was read back.
        InSettings(Sub(f) reopened = f.txtAddress.Text)
        Dim xml As String = File.ReadAllText(Dir & "dyn/settings.xml")
        Assert.Contains("<adr>office@example.jp</adr>", xml)
        Assert.Contains("<re-subject>仮登録のお知らせ</re-subject>", xml)
        Assert.Contains("<sign>不動産サンプル 受付</sign>", xml)
        Assert.Equal("office@example.jp", reopened)
        ' Saving marks the next upload as a full one by creating this file.
        Assert.True(File.Exists(Dir & "dyn/fullupload"))
        ' A work image file is expected in the release images folder after the save.
        Assert.True(File.Exists(Dir & "dyn/release/p/images/loading3.gif"))
    End Sub

    ' お勧め物件: 物件を加え、元からの物件を外すと Recommend を書き直す。
    <Fact>
    Public Sub RecommendedPropertiesAreAddedAndRemoved()
        Started()
        InSettings(Sub(f)
                       ' The first property in the search list is added to the recommendations.
                       f.grdBukken.CurrentCell = f.grdBukken(0, 0)
                       Click(f, "btnAdd_Click")
                       ' Row 0 of grdRecommend is one of the recommendations that were already
                       ' there, and it is removed.
                       f.grdRecommend.CurrentCell = f.grdRecommend(0, 0)
                       Click(f, "btnRemove_Click")
                       f.AllSave()
                   End Sub)
        ' Exactly one property number remains for type 0.
        Assert.Equal("102", Sql("SELECT group_concat(Bukken_no) FROM Recommend WHERE Syubetu = 0"))
    End Sub

    ' 各種リンク: PC とスマートフォンのリンクを links.xml に、スマートフォンのトップを dyn_srv.ini に書く。
    <Fact>
    Public Sub LinksAreWritten()
        ' This test uses the server-ready setup because the save also writes dyn_srv.ini.
        ServerReady()
        InSettings(Sub(f)
                       f.txtTop_PC.Text = "http://example.jp/"
                       f.txtTop_SMF.Text = "http://example.jp/sp/"
                       f.AllSave()
                   End Sub)
        Assert.Contains("<link>http://example.jp/sp/</link>", File.ReadAllText(Dir & "dyn/links.xml"))
        ' The smartphone top link goes into both files.
        Assert.Contains("top=""http://example.jp/sp/""", File.ReadAllText(Dir & "dyn_srv.ini"))
        ' The domain value is still in dyn_srv.ini after the save, so changing the top link keeps
        ' the other keys.
        Assert.Contains("domain=""127.0.0.1""", File.ReadAllText(Dir & "dyn_srv.ini"))
    End Sub

    ' データ表示形式: 単位と代替文字を fixedkey.csv の四か所に書く。
    <Fact>
    Public Sub FixedKeyUnitsAreWrittenInFourPlaces()
        Started()
        InSettings(Sub(f)
                       ' The unit is changed through the bound table on row 0, the rent key.
                       Table(f.grdFixedKey).Rows(0)("clmUnit") = "万円"
                       f.AllSave()
                   End Sub)
        ' The same record, with its new unit, has to be written identically in each of the four
        ' settings folders.
        For Each p As String In {"work/p/settings", "work/s/settings", "secure/settings", "secure/s/settings"}
            Assert.Contains("""[[ %賃料% ]]"",""賃料"",""万円"",""応相談"",""price""", File.ReadAllText(Dir & "dyn/" & p & "/fixedkey.csv"))
        Next
    End Sub

    ' アカウント制限: 作成ページ、制限、登録ページの URL を acr.xml に、作成ページの設定を dyn_srv.ini に書く。
    <Fact>
    Public Sub AccountRestrictionIsWritten()
        ServerReady()
        InSettings(Sub(f)
                       ' Switching on account creation, choosing the member restriction and giving
                       ' a registration URL should all reach acr.xml, and the switch also reaches
                       ' dyn_srv.ini.
                       f.chkAcr.Checked = True
                       f.rdbRestrictionMem.Checked = True
                       f.txtRegPageURL.Text = "http://example.jp/reg"
                       f.AllSave()
                   End Sub)
        Dim xml As String = File.ReadAllText(Dir & "dyn/acr.xml")
        Assert.Contains("<restriction>1</restriction>", xml)
        Assert.Contains("<url>http://example.jp/reg</url>", xml)
        ' The creation-page switch is also written to dyn_srv.ini.
        Assert.Contains("account=True", File.ReadAllText(Dir & "dyn_srv.ini"))
    End Sub

End Class
