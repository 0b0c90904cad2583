' スタブ: ホストプログラム（物件管理）の検索画面 cSearchForm.frmSearch の代わり。ホストの検索画面全体は
' 作り直さず、種別を選んで OK / キャンセルで閉じるだけの小さなダイアログ。
'   DynamicHP  : OK で選んだ種別の 物件番号, 物件名, 住所1 を返す T_取扱物件 の SQL を LastSQL に入れる
'   ChangeList : データは変えない（検索条件セットはホストのデータベースのもの）
Namespace Global.cSearchForm

    ''' <summary>
    ''' In this stub, the dialog only shows three type radio buttons, checking the one at
    ''' LoadSyubetu when it is 0 to 2. Closing with OK writes the checked index back to LoadSyubetu
    ''' and, in DynamicHP mode, builds LastSQL from it.
    ''' </summary>
    Public Class frmSearch
        Inherits System.Windows.Forms.Form

        Public Enum SearchModes
            DynamicHP
            ChangeList
        End Enum

        Public gPath As String = ""
        Public LoadSyubetu As Integer = 0
        Public SearchMode As SearchModes = SearchModes.DynamicHP
        Public LastSQL As String = ""

        Private rdbSyubetu(2) As System.Windows.Forms.RadioButton

        Public Sub New()
            Dim names() As String = {"居住用", "事業用", "駐車場"}
            Me.Text = "物件検索"
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.ClientSize = New System.Drawing.Size(260, 110)
            For i As Integer = 0 To 2
                rdbSyubetu(i) = New System.Windows.Forms.RadioButton With {.Text = names(i), .Left = 12 + i * 80, .Top = 20, .Width = 76}
                Me.Controls.Add(rdbSyubetu(i))
            Next
            Dim btnOK As New System.Windows.Forms.Button With {.Text = "OK", .Left = 90, .Top = 70, .DialogResult = System.Windows.Forms.DialogResult.OK}
            Dim btnCancel As New System.Windows.Forms.Button With {.Text = "キャンセル", .Left = 172, .Top = 70, .DialogResult = System.Windows.Forms.DialogResult.Cancel}
            Me.Controls.Add(btnOK)
            Me.Controls.Add(btnCancel)
            Me.AcceptButton = btnOK
            Me.CancelButton = btnCancel
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
            If LoadSyubetu >= 0 AndAlso LoadSyubetu <= 2 Then rdbSyubetu(LoadSyubetu).Checked = True
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)
            If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
                For i As Integer = 0 To 2
                    If rdbSyubetu(i).Checked Then LoadSyubetu = i
                Next
                If SearchMode = SearchModes.DynamicHP Then
                    LastSQL = "SELECT 物件番号, 物件名, 住所1 FROM T_取扱物件 WHERE 種別 = " & LoadSyubetu
                End If
            End If
            MyBase.OnFormClosed(e)
        End Sub

    End Class

End Namespace
