' Declares fields and constants for part of a designer-generated Windows Forms form class. The
' controls are check boxes, grouped radio buttons, data grids whose columns come as text/combo-box
' pairs, a numeric up-down, ColorControl pickers, and combo/text box pairs. All of them are Friend
' WithEvents, so event handlers in the class can attach to them with Handles clauses. Private
' string constants name directory segments and keys. Private fields hold drop-down cell helpers
' and an alignment list, which stay Nothing until they are assigned.
Imports dreamZip
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDesign
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkSyncHead3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox62 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Columns are declared as name/item pairs numbered 1 to 4. Each pair is a text column followed
    ''' by a combo-box column, so adding a pair means declaring both fields.
    ''' </summary>
    Friend WithEvents grdListItemSMF As System.Windows.Forms.DataGridView
    Friend WithEvents smfListName1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents smfListItem1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents smfListName2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents smfListItem2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents smfListName3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents smfListItem3 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents smfListName4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents smfListItem4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents GroupBox63 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbItemSyubetuS1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbItemSyubetuS2 As System.Windows.Forms.RadioButton
    Friend WithEvents tabDetailItemsSMF As System.Windows.Forms.TabPage
    Friend WithEvents chkSyncHead4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox64 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The detail grid has a single name/item column pair, unlike the four pairs of grdListItemSMF.
    ''' </summary>
    Friend WithEvents grdDetailItemSMF As System.Windows.Forms.DataGridView
    Friend WithEvents smfDetailName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents smfDetailItem As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents GroupBox70 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbItemSyubetuDetS1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbItemSyubetuDetS2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbItemSyubetu3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbItemSyubetuDet3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbItemSyubetuS3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbItemSyubetuDetS3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox72 As System.Windows.Forms.GroupBox
    Friend WithEvents chkInquiry As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox73 As System.Windows.Forms.GroupBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents chkMapList As System.Windows.Forms.CheckBox
    Friend WithEvents chkCode As System.Windows.Forms.CheckBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown exposes its Value as a Decimal bounded by Minimum and Maximum, so integer use
    ''' needs a conversion.
    ''' </summary>
    Friend WithEvents nmcMkLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox74 As System.Windows.Forms.GroupBox
    Friend WithEvents chkYoutube As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox75 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSlideToggle As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox82 As System.Windows.Forms.GroupBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    ''' <summary>
    ''' ColorControl has no namespace qualifier, so it resolves through the project's namespaces or
    ''' the dreamZip import.
    ''' </summary>
    Friend WithEvents ccRecommendFont As ColorControl
    Friend WithEvents ccRecommendBack As ColorControl
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents GroupBox80 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbListTitleSMF As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtListTitleSMF As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox83 As System.Windows.Forms.GroupBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents cmbDetailCommentSMF As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox81 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDetailTitleSMF As System.Windows.Forms.ComboBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents txtDetailTitleSMF As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These are short fixed directory name segments. As Private Const values they are substituted
    ''' at compile time and visible only inside this class.
    ''' </summary>
    Private Const gHomeDir As String = "dyn"
    Private Const gOriginDir As String = "orig"
    Private Const gWorkDir As String = "work"
    Private Const gRelDir As String = "release"
    Private Const gPartsDir As String = "parts"
    Private Const pcDir As String = "p"
    Private Const smfDir As String = "s"
    Private Const secDir As String = "secure"
    Private Const imgDir As String = "images"
    Private Const gAreasDir As String = "areas"

    ''' <summary>
    ''' Because this field is Public, any code holding the form can replace the log object. It is
    ''' Nothing until assigned.
    ''' </summary>
    Public cLog As clsLog

    ' ロード中フラグ　（分割設定用）

    Private cDdcList, cDdcDetail As dgvDropDownCells
    ''' <summary>
    ''' The list and detail helpers share one type, while the bottom and SMF helpers share another.
    ''' All of them start as Nothing and must be created before use.
    ''' </summary>
    Private cDdcBottom As dgvDropDownSingleCells
    Private cDdcListSMF, cDdcDetailSMF As dgvDropDownSingleCells

#Region "成果物格納　List"
    ''' <summary>
    ''' Each key constant's string equals its own name. Renaming a constant without editing its
    ''' string keeps the old key text.
    ''' </summary>
    Private Const ListHead As String = "ListHead"

    Private Const ListItem As String = "ListItem"
    Private Const ListUnder As String = "ListUnder"

    Private Const DesignState As String = "DesignState"

    ''' <summary>
    ''' ArrayList stores elements as Object, so values read back need casting to their actual type.
    ''' </summary>
    Private arrAlign As ArrayList

#End Region

#Region "成果物格納　Detail"
    Private Const DetailHead As String = "DetailHead"

    Private Const DetailItem As String = "DetailItem"

    Private Const DetailBottom As String = "DetailBottom"
    Private Const TitleAnother As String = "TitleAnother"

#End Region

#Region "成果物格納　ListSMF"
    ''' <summary>
    ''' The SMF keys follow the List and Detail pattern with an SMF suffix, so they stay distinct
    ''' from the keys above.
    ''' </summary>
    Private Const ListItemSMF As String = "ListItemSMF"
    Private Const ListTitleSMF As String = "ListTitleSMF"

#End Region

#Region "成果物格納　DetailSMF"
    Private Const DetailItemSMF As String = "DetailItemSMF"
    Private Const DetailTitleSMF As String = "DetailTitleSMF"
    Private Const DetailCommentSMF As String = "DetailCommentSMF"

#End Region

End Class
