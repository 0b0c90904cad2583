' Shows a picture from a fixed images folder under the application's startup folder: a still image
' by file name through ImageLocation, or an animated GIF read from a FileStream kept open in
' hStream. Clicking the picture lets the user choose a file, which is copied over the current
' target name and then drawn again. Clear, StopAnime and StartAnime close or reopen that stream.
' When both names are set, ImageName wins in the click handler and in reDraw.
Option Explicit On
Option Strict On

Imports System.IO

Public Class ImageControlS
    ''' <summary>
    ''' Not constant, because the constructor adds a trailing backslash, so "C:\app" becomes
    ''' "C:\app\" and a full path reads "C:\app\dyn\work\s\images\name".
    ''' </summary>
    Private gPath As String = Application.StartupPath
    Private Const gHomeDir As String = "dyn"
    Private Const gWorkDir As String = "work"
    Private Const gPCDir As String = "s"
    Private Const gImgDir As String = "images"
    Private Const gImgPath As String = gHomeDir & "\" & gWorkDir & "\" & gPCDir & "\" & gImgDir
    ' 画像ファイル名
    Private _ImageName As String
    ' gifアニメのファイルストリーム
    Private hStream As FileStream = Nothing
    ''' <summary>
    ''' 画像ファイル名
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ImageName As String
        Get
            Return Me._ImageName
        End Get
        Set(ByVal value As String)
            Me._ImageName = value

            ' An empty name or a missing file leaves the image already shown in place.
            If _ImageName <> "" Then
                If File.Exists(gPath & gImgPath & "\" & _ImageName) = True Then
                    Me.picImage.ImageLocation = gPath & gImgPath & "\" & _ImageName
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' アニメgifファイル名
    ''' </summary>
    ''' <remarks></remarks>
    Private _AnimeGif As String
    Public Property AnimeGif As String
        Get
            Return Me._AnimeGif
        End Get
        Set(ByVal value As String)
            Me._AnimeGif = value

            If _AnimeGif <> "" Then
                If File.Exists(gPath & gImgPath & "\" & _AnimeGif) = True Then
                    ' Releases any previous GIF stream and image before the new one is opened.
                    Me.Clear()
                    ' The stream stays open because an image made by Image.FromStream needs its
                    ' stream for as long as the image is used, which GIF animation relies on.
                    hStream = New FileStream(gPath & gImgPath & "\" & _AnimeGif, FileMode.Open)
                    Me.picImage.Image = Image.FromStream(hStream)
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' このコードをInitializeComponent()の後に追加してください。
        If (gPath.Substring(gPath.Length - 1, 1) <> "\") Then
            gPath &= "\"
        End If
    End Sub
    ''' <summary>
    ''' クリア
    ''' </summary>
    ''' <remarks></remarks>
    Sub Clear()
        ' Only images loaded from hStream are released; a still image set through ImageLocation
        ' stays.
        If hStream Is Nothing = False Then
            hStream.Close()
            hStream.Dispose()
            hStream = Nothing
            Me.picImage.Image.Dispose()
            Me.picImage.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' クリックされたときに、画像ファイルを選択して差し替える
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub picImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picImage.Click
        ' Cancelling the dialog changes nothing.
        If Me.OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '画像ファイル選択されたときに
            If _ImageName <> "" Then
                '通常の画像ファイル選択時
                FILE.COPY(Me.OpenFileDialog.FileName, gPath & gImgPath & "\" & _ImageName, True)
            ElseIf _AnimeGif <> "" Then
                ' The open stream locks the GIF file, so it is closed before File.Copy overwrites
                ' that file.
                If hStream Is Nothing = False Then
                    hStream.Close()
                    hStream.Dispose()
                    hStream = Nothing
                    Me.picImage.Image.Dispose()
                End If
                'アニメgif選択時
                FILE.COPY(Me.OpenFileDialog.FileName, gPath & gImgPath & "\" & _AnimeGif, True)
            End If

            '画像描画
            Me.reDraw()

        End If
    End Sub
    ''' <summary>
    ''' 画像描画
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub reDraw()
        ' ImageName is checked first, so a set ImageName keeps AnimeGif from being redrawn.
        If _ImageName <> "" Then
            '画像があれば画像コントロールに読み込む
            If File.Exists(gPath & gImgPath & "\" & _ImageName) = True Then
                Me.picImage.ImageLocation = gPath & gImgPath & "\" & _ImageName
            End If
        ElseIf _AnimeGif <> "" Then
            '画像があれば読み込む
            If File.Exists(gPath & gImgPath & "\" & _AnimeGif) = True Then
                ' Closes the old handle so each redraw holds only one open stream.
                If hStream Is Nothing = False Then
                    hStream.Close()
                    hStream.Dispose()
                    hStream = Nothing
                    Me.picImage.Image.Dispose()
                End If
                hStream = New FileStream(gPath & gImgPath & "\" & _AnimeGif, FileMode.Open)
                Me.picImage.Image = Image.FromStream(hStream)
            End If
        End If
    End Sub
    ''' <summary>
    ''' アニメgif停止
    ''' </summary>
    ''' <remarks></remarks>
    Sub StopAnime()
        ' Stopping removes the image entirely, not just its animation.
        If _AnimeGif <> "" Then
            Me.Clear()
        End If
    End Sub
    ''' <summary>
    ''' アニメgif開始
    ''' </summary>
    ''' <remarks></remarks>
    Sub StartAnime()
        If _AnimeGif <> "" Then
            ' After Clear or StopAnime hStream is Nothing, so this reopens the file and the
            ' animation restarts; while a stream is still open, nothing happens.
            If hStream Is Nothing Then
                hStream = New FileStream(gPath & gImgPath & "\" & _AnimeGif, FileMode.Open)
                Me.picImage.Image = Image.FromStream(hStream)
            End If
        End If
    End Sub

End Class
