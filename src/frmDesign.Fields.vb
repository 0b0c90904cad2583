' Holds the design form's shared state: DataSets, three-slot ArrayList arrays and flags that other
' parts of this partial class read and fill. The constructor only builds the designer-made
' controls, and Dispose releases the designer component container before the base form disposes
' itself.
Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set once per instance to the executable's folder when the form object is created.
    ''' </summary>
    Private gPath As String = Application.StartupPath
    Private DsDesignSet As New DataSet
    Public ReLoad As Boolean = False
    Private SplitOrientation As Boolean = True
    Private WindowHeight As Integer = 0
    Private WindowWidth As Integer = 0
    Private WindowPosH As Integer = 0
    Private WindowPosW As Integer = 0
    Public _Loading As Boolean = True

    'ドロップダウン表示、非表示用インスタンス（一覧表部分）
    'フリー名称１～３用インスタンス
    Private FreeName1 As String = ""
    Private FreeName2 As String = ""
    Private FreeName3 As String = ""

    Private DsListHead As New DataSet
    Private DsListItem As New DataSet
    Private DsDesignState As New DataSet
    ''' <summary>
    ''' An upper bound of 2 gives three slots, 0 to 2, each Nothing until assigned.
    ''' </summary>
    Private arrItem(2) As ArrayList

    Private DsDetailHead As New DataSet
    Private DsDetailItem As New DataSet
    Private DsDetailBottom As New DataSet
    Private DsTitleAnother As New DataSet

    Private Changing As Boolean = False 'データグリッドに値を格納中であればTrue(ItemsChangeFlg)

    Private arrDetItem(2) As ArrayList '詳細項目を格納(DB順)、COMBOLIST
    Private arrDetItemCmb(2) As ArrayList 'ADD 2009.08.19 詳細項目を格納(表示順)、COMBOLIST

    '2009.08.24 SMF ver1.7
    Private DsListItemSMF As New DataSet
    Private DsListTitleSMF As New DataSet   '一覧タイトル用
    Private arrListItemSMF(2) As ArrayList  '一覧用
    Private ListTitleChanging As Boolean = False
    Private DsDetailItemSMF As New DataSet
    Private DsDetailTitleSMF As New DataSet '詳細タイトル用
    Private arrDetItemSMF(2) As ArrayList
    Private DetailTitleChanging As Boolean = False

    'Windows フォーム デザイナーで必要です。

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
