' Loads the search-condition value lists from the settings CSV into DsValues, one DataTable for
' each recognised condition line. The user picks a condition kind in a combo box and edits its
' list in a grid, where each edited cell is checked to hold only half-width digits and dots. fSet2
' fills the combo, reads the file, ticks the property-type check boxes from the sb line and adds
' the tables built by createValues. Selecting index 0 at its end makes
' cmbCond_SelectedIndexChanged bind the grid to the first matching table. The DataError handler
' sends input that Mono rejects into the same validation.
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Must run before the combo is used, because the grid binding in cmbCond_SelectedIndexChanged
    ''' only finds tables this method has added to DsValues. Any failure is logged and rethrown to
    ''' the caller.
    ''' </summary>
    Private Sub fSet2()

        Try
            ' The second argument of each ComboItem is the kind that must equal a table name made
            ' below. Walk is offered only outside AreaMode, which matches the tables each branch
            ' builds.
            cmbCond.Items.Add(New ComboItem("賃料", "price"))
            cmbCond.Items.Add(New ComboItem("賃料(駐車場)", "price_p"))
            cmbCond.Items.Add(New ComboItem("面積", "area"))
            cmbCond.Items.Add(New ComboItem("部屋数", "room"))
            cmbCond.Items.Add(New ComboItem("築年", "old"))
            If AreaMode = False Then
                cmbCond.Items.Add(New ComboItem("徒歩", "walk"))
            End If
            ' With auto-generation off, the grid shows only its designer column, which
            ' cmbCond_SelectedIndexChanged points at clmValues.
            grdCondValue.AutoGenerateColumns = False

            Dim sR As String = ""
            Dim dataList() As String
            Dim metaList() As String

            sR = cEnc.FileRead(gPath & "dyn\work\p\settings\cond_base_settings.csv", False)

            dataList = Nothing
            metaList = Nothing

            Dim Kind As String

            Kind = ""

            Dim firstFlg As Boolean = False

            ' Each CRLF line is one setting: its first comma field, without quotes, is the key,
            ' and its second field holds slash-separated values. A blank line splits to a single
            ' empty field and falls to Case Else, so its missing second field is never read.
            dataList = Split(sR, vbCrLf)


            If AreaMode = True Then

                Dim intr As Integer 'for文で使います。お好きな言葉に変更してください。

                For intr = 0 To dataList.Length - 1
                    metaList = Split(dataList(intr), ",")
                    Select Case Replace(metaList(0), """", "")

                        Case "sb"
                            Kind = ""
                            'チェックボックス設定更新
                            If metaList(1) <> """""" Then
                                ' For example, a value of "1/3" gives the pieces 1 and 3. Each is
                                ' converted to cSys.Syubetu by number, so a non-numeric piece
                                ' throws. Boxes are only ticked here, never cleared.
                                Dim splt() As String = Split(Replace(metaList(1), """", ""), "/")
                                Dim intk As Integer 'for文で使います。お好きな言葉に変更してください。
                                For intk = 0 To splt.Length - 1
                                    Select Case CType(splt(intk), cSys.Syubetu)
                                        Case cSys.Syubetu.Mansion
                                            chkSyubetu1.Checked = True
                                        Case cSys.Syubetu.Kodate
                                            chkSyubetu2.Checked = True
                                        Case cSys.Syubetu.Tochi
                                            chkSyubetu3.Checked = True
                                    End Select
                                Next

                            End If

                        Case "pricef"
                            Kind = "price"
                        Case "price_pf"
                            Kind = "price_p"
                        Case "barea"
                            Kind = "area"
                        Case "roomf"
                            Kind = "room"
                        Case "old"
                            Kind = "old"

                        Case Else
                            Kind = ""
                    End Select


                    'テーブル追加

                    If Kind <> "" Then
                        ' A line with a recognised key must have a second field, or indexing
                        ' metaList(1) throws.
                        DsValues.Tables.Add(createValues(Kind, metaList(1)))
                    End If

                Next


            Else
                ' Same handling as the AreaMode branch, except that this branch also accepts the
                ' walk key.
                Dim inti As Integer 'for文で使います。お好きな言葉に変更してください。

                For inti = 0 To dataList.Length - 1

                    metaList = Split(dataList(inti), ",")

                    Select Case Replace(metaList(0), """", "")

                        Case "sb"
                            Kind = ""
                            'チェックボックス設定更新

                            If metaList(1) <> """""" Then
                                Dim splt() As String = Split(Replace(metaList(1), """", ""), "/")
                                Dim intj As Integer 'for文で使います。お好きな言葉に変更してください。
                                For intj = 0 To splt.Length - 1
                                    Select Case CType(splt(intj), cSys.Syubetu)
                                        Case cSys.Syubetu.Mansion
                                            chkSyubetu1.Checked = True
                                        Case cSys.Syubetu.Kodate
                                            chkSyubetu2.Checked = True
                                        Case cSys.Syubetu.Tochi
                                            chkSyubetu3.Checked = True
                                    End Select
                                Next

                            End If

                        Case "pricef"
                            Kind = "price"
                        Case "price_pf"
                            Kind = "price_p"
                        Case "barea"
                            Kind = "area"
                        Case "roomf"
                            Kind = "room"
                        Case "old"
                            Kind = "old"
                        Case "walk"
                            Kind = "walk"
                            ' Records that the file had a walk line, so the fallback after the
                            ' loop is skipped.
                            firstFlg = True
                        Case Else
                            Kind = ""
                    End Select


                    'テーブル追加
                    If Kind <> "" Then
                        DsValues.Tables.Add(createValues(Kind, metaList(1)))
                    End If

                Next

                ' Without a walk line, the combo's walk entry would have no table to bind, so an
                ' empty one is added.
                If firstFlg = False Then
                    DsValues.Tables.Add(createValues("walk", ""))
                End If
            End If


            ' Moving the index from -1 to 0 raises SelectedIndexChanged, which binds the grid to
            ' the table named by the first combo item. This must follow the table loop.
            cmbCond.SelectedIndex = 0
        Catch ex As Exception
            cLog.WriteLog("【エラー】【fSet2】" & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds a table named tName with one Double column and one row per slash-separated value. For
    ''' example, "5/10/15" with its quotes gives rows 5, 10 and 15, while an empty or "" value gives
    ''' a table with no rows.
    ''' </summary>
    Private Function createValues(ByVal tName As String, ByVal Values As String) As DataTable

        Dim dt As New DataTable

        Try


            Dim cValue As String

            dt.TableName = tName

            dt.Columns.Add("clmValues", Type.GetType("System.Double"))


            cValue = Replace(Values, """", "")
            Dim valueList() As String = Nothing
            valueList = Split(cValue, "/")

            ' Splitting an empty string still yields one empty element, so without this guard an
            ' empty text would be stored as a number.
            If cValue <> "" Then
                Dim row As DataRow
                Dim inti As Integer 'for文で使います。お好きな言葉に変更してください。

                For inti = 0 To valueList.Length - 1
                    row = dt.NewRow()
                    ' The Double column converts the string when it is stored. Text it cannot
                    ' convert throws, and the error is logged and rethrown.
                    row.Item(0) = valueList(inti)
                    dt.Rows.Add(row)
                Next

            End If

            Return dt

        Catch ex As Exception
            cLog.WriteLog("【エラー】【createValues】" & ex.Message)
            Throw ex
        End Try

    End Function

    Private Sub grdCondValue_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdCondValue.CellValidating

        ' The grid's new-row placeholder is not validated.
        If e.RowIndex <> Me.grdCondValue.NewRowIndex Then
            ' Mono は IsCurrentCellDirty を立てない（.NET は入力で立てる）ため、編集中かで見る（Mono の CellValidating は編集を確定するときだけ起きる）。
            If Me.grdCondValue.IsCurrentCellInEditMode Then

                ' CancelEdit puts back the cell's earlier value, and e.Cancel keeps the cell
                ' current.
                If e.FormattedValue.ToString() = "" Then
                    MsgBox("空文字は設定できません。", MsgBoxStyle.Exclamation, "入力制限")
                    Me.grdCondValue.CancelEdit()
                    e.Cancel = True
                    Exit Sub
                End If

                ' The pattern matches any character other than a digit or a dot, so signs, spaces
                ' and full-width digits are refused.
                If System.Text.RegularExpressions.Regex.IsMatch(e.FormattedValue.ToString(), "[^0-9\.]") Then
                    MsgBox("半角数字以外は設定できません。", MsgBoxStyle.Exclamation, "入力制限")
                    e.Cancel = True
                End If
            End If
        End If
    End Sub


    ' Mono は入力を数値に直してから CellValidating を起こし、直せない入力は DataError で黙って断る（.NET は直す前に CellValidating を起こす）ため、そのときはここで入力の検査を呼ぶ。
    Private Sub grdCondValue_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles grdCondValue.DataError
        ' Mono is detected by its runtime type. The validating event args have no public
        ' constructor, so one is built by reflection from the column, the row and the edited text,
        ' and the user sees the same messages as on .NET.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Me.grdCondValue.IsCurrentCellInEditMode Then
            grdCondValue_CellValidating(sender, Activator.CreateInstance(GetType(DataGridViewCellValidatingEventArgs), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Object() {e.ColumnIndex, e.RowIndex, Me.grdCondValue.CurrentCell.EditedFormattedValue}, Nothing))
        End If
    End Sub

    ''' <summary>
    ''' Binds the grid to the DsValues table whose name equals the selected item's kind. If none
    ''' matches, the grid keeps its previous source. Errors are logged and shown to the user rather
    ''' than rethrown.
    ''' </summary>
    Private Sub cmbCond_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCond.SelectedIndexChanged
        Dim intR As Integer
        Dim selR As ComboItem
        Try

            If cmbCond.SelectedIndex >= 0 Then
                For intR = 0 To DsValues.Tables.Count - 1
                    selR = CType(cmbCond.SelectedItem, ComboItem)

                    If DsValues.Tables(intR).TableName = selR.Kind Then
                        grdCondValue.DataSource = DsValues.Tables(intR)
                        ' Points the designer column at the table's only column, since the grid
                        ' generates no columns.
                        grdCondValue.Columns("clmValues").DataPropertyName = "clmValues"
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            cLog.WriteLog("【エラー】【cmbCond_SelectedIndexChanged】" & ex.Message)
            MsgBox("データ読み込みエラーが発生しました。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

End Class
