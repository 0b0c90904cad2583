' スタブ: Jet OLE DB プロバイダ (System.Data.OleDb) の代わり。Mono では OleDb が実装されていないため、
' プログラムが呼ぶメンバーだけを同じ型名で書き、Mono.Data.Sqlite (SQLite) に渡す。
' Jet SQL の #yyyy/MM/dd HH:mm:ss# 日付と CStr() を SQLite の書き方に直す（文字列リテラルの中は触らない）。
Imports System.Data
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public ConnectionString As String = ""
        Friend Sqlite As SqliteConnection

        Public Sub Open()
            Dim m As Match = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            Sqlite = New SqliteConnection("Data Source=" & m.Groups(1).Value.Replace("\", "/") & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction With {.Sqlite = Sqlite.BeginTransaction()}
        End Function

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

    End Class

    Public Class OleDbTransaction
        Implements IDisposable

        Friend Sqlite As SqliteTransaction

        Public Sub Commit()
            Sqlite.Commit()
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend Sqlite As SqliteCommand

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection, Optional ByVal transaction As OleDbTransaction = Nothing)
            ' The SQLite connection is captured here, so the OleDbConnection must be opened first;
            ' the real OleDbCommand keeps the connection object and works if it is opened later.
            Sqlite = New SqliteCommand(ToSqlite(sql), connection.Sqlite)
            If transaction IsNot Nothing Then Sqlite.Transaction = transaction.Sqlite
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Sqlite.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

        ' 文字列リテラルの外だけを書き換える（' で区切った偶数番目が外）
        Private Shared Function ToSqlite(ByVal sql As String) As String
            Dim parts() As String = sql.Split("'"c)
            For i As Integer = 0 To parts.Length - 1 Step 2
                parts(i) = Regex.Replace(parts(i), "#(\d{4})[/-](\d{1,2})[/-](\d{1,2})(?: (\d{1,2}):(\d{1,2}):(\d{1,2}))?#", _
                    Function(d As Match) "'" & New DateTime(CInt(d.Groups(1).Value), CInt(d.Groups(2).Value), CInt(d.Groups(3).Value), _
                        CInt("0" & d.Groups(4).Value), CInt("0" & d.Groups(5).Value), CInt("0" & d.Groups(6).Value)).ToString("yyyy-MM-dd HH:mm:ss") & "'")
                parts(i) = Regex.Replace(parts(i), "\bCStr\(([^()]*)\)", "CAST($1 AS TEXT)", RegexOptions.IgnoreCase)
            Next
            Return String.Join("'", parts)
        End Function

    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private _command As OleDbCommand

        Public Sub New(ByVal command As OleDbCommand)
            _command = command
        End Sub

        Public Function Fill(ByVal table As DataTable) As Integer
            Using adapter As New SqliteDataAdapter(_command.Sqlite)
                Return adapter.Fill(table)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
