' Holds the settings form's state: the startup folder, an area-mode flag, a loading flag, one
' DataSet per data group, and XML path strings that start empty. The constructor builds the
' designer controls, and Dispose releases the component container before the base form.
Option Explicit On
Imports System.Data.SqlClient
Imports dreamZip
Imports dream_tools
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read once, when the form is created.
    ''' </summary>
    Private gPath As String = Application.StartupPath
    Private AreaMode As Boolean = False
    '初期ロードを光の速さで
    Private Loading As Boolean = True
    ''' <summary>
    ''' Each DataSet field starts as an empty DataSet rather than Nothing.
    ''' </summary>
    Private DsStations As New DataSet
    Private DsEki As New DataSet
    Private DsValues As New DataSet
    Private DsCategory As New DataSet
    Private DsToku As New DataSet
    Private DsTrait As New DataSet
    Private DsMail As New DataSet
    Private xmlPath As String = ""
    Private DsRecommend As New DataSet
    Private DsLink As New DataSet
    Private xmlLinkPath As String = ""
    Private DsAcr As New DataSet
    Private xmlAcrPath As String = ""
    Private DsSet As New DataSet
    Private DsTypeCategory As New DataSet
    Private DsType As New DataSet
    Private DsKind As New DataSet

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if components.Dispose throws.
        Try
            ' Components are released only on an explicit dispose, not from the finalizer, and
            ' only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
