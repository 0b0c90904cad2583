''' <summary>
''' Edits the name and comment of a saved search condition. The caller sets SetName and SetComment
''' before showing the form. Load copies them into the text boxes, and Accept writes the edited text
''' back and closes with OK.
''' </summary>
Public Class frmSearchComment
    ''' <summary>
    ''' Holds an ID the caller assigns. It stays -1 until set, and nothing in this form reads or
    ''' changes it.
    ''' </summary>
    Private _SelectID As Integer = -1
    Public Property SelectID() As Integer
        Get
            Return Me._SelectID
        End Get
        Set(ByVal value As Integer)
            Me._SelectID = value
        End Set
    End Property


    Private _SetName As String = ""
    Public Property SetName() As String
        Get
            Return Me._SetName
        End Get
        Set(ByVal value As String)
            Me._SetName = value
        End Set
    End Property

    Private _SetComment As String = ""
    Public Property SetComment() As String
        Get
            Return Me._SetComment
        End Get
        Set(ByVal value As String)
            Me._SetComment = value
        End Set
    End Property

    Private Sub frmSearchComment_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' The properties must be set before the form is shown. Values assigned after Load do not
        ' reach the text boxes.
        txtSetName.Text = Me._SetName
        txtSetComment.Text = Me._SetComment
    End Sub

    Private Sub btnAccept_Click(sender As System.Object, e As System.EventArgs) Handles btnAccept.Click
        ' The name is checked after trimming, but the untrimmed text is stored.
        If txtSetName.Text.Trim = "" Then
            MsgBox("検索条件名が空欄です。", MsgBoxStyle.Exclamation, "入力確認")
            Exit Sub
        End If

        Me._SetName = txtSetName.Text
        Me._SetComment = txtSetComment.Text
        ' Setting OK lets the caller read SetName and SetComment. Other ways of closing leave the
        ' old values in place.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtSetName_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSetName.KeyDown
        Try
            If e.KeyCode = Keys.Return Then
                ' Only Shift+Enter moves focus backward. Enter alone or with Ctrl or Alt moves it
                ' forward.
                Dim forward As Boolean = (e.Modifiers <> Keys.Shift)
                Me.SelectNextControl(Me.ActiveControl, forward, True, True, True)
                '他のコントロールへフォーカスが移らないようにする
                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
