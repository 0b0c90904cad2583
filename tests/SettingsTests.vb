Public Class SettingsTests

    ' 各種設定を開き、steps をその画面で行ってから閉じる（steps の中で開くダイアログには answers を返す）。
    Private Function InSettings(ByVal steps As Action(Of frmSettings), ParamArray answers() As Object) As List(Of String)
        Dim all As New List(Of Object) From {
            CType(Sub(s As Form)
                      steps(DirectCast(s, frmSettings))
                      s.Close()
                  End Sub, Action(Of Form))}
        all.AddRange(answers)
        Using m As New frmMain
            Answering(Sub() Click(m, "frmMain_Shown"))
            Return Answering(Sub() Click(m, "btnSettings_Click"), all.ToArray())
        End Using
    End Function

    ' お勧め物件の「検索」と検索条件表示の「検索条件編集」はホストの検索画面を開き、そこで選んだ
    ' 種別に呼出し元のラジオを切り替えて、その種別の物件・検索条件セットを一覧にする。
    <Fact>
    Public Sub SearchDialogSwitchesTheTypeAndListsIt()
        Started()
        Dim listed As New List(Of Integer), sets As New List(Of String), checks As New List(Of Boolean)
        Dim seen = InSettings(Sub(f)
                                  Click(f, "btnSearch_Click")
                                  checks.Add(f.rdbRecSyubetu2.Checked)
                                  listed.AddRange(DirectCast(f.grdBukken.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("物件番号"))))
                                  Click(f, "btnSearchSet_Click")
                                  checks.Add(f.rdbParking.Checked)
                                  sets.AddRange(DirectCast(f.grdSearchSet.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("SetName").ToString))
                                  ' キャンセルでは種別も一覧も変わらない
                                  Click(f, "btnSearch_Click")
                                  checks.Add(f.rdbRecSyubetu2.Checked)
                              End Sub, Choose("事業用"), Choose("駐車場"), "キャンセル")
        Assert.Equal({"各種設定", "物件検索", "物件検索", "物件検索"}, seen)
        Assert.Equal({True, True, True}, checks)
        Assert.Equal({202, 201}, listed)
        Assert.Equal({"駅近駐車場"}, sets)
    End Sub

End Class
