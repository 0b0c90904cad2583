Imports System.IO

''' <summary>
''' Checks what the main form does when it is shown, in a fresh program folder and then again. On
''' the first start it asks two questions, unpacks and lays out the dyn files, and cleans orphaned
''' and mismatched database rows. On the second start no dialog appears.
''' </summary>
Public Class StartTests

    ' 初回起動: dyn.zip を展開し、地域・地区を選ぶと areas.xml に 1 を書いて地域版を重ね、
    ' データベースの後始末（孤立行の削除と駅の表示フラグ）を済ませて画面の状態を整える。
    <Fact>
    Public Sub FirstStartUnpacksAsksAndCleansTheDatabase()
        NewProgramFolder()
        Using f As New frmMain
            ' The two answers go to the area and district choice and to the Yes confirmation.
            Dim seen = Answering(Sub() Click(f, "frmMain_Shown"), "地域・地区", "Yes")
            Assert.Equal(2, seen.Count)
            Assert.Contains("<flag>1</flag>", File.ReadAllText(Dir & "dyn/areas.xml"))
            Assert.Contains("area", File.ReadAllText(Dir & "dyn/release/s/parts/header.txt"))
            Assert.True(File.Exists(Dir & "dyn/design.xml"))
            Assert.Equal("1", File.ReadAllText(Dir & "dyn/date/backcount"))
            Assert.True(f.rdbData.Checked)
        End Using
        ' Orphaned rows for traits, recommendations and search sets must be deleted during the
        ' first start.
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM Trait WHERE Origin_no = 99"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM Recommend WHERE Bukken_no = 999"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM SearchSet WHERE SetID = 4"))
        ' Each pair of station display flags, dynamic and HP for both variants, must match after
        ' the cleanup.
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM 駅名マスタ WHERE 動的表示 <> HP表示 OR 動的表示P <> HP表示P"))
        Assert.False(File.Exists(Dir & "DBLog.log"))

        ' 二度目の起動は何も聞かずに画面を出す
        Using f As New frmMain
            ' The second start shows no dialog, so the answers list is empty.
            Assert.Empty(Answering(Sub() Click(f, "frmMain_Shown")))
        End Using
    End Sub

End Class
