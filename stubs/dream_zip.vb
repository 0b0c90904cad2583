' スタブ: 作成元のライブラリ dreamZip.dream_zip (zip 展開) の代わり。入手できないため、
' 呼ばれるメンバーだけを System.IO.Compression に渡して書いたもの。
Imports System.IO
Imports System.IO.Compression

Namespace Global.dreamZip

    ''' <summary>
    ''' In this stub, unzip extracts each entry through System.IO.Compression, creating parent
    ''' folders first and overwriting existing files, and any exception becomes False.
    ''' </summary>
    Public Class dream_zip

        ''' <summary>
        ''' zipPath の全エントリをフォルダごと destDir に上書きで展開する。zip が無いか壊れていれば False。
        ''' left/width/top/height は呼出し元ウィンドウの位置（進捗表示用）で、ここでは使わない。
        ''' </summary>
        Public Shared Function unzip(ByVal zipPath As String, ByVal destDir As String, ByVal left As Integer, ByVal width As Integer, ByVal top As Integer, ByVal height As Integer) As Boolean
            Try
                Dim root As String = Path.GetFullPath(destDir.Replace("\", "/"))
                Using zip As ZipArchive = ZipFile.OpenRead(zipPath.Replace("\", "/"))
                    For Each entry As ZipArchiveEntry In zip.Entries
                        Dim target As String = Path.GetFullPath(Path.Combine(root, entry.FullName.Replace("\", "/")))
                        If entry.FullName.EndsWith("/") OrElse entry.FullName.EndsWith("\") Then
                            Directory.CreateDirectory(target)
                        Else
                            Directory.CreateDirectory(Path.GetDirectoryName(target))
                            entry.ExtractToFile(target, True)
                        End If
                    Next
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Namespace
