''' <summary>
''' Counterpart of ExtensionDownControl that makes a target TextBox and a target GroupBox shorter by
''' ExtHeight on each click. It uses the same hover coloring and the same optional targets.
''' </summary>
Public Class ExtensionUpControl

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub extUp_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extUp.MouseEnter
        extUp.ForeColor = Color.FromName("InactiveCaption")
    End Sub

    Private Sub extUp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extUp.MouseLeave
        extUp.ForeColor = Color.FromName("HotTrack")
    End Sub

    Private _TargetText As TextBox
    Private _TargetGroup As GroupBox = Nothing

    ''' <summary>
    ''' Subtracts ExtHeight from each target that is set. With ExtHeight 20, one click takes a
    ''' 160-pixel box to 140, reversing one click of an ExtensionDownControl that has the same
    ''' targets and ExtHeight.
    ''' </summary>
    Private Sub extUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extUp.Click
        If _TargetText IsNot Nothing Then
            _TargetText.Height = _TargetText.Height - _ExtHeight
        End If
        If _TargetGroup IsNot Nothing Then
            _TargetGroup.Height = _TargetGroup.Height - _ExtHeight
        End If
    End Sub
    Public Property TargetText() As TextBox
        Get
            Return _TargetText
        End Get
        Set(ByVal value As TextBox)
            _TargetText = value
        End Set
    End Property
    Public Property TargetGroup() As GroupBox
        Get
            Return _TargetGroup
        End Get
        Set(ByVal value As GroupBox)
            _TargetGroup = value
        End Set
    End Property

    Private _ExtHeight As Integer
    Public Property ExtHeight() As Integer
        Get
            Return _ExtHeight
        End Get
        Set(ByVal value As Integer)
            _ExtHeight = value
        End Set
    End Property
End Class
