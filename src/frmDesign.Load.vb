' Mirrors the form's Loading flag into each cDdc control that exists, and on Load initialises the
' form, saves everything once if ReLoad is set, then clears ReLoad.
Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

    '初回Load時の読込を行わない

    Public Property Loading() As Boolean
        Get
            Return _Loading
        End Get
        Set(ByVal value As Boolean)
            _Loading = value
            ' The null checks let Loading be set before these controls are created.
            If cDdcList IsNot Nothing Then cDdcList.Loading = value
            If cDdcDetail IsNot Nothing Then cDdcDetail.Loading = value
            If cDdcBottom IsNot Nothing Then cDdcBottom.Loading = value
            If cDdcListSMF IsNot Nothing Then cDdcListSMF.Loading = value
            If cDdcDetailSMF IsNot Nothing Then cDdcDetailSMF.Loading = value
        End Set
    End Property

    Private Sub frmDesign_Load(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles MyBase.Load
        InitSet()
        If ReLoad Then
            AllSave()
        End If
        ' Cleared after the check, so a later Load saves only if ReLoad is set again.
        ReLoad = False
    End Sub
End Class
