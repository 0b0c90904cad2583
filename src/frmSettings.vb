' Declares the controls and fixed names behind a settings form: data grids with typed text, check
' box, image and combo box columns, a file-open dialog, and a label with a mail-name text box.
' String constants give each folder name, mail node name, link key and membership key a single
' definition to change. Mail addresses and two signature variants are held in DataTable fields,
' and a path string is kept in the route and station region. No methods are declared here, so no
' call order is imposed by this code.
Option Explicit On
Option Infer Off

Imports C7

''' <summary>
''' 設定フォーム
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on each field lets methods with a Handles clause on that field receive its
    ''' events, and assigning a different control to the field moves those handlers to the new
    ''' control.
    ''' </summary>
    Public WithEvents clmEnsen_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents grdBukken As System.Windows.Forms.DataGridView
    Public WithEvents clmBukken_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents grdRecommend As System.Windows.Forms.DataGridView
    Public WithEvents clmRecBukken_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmRecName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmRecAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmValues As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTrait_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTokuName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmShowName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTraitSort_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmCategory_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmCategoryName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTokusyoku_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTokusyoku_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTokuCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents clmTokusyokuName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmSort_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmSetShow As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents clmSetName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmSetComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmSortNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmIcon As System.Windows.Forms.DataGridViewImageColumn
    Public WithEvents clmKeyName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmField As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmSubText As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A combo box column only accepts cell values that match one of its items, otherwise the grid
    ''' raises its DataError event, so values loaded into this column must fit the list it is given.
    ''' </summary>
    Public WithEvents clmReplaceType As System.Windows.Forms.DataGridViewComboBoxColumn
    Public WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Public WithEvents clmStation_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmShowK As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents clmShowJ As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents clmShowP As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents clmStation As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmStationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents grdTypeCategory As System.Windows.Forms.DataGridView
    Public WithEvents clmTypeCategory_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTypeCategoryName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTypeSwitch As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmType_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTypeCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents clmTypeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmTypeSort_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmKind_flg As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmKind_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmKindName As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents clmKindSort_no As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Label43 and txtMailName are Friend rather than Public like the fields above, so they are
    ''' reachable only from code in the same assembly.
    ''' </summary>
    Friend WithEvents Label43 As Label
    Friend WithEvents txtMailName As TextBox

#Region " CONST "

    ''' <summary>
    ''' These are short relative folder names; the Private ones are usable only inside this form,
    ''' while pcDir, smfDir and secDir are Public and readable elsewhere as frmSettings.pcDir and so
    ''' on.
    ''' </summary>
    Private Const gHomeDir As String = "dyn"
    Private Const gOriginDir As String = "orig"
    Private Const gWorkDir As String = "work"
    Private Const gRelDir As String = "release"
    Public Const pcDir As String = "p"
    Public Const smfDir As String = "s"
    Public Const secDir As String = "secure"
    Private Const settingDir As String = "settings"
    Private Const partsDir As String = "parts"
    Private Const imgDir As String = "images"

#End Region

#Region " Variables "

    ''' <summary>ログ出力処理</summary>
    Public cLog As clsLog

#End Region

#Region " 路線・駅の設定 "
    ''' <summary>
    ''' Dim at class level makes this field Private, and it holds Nothing until a value is assigned.
    ''' </summary>
    Dim xmlStationsPath As String

#End Region

#Region " 問い合わせフォームの設定の設定 "

#End Region

#Region " メールの設定 "
    ''' <summary>テーブルメール本文定義</summary>
    Dim DtMailAddress As DataTable
    ''' <summary>
    ''' Both signature tables, like DtMailAddress, start as Nothing and must be created before any
    ''' row is read or added.
    ''' </summary>
    Dim DtSign As DataTable
    Dim DtSignSmf As DataTable

    ''' <summary>
    ''' Const without a modifier at class level is Private, so MailAddress, MailSign and MailSignSmf
    ''' have the same reach as the explicitly Private node names below.
    ''' </summary>
    Const MailAddress As String = "MailAddress"
    ''' <summary>
    ''' The node names come in request and commit pairs such as RegTemp/RegCommit, AdrReq/AdrCommit
    ''' and PwdReq/PwdCommit, with Inquiry and InquirySmf as a separate pair.
    ''' </summary>
    Private Const RegTempNode As String = "RegTemp"
    Private Const RegCommitNode As String = "RegCommit"
    Private Const AcNameReqNode As String = "AcNameReq"
    Private Const AdrReqNode As String = "AdrReq"
    Private Const AdrCommitNode As String = "AdrCommit"
    Private Const PwdReqNode As String = "PwdReq"
    Private Const PwdCommitNode As String = "PwdCommit"
    Private Const InquiryNode As String = "Inquiry"
    Private Const InquirySmfNode As String = "InquirySmf"
    Const MailSign As String = "Sign"
    Const MailSignSmf As String = "SignSmf"

#End Region

#Region " おすすめ物件の設定 "
#End Region

#Region " リンク設定 "

    ''' <summary>
    ''' The ten link keys are five stems (Top, Inq, Resp, Priva, Corp), each with a PC and an SMF
    ''' ending, so keep the two sets parallel when adding or renaming one.
    ''' </summary>
    Private Const LinkTopPC As String = "TopPC"
    Private Const LinkInqPC As String = "InqPC"
    Private Const LinkRespPC As String = "RespPC"
    Private Const LinkPrivaPC As String = "PrivaPC"
    Private Const LinkCorpPC As String = "CorpPC"
    Private Const LinkTopSMF As String = "TopSMF"
    Private Const LinkInqSMF As String = "InqSMF"
    Private Const LinkRespSMF As String = "RespSMF"
    Private Const LinkPrivaSMF As String = "PrivaSMF"
    Private Const LinkCorpSMF As String = "CorpSMF"

#End Region

#Region " 会員ロジックの設定 "

    ''' <summary>
    ''' Because these keys are compile-time string constants, they can be used directly as Case
    ''' values in a Select Case on a string.
    ''' </summary>
    Private Const AcrCreate As String = "Create"
    Private Const AcrMember As String = "Member"
    Private Const AcrLogin As String = "Login"
    Private Const RegUrl As String = "Reg"
    Private Const FixedWord As String = "FixedWord"
    Private Const AutoAcMail As String = "AutoAcMail"

#End Region

#Region " キーワード検索の設定 "

#End Region

End Class
