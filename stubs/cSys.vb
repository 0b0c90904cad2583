' スタブ: ホストプログラムのライブラリ cSys の物件種別。入手できないため、呼ばれる列挙だけを書いたもの。
Public Class cSys

    Public Enum Syubetu As Integer
        Mansion = 0     '居住用
        Kodate = 1      '事業用
        Tochi = 2       '駐車場
    End Enum

End Class
