' スタンドイン: WebBrowser コントロール（描画エンジン。Mono では何も読み込まない）の代わり。フレームワークと同じ型名で
' プログラムに組み込む。ページを HTTPS / HTTP（証明書の検証はそのまま）またはローカルファイルから読み込み、
' 読み込み終わると DocumentCompleted を起こし、要素を id で探せる。何も描かない。
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace Global.System.Windows.Forms

    Public Class WebBrowser
        Inherits Control

        Private _url As String = Nothing

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler

        ''' <summary>
        ''' Only stored: nothing is drawn here, so unlike the real control it shows or hides no
        ''' scroll bars.
        ''' </summary>
        Public Property ScrollBarsEnabled As Boolean = True

        Public Property Document As HtmlDocument = Nothing

        ''' <summary>
        ''' ページを別スレッドで読み込み、読み込み終わったら UI のスレッドで Document を差し替えて DocumentCompleted を起こす。
        ''' 読み込めないとき（接続や証明書の失敗）は空のページになる。
        ''' </summary>
        Public Sub Navigate(ByVal urlString As String)
            _url = urlString
            Dim ui As SynchronizationContext = If(SynchronizationContext.Current, New SynchronizationContext())
            ThreadPool.QueueUserWorkItem(
                Sub(state)
                    Dim html As String = ""
                    Try
                        If urlString.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse urlString.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                            Using client As New WebClient()
                                ' HTTP pages are always decoded as UTF-8 here, whereas the real
                                ' control picks the charset from the response or page.
                                client.Encoding = Encoding.UTF8
                                html = client.DownloadString(urlString)
                            End Using
                        Else
                            ' 読む間もプログラムがそのページを書き直せるよう、書き込みを妨げずに開く。
                            Using reader As New StreamReader(New FileStream(urlString, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete))
                                html = reader.ReadToEnd()
                            End Using
                        End If
                    Catch ex As Exception
                    End Try
                    ui.Post(
                        Sub(s)
                            If IsDisposed OrElse urlString IsNot _url Then Return
                            Dim url As Uri = Nothing
                            Uri.TryCreate(urlString, UriKind.RelativeOrAbsolute, url)
                            Document = New HtmlDocument(html)
                            RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(url))
                        End Sub, Nothing)
                End Sub)
        End Sub

        Public Overrides Sub Refresh()
            MyBase.Refresh()
            ' Reloading through Navigate raises DocumentCompleted again, unlike the real
            ' WebBrowser.Refresh, which does not raise it.
            If _url IsNot Nothing Then Navigate(_url)
        End Sub

    End Class

    Public Class HtmlDocument

        Private ReadOnly _html As String

        Friend Sub New(ByVal html As String)
            _html = html
        End Sub

        ''' <summary>id 属性が一致する最初の要素（無ければ Nothing）</summary>
        Public Function GetElementById(ByVal id As String) As HtmlElement
            For Each tag As Match In Regex.Matches(_html, "<[A-Za-z][^>]*>")
                Dim element As New HtmlElement(tag.Value)
                If element.GetAttribute("id") = id Then Return element
            Next
            Return Nothing
        End Function

    End Class

    Public Class HtmlElement

        Private ReadOnly _tag As String

        Friend Sub New(ByVal tag As String)
            _tag = tag
        End Sub

        ''' <summary>属性の値（無ければ ""）</summary>
        Public Function GetAttribute(ByVal attributeName As String) As String
            For Each a As Match In Regex.Matches(_tag, "\s([\w-]+)\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+))")
                If String.Equals(a.Groups(1).Value, attributeName, StringComparison.OrdinalIgnoreCase) Then
                    Return WebUtility.HtmlDecode(a.Groups(2).Value & a.Groups(3).Value & a.Groups(4).Value)
                End If
            Next
            Return ""
        End Function

    End Class

End Namespace
