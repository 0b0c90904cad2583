Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits Form

    ''' <summary>検索条件の抽出・出力を行う関数</summary>
    ''' <returns>抽出した検索条件を格納した文字列</returns>
    Private Function CreateSearchLine() As String
        ' strReturn collects one record per SearchSet row that has at least one condition row.
        ' Each record is a set of double-quoted fields joined by tabs and ended with CRLF. If no
        ' set qualifies, the result is an empty string.
        Dim strReturn As String = ""
        Dim strLine As String = ""

        Dim strSQL As String = ""

        Dim Cn As OleDbConnection = Nothing
        Dim dtSet As DataTable = Nothing
        ' dtCond is used twice for each set: first for the MAX(CondID) query, then for the full
        ' condition list. It is cleared and disposed after each use, so the two results never
        ' overlap.
        Dim dtCond As DataTable = Nothing
        ' dtItj holds the master table loaded by a type 8 condition. It is discarded at the start
        ' of every CondID group, so each group loads the master again.
        Dim dtItj As DataTable = Nothing
        Dim derTmp() As DataRow = Nothing
        ' intCondMax is the upper bound of the CondID loop. It is reassigned for every set before
        ' that loop runs, so a value from an earlier set is never used.
        Dim intCondMax As Integer = 0

        ' One connection serves every query in the run. The outer Finally closes it whether the
        ' method returns or throws.
        Cn = clsDB.OpenDB(False)

        Try
            'セットのみを抽出する
            dtSet = clsDB.GetDataFromSql(Cn, "SELECT * FROM SearchSet ORDER BY SetID ASC")
            ' Sets are read in ascending SetID order, so output records come out in that order
            ' too.
            For Each drSet As DataRow In dtSet.Rows
                '条件設定のMAXを取得する
                strSQL = "SELECT MAX(CondID) AS COND_MAX FROM SearchConditions WHERE SetID = " & drSet.Item("SetID").ToString
                dtCond = clsDB.GetDataFromSql(Cn, strSQL)
                Try
                    If dtCond IsNot Nothing AndAlso dtCond.Rows.Count > 0 Then
                        ' MAX over no matching rows yields NULL, and a NULL cell's ToString is
                        ' empty. In that case the set gets 0 instead of a failed conversion.
                        If dtCond.Rows(0).Item(0).ToString <> "" Then
                            ' The text of the MAX value is converted to Integer implicitly on
                            ' assignment.
                            intCondMax = dtCond.Rows(0).Item(0).ToString
                        Else
                            intCondMax = 0
                        End If
                    Else
                        intCondMax = 0
                    End If
                Catch ex As Exception
                    Throw ex
                Finally
                    ' The MAX result is released here before dtCond is reused for the condition
                    ' rows.
                    If dtCond IsNot Nothing Then
                        dtCond.Clear()
                        dtCond.Dispose()
                        dtCond = Nothing
                    End If

                End Try

                '対象セットにセットされている条件を取得する
                strSQL = "SELECT * FROM SearchConditions WHERE SetID = " & drSet.Item("SetID").ToString & " ORDER BY CondID ASC"
                dtCond = clsDB.GetDataFromSql(Cn, strSQL)
                Try
                    ' A set with no condition rows produces no output record at all, not even the
                    ' base condition.
                    If dtCond IsNot Nothing AndAlso dtCond.Rows.Count > 0 Then
                        '取得した条件を１つずつ文字列にし条件文を作成する
                        strLine = ""
                        ' Every CondID from 0 up to the maximum is tried, and IDs with no rows are
                        ' skipped. For example, CondIDs 0, 2 and 5 give intCondMax 5, so
                        ' iterations 1, 3 and 4 find nothing.
                        For i As Integer = 0 To intCondMax
                            derTmp = Nothing
                            ' All rows sharing one CondID are handled as one group. This lets the
                            ' type 5, 8 and 9 rows in the group be merged into a single combined
                            ' clause after the inner loop.
                            derTmp = dtCond.Select("CondID = " & i)
                            If derTmp.Length > 0 Then
                                ' The collecting lists are declared inside the group loop, so
                                ' every CondID group starts with them empty (Nothing).
                                Dim ins_int As List(Of Integer) = Nothing '込み数・当地数
                                Dim equ_int As List(Of Integer) = Nothing '込み数・当地数相当
                                If (dtItj) IsNot Nothing Then
                                    dtItj.Clear()
                                    dtItj.Dispose()
                                    dtItj = Nothing
                                End If
                                Dim itj_der() As DataRow = Nothing 'マスタ絞込み用
                                Dim uti_int As List(Of Integer) = Nothing '内・外用
                                Dim jin_str As List(Of String) = Nothing '陣屋用
                                ' spc_keyname1 and spc_keyname2 take the column names from the
                                ' last type 5, 8 or 9 row seen in the group. The clauses built
                                ' after the loop all use those names.
                                Dim spc_keyname1 As String = ""
                                Dim spc_keyname2 As String = ""
                                For Each drTmp As DataRow In derTmp
                                    ' CondType decides how TextData1–3 and WebName/WebName2 become
                                    ' SQL. Every fragment starts with " AND ", so fragments chain
                                    ' onto the base condition added after the loop. Types not
                                    ' listed here add nothing.
                                    Select Case CInt(drTmp.Item("CondType").ToString)
                                        Case 0 'チェックボックス（1項目）
                                            ' A value of -1 means no selection. For example,
                                            ' TextData1 "3" with WebName col appends " AND col =
                                            ' 3".
                                            If CInt(drTmp.Item("TextData1").ToString) <> -1 Then
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " = " & drTmp.Item("TextData1").ToString
                                            End If
                                        Case 1 'テキスト
                                            If drTmp.Item("TextData1").ToString <> "" Then
                                                ' The text is escaped and quoted as a string
                                                ' literal, so it is matched exactly.
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " = '" & EscapeSqlText(drTmp.Item("TextData1").ToString) & "'"
                                            End If
                                        Case 2 'チェックボックス（1項目）
                                            ' TextData1 must convert with CBool, for example
                                            ' "True" or "False". Only a true value adds a
                                            ' condition, and it compares the column with the
                                            ' quoted original text.
                                            If CBool(drTmp.Item("TextData1").ToString) Then
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " = '" & drTmp.Item("TextData1").ToString & "'"
                                            End If
                                        Case 3 'チェックボックス（4項目）
                                            '選択が一つもない場合と最初から全部チェックがある場合は条件に追加しない
                                            If drTmp.Item("TextData1").ToString <> "" And drTmp.Item("TextData1").ToString <> "0000" And drTmp.Item("TextData1").ToString <> "1111" Then
                                                Dim strTmp As String = ""
                                                Dim IntTmp As Integer = 0
                                                For j As Integer = 0 To 3
                                                    IntTmp = CInt(drTmp.Item("TextData1").ToString.Substring(j, 1))
                                                    If IntTmp = 1 Then
                                                        If strTmp <> "" Then
                                                            strTmp &= " OR "
                                                        End If
                                                        strTmp &= drTmp.Item("WebName").ToString & " = " & j
                                                    End If
                                                Next
                                                strLine &= " AND (" & strTmp & ")"
                                            End If
                                        Case 13 'ラジオボタン★
                                            ' An empty value or "__" adds nothing. "11" is matched
                                            ' exactly. Any other value is used as a LIKE pattern,
                                            ' where "_" matches any one character; for example,
                                            ' "1_" matches any two-character value starting with
                                            ' 1.
                                            If drTmp.Item("TextData1").ToString <> "" And drTmp.Item("TextData1").ToString <> "__" Then
                                                If drTmp.Item("TextData1").ToString = "11" Then
                                                    strLine &= " AND " & drTmp.Item("WebName").ToString & " = '" & drTmp.Item("TextData1").ToString & "'"
                                                Else
                                                    strLine &= " AND " & drTmp.Item("WebName").ToString & " LIKE '" & EscapeSqlText(drTmp.Item("TextData1").ToString) & "'"
                                                End If
                                            End If

                                        Case 10 'チェックボックス（1項目）
                                            If CInt(drTmp.Item("TextData1").ToString) <> -1 Then
                                                ' This fragment uses MySQL date functions. TextData1
                                                ' plus 1 years is subtracted from now and formatted
                                                ' as a 'YYYY/MM' string, and the column is compared
                                                ' with it. For example, 2 gives INTERVAL -3 YEAR.
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " > DATE_FORMAT(CAST(DATE_ADD(NOW(),INTERVAL -" & CInt(drTmp.Item("TextData1").ToString) + 1 & " YEAR) AS CHAR), '%Y/%m')"
                                            End If
                                        Case 11 'チェックボックス（1項目）
                                            If CInt(drTmp.Item("TextData1").ToString) <> -1 Then
                                                ' The column is cast to a date and must fall within
                                                ' the last TextData1 days. For example, 7 keeps rows
                                                ' dated from seven days ago onward.
                                                strLine &= " AND CAST(" & drTmp.Item("WebName").ToString & " AS DATE) >= DATE_ADD(NOW(),INTERVAL -" & CInt(drTmp.Item("TextData1").ToString) & " DAY)"
                                            End If
                                        ' Type 4 rows produce no fragment.
                                        Case 4 '※対応しない

                                        Case 5 '込み・当地
                                            ' Type 5 rows are only collected here. Their clause is
                                            ' built after the whole group is read, so several rows
                                            ' become one OR group.
                                            spc_keyname1 = drTmp.Item("WebName").ToString
                                            spc_keyname2 = drTmp.Item("WebName2").ToString
                                            If ins_int Is Nothing Then
                                                ins_int = New List(Of Integer)
                                            End If
                                            If equ_int Is Nothing Then
                                                equ_int = New List(Of Integer)
                                            End If
                                            ' Both TextData values are converted to Integer
                                            ' implicitly when added to the lists.
                                            ins_int.Add(drTmp.Item("TextData1").ToString)
                                            equ_int.Add(drTmp.Item("TextData2").ToString)
                                        Case 6 'チェックボックス（1組）
                                            If drTmp.Item("TextData1").ToString <> "" Then
                                                ' TextData1 is a lower bound. When it is empty and
                                                ' LocalName is バス, 徒歩 or 距離, the column is still
                                                ' required to be at least 1, which excludes rows
                                                ' holding 0. TextData2 adds an upper bound on its
                                                ' own.
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " >= " & drTmp.Item("TextData1").ToString
                                            ElseIf drTmp.Item("LocalName").ToString = "バス" Or drTmp.Item("LocalName").ToString = "徒歩" Or drTmp.Item("LocalName").ToString = "距離" Then  'バスは停留所指定があるときは常に絞込
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " >= 1"
                                            End If
                                            If drTmp.Item("TextData2").ToString <> "" Then
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " <= " & drTmp.Item("TextData2").ToString
                                            End If
                                        Case 7 'チェックグループ
                                            ' Type 7 combines an exact text match on WebName with
                                            ' an optional range on WebName2, using TextData2 as
                                            ' the minimum and TextData3 as the maximum.
                                            If drTmp.Item("TextData1").ToString <> "" Then
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " = '" & EscapeSqlText(drTmp.Item("TextData1").ToString) & "'"
                                            End If
                                            If drTmp.Item("TextData2").ToString <> "" Then
                                                strLine &= " AND " & drTmp.Item("WebName2").ToString & " >= " & drTmp.Item("TextData2").ToString
                                            End If
                                            If drTmp.Item("TextData3").ToString <> "" Then
                                                strLine &= " AND " & drTmp.Item("WebName2").ToString & " <= " & drTmp.Item("TextData3").ToString
                                            End If
                                        Case 14 '徒歩・距離
                                            ' When WebName2 is nonzero, the lower bound is checked
                                            ' against WebName2 and the upper bound against
                                            ' WebName. When WebName2 is 0, both bounds are checked
                                            ' against WebName. Example with bounds 5 and 10: a row
                                            ' with WebName 8 and WebName2 6 passes the first
                                            ' branch, and a row with 8 and 0 passes the second.
                                            If drTmp.Item("TextData1").ToString <> "" And drTmp.Item("TextData2").ToString <> "" Then
                                                strLine &= " AND ((" & drTmp.Item("WebName").ToString & " <> 0 AND " & drTmp.Item("WebName2").ToString & " <> 0 AND " & drTmp.Item("WebName2").ToString & " >= " & drTmp.Item("TextData1").ToString & " AND " & drTmp.Item("WebName").ToString & " <= " & drTmp.Item("TextData2").ToString & ")" & " OR (" & drTmp.Item("WebName").ToString & " <> 0 AND " & drTmp.Item("WebName2").ToString & " = 0 AND " & drTmp.Item("WebName").ToString & " >= " & drTmp.Item("TextData1").ToString & " AND " & drTmp.Item("WebName").ToString & " <= " & drTmp.Item("TextData2").ToString & "))"
                                            ElseIf drTmp.Item("TextData1").ToString <> "" Then
                                                strLine &= " AND ((" & drTmp.Item("WebName").ToString & " <> 0 AND " & drTmp.Item("WebName2").ToString & " <> 0 AND " & drTmp.Item("WebName2").ToString & " >= " & drTmp.Item("TextData1").ToString & ")" & " OR (" & drTmp.Item("WebName").ToString & " <> 0 AND " & drTmp.Item("WebName2").ToString & " = 0 AND " & drTmp.Item("WebName").ToString & " >= " & drTmp.Item("TextData1").ToString & "))"
                                            ElseIf drTmp.Item("TextData2").ToString <> "" Then
                                                ' With only an upper bound, the column just has to
                                                ' be nonzero and no greater than TextData2.
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " <> 0 AND " & drTmp.Item("WebName").ToString & " <= " & drTmp.Item("TextData2").ToString
                                            End If
                                        Case 8 '内外（コード変換用マスタ絞込み）
                                            spc_keyname1 = drTmp.Item("WebName").ToString
                                            ' The master is loaded once per group. The table is
                                            ' chosen by the LocalName of the first type 8 row in
                                            ' that group.
                                            If dtItj Is Nothing Then
                                                If drTmp.Item("LocalName").ToString = "特選コード" Then
                                                    dtItj = clsDB.GetDataFromSql(Cn, "SELECT * FROM 特選マスタ")
                                                Else
                                                    dtItj = clsDB.GetDataFromSql(Cn, "SELECT * FROM 特色マスタ")
                                                End If
                                            End If
                                            If dtItj IsNot Nothing Then
                                                ' An ID is kept only if it exists in the loaded
                                                ' master. IDs not found are dropped without any
                                                ' error.
                                                itj_der = dtItj.Select("ID = " & drTmp.Item("TextData1").ToString)
                                                If itj_der IsNot Nothing AndAlso itj_der.Length > 0 Then
                                                    If uti_int Is Nothing Then
                                                        uti_int = New List(Of Integer)
                                                    End If
                                                    uti_int.Add(CInt(drTmp.Item("TextData1").ToString))
                                                End If
                                            End If
                                        Case 9 'allグラフ（画像ファイル名格納用）※見送り
                                            ' Type 9 values are gathered for one OR list of exact
                                            ' matches on WebName.
                                            spc_keyname1 = drTmp.Item("WebName").ToString
                                            If jin_str Is Nothing Then
                                                jin_str = New List(Of String)
                                            End If
                                            jin_str.Add(drTmp.Item("TextData1").ToString)
                                        Case 12 'テキスト
                                            If drTmp.Item("TextData1").ToString <> "" Then
                                                ' The escaped text is wrapped in % signs, giving a
                                                ' contains-style LIKE match.
                                                strLine &= " AND " & drTmp.Item("WebName").ToString & " LIKE '%" & EscapeSqlText(drTmp.Item("TextData1").ToString) & "%'"
                                            End If
                                    End Select
                                Next
                                ' Each collected type 5 value is checked against three numbered
                                ' column variants: the name itself, the name with "2" and the name
                                ' with "3". With TextData2 of -1, only the first column is
                                ' compared; for example, key k and value 2 give (k = 2 OR k2 = 2
                                ' OR k3 = 2). Otherwise each numbered pair must match both values
                                ' in the same slot.
                                If ins_int IsNot Nothing And equ_int IsNot Nothing Then
                                    Dim tmpstr As String = ""
                                    For i2 As Integer = 0 To ins_int.Count - 1
                                        If tmpstr <> "" Then
                                            tmpstr &= " OR "
                                        End If
                                        If equ_int.Item(i2) = -1 Then
                                            tmpstr &= "(" & spc_keyname1 & " = " & ins_int.Item(i2) & " OR " & spc_keyname1 & "2 = " & ins_int.Item(i2) & " OR " & spc_keyname1 & "3 = " & ins_int.Item(i2) & ")"
                                        Else
                                            tmpstr &= "(" & spc_keyname1 & " = " & ins_int.Item(i2) & " AND " & spc_keyname2 & " = " & equ_int.Item(i2) & ") OR (" & spc_keyname1 & "2 = " & ins_int.Item(i2) & " AND " & spc_keyname2 & "2 = " & equ_int.Item(i2) & ") OR (" & spc_keyname1 & "3 = " & ins_int.Item(i2) & " AND " & spc_keyname2 & "3 = " & equ_int.Item(i2) & ")"
                                        End If
                                    Next
                                    If tmpstr <> "" Then
                                        strLine &= " AND (" & tmpstr & ")"
                                    End If
                                End If
                                ' Each type 8 ID becomes a separate AND, so every chosen ID must
                                ' appear in the column as a pipe-delimited entry. For example, 4
                                ' gives LIKE '%|4|%'.
                                If uti_int IsNot Nothing Then
                                    For Each nai_soto As Integer In uti_int
                                        strLine &= " AND " & spc_keyname1 & " LIKE '%|" & nai_soto & "|%'"
                                    Next
                                End If
                                ' Type 9 values are ORed together, so a row matches if it equals
                                ' any one of them.
                                If jin_str IsNot Nothing Then
                                    Dim strTmp As String = ""
                                    For Each strJin As String In jin_str
                                        If strTmp <> "" Then
                                            strTmp &= " OR "
                                        End If
                                        strTmp &= spc_keyname1 & " = '" & EscapeSqlText(strJin) & "'"
                                    Next
                                    If strTmp <> "" Then
                                        strLine &= " AND (" & strTmp & ")"
                                    End If
                                End If
                            End If
                        Next
                        ' The fixed first term lets the fragments, each starting with " AND", form
                        ' a valid expression. It also keeps the line valid when no condition
                        ' produced any fragment.
                        strLine = "bukken_no > 0" & strLine 'タイトルが表示されれば【物件番号はなんでもいい】という条件を付加（nameの重複によるSQLエラー回避）
                        Console.Write("CREATE_SQL：" & strLine & vbCrLf)
                        Dim strSet As String = ""
                        ' Field order in each record is SetID, Syubetu, SetName, SetComment, the
                        ' built condition, ShowHP and SortNo. Every field is wrapped in double
                        ' quotes and separated by tabs.
                        strSet &= """" & drSet.Item("SetID").ToString & """"
                        strSet &= vbTab & """" & drSet.Item("Syubetu").ToString & """"
                        strSet &= vbTab & """" & drSet.Item("SetName").ToString & """"
                        ' CRLF pairs in the comment become <br>, so a multi-line comment still
                        ' fits on one output line.
                        strSet &= vbTab & """" & Replace(drSet.Item("SetComment").ToString, vbCrLf, "<br>") & """"
                        strSet &= vbTab & """" & strLine & """"
                        strSet &= vbTab & """" & drSet.Item("ShowHP").ToString & """"
                        strSet &= vbTab & """" & drSet.Item("SortNo").ToString & """"
                        strReturn &= strSet & vbCrLf
                    End If

                Catch ex As Exception
                    Throw ex
                Finally
                    ' The condition table is released after each set, whether or not a record was
                    ' written.
                    dtCond.Clear()
                    dtCond.Dispose()
                    dtCond = Nothing
                End Try

            Next

            ' The return value is reached only after every set has been processed. Any exception
            ' goes to the outer handler below.
            Return strReturn

        Catch ex As Exception
            ' The message is logged with the method name, then the exception is rethrown to the
            ' caller. The Finally block still closes the connection.
            cLog.WriteLog("【エラー】【CreateSearchLine】" & ex.Message)
            Throw ex
        Finally
            If Cn IsNot Nothing Then clsDB.CloseDB(Cn)
        End Try
    End Function

    ''' <summary>SQL文字列リテラル内に埋め込む値の引用符・円記号をエスケープする</summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        ' Backslashes are doubled and single quotes are doubled. For example, it's\a becomes
        ' it''s\\a, which stays one literal where backslash also works as an escape character.
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ' ''' <summary>業者マスターの抽出・出力を行う関数</summary>
    ' ''' <returns>業者マスターを格納した文字列</returns>
    Private Function CreateGyousyaLine(dtGyousya As DataTable) As String
        ' One record is written per row, with ten fields in fixed column order, each quoted and
        ' tab-separated. A missing column makes Item throw, which is logged and rethrown.
        Dim strReturn As String = ""
        Dim strLine As String = ""

        Try
            '業者マスターを出力する
            For Each dr As DataRow In dtGyousya.Rows
                strLine = """" & dr.Item("業者No").ToString & """"
                strLine &= vbTab & """" & dr.Item("業者名").ToString & """"
                strLine &= vbTab & """" & dr.Item("業者名フリガナ").ToString() & """"
                strLine &= vbTab & """" & dr.Item("業者Tel").ToString & """"
                strLine &= vbTab & """" & dr.Item("業者Fax").ToString & """"
                strLine &= vbTab & """" & dr.Item("業者Email").ToString & """"
                strLine &= vbTab & """" & dr.Item("URL").ToString & """" 'URL追加20140730
                strLine &= vbTab & """" & dr.Item("業者種別").ToString & """"
                strLine &= vbTab & """" & dr.Item("業者郵便番号").ToString & """"
                strLine &= vbTab & """" & dr.Item("住所").ToString & """"
                strReturn &= strLine & vbCrLf
            Next
            Return strReturn
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateGyousyaLine】" & ex.Message)
            Throw ex
        End Try
    End Function

    ' ''' <summary>分類マスターの抽出・出力を行う関数</summary>
    ' ''' <returns>分類マスターを格納した文字列</returns>
    Private Function CreateCategoryTypeLine(dtCategory As DataTable) As String
        ' One record is written per row, with four quoted, tab-separated fields in this order:
        ' Category_no, Syubetu, Category_name, Sort_no.
        Dim strReturn As String = ""
        Dim strLine As String = ""

        Try
            '分類マスターを出力する
            For Each dr As DataRow In dtCategory.Rows
                strLine = """" & dr.Item("Category_no").ToString & """"
                strLine &= vbTab & """" & dr.Item("Syubetu").ToString & """"
                strLine &= vbTab & """" & dr.Item("Category_name").ToString & """"
                strLine &= vbTab & """" & dr.Item("Sort_no").ToString & """"
                strReturn &= strLine & vbCrLf
            Next
            Return strReturn
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateCategoryTypeLine】" & ex.Message)
            Throw ex
        End Try
    End Function

    ' ''' <summary>種類マスターの抽出・出力を行う関数</summary>
    ' ''' <returns>種類マスターを格納した文字列</returns>
    Private Function CreateKindLine(dtTrait As DataTable) As String
        ' Records use the same four-field layout as the category output, with Kind_name in the
        ' third field. A missing column throws, and the error is logged and rethrown.
        Dim strReturn As String = ""
        Dim strLine As String = ""

        Try
            '種類マスターを出力する
            For Each dr As DataRow In dtTrait.Rows
                strLine = """" & dr.Item("Category_no").ToString & """"
                strLine &= vbTab & """" & dr.Item("Syubetu").ToString & """"
                strLine &= vbTab & """" & dr.Item("Kind_name").ToString & """"
                strLine &= vbTab & """" & dr.Item("Sort_no").ToString & """"
                strReturn &= strLine & vbCrLf
            Next
            Return strReturn
        Catch ex As Exception
            cLog.WriteLog("【エラー】【CreateKindLine】" & ex.Message)
            Throw ex
        End Try
    End Function

End Class
