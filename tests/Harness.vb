Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' テストの土台: テストの出力フォルダを利用者のプログラムフォルダとして作り直し、フォームの
''' Private なハンドラを呼び、モーダルなダイアログ（MsgBox も）に決めた答えを返す。
''' </summary>
Public Module Harness

    ''' <summary>
    ''' Dir ends in "/" so callers can append relative paths. dyn, db, the logs and the SQL script
    ''' all live in the test output folder.
    ''' </summary>
    Public ReadOnly Dir As String = Application.StartupPath & "/"

    ''' <summary>サイトの Web サーバのスタンドイン（tests/run が stubs/site.sh で動かす FTP と HTTPS）のルート</summary>
    Public ReadOnly Site As String = Dir & "../../site/"

    ''' <summary>dyn と db を消し、dyn.zip とホストのデータベース（スタンドイン）だけがある初回の状態にする。</summary>
    Public Sub NewProgramFolder()
        ' dyn, db and dyn_export are deleted recursively, so every test starts without output from
        ' an earlier one.
        For Each d As String In {"dyn", "db", "dyn_export"}
            If Directory.Exists(Dir & d) Then Directory.Delete(Dir & d, True)
        Next
        For Each f As String In {"DynamicHP.log", "DBLog.log", "dyn_srv.ini"}
            ' File.Delete does not throw for a missing file, so a first run without logs or an ini
            ' is fine.
            File.Delete(Dir & f)
        Next
        Directory.CreateDirectory(Dir & "db")
        ' An empty SQLite file is created under the .mdb name, and the whole C7ProDB.sql script
        ' then runs as one command to build the schema.
        SqliteConnection.CreateFile(Dir & "db/C7ProDB.mdb")
        Using cn As New SqliteConnection("Data Source=" & Dir & "db/C7ProDB.mdb"), cmd As New SqliteCommand(File.ReadAllText(Dir & "C7ProDB.sql"), cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>初回起動を沿線・駅で済ませた状態にする。</summary>
    Public Sub Started()
        NewProgramFolder()
        Using f As New frmMain
            ' The two answers settle the first-launch dialogs (the line choice, then the
            ' confirmation). Using disposes the main form afterwards.
            Answering(Sub() Click(f, "frmMain_Shown"), "沿線・駅", "Yes")
        End Using
    End Sub

    ''' <summary>
    ''' メイン画面のボタン（handler）で画面 T を開き、steps をその画面で行ってから閉じる（steps の中で開く
    ''' ダイアログには answers を返す）。開いたフォームの題名を返す。
    ''' </summary>
    Public Function Opened(Of T As Form)(ByVal handler As String, ByVal steps As Action(Of T), ParamArray answers() As Object) As List(Of String)
        ' The closing action goes first, so it answers the screen the handler opens. If steps
        ' throws, Close is skipped, and the catch in Answering closes the form instead.
        Dim all As New List(Of Object) From {
            CType(Sub(s As Form)
                      steps(DirectCast(s, T))
                      s.Close()
                  End Sub, Action(Of Form))}
        all.AddRange(answers)
        Using m As New frmMain
            ' Startup dialogs get no answers and are closed with OK or No by default.
            Answering(Sub() Click(m, "frmMain_Shown"))
            ' The Return inside Using still disposes the main form.
            Return Answering(Sub() Click(m, handler), all.ToArray())
        End Using
    End Function

    ''' <summary>初回起動を済ませ、サーバ設定を保存しておく。</summary>
    Public Sub ServerReady()
        Started()
        Using m As New frmMain
            Answering(Sub() Click(m, "frmMain_Shown"))
            ' The same password is used by ServerSettingsAreSavedReopenedAndChecked, so tests that
            ' call ServerReady see matching settings.
            ServerSaved(m, "dynhp-pass")
        End Using
    End Sub

    ''' <summary>サイトのルートを空にし、サーバ設定に FTP 127.0.0.1（独自SSL）と password を保存する。</summary>
    Public Sub ServerSaved(ByVal f As frmMain, ByVal password As String)
        ' Only subdirectories are removed, and files at the site root stay.
        ' Directory.GetDirectories throws if the site folder does not exist.
        For Each d As String In Directory.GetDirectories(Site)
            Directory.Delete(d, True)
        Next
        Answering(Sub() Click(f, "btnServer_Click"),
                  CType(Sub(s As Form)
                            Dim sv As frmServer = DirectCast(s, frmServer)
                            sv.txtFtpServer.Text = "127.0.0.1"
                            sv.txtFtpID.Text = "dynhp"
                            sv.txtFtpPass.Text = password
                            sv.txtMySqlID.Text = "dbuser"
                            sv.txtMySqlPass.Text = "dbpass"
                            sv.rdbSSL2.Checked = True
                            ' PerformClick runs the save synchronously. The form is then closed so
                            ' the modal call in btnServer_Click returns.
                            sv.btnSave.PerformClick()
                            sv.Close()
                        End Sub, Action(Of Form)))
    End Sub

    ''' <summary>Web データベース更新の画面が結果のページを読み込むまで待って閉じる答え（OK なら画面が自分で閉じる）。</summary>
    Public Function PageLoaded() As Action(Of Form)
        Return Sub(f)
                   ' This is a WinForms timer, so Tick runs on the UI thread while the upload
                   ' window's modal loop pumps messages.
                   Dim t As New Timer With {.Interval = 100}
                   AddHandler t.Tick, Sub()
                                          If DirectCast(f, frmWebUpd).wbUpd.Document Is Nothing Then Return
                                          t.Stop()
                                          ' If the window has already closed itself after an OK
                                          ' result, it is not closed a second time.
                                          If f.Visible Then f.Close()
                                      End Sub
                   t.Start()
               End Sub
    End Function

    ''' <summary>
    ''' 利用者と同じく、表の row 行の現在の列のセルで編集を始めて text を打ち込み、確定させる。断られたか（確定できなかったか）を返す。
    ''' </summary>
    Public Function Refused(ByVal grd As DataGridView, ByVal text As String, Optional ByVal row As Integer = 0) As Boolean
        ' The current column is kept and only the row changes. This throws if the grid has no
        ' current cell.
        grd.CurrentCell = grd(grd.CurrentCell.ColumnIndex, row)
        grd.BeginEdit(True)
        grd.EditingControl.Text = text
        ' EndEdit returns False when a validation handler cancels, which counts as a refusal.
        Dim refusedIt As Boolean = Not grd.EndEdit()
        ' CancelEdit drops the typed text whether or not it was committed, so the grid never stays
        ' in edit mode between calls.
        grd.CancelEdit()
        Return refusedIt
    End Function

    ''' <summary>Private なフィールド（DataSet など）を名前で読む。</summary>
    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        ' The field is looked up on the runtime type only, among instance non-public fields.
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>種別などのラジオボタンを選んで OK を押す答え。</summary>
    Public Function Choose(ByVal radio As String) As Action(Of Form)
        Return Sub(f)
                   DirectCast(FindControl(f, radio), RadioButton).Checked = True
                   ' The radio button and the OK button are found by their displayed text.
                   DirectCast(FindControl(f, "OK"), Button).PerformClick()
               End Sub
    End Function

    Public Function Sql(ByVal query As String) As Object
        Using cn As New SqliteConnection("Data Source=" & Dir & "db/C7ProDB.mdb"), cmd As New SqliteCommand(query, cn)
            cn.Open()
            ' Each query opens its own connection and returns the first column of the first row,
            ' or Nothing when there are no rows.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Private なメンバー（ハンドラ）を名前で呼ぶ。</summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        ' Invoke wraps any exception the handler throws in a TargetInvocationException, which is
        ' why callers unwrap it with GetBaseException.
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    Public Sub Click(ByVal form As Object, ByVal handler As String)
        ' The sender is Nothing, so a handler that reads sender gets Nothing.
        CallPrivate(form, handler, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' action の間に開くモーダルなフォームへ、順に answers を返す。答えはボタンの文字（"Yes"、"OK"、
    ''' "地域・地区" など）か、フォームを受け取る処理（その中でさらにダイアログを開いてよい）。
    ''' 答えが尽きた後のダイアログは OK か No で閉じる。エラーの表示があれば失敗にする。開いたフォームの題名を返す。
    ''' </summary>
    Public Function Answering(ByVal action As Action, ParamArray answers() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim queue As New Queue(Of Object)(answers)
        ' Forms already open before the action, and the main form, are never answered. Only new
        ' visible forms count, and each is handled once.
        Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If known.Contains(f) OrElse Not f.Visible OrElse TypeOf f Is frmMain Then Continue For
                                   known.Add(f)
                                   ' MsgBox（Mono の MessageBoxForm）は題名と本文を記録する
                                   Dim msg As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                   seen.Add(f.Text & If(msg Is Nothing, "", ":" & CStr(msg.GetValue(f))))
                                   ' エラーの表示（題名か本文にエラー）はテストの失敗にし、ログの最新の行を添える（答えは返して先へ進める）
                                   If seen.Last().Contains("エラー") AndAlso failure Is Nothing Then failure = New Exception("エラーが表示された: " & seen.Last() & " " & If(File.Exists(Dir & "DynamicHP.log"), File.ReadAllText(Dir & "DynamicHP.log", Text.Encoding.GetEncoding("shift_jis")).Split(ChrW(13))(0), ""))
                                   ' Answers are taken in the order the forms appear. When the
                                   ' queue is empty, Nothing is passed on, and that selects the
                                   ' default button.
                                   Dim a As Object = If(queue.Count > 0, queue.Dequeue(), Nothing)
                                   ' 答えはこの Tick を抜けてから返す（答えがまたダイアログを開くことがある）
                                   f.BeginInvoke(Sub()
                                                     Try
                                                         If TypeOf a Is Action(Of Form) Then
                                                             DirectCast(a, Action(Of Form))(f)
                                                         Else
                                                             ' If neither OK nor No exists, or no button has the
                                                             ' answered text, b is Nothing. The cast then fails,
                                                             ' the failure is recorded and the form is closed, so
                                                             ' the modal call still returns.
                                                             Dim b As Control = If(a Is Nothing, If(FindControl(f, "OK"), FindControl(f, "No")), FindControl(f, CStr(a)))
                                                             DirectCast(b, Button).PerformClick()
                                                         End If
                                                     Catch ex As Exception
                                                         If failure Is Nothing Then failure = ex
                                                         ' Closing the form ends its modal loop, so the
                                                         ' action can finish and the recorded failure can be
                                                         ' reported.
                                                         f.Close()
                                                     End Try
                                                 End Sub)
                               Next
                           End Sub
        t.Start()
        Try
            ' action runs on the UI thread. Its modal dialogs pump messages, and those drive the
            ' timer's Tick.
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        ' The first failure becomes the inner exception, and the message lists every title seen. A
        ' failure is raised even when the action itself completed.
        If failure IsNot Nothing Then Throw New Exception("答えの中で失敗: " & String.Join(", ", seen), failure)
        Return seen
    End Function

    ''' <summary>文字が text のボタンやラジオボタンを探す。</summary>
    Public Function FindControl(ByVal c As Control, ByVal text As String) As Control
        For Each child As Control In c.Controls
            ' The search is depth-first and returns the first match in Controls order. "&" is
            ' removed, so a mnemonic like "&OK" matches "OK". Only ButtonBase controls (buttons,
            ' radio buttons, checkboxes) are candidates.
            If (TypeOf child Is ButtonBase) AndAlso child.Text.Replace("&", "") = text Then Return child
            Dim b As Control = FindControl(child, text)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

End Module
