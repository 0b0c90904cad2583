' Opens Jet 4.0 connections to one of two password-protected Access databases in the db folder
' under the startup path, runs queries into DataTables and executes update statements. When a
' method catches an error, it writes the message to DBLog.log through clsLog and returns Nothing
' or False instead of throwing, so callers must check the return value.
Imports System.Data
Imports System.Data.OleDb
Imports System.Security.Cryptography

Public Class clsDB

    Public Shared Function OpenDB(Optional ByVal Mail As Boolean = False) As OleDbConnection
        Dim Cn As New OleDbConnection
        Dim DBName As String
        Dim DBNameUser As String = "Admin"
        Dim DBNamePass As String = "YOUR_DB_PASSWORD"

        DBName = System.Windows.Forms.Application.StartupPath & "\db\C7ProDB.mdb"

        Try
            ' Mail selects the mail database instead of the main one.
            If Mail = True Then
                DBName = System.Windows.Forms.Application.StartupPath & "\db\C7ProMailDB.mdb"
            End If

            Dim CnString As String = "Provider=Microsoft.Jet.OLEDB.4.0;"
            CnString = CnString & "Data Source=" & DBName & ";"
            CnString = CnString & "Jet OLEDB:Database Password=" & DBNamePass
            Cn.ConnectionString = CnString
            '●データベース接続 
            Cn.Open()

            Return Cn
        Catch ex As Exception

            Dim log As clsLog = Nothing
            Try
                log = New clsLog("DBLog.log")
                log.WriteLog("【OpenDB】" & ex.Message.ToString)
            Catch ex2 As Exception
            Finally
                If log IsNot Nothing Then
                    log.Dispose()
                    log = Nothing
                End If
            End Try

            ' The failed connection is disposed here, so a Nothing result must not be passed to
            ' CloseDB, which would throw on it.
            Cn.Dispose()

            Return Nothing
        End Try

    End Function


    Public Shared Function CloseDB(ByVal Cn As OleDbConnection) As Boolean
        Cn.Close()
        Cn.Dispose()

        Return True
    End Function

    Public Shared Function GetDataFromSql(ByVal Cn As OleDbConnection, ByVal strSql As String) As DataTable
        Dim dtResult As New DataTable

        Try
            Using selectCommand As New OleDbCommand(strSql, Cn)
                Using adapter As New OleDbDataAdapter(selectCommand)
                    ' Fill opens a closed connection for the call and closes it again afterwards,
                    ' so Cn need not already be open.
                    adapter.Fill(dtResult)
                End Using
            End Using

            Return dtResult
        Catch ex As Exception

            Dim log As clsLog = Nothing
            Try
                log = New clsLog("DBLog.log")
                log.WriteLog("【GetDataFromSql】" & ex.Message.ToString)
            Catch ex2 As Exception
            Finally
                If log IsNot Nothing Then
                    log.Dispose()
                    log = Nothing
                End If
            End Try

            dtResult.Dispose()
            dtResult = Nothing
            ' Nothing marks a failure, while a query that finds no rows still returns an empty
            ' table.
            Return Nothing
        Finally

        End Try


    End Function


    Public Shared Function UpdateData(ByVal Cn As OleDbConnection, ByVal strSql As String, Optional ByVal Trans As OleDbTransaction = Nothing, Optional ByVal AllDel As Boolean = False) As Boolean
        Dim updateCount As Integer

        Try

            ' When a transaction is pending on Cn, Trans must be that transaction, otherwise
            ' ExecuteNonQuery throws and the method returns False.
            Using updateCommand As New OleDbCommand(strSql, Cn, Trans)
                updateCount = updateCommand.ExecuteNonQuery
                ' With AllDel, success is reported even when no rows change, so a DELETE on an
                ' empty table gives updateCount 0 yet returns True. Without it, 0 rows returns
                ' False.
                If AllDel = True Then
                    Return True
                End If

                If updateCount > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using

        Catch ex As Exception
            Dim log As clsLog = Nothing
            Try
                log = New clsLog("DBLog.log")
                log.WriteLog("【UpdateData】" & ex.Message.ToString & "[" & strSql & "]")
            Catch ex2 As Exception
            Finally
                If log IsNot Nothing Then
                    log.Dispose()
                    log = Nothing
                End If
            End Try
            Return False
        End Try


    End Function


End Class
