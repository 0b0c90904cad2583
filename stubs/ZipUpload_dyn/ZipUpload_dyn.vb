' スタンドイン: ホストの画像圧縮送信ツール ZipUpload_dyn.exe（入手できない）の代わり。DynamicHP が Shell で呼ぶ二つの形だけを受ける。
'   -s  圧縮設定（ホストのツールの設定画面）: 何もせずにすぐ戻る。
'   -r  画像の送信: 送信そのものは作り直していない。自分の隣の zipup_dyn\success を置いて、送信が済んだことにする。
Imports System.IO

Module ZipUpload_dyn

    Function Main(ByVal args() As String) As Integer
        If args.Length > 0 AndAlso args(0) = "-r" Then
            ' 呼び出し元は「フォルダ\ZipUpload_dyn.exe」で呼ぶ（Mono では \ が区切りにならない）ため、/ に直して自分のフォルダを求める。
            Dim folder As String = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location.Replace("\", "/")), "zipup_dyn")
            Directory.CreateDirectory(folder)
            File.WriteAllText(Path.Combine(folder, "success"), "")
        End If
        Return 0
    End Function

End Module
