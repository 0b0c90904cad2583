' Keeps a Shift_JIS text log in the application folder and holds the whole file's contents in
' LogText. The constructor creates the file, or empties it if asked, and then loads it. WriteLog
' then puts each new timestamped entry at the top and rewrites the entire file, while WriteResult
' appends a line at the end. Most errors are caught and turned into False returns or ignored.
Imports System.IO
Imports System.Windows.Forms

Public Class clsLog
    Implements IDisposable

    Private LogFile As String
    Public LogText As String = ""

    Public Sub New(ByVal FileName As String, Optional ByVal Delete As Boolean = False)

        Try
            LogFile = FileName

            ' With Delete set to True, an existing file is removed and recreated empty. A missing
            ' file is always created, so LogFileRead starts from an existing file.
            If LogFileExists() Then
                If Delete = True Then 'ログファイルを削除するかを確認
                    LogFileDelete()
                    LogFileCreate()
                End If
            Else
                LogFileCreate()
            End If

            LogFileRead()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub WriteLog(ByVal strLog As String)
        Dim strText As String
        Dim strTexts() As String
        Dim I As Integer

        ' Entries end in CrLf, so splitting on Cr leaves a leading Lf on every piece after the
        ' first. Rejoining with Cr below restores the CrLf pairs.
        strTexts = LogText.Split(vbCr)

        If strTexts.Length >= 1000 Then
            strText = strLog & vbCrLf
            ' Once LogText splits into 1000 or more pieces, only the first 999, which are the
            ' newest, are kept behind the new entry; this caps the file size.
            For I = 0 To 998
                strText = strText & strTexts(I) & vbCr
            Next
        Else
            strText = strLog & vbCrLf & LogText
        End If


        ' The timestamp goes in front of the whole text, which begins with the new entry, so it
        ' labels only that entry.
        strText = Now() & " " & strText

        LogFileWrite(strText)

        LogText = strText

    End Sub

    Private Function LogFileExists() As Boolean
        Return IO.File.Exists(Application.StartupPath & "\" & LogFile)
    End Function

    Private Function LogFileCreate() As Boolean
        Dim fs As FileStream

        LogFileCreate = True

        Try

            fs = File.Create(Application.StartupPath & "\" & LogFile)
            If fs IsNot Nothing Then
                fs.Close()
                CType(fs, IDisposable).Dispose()

            End If
        Catch ex As Exception
            Return False
        End Try


    End Function

    Private Function LogFileRead() As Boolean


        Try
            Using reader As IO.StreamReader = New IO.StreamReader(Application.StartupPath & "\" & LogFile, System.Text.Encoding.GetEncoding("shift_jis"))

                Try
                    LogText = reader.ReadToEnd()
                Catch ex As Exception
                    Return False
                End Try

            End Using

            Return True
        Catch ex As Exception

            Return False
        Finally

        End Try


    End Function

    Private Function LogFileWrite(ByVal strWrite As String) As Boolean

        LogFileWrite = True

        Try
            Using writer As IO.StreamWriter = New IO.StreamWriter(Application.StartupPath & "\" & LogFile, False, System.Text.Encoding.GetEncoding("shift_jis"))

                Try
                    writer.Write(strWrite)
                Catch ex As Exception
                    Return False
                End Try

            End Using
        Catch ex As Exception
            Return False
        End Try


    End Function

    Public Function WriteResult(ByVal strWrite As String, Optional ByVal ClockingOn As Boolean = True) As Boolean

        WriteResult = True

        Try
            ' This appends without updating LogText, so a later WriteLog on the same instance
            ' rebuilds the file from LogText and drops the lines added here.
            Using writer As IO.StreamWriter = New IO.StreamWriter(Application.StartupPath & "\" & LogFile, True, System.Text.Encoding.GetEncoding("shift_jis"))
                Try

                    If ClockingOn = True Then
                        writer.Write(Now() & " " & strWrite & vbCrLf)
                    Else
                        writer.Write(strWrite & vbCrLf)
                    End If

                Catch ex As Exception
                    Return False
                End Try
            End Using
        Catch ex As Exception
            Return False
        End Try

    End Function


    Private Sub LogFileDelete()


        Try
            IO.File.Delete(Application.StartupPath & "\" & LogFile)

        Catch ex As Exception
            ' After this message the constructor still calls LogFileCreate.
            MessageBox.Show("ログ", "ログ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


#Region "IDisposable Support"

    Private disposedValue As Boolean

    ''' <summary>
    ''' Each file access opens and closes its own stream, so disposal only sets the flag.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub


    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
