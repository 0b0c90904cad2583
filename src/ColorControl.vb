' Lets the user choose a color either from a ColorDialog opened by clicking the swatch or by
' typing a six-digit hex code, and keeps the swatch and the text box in step. Each click first
' loads the dialog's custom colors from dyn\color.txt under the startup folder. A confirmed pick
' writes the hex code to the text box and saves the dialog's custom colors back to that file as a
' comma-separated list.
Imports System.IO
Imports System.Text

Public Class ColorControl

    '***************** for pain2

    Private gPath As String = System.Windows.Forms.Application.StartupPath 'カレントディレクトリ取得
    Private Const gHomeDir As String = "dyn"             'ホームディレクトリ


    '------------------------------------------------------------------------------
    'プロパティ
    '------------------------------------------------------------------------------
    '■　ColorDialogプロパティ
    '------------------------------------------------------------------------------
    Private _ColorDialog As System.Windows.Forms.ColorDialog

    Public Property ColorDialog() As System.Windows.Forms.ColorDialog
        Get
            Return _ColorDialog
        End Get
        Set(ByVal value As System.Windows.Forms.ColorDialog)
            _ColorDialog = value
        End Set
    End Property
    '------------------------------------------------------------------------------
    'イベント
    '------------------------------------------------------------------------------
    '■　ピクチャーボックス、クリック時
    '------------------------------------------------------------------------------
    Private Sub picColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picColor.Click
        Dim strRead As String = ""
        Dim intCustomColors() As Integer
        Dim strTemp() As String
        Dim strDim As String
        Dim intDim As Integer
        Dim strColor As String
        Dim intColor As Integer


        If _ColorDialog Is Nothing Then
            _ColorDialog = New System.Windows.Forms.ColorDialog
        End If

        strRead = ""

        '現在の色を読み込み
        _ColorDialog.Color = picColor.BackColor


        'ユーザー色を読み込み
        strRead = FileRead(gPath & "\" & gHomeDir & "\color.txt")

        'ユーザー色読み込みがEmptyでない場合
        If (Not strRead = "") Then
            ' The file holds comma-separated integers exactly as the dialog's CustomColors returns
            ' them. Each field goes through CInt, and the array has one slot per field.
            strTemp = Split(strRead, ",")
            ' Mono の ColorDialog は渡した配列を丸ごと 16 色の枠へ写し、大きいと例外になる（.NET は先頭の 16 色を取る）ため、値の数だけにする。
            ReDim intCustomColors(strTemp.Length - 1)

            ' With "255,16777215", slot 0 gets 255 and slot 1 gets 16777215. A field that CInt
            ' can't convert throws here, before the dialog is shown.
            intDim = 0
            For Each strDim In strTemp
                intCustomColors(intDim) = CInt(strDim)
                intDim += 1
            Next

            '読み込んだユーザー色をColorDialogにセット
            _ColorDialog.CustomColors = intCustomColors
        End If
        ' strRead is reused to build the saved list, and the loop adds a comma only once the
        ' string is non-empty, so it must start empty.
        strRead = ""


        'ダイアログを開く
        If _ColorDialog.ShowDialog() = DialogResult.OK Then
            picColor.BackColor = _ColorDialog.Color
            ' Uses two upper-case hex digits per channel, so R=255, G=128, B=0 gives "FF8000".
            ' Setting the text box raises TextChanged, which parses the same code back onto the
            ' swatch.
            strColor = _ColorDialog.Color.R.ToString("X2") &
            _ColorDialog.Color.G.ToString("X2") &
            _ColorDialog.Color.B.ToString("X2")
            txtColor.Text = strColor

            '色の書き込み（既存のものがあれば読み込み）
            intCustomColors = Nothing
            intCustomColors = _ColorDialog.CustomColors

            ' Builds a list such as 255,0,16777215 with no trailing comma, which is the format the
            ' read path splits.
            For Each intColor In intCustomColors
                If (Not strRead = "") Then
                    strRead = strRead & "," & intColor.ToString
                Else
                    strRead = intColor.ToString
                End If
            Next

            '色を書き込む
            FileWrite(gPath & "\" & gHomeDir & "\color.txt", strRead)
        End If
    End Sub
    '------------------------------------------------------------------------------
    '■　テキストボックス、キー入力時
    '------------------------------------------------------------------------------
    Private Sub txtColor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColor.KeyPress
        ' Keys other than hex digits and backspace are marked handled, so they never reach the
        ' text box.
        If ((e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or
           (e.KeyChar >= "a"c And e.KeyChar <= "f"c) Or
           (e.KeyChar >= "A"c And e.KeyChar <= "F"c) Or
           e.KeyChar = vbBack) Then
            '0～9、a～f、A～F、バックスペースキーかどうか調べる
        Else
            'イベントをキャンセルして、押されたキーを破棄する
            e.Handled = True
        End If
    End Sub
    '------------------------------------------------------------------------------
    '■　テキストボックス、フォーカス喪失時
    '------------------------------------------------------------------------------
    Private Sub txtColor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColor.LostFocus
        Dim strTemp As String = ""

        ' Pads a short code with zeros, so "F8" becomes "F8000000" and is cut to "F80000", and an
        ' empty box becomes "000000", which is black. The new text then colors the swatch through
        ' TextChanged.
        If (txtColor.Text.Length < 6) Then
            strTemp = txtColor.Text & "000000"
            txtColor.Text = strTemp.Substring(0, 6)
        End If
    End Sub
    '------------------------------------------------------------------------------
    '■　テキストボックス、テキスト変更時
    '------------------------------------------------------------------------------
    Private Sub txtColor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColor.TextChanged
        Dim colorTemp As Color

        ' Shorter codes are not parsed, so partial typing leaves the swatch alone. A code that
        ' FromHtml rejects is ignored, and the swatch keeps its color.
        If (txtColor.Text.Length >= 6) Then
            Try
                colorTemp = ColorTranslator.FromHtml("#" & txtColor.Text)
                picColor.BackColor = colorTemp
            Catch ex As Exception
            End Try
        End If

    End Sub

    '---------------------------------------------------------------------------
    '■　テキスト ファイル読み込み
    '　＠filename =…格納先のPath
    '戻　Ａstring =読み込まれた全ての文字列
    '---------------------------------------------------------------------------
    Private Function FileRead(ByVal filename As String) As String
        ' The result is the whole file read as UTF-8, or an empty string when the file is missing
        ' or reading fails. Finally sets the result on every path.
        Dim wText As String = ""
        Try
            If File.Exists(filename) Then
                Using sr As StreamReader = New StreamReader(filename, Encoding.GetEncoding("UTF-8"))
                    Try
                        wText = sr.ReadToEnd
                    Catch ex As Exception
                        wText = ""
                    End Try
                    sr.Close()
                    sr.Dispose()
                End Using
            End If
        Catch ex As Exception
            wText = ""
        Finally
            FileRead = wText
        End Try
    End Function
    '---------------------------------------------------------------------------
    '■　テキスト ファイル書き込み
    '　＠filename =…格納先のPath
    '　＠wText　　=…書き込む文字列
    '戻　Ａboolean=…処理実行の有無
    '---------------------------------------------------------------------------
    Private Function FileWrite(ByVal filename As String, ByVal wText As String) As Boolean
        ' Replaces the file's contents with the text as UTF-8. Returns False rather than throwing
        ' if the file can't be opened or written, such as when dyn is missing.
        Dim bRet As Boolean = True
        Try
            Using sw As StreamWriter = New StreamWriter(filename, False, Encoding.GetEncoding("UTF-8"))
                Try
                    sw.Write(wText)
                Catch ex As Exception
                    bRet = False
                End Try
                sw.Close()
                sw.Dispose()
            End Using
        Catch ex As Exception
            bRet = False
        End Try
        Return bRet
    End Function

End Class
