' スタブ: 作成元のライブラリ dream_tools の FTP 送信クラス FTPCommand の代わり。入手できないため、
' 呼ばれるメンバーだけを System.Net の FTP クライアント (FtpWebRequest) に渡して書いたもの。
Imports System.IO
Imports System.Net

Namespace Global.AllaDex.Soft.Development.dream_tools.Dream.FTP

    ''' <summary>
    ''' In this stub, transfers go through FtpWebRequest using settings held in shared fields, so
    ''' FTPSetting must come before AddLocalFilePath because it empties the queue. Upload expands
    ''' each queued folder to every file beneath it and maps each file to remoteDir plus its path
    ''' relative to localBaseDir. It creates the remote folders from the top down, skips a file in
    ''' mirror mode when the remote size equals the local length, and reports any exception as
    ''' False.
    ''' </summary>
    Public Class FTPCommand

        Private Shared _server As String = ""
        Private Shared _user As String = ""
        Private Shared _password As String = ""
        Private Shared _remoteDir As String = ""
        Private Shared _localBaseDir As String = ""
        Private Shared _mirror As Boolean = False
        Private Shared _timeout As Integer = 0
        Private Shared _items As New List(Of String)

        ''' <summary>
        ''' 送信先と送信元を設定し、送信待ちを空にする。server は host または host:port、timeoutMs 0 はタイムアウトなし。
        ''' </summary>
        Public Shared Sub FTPSetting(ByVal server As String, ByVal user As String, ByVal password As String, ByVal remoteDir As String, ByVal localBaseDir As String, ByVal mirror As Boolean, ByVal timeoutMs As Integer)
            Clear()
            _server = server
            _user = user
            _password = password
            _remoteDir = remoteDir
            _localBaseDir = localBaseDir
            _mirror = mirror
            _timeout = timeoutMs
        End Sub

        ''' <summary>
        ''' ファイルまたはフォルダ（配下すべて）を送信待ちに加える。
        ''' </summary>
        Public Shared Sub AddLocalFilePath(ByVal path As String)
            _items.Add(path)
        End Sub

        Public Shared Sub Clear()
            _items.Clear()
            _server = ""
            _user = ""
            _password = ""
            _remoteDir = ""
            _localBaseDir = ""
            _mirror = False
            _timeout = 0
        End Sub

        ''' <summary>
        ''' 送信待ちを remoteDir ＋ localBaseDir からの相対パスへ送る。失敗があれば False（例外は出さない）。
        ''' 存在しないローカルパスは送るものなしとして飛ばす。
        ''' </summary>
        Public Shared Function Upload() As Boolean
            Try
                Dim baseDir As String = LocalFull(_localBaseDir).TrimEnd("/"c)
                Dim made As New List(Of String)
                For Each item As String In _items
                    Dim full As String = LocalFull(item)
                    Dim files As New List(Of String)
                    If Directory.Exists(full) Then
                        files.AddRange(Directory.GetFiles(full, "*", SearchOption.AllDirectories))
                    ElseIf File.Exists(full) Then
                        files.Add(full)
                    End If
                    For Each f As String In files
                        Dim rel As String = LocalFull(f).Substring(baseDir.Length).TrimStart("/"c)
                        Dim remote As String = _remoteDir.TrimEnd("/"c) & "/" & rel
                        MakeDirs(remote.Substring(0, remote.LastIndexOf("/"c)), made)
                        If _mirror AndAlso RemoteSize(remote) = New FileInfo(f).Length Then Continue For
                        Dim req As FtpWebRequest = NewRequest(remote, WebRequestMethods.Ftp.UploadFile)
                        Using src As FileStream = File.OpenRead(f), dst As Stream = req.GetRequestStream()
                            src.CopyTo(dst)
                        End Using
                        req.GetResponse().Close()
                    Next
                Next
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Shared Function LocalFull(ByVal p As String) As String
            Return Path.GetFullPath(p.Replace("\", "/")).Replace("\", "/")
        End Function

        Private Shared Function NewRequest(ByVal remote As String, ByVal method As String) As FtpWebRequest
            Dim segs As New List(Of String)
            For Each s As String In remote.Split("/"c)
                If s <> "" Then segs.Add(Uri.EscapeDataString(s))
            Next
            Dim req As FtpWebRequest = CType(WebRequest.Create("ftp://" & _server & "/" & String.Join("/", segs)), FtpWebRequest)
            req.Method = method
            req.Credentials = New NetworkCredential(_user, _password)
            req.UseBinary = True
            req.UsePassive = True
            req.KeepAlive = False
            req.Timeout = If(_timeout = 0, Threading.Timeout.Infinite, _timeout)
            req.ReadWriteTimeout = req.Timeout
            Return req
        End Function

        ' 送信先フォルダを上から順に作る（既にあるときの失敗は無視する）
        Private Shared Sub MakeDirs(ByVal remoteDir As String, ByVal made As List(Of String))
            Dim cur As String = ""
            For Each s As String In remoteDir.Split("/"c)
                If s = "" Then Continue For
                cur &= "/" & s
                If made.Contains(cur) Then Continue For
                Try
                    NewRequest(cur, WebRequestMethods.Ftp.MakeDirectory).GetResponse().Close()
                Catch ex As WebException
                End Try
                made.Add(cur)
            Next
        End Sub

        ' 送信先ファイルのサイズ（無ければ -1）
        Private Shared Function RemoteSize(ByVal remote As String) As Long
            Try
                Using res As FtpWebResponse = CType(NewRequest(remote, WebRequestMethods.Ftp.GetFileSize).GetResponse(), FtpWebResponse)
                    Return res.ContentLength
                End Using
            Catch ex As WebException
                Return -1
            End Try
        End Function

    End Class

End Namespace
