' スタンドイン: Windows の kernel32 の GetPrivateProfileString（Mono には無い）の代わり。cEnc.GetIniString が呼ぶ。
' INI ファイル（Shift_JIS）の [セクション] のキーの値を返す（大文字小文字は区別せず、両端の引用符は外す）。
' ファイル、セクション、キーが無いときは既定値を返す。戻り値は返した文字数（nSize - 1 まで）。
Imports System.IO
Imports System.Text

Partial Public Class cEnc

    Public Shared Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value As String = If(lpDefault, "")
        ' A Nothing key name matches no line here and yields the default, unlike Windows, which
        ' then returns every key name in the section.
        If File.Exists(lpFileName) Then
            Dim section As String = Nothing
            For Each line As String In File.ReadAllLines(lpFileName, Encoding.GetEncoding("shift_jis"))
                Dim t As String = line.Trim()
                Dim eq As Integer = t.IndexOf("="c)
                If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                    section = t.Substring(1, t.Length - 2).Trim()
                ElseIf eq > 0 AndAlso String.Equals(section, lpAppName, StringComparison.OrdinalIgnoreCase) AndAlso
                       String.Equals(t.Substring(0, eq).Trim(), lpKeyName, StringComparison.OrdinalIgnoreCase) Then
                    value = t.Substring(eq + 1).Trim()
                    If value.Length >= 2 AndAlso (value(0) = """"c OrElse value(0) = "'"c) AndAlso value(value.Length - 1) = value(0) Then
                        value = value.Substring(1, value.Length - 2)
                    End If
                    Exit For
                End If
            Next
        End If
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString.Length = 0
        lpReturnedString.Append(value)
        Return value.Length
    End Function

End Class
