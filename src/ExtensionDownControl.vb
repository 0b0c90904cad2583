''' <summary>
''' Clickable control that makes a target TextBox and a target GroupBox taller by ExtHeight pixels
''' on each click, and recolors its text while the pointer hovers over it. Either target may be left
''' unset.
''' </summary>
Public Class ExtensionDownControl

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub extDown_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extDown.MouseEnter
        ' Hover uses named system colors: InactiveCaption while the pointer is over the control
        ' and HotTrack after it leaves.
        extDown.ForeColor = Color.FromName("InactiveCaption")
    End Sub

    Private Sub extDown_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extDown.MouseLeave
        extDown.ForeColor = Color.FromName("HotTrack")
    End Sub

    Private _TargetText As TextBox = Nothing
    Private _TargetGroup As GroupBox = Nothing

    ''' <summary>
    ''' Each click adds ExtHeight again, so three clicks with ExtHeight 20 grow a 100-pixel box to
    ''' 160. With ExtHeight left at 0, a click changes nothing.
    ''' </summary>
    Private Sub extDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extDown.Click
        If _TargetText IsNot Nothing Then
            _TargetText.Height = _TargetText.Height + _ExtHeight
        End If
        If _TargetGroup IsNot Nothing Then
            _TargetGroup.Height = _TargetGroup.Height + _ExtHeight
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
