' Shows one image from dyn\work\p\images under the startup path, and the user replaces it by
' clicking the picture and choosing a file. A still image is named through ImageName and loaded by
' path. An animated GIF is named through AnimeGif and drawn from a FileStream that stays open in
' hStream while it is shown. Clicking copies the chosen file over the working file of that name
' and redraws. A GIF that fails to load is replaced by the same-named copy in
' dyn\release\p\images.
Imports System.IO
Imports dreamZip

Public Class ImageControl

    ''' <summary>
    ''' The constructor adds a trailing backslash, because every image path appends "dyn\..."
    ''' directly to this folder.
    ''' </summary>
    Private gPath As String = Application.StartupPath       'カレントディレクトリ取得

    Private Const gHomeDir As String = "dyn"             'ホームディレクトリ
    Private Const gWorkDir As String = "work"            'ホームディレクトリの中の一時ディレクトリ
    Private Const gPCDir As String = "p"                 'Pain2_CSVの略
    Private Const gImgDir As String = "images"           'Pain2_CSV固有の画像格納ディレクトリ
    Private Const gImgPath As String = "dyn\work\p\images"      '一時ホームディレクトリの中の、p2cの略
    Private Const gImgPath_M As String = "dyn\release\p\images" '一時ホームディレクトリの中の、p2cの略

    Private _ImageName As String
    ''' <summary>
    ''' Stays open while an AnimeGif image is shown, since an Image made by Image.FromStream needs
    ''' its stream for its whole lifetime. Nothing means that no stream and no GIF image are held.
    ''' </summary>
    Dim hStream As FileStream = Nothing         ' 画像Stream宣言（使用していない場合、Nothing）
    Private _AnimeGif As String

    '------------------------------------------------------------------------------
    'メソッド
    '------------------------------------------------------------------------------

    '---------------------------------------------------------------------------
    '■　オブジェクトclear
    '---------------------------------------------------------------------------
    Public Sub [Clear]()
        ' Releases only what the AnimeGif path opened, closing the stream before disposing and
        ' removing the image. An image loaded through ImageName is left as it is.
        If hStream IsNot Nothing Then
            hStream.Close()
            hStream.Dispose()
            hStream = Nothing
            picImage.Image.Dispose()
            picImage.Image = Nothing
        End If
    End Sub


    '------------------------------------------------------------------------------
    'プロパティ
    '--------------------------------------------------------------------------------
    'OpenFileDialog.Filter
    '--------------------------------------------------------------------------------
    Public Property Filter() As String
        Get
            Return OpenFileDialog.Filter
        End Get
        Set(value As String)
            OpenFileDialog.Filter = value
        End Set
    End Property
    '--------------------------------------------------------------------------------
    'ImageName
    '--------------------------------------------------------------------------------
    Public Property ImageName() As String 'エクスポート用にアクセスできるようにするための読み書き
        Get
            Return _ImageName
        End Get
        Set(ByVal value As String)
            _ImageName = value
            ' Shows only an existing file. The PictureBox loads it from the path itself, so no
            ' stream is held, and an empty or missing name leaves the current picture.
            If _ImageName <> "" Then
                If System.IO.File.Exists(gPath & "dyn\work\p\images\" & _ImageName) Then
                    '一時ホーム内のImagesを直接表示する
                    Me.picImage.ImageLocation = gPath & "dyn\work\p\images\" & _ImageName
                End If
            End If
        End Set
    End Property
    '--------------------------------------------------------------------------------
    'AnimeGif
    '--------------------------------------------------------------------------------
    Public Property AnimeGif() As String 'エクスポート用にアクセスできるようにするための読み書き
        Get
            Return _AnimeGif
        End Get
        Set(ByVal value As String)
            _AnimeGif = value
            If _AnimeGif <> "" Then
                If System.IO.File.Exists(gPath & "dyn\work\p\images\" & _AnimeGif) Then
                    '一時ホーム内のImagesを直接表示する
                    Clear()

                    hStream = New FileStream(gPath & "dyn\work\p\images\" & _AnimeGif, FileMode.Open)
                    picImage.Image = System.Drawing.Image.FromStream(hStream)

                End If
            End If
        End Set
    End Property
    '------------------------------------------------------------------------------
    'コンストラクタ
    '------------------------------------------------------------------------------
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If gPath.Substring(gPath.Length - 1, 1) <> "\" Then
            gPath = gPath & "\"
        End If

    End Sub
    '------------------------------------------------------------------------------
    'イベント
    '------------------------------------------------------------------------------
    '■　画像クリック
    '------------------------------------------------------------------------------
    Private Sub picImage_Click(sender As Object, e As System.EventArgs) Handles picImage.Click
        'ダイアログ開く
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' ImageName takes precedence when both names are set. The chosen file overwrites the
            ' working copy under the existing name, so the image keeps its name whatever file was
            ' picked.
            If _ImageName <> "" Then
                System.IO.File.Copy(OpenFileDialog.FileName, gPath & "dyn\work\p\images\" & _ImageName, True)
            ElseIf _AnimeGif <> "" Then
                ' The open GIF stream holds the working file, so it is closed first, because
                ' copying over the file fails while the stream is open.
                If hStream IsNot Nothing Then
                    hStream.Close()
                    hStream.Dispose()
                    hStream = Nothing
                    picImage.Image.Dispose()
                End If
                System.IO.File.Copy(OpenFileDialog.FileName, gPath & "dyn\work\p\images\" & _AnimeGif, True)
            End If
            reDraw()
        End If
    End Sub

    Private Sub reDraw()
        If _ImageName <> "" Then
            If System.IO.File.Exists(gPath & "dyn\work\p\images\" & _ImageName) Then
                ' Setting ImageLocation again reloads the file that was just copied over the
                ' working image.
                Me.picImage.ImageLocation = gPath & "dyn\work\p\images\" & _ImageName
                Try
                Catch
                    MsgBox("選択された画像が描画できませんでした。" & vbCrLf & "選択前の画像に戻ります。", MsgBoxStyle.Exclamation, "描画エラー")
                    System.IO.File.Copy(gPath & "dyn\release\p\images\" & _ImageName, gPath & "dyn\work\p\images\" & _ImageName, True)
                    Me.picImage.LoadAsync()
                End Try
            End If
        ElseIf _AnimeGif <> "" Then
            If System.IO.File.Exists(gPath & "dyn\work\p\images\" & _AnimeGif) Then
                '一時ホーム内のImagesを直接表示する
                If hStream IsNot Nothing Then
                    hStream.Close()
                    hStream.Dispose()
                    hStream = Nothing
                    picImage.Image.Dispose()
                End If

                ' hStream is normally already Nothing here, because the click handler closed it
                ' before copying, and a fresh stream is opened on the new file.
                hStream = New FileStream(gPath & "dyn\work\p\images\" & _AnimeGif, FileMode.Open)
                Try
                    picImage.Image = System.Drawing.Image.FromStream(hStream)
                Catch
                    ' 画像として読めないファイルは、Streamを閉じてファイルを放し、破棄済みの画像も外してから選択前の画像に戻す
                    hStream.Close()
                    hStream = Nothing
                    picImage.Image = Nothing
                    MsgBox("選択された画像が描画できませんでした。" & vbCrLf & "選択前の画像に戻ります。", MsgBoxStyle.Exclamation, "描画エラー")
                    ' Copies the release version over the rejected working file, then shows it
                    ' through StartAnime, which reopens the stream because hStream was cleared
                    ' just above.
                    System.IO.File.Copy(gPath & "dyn\release\p\images\" & _AnimeGif, gPath & "dyn\work\p\images\" & _AnimeGif, True)
                    StartAnime()
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' StopAnime and StartAnime act only on the GIF. StopAnime closes the stream and drops the
    ''' image through Clear, which frees the working file, and StartAnime reopens it.
    ''' </summary>
    Public Sub StopAnime()
        If _AnimeGif <> "" Then
            Clear()
        End If
    End Sub
    Public Sub StartAnime()
        If _AnimeGif <> "" Then
            ' Opening only when no stream is held means repeated StartAnime calls keep a single
            ' stream. The file must exist, because FileMode.Open throws otherwise.
            If hStream Is Nothing Then
                hStream = New FileStream(gPath & "dyn\work\p\images\" & _AnimeGif, FileMode.Open)
                picImage.Image = System.Drawing.Image.FromStream(hStream)
            End If
        End If
    End Sub

End Class
