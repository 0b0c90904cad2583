' Encrypts and decrypts strings with Rijndael, using a key and IV that are both derived from a
' password, and also offers helpers to read and write UTF-8 files and to read one INI value.
' EncryptString and DecryptString each call GenerateKeyFromPassword, so text decrypts only with
' the same password, salt and iteration count used to encrypt it. Ciphertext travels as Base64
' text, and empty input comes back as "" in both directions.
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Public Class cEnc

    Public Const EncPass As String = "YOUR_ENCRYPTION_PASSWORD"

    ''' <summary>
    ''' 文字列を暗号化する
    ''' </summary>
    ''' <param name="sourceString">暗号化する文字列</param>
    ''' <param name="password">暗号化するときに使うパスワード</param>
    ''' <returns>暗号化された文字列</returns>
    Public Shared Function EncryptString( _
        ByVal sourceString As String, _
        ByVal password As String) As String

        If sourceString = "" Then Return ""

        'パスワードから共有キーと初期化ベクタを作成
        Dim key() As Byte = Nothing
        Dim iv() As Byte = Nothing
        ' With RijndaelManaged defaults, KeySize is 256 and BlockSize is 128, so the derivation
        ' gives a 32-byte key and a 16-byte IV. Mode and padding stay at their defaults, CBC and
        ' PKCS7.
        Dim rijndael As New RijndaelManaged
        ' The key and IV depend only on the password and a fixed salt, so the same plaintext and
        ' password always give the same Base64 text. Padding fills whole 16-byte blocks, so 5
        ' UTF-8 bytes become 16 bytes, which is 24 Base64 characters.
        GenerateKeyFromPassword( _
            password, rijndael.KeySize, key, rijndael.BlockSize, iv)
        rijndael.Key = key
        rijndael.IV = iv

        '文字列をバイト型配列に変換する
        Dim strBytes As Byte() = Encoding.UTF8.GetBytes(sourceString)

        '対称暗号化オブジェクトの作成
        Dim encryptor As ICryptoTransform = rijndael.CreateEncryptor()

        'バイト型配列を暗号化する
        Dim encBytes As Byte() = _
            encryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)
        '閉じる
        encryptor.Dispose()

        '文字列に変換して返す
        Return Convert.ToBase64String(encBytes)
    End Function

    ''' <summary>
    ''' 文字列を復号化する
    ''' </summary>
    ''' <param name="sourceString">復号化する文字列</param>
    ''' <param name="password">暗号化するときに使用したパスワード</param>
    ''' <returns>復号化された文字列</returns>
    Public Shared Function DecryptString( _
        ByVal sourceString As String, _
        ByVal password As String) As String

        If sourceString = "" Then Return ""

        'パスワードから共有キーと初期化ベクタを作成
        Dim key() As Byte = Nothing
        Dim iv() As Byte = Nothing
        Dim rijndael As New RijndaelManaged
        GenerateKeyFromPassword( _
            password, rijndael.KeySize, key, rijndael.BlockSize, iv)
        rijndael.Key = key
        rijndael.IV = iv

        '文字列をバイト型配列に戻す
        Dim strBytes As Byte() = Convert.FromBase64String(sourceString)

        '対称暗号化オブジェクトの作成
        Dim decryptor As ICryptoTransform = rijndael.CreateDecryptor()

        'バイト型配列を復号化する
        Dim decBytes As Byte() = Nothing
        ' Text that is not Base64 already throws in FromBase64String. A wrong password typically
        ' fails the padding check here with a CryptographicException. Either way the exception
        ' reaches the caller after Finally has run.
        Try
            decBytes = _
                decryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)
        Finally
            '閉じる
            decryptor.Dispose()
            rijndael.Clear()
        End Try

        '文字列に戻して返す
        Return Encoding.UTF8.GetString(decBytes)
    End Function

    ''' <summary>
    ''' 共有キーと初期化ベクタを作成する
    ''' </summary>
    ''' <param name="password">元になるパスワード</param>
    ''' <param name="keySize">共有キーのサイズ（ビット）</param>
    ''' <param name="key">作成された共有キー</param>
    ''' <param name="blockSize">初期化ベクタのサイズ（ビット）</param>
    ''' <param name="iv">作成された初期化ベクタ</param>
    Private Shared Sub GenerateKeyFromPassword( _
        ByVal password As String, _
        ByVal keySize As Integer, _
        ByRef key As Byte(), _
        ByVal blockSize As Integer, _
        ByRef iv As Byte())

        'パスワードから共有キーと初期化ベクタを作成する
        'saltを決める
        Dim salt As Byte() = Encoding.UTF8.GetBytes("saltは必ず8バイト以上")
        'Rfc2898DeriveBytesオブジェクトを作成する
        Dim deriveBytes As New Rfc2898DeriveBytes(password, salt)
        '反復処理回数は1000回としておく
        deriveBytes.IterationCount = 1000

        '共有キーと初期化ベクタを生成する
        key = deriveBytes.GetBytes(keySize \ 8)
        ' The key is read first and the IV comes from the next bytes of the same PBKDF2 stream, so
        ' with a 256-bit key the IV is bytes 33 to 48. Reordering these calls, or changing the
        ' salt or the iteration count, yields different values, and existing ciphertext will no
        ' longer decrypt.
        iv = deriveBytes.GetBytes(blockSize \ 8)
    End Sub


    Public Shared Function FileRead(ByVal filename As String, Optional ByVal bom As Boolean = False) As String


        Dim strText As String = ""
        Try
            Dim enc As System.Text.UTF8Encoding = New System.Text.UTF8Encoding(bom)
            Using reader As IO.StreamReader = New IO.StreamReader(filename, enc)

                ' A failure while reading yields "", but a failure to open the file, such as a
                ' missing path, is rethrown by the outer Catch.
                Try
                    strText = reader.ReadToEnd()
                Catch ex As Exception
                    strText = ""
                End Try

            End Using
        Catch ex As Exception
            strText = ""
            Throw ex
        End Try

        Return strText
    End Function

    ''' <summary>
    ''' Overwrites the file with wText in UTF-8 and writes a byte-order mark first when bom is True.
    ''' The result is False only when the write itself fails, because open errors are rethrown.
    ''' </summary>
    Public Shared Function FileWrite(ByVal filename As String, ByVal wText As String, Optional ByVal bom As Boolean = False) As Boolean

        FileWrite = True

        Try
            Dim enc As System.Text.UTF8Encoding = New System.Text.UTF8Encoding(bom)
            Using writer As IO.StreamWriter = New IO.StreamWriter(filename, False, enc)

                Try
                    writer.Write(wText)
                Catch ex As Exception
                    FileWrite = False
                End Try

            End Using
        Catch ex As Exception
            FileWrite = False
            Throw ex
        End Try
    End Function

    Public Shared Function GetIniString(ByVal FileName As String, ByVal AppName As String, ByVal KeyName As String, Optional ByVal DefaultData As String = "") As String
        Dim Str As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim Num As Integer = 0

        Try
            ' The buffer holds 256 characters including the terminating null, so longer values
            ' come back cut to 255 characters. An absent key yields DefaultData, but an exception
            ' yields "".
            Str.Capacity = 256

            Num = GetPrivateProfileString(AppName, KeyName, DefaultData, Str, Str.Capacity, FileName)

            Return Str.ToString()
        Catch ex As Exception
            Return ""
        End Try

    End Function

End Class
