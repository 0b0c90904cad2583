Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.tabStation = New System.Windows.Forms.TabPage()
        Me.chkStatic = New System.Windows.Forms.CheckBox()
        Me.grdStation = New System.Windows.Forms.DataGridView()
        Me.clmStation_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmShowK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmShowJ = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmShowP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmStation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmStationName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdLine = New System.Windows.Forms.DataGridView()
        Me.clmEnsen_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabCondValue = New System.Windows.Forms.TabPage()
        Me.grpSyubetu = New System.Windows.Forms.GroupBox()
        Me.chkSyubetu3 = New System.Windows.Forms.CheckBox()
        Me.chkSyubetu2 = New System.Windows.Forms.CheckBox()
        Me.chkSyubetu1 = New System.Windows.Forms.CheckBox()
        Me.grdCondValue = New System.Windows.Forms.DataGridView()
        Me.clmValues = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbCond = New System.Windows.Forms.ComboBox()
        Me.tabKind = New System.Windows.Forms.TabPage()
        Me.grdType = New System.Windows.Forms.DataGridView()
        Me.clmTypeSwitch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmType_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTypeCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTypeSort_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdKind = New System.Windows.Forms.DataGridView()
        Me.clmKind_flg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmKind_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmKindName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmKindSort_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.rdbTypeSyubetu3 = New System.Windows.Forms.RadioButton()
        Me.rdbTypeSyubetu1 = New System.Windows.Forms.RadioButton()
        Me.rdbTypeSyubetu2 = New System.Windows.Forms.RadioButton()
        Me.grdTypeCategory = New System.Windows.Forms.DataGridView()
        Me.clmTypeCategory_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTypeCategoryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabTrait = New System.Windows.Forms.TabPage()
        Me.grdTokusyoku = New System.Windows.Forms.DataGridView()
        Me.clmTokusyoku_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTokusyoku_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTokuCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmTokusyokuName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmSort_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdTrait = New System.Windows.Forms.DataGridView()
        Me.clmTrait_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTokuName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmShowName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTraitSort_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbSyubetu3 = New System.Windows.Forms.RadioButton()
        Me.rdbSyubetu1 = New System.Windows.Forms.RadioButton()
        Me.rdbSyubetu2 = New System.Windows.Forms.RadioButton()
        Me.grdCategory = New System.Windows.Forms.DataGridView()
        Me.clmCategory_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmCategoryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabCondSet = New System.Windows.Forms.TabPage()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btnDOWN = New System.Windows.Forms.Button()
        Me.btnUP = New System.Windows.Forms.Button()
        Me.btnSearchSet = New System.Windows.Forms.Button()
        Me.grdSearchSet = New System.Windows.Forms.DataGridView()
        Me.clmSetID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmSetShow = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmSetName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmSetComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmSortNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmIcon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cmsSearchSet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiDeleteIcon = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDeleteIconAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rdbParking = New System.Windows.Forms.RadioButton()
        Me.rdbKyoju = New System.Windows.Forms.RadioButton()
        Me.rdbJigyo = New System.Windows.Forms.RadioButton()
        Me.tabMail = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grp11 = New System.Windows.Forms.GroupBox()
        Me.txtSignSmf = New System.Windows.Forms.TextBox()
        Me.extUp11 = New DynamicHP.ExtensionUpControl()
        Me.extDown11 = New DynamicHP.ExtensionDownControl()
        Me.grp10 = New System.Windows.Forms.GroupBox()
        Me.txtSign = New System.Windows.Forms.TextBox()
        Me.extUp10 = New DynamicHP.ExtensionUpControl()
        Me.extDown10 = New DynamicHP.ExtensionDownControl()
        Me.grp9 = New System.Windows.Forms.GroupBox()
        Me.txtBodySmf = New System.Windows.Forms.TextBox()
        Me.txtSubjectSmf = New System.Windows.Forms.TextBox()
        Me.txtRecSubjectSmf = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.extUp9 = New DynamicHP.ExtensionUpControl()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.extDown9 = New DynamicHP.ExtensionDownControl()
        Me.grp1 = New System.Windows.Forms.GroupBox()
        Me.txtSubject1 = New System.Windows.Forms.TextBox()
        Me.txtBody1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.extUp1 = New DynamicHP.ExtensionUpControl()
        Me.extDown1 = New DynamicHP.ExtensionDownControl()
        Me.grp7 = New System.Windows.Forms.GroupBox()
        Me.txtSubject7 = New System.Windows.Forms.TextBox()
        Me.txtBody7 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.extUp7 = New DynamicHP.ExtensionUpControl()
        Me.extDown7 = New DynamicHP.ExtensionDownControl()
        Me.grp3 = New System.Windows.Forms.GroupBox()
        Me.txtSubject3 = New System.Windows.Forms.TextBox()
        Me.txtBody3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.extUp3 = New DynamicHP.ExtensionUpControl()
        Me.extDown3 = New DynamicHP.ExtensionDownControl()
        Me.grp6 = New System.Windows.Forms.GroupBox()
        Me.txtSubject6 = New System.Windows.Forms.TextBox()
        Me.txtBody6 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.extUp6 = New DynamicHP.ExtensionUpControl()
        Me.extDown6 = New DynamicHP.ExtensionDownControl()
        Me.grp2 = New System.Windows.Forms.GroupBox()
        Me.txtSubject2 = New System.Windows.Forms.TextBox()
        Me.txtBody2 = New System.Windows.Forms.TextBox()
        Me.extUp2 = New DynamicHP.ExtensionUpControl()
        Me.extDown2 = New DynamicHP.ExtensionDownControl()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.grp5 = New System.Windows.Forms.GroupBox()
        Me.txtSubject5 = New System.Windows.Forms.TextBox()
        Me.txtBody5 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.extUp5 = New DynamicHP.ExtensionUpControl()
        Me.extDown5 = New DynamicHP.ExtensionDownControl()
        Me.grp4 = New System.Windows.Forms.GroupBox()
        Me.txtSubject4 = New System.Windows.Forms.TextBox()
        Me.txtBody4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.extUp4 = New DynamicHP.ExtensionUpControl()
        Me.extDown4 = New DynamicHP.ExtensionDownControl()
        Me.grp8 = New System.Windows.Forms.GroupBox()
        Me.txtBody8 = New System.Windows.Forms.TextBox()
        Me.txtSubject8 = New System.Windows.Forms.TextBox()
        Me.txtRecSubject8 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.extUp8 = New DynamicHP.ExtensionUpControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.extDown8 = New DynamicHP.ExtensionDownControl()
        Me.grpAddress = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtMailName = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.tabRecommend = New System.Windows.Forms.TabPage()
        Me.btnSearchClear = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdBukken = New System.Windows.Forms.DataGridView()
        Me.clmBukken_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdRecommend = New System.Windows.Forms.DataGridView()
        Me.clmRecBukken_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmRecName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmRecAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnAllSet = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.lblRecommend = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdbRecSyubetu3 = New System.Windows.Forms.RadioButton()
        Me.rdbRecSyubetu1 = New System.Windows.Forms.RadioButton()
        Me.rdbRecSyubetu2 = New System.Windows.Forms.RadioButton()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.chkOther = New System.Windows.Forms.CheckBox()
        Me.txtBukken_no = New System.Windows.Forms.TextBox()
        Me.tabLink = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtResp_SMF = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtCorp_SMF = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtPriva_SMF = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtInq_SMF = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTop_SMF = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtResp_PC = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtCorp_PC = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPriva_PC = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtInq_PC = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTop_PC = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tabFixedKey = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.grdFixedKey = New System.Windows.Forms.DataGridView()
        Me.clmKeyName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmSubText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmReplaceType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.tabAccount = New System.Windows.Forms.TabPage()
        Me.chkLogin = New System.Windows.Forms.CheckBox()
        Me.chkAcr = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtAccount = New System.Windows.Forms.TextBox()
        Me.rdbRestrictionMem = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtRegPageURLSMF = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtRegPageURL = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.rdbRestrictionAll = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.grpAcBody = New System.Windows.Forms.GroupBox()
        Me.extUpAcBody = New DynamicHP.ExtensionUpControl()
        Me.txtAcBody = New System.Windows.Forms.TextBox()
        Me.extDownAcBody = New DynamicHP.ExtensionDownControl()
        Me.grpAcSubject = New System.Windows.Forms.GroupBox()
        Me.txtAcSubject = New System.Windows.Forms.TextBox()
        Me.grpAcSign = New System.Windows.Forms.GroupBox()
        Me.extUpAcSign = New DynamicHP.ExtensionUpControl()
        Me.txtAcSign = New System.Windows.Forms.TextBox()
        Me.extDownAcSign = New DynamicHP.ExtensionDownControl()
        Me.grpPassSubject = New System.Windows.Forms.GroupBox()
        Me.txtPassSubject = New System.Windows.Forms.TextBox()
        Me.grpPassBody = New System.Windows.Forms.GroupBox()
        Me.extUpPassBody = New DynamicHP.ExtensionUpControl()
        Me.txtPassBody = New System.Windows.Forms.TextBox()
        Me.extDownPassBody = New DynamicHP.ExtensionDownControl()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblSaveEnd = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl.SuspendLayout()
        Me.tabStation.SuspendLayout()
        CType(Me.grdStation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCondValue.SuspendLayout()
        Me.grpSyubetu.SuspendLayout()
        CType(Me.grdCondValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabKind.SuspendLayout()
        CType(Me.grdType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdKind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.grdTypeCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTrait.SuspendLayout()
        CType(Me.grdTokusyoku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTrait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCondSet.SuspendLayout()
        CType(Me.grdSearchSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsSearchSet.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tabMail.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grp11.SuspendLayout()
        Me.grp10.SuspendLayout()
        Me.grp9.SuspendLayout()
        Me.grp1.SuspendLayout()
        Me.grp7.SuspendLayout()
        Me.grp3.SuspendLayout()
        Me.grp6.SuspendLayout()
        Me.grp2.SuspendLayout()
        Me.grp5.SuspendLayout()
        Me.grp4.SuspendLayout()
        Me.grp8.SuspendLayout()
        Me.grpAddress.SuspendLayout()
        Me.tabRecommend.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.grdBukken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdRecommend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabLink.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabFixedKey.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.grdFixedKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAccount.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.grpAcBody.SuspendLayout()
        Me.grpAcSubject.SuspendLayout()
        Me.grpAcSign.SuspendLayout()
        Me.grpPassSubject.SuspendLayout()
        Me.grpPassBody.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.tabStation)
        Me.TabControl.Controls.Add(Me.tabCondValue)
        Me.TabControl.Controls.Add(Me.tabKind)
        Me.TabControl.Controls.Add(Me.tabTrait)
        Me.TabControl.Controls.Add(Me.tabCondSet)
        Me.TabControl.Controls.Add(Me.tabMail)
        Me.TabControl.Controls.Add(Me.tabRecommend)
        Me.TabControl.Controls.Add(Me.tabLink)
        Me.TabControl.Controls.Add(Me.tabFixedKey)
        Me.TabControl.Controls.Add(Me.tabAccount)
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(767, 467)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'tabStation
        '
        Me.tabStation.Controls.Add(Me.chkStatic)
        Me.tabStation.Controls.Add(Me.grdStation)
        Me.tabStation.Controls.Add(Me.grdLine)
        Me.tabStation.Location = New System.Drawing.Point(4, 23)
        Me.tabStation.Name = "tabStation"
        Me.tabStation.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStation.Size = New System.Drawing.Size(759, 440)
        Me.tabStation.TabIndex = 0
        Me.tabStation.Text = "駅/地区表示"
        Me.tabStation.UseVisualStyleBackColor = True
        '
        'chkStatic
        '
        Me.chkStatic.AutoSize = True
        Me.chkStatic.Location = New System.Drawing.Point(225, 15)
        Me.chkStatic.Name = "chkStatic"
        Me.chkStatic.Size = New System.Drawing.Size(150, 17)
        Me.chkStatic.TabIndex = 4
        Me.chkStatic.Text = "静的ページと同期しない"
        Me.chkStatic.UseVisualStyleBackColor = True
        '
        'grdStation
        '
        Me.grdStation.AllowUserToAddRows = False
        Me.grdStation.AllowUserToDeleteRows = False
        Me.grdStation.AllowUserToResizeRows = False
        Me.grdStation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdStation.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdStation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdStation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmStation_no, Me.clmShowK, Me.clmShowJ, Me.clmShowP, Me.clmStation, Me.clmStationName})
        Me.grdStation.Location = New System.Drawing.Point(225, 38)
        Me.grdStation.MultiSelect = False
        Me.grdStation.Name = "grdStation"
        Me.grdStation.RowHeadersVisible = False
        Me.grdStation.RowTemplate.Height = 21
        Me.grdStation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdStation.Size = New System.Drawing.Size(522, 396)
        Me.grdStation.TabIndex = 2
        '
        'clmStation_no
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmStation_no.DefaultCellStyle = DataGridViewCellStyle4
        Me.clmStation_no.HeaderText = "駅番号"
        Me.clmStation_no.Name = "clmStation_no"
        Me.clmStation_no.ReadOnly = True
        Me.clmStation_no.Visible = False
        '
        'clmShowK
        '
        Me.clmShowK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmShowK.HeaderText = "表示(居住)"
        Me.clmShowK.Name = "clmShowK"
        Me.clmShowK.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmShowK.Width = 86
        '
        'clmShowJ
        '
        Me.clmShowJ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmShowJ.HeaderText = "表示(事業)"
        Me.clmShowJ.Name = "clmShowJ"
        Me.clmShowJ.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmShowJ.Width = 86
        '
        'clmShowP
        '
        Me.clmShowP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmShowP.HeaderText = "表示(駐車場)"
        Me.clmShowP.Name = "clmShowP"
        Me.clmShowP.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmShowP.Width = 86
        '
        'clmStation
        '
        Me.clmStation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.clmStation.DefaultCellStyle = DataGridViewCellStyle5
        Me.clmStation.HeaderText = "駅名/地区"
        Me.clmStation.Name = "clmStation"
        Me.clmStation.ReadOnly = True
        Me.clmStation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmStationName
        '
        Me.clmStationName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.clmStationName.DefaultCellStyle = DataGridViewCellStyle6
        Me.clmStationName.HeaderText = "表示名"
        Me.clmStationName.Name = "clmStationName"
        Me.clmStationName.ReadOnly = True
        Me.clmStationName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmStationName.Visible = False
        Me.clmStationName.Width = 168
        '
        'grdLine
        '
        Me.grdLine.AllowUserToAddRows = False
        Me.grdLine.AllowUserToDeleteRows = False
        Me.grdLine.AllowUserToResizeColumns = False
        Me.grdLine.AllowUserToResizeRows = False
        Me.grdLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdLine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdLine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmEnsen_no, Me.clmLine})
        Me.grdLine.Location = New System.Drawing.Point(6, 6)
        Me.grdLine.MultiSelect = False
        Me.grdLine.Name = "grdLine"
        Me.grdLine.ReadOnly = True
        Me.grdLine.RowHeadersVisible = False
        Me.grdLine.RowTemplate.Height = 21
        Me.grdLine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdLine.Size = New System.Drawing.Size(213, 428)
        Me.grdLine.TabIndex = 1
        '
        'clmEnsen_no
        '
        Me.clmEnsen_no.HeaderText = "沿線番号"
        Me.clmEnsen_no.Name = "clmEnsen_no"
        Me.clmEnsen_no.ReadOnly = True
        Me.clmEnsen_no.Visible = False
        '
        'clmLine
        '
        Me.clmLine.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmLine.HeaderText = "沿線/地域"
        Me.clmLine.Name = "clmLine"
        Me.clmLine.ReadOnly = True
        Me.clmLine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tabCondValue
        '
        Me.tabCondValue.Controls.Add(Me.grpSyubetu)
        Me.tabCondValue.Controls.Add(Me.grdCondValue)
        Me.tabCondValue.Controls.Add(Me.cmbCond)
        Me.tabCondValue.Location = New System.Drawing.Point(4, 23)
        Me.tabCondValue.Name = "tabCondValue"
        Me.tabCondValue.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCondValue.Size = New System.Drawing.Size(759, 440)
        Me.tabCondValue.TabIndex = 1
        Me.tabCondValue.Text = "検索条件項目値"
        Me.tabCondValue.UseVisualStyleBackColor = True
        '
        'grpSyubetu
        '
        Me.grpSyubetu.Controls.Add(Me.chkSyubetu3)
        Me.grpSyubetu.Controls.Add(Me.chkSyubetu2)
        Me.grpSyubetu.Controls.Add(Me.chkSyubetu1)
        Me.grpSyubetu.Location = New System.Drawing.Point(6, 6)
        Me.grpSyubetu.Name = "grpSyubetu"
        Me.grpSyubetu.Size = New System.Drawing.Size(302, 51)
        Me.grpSyubetu.TabIndex = 0
        Me.grpSyubetu.TabStop = False
        Me.grpSyubetu.Text = "表示種別"
        '
        'chkSyubetu3
        '
        Me.chkSyubetu3.AutoSize = True
        Me.chkSyubetu3.Location = New System.Drawing.Point(216, 22)
        Me.chkSyubetu3.Name = "chkSyubetu3"
        Me.chkSyubetu3.Size = New System.Drawing.Size(60, 16)
        Me.chkSyubetu3.TabIndex = 3
        Me.chkSyubetu3.Text = "駐車場"
        Me.chkSyubetu3.UseVisualStyleBackColor = True
        '
        'chkSyubetu2
        '
        Me.chkSyubetu2.AutoSize = True
        Me.chkSyubetu2.Location = New System.Drawing.Point(116, 22)
        Me.chkSyubetu2.Name = "chkSyubetu2"
        Me.chkSyubetu2.Size = New System.Drawing.Size(60, 16)
        Me.chkSyubetu2.TabIndex = 1
        Me.chkSyubetu2.Text = "事業用"
        Me.chkSyubetu2.UseVisualStyleBackColor = True
        '
        'chkSyubetu1
        '
        Me.chkSyubetu1.AutoSize = True
        Me.chkSyubetu1.Location = New System.Drawing.Point(16, 22)
        Me.chkSyubetu1.Name = "chkSyubetu1"
        Me.chkSyubetu1.Size = New System.Drawing.Size(60, 16)
        Me.chkSyubetu1.TabIndex = 0
        Me.chkSyubetu1.Text = "居住用"
        Me.chkSyubetu1.UseVisualStyleBackColor = True
        '
        'grdCondValue
        '
        Me.grdCondValue.AllowUserToResizeColumns = False
        Me.grdCondValue.AllowUserToResizeRows = False
        Me.grdCondValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdCondValue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCondValue.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmValues})
        Me.grdCondValue.Location = New System.Drawing.Point(6, 89)
        Me.grdCondValue.MultiSelect = False
        Me.grdCondValue.Name = "grdCondValue"
        Me.grdCondValue.RowHeadersVisible = False
        Me.grdCondValue.RowTemplate.Height = 21
        Me.grdCondValue.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdCondValue.Size = New System.Drawing.Size(240, 345)
        Me.grdCondValue.TabIndex = 2
        '
        'clmValues
        '
        Me.clmValues.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmValues.HeaderText = "検索条件項目値"
        Me.clmValues.MaxInputLength = 10
        Me.clmValues.Name = "clmValues"
        '
        'cmbCond
        '
        Me.cmbCond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCond.FormattingEnabled = True
        Me.cmbCond.Location = New System.Drawing.Point(6, 63)
        Me.cmbCond.Name = "cmbCond"
        Me.cmbCond.Size = New System.Drawing.Size(171, 21)
        Me.cmbCond.TabIndex = 1
        '
        'tabKind
        '
        Me.tabKind.Controls.Add(Me.grdType)
        Me.tabKind.Controls.Add(Me.grdKind)
        Me.tabKind.Controls.Add(Me.GroupBox9)
        Me.tabKind.Controls.Add(Me.grdTypeCategory)
        Me.tabKind.Location = New System.Drawing.Point(4, 23)
        Me.tabKind.Name = "tabKind"
        Me.tabKind.Size = New System.Drawing.Size(759, 440)
        Me.tabKind.TabIndex = 9
        Me.tabKind.Text = "タイプ表示"
        Me.tabKind.UseVisualStyleBackColor = True
        '
        'grdType
        '
        Me.grdType.AllowUserToAddRows = False
        Me.grdType.AllowUserToDeleteRows = False
        Me.grdType.AllowUserToResizeColumns = False
        Me.grdType.AllowUserToResizeRows = False
        Me.grdType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmTypeSwitch, Me.clmType_no, Me.clmTypeCheck, Me.clmTypeName, Me.clmTypeSort_no})
        Me.grdType.Location = New System.Drawing.Point(6, 247)
        Me.grdType.MultiSelect = False
        Me.grdType.Name = "grdType"
        Me.grdType.RowHeadersVisible = False
        Me.grdType.RowTemplate.Height = 21
        Me.grdType.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdType.Size = New System.Drawing.Size(186, 187)
        Me.grdType.TabIndex = 15
        '
        'clmTypeSwitch
        '
        Me.clmTypeSwitch.HeaderText = "切替フラグ"
        Me.clmTypeSwitch.Name = "clmTypeSwitch"
        Me.clmTypeSwitch.ReadOnly = True
        Me.clmTypeSwitch.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmTypeSwitch.Visible = False
        '
        'clmType_no
        '
        Me.clmType_no.HeaderText = "番号"
        Me.clmType_no.Name = "clmType_no"
        Me.clmType_no.ReadOnly = True
        Me.clmType_no.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmType_no.Visible = False
        '
        'clmTypeCheck
        '
        Me.clmTypeCheck.HeaderText = ""
        Me.clmTypeCheck.Name = "clmTypeCheck"
        Me.clmTypeCheck.Width = 30
        '
        'clmTypeName
        '
        Me.clmTypeName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmTypeName.HeaderText = "タイプ"
        Me.clmTypeName.Name = "clmTypeName"
        Me.clmTypeName.ReadOnly = True
        Me.clmTypeName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmTypeSort_no
        '
        Me.clmTypeSort_no.HeaderText = "表示順"
        Me.clmTypeSort_no.Name = "clmTypeSort_no"
        Me.clmTypeSort_no.ReadOnly = True
        Me.clmTypeSort_no.Visible = False
        '
        'grdKind
        '
        Me.grdKind.AllowUserToAddRows = False
        Me.grdKind.AllowUserToDeleteRows = False
        Me.grdKind.AllowUserToResizeRows = False
        Me.grdKind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdKind.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdKind.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmKind_flg, Me.clmKind_no, Me.clmKindName, Me.clmKindSort_no})
        Me.grdKind.Location = New System.Drawing.Point(201, 63)
        Me.grdKind.Name = "grdKind"
        Me.grdKind.RowHeadersVisible = False
        Me.grdKind.RowTemplate.Height = 21
        Me.grdKind.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdKind.Size = New System.Drawing.Size(387, 371)
        Me.grdKind.TabIndex = 14
        '
        'clmKind_flg
        '
        Me.clmKind_flg.HeaderText = "Switch"
        Me.clmKind_flg.Name = "clmKind_flg"
        Me.clmKind_flg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmKind_flg.Visible = False
        '
        'clmKind_no
        '
        Me.clmKind_no.HeaderText = "ID"
        Me.clmKind_no.Name = "clmKind_no"
        Me.clmKind_no.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmKind_no.Visible = False
        '
        'clmKindName
        '
        Me.clmKindName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmKindName.HeaderText = "カテゴリ割り当て"
        Me.clmKindName.Name = "clmKindName"
        Me.clmKindName.ReadOnly = True
        Me.clmKindName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmKindSort_no
        '
        Me.clmKindSort_no.HeaderText = "表示順"
        Me.clmKindSort_no.Name = "clmKindSort_no"
        Me.clmKindSort_no.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rdbTypeSyubetu3)
        Me.GroupBox9.Controls.Add(Me.rdbTypeSyubetu1)
        Me.GroupBox9.Controls.Add(Me.rdbTypeSyubetu2)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(582, 51)
        Me.GroupBox9.TabIndex = 13
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "設定種別"
        '
        'rdbTypeSyubetu3
        '
        Me.rdbTypeSyubetu3.AutoSize = True
        Me.rdbTypeSyubetu3.Location = New System.Drawing.Point(216, 21)
        Me.rdbTypeSyubetu3.Name = "rdbTypeSyubetu3"
        Me.rdbTypeSyubetu3.Size = New System.Drawing.Size(59, 16)
        Me.rdbTypeSyubetu3.TabIndex = 4
        Me.rdbTypeSyubetu3.Text = "駐車場"
        Me.rdbTypeSyubetu3.UseVisualStyleBackColor = True
        '
        'rdbTypeSyubetu1
        '
        Me.rdbTypeSyubetu1.AutoSize = True
        Me.rdbTypeSyubetu1.Checked = True
        Me.rdbTypeSyubetu1.Location = New System.Drawing.Point(16, 21)
        Me.rdbTypeSyubetu1.Name = "rdbTypeSyubetu1"
        Me.rdbTypeSyubetu1.Size = New System.Drawing.Size(59, 16)
        Me.rdbTypeSyubetu1.TabIndex = 1
        Me.rdbTypeSyubetu1.TabStop = True
        Me.rdbTypeSyubetu1.Text = "居住用"
        Me.rdbTypeSyubetu1.UseVisualStyleBackColor = True
        '
        'rdbTypeSyubetu2
        '
        Me.rdbTypeSyubetu2.AutoSize = True
        Me.rdbTypeSyubetu2.Location = New System.Drawing.Point(116, 21)
        Me.rdbTypeSyubetu2.Name = "rdbTypeSyubetu2"
        Me.rdbTypeSyubetu2.Size = New System.Drawing.Size(59, 16)
        Me.rdbTypeSyubetu2.TabIndex = 2
        Me.rdbTypeSyubetu2.Text = "事業用"
        Me.rdbTypeSyubetu2.UseVisualStyleBackColor = True
        '
        'grdTypeCategory
        '
        Me.grdTypeCategory.AllowUserToResizeColumns = False
        Me.grdTypeCategory.AllowUserToResizeRows = False
        Me.grdTypeCategory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTypeCategory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmTypeCategory_no, Me.clmTypeCategoryName})
        Me.grdTypeCategory.Location = New System.Drawing.Point(6, 63)
        Me.grdTypeCategory.MultiSelect = False
        Me.grdTypeCategory.Name = "grdTypeCategory"
        Me.grdTypeCategory.RowHeadersVisible = False
        Me.grdTypeCategory.RowTemplate.Height = 21
        Me.grdTypeCategory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTypeCategory.Size = New System.Drawing.Size(186, 178)
        Me.grdTypeCategory.TabIndex = 12
        '
        'clmTypeCategory_no
        '
        Me.clmTypeCategory_no.HeaderText = "ID"
        Me.clmTypeCategory_no.Name = "clmTypeCategory_no"
        Me.clmTypeCategory_no.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmTypeCategory_no.Visible = False
        '
        'clmTypeCategoryName
        '
        Me.clmTypeCategoryName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmTypeCategoryName.HeaderText = "タイプカテゴリ"
        Me.clmTypeCategoryName.MaxInputLength = 20
        Me.clmTypeCategoryName.Name = "clmTypeCategoryName"
        Me.clmTypeCategoryName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tabTrait
        '
        Me.tabTrait.Controls.Add(Me.grdTokusyoku)
        Me.tabTrait.Controls.Add(Me.grdTrait)
        Me.tabTrait.Controls.Add(Me.GroupBox1)
        Me.tabTrait.Controls.Add(Me.grdCategory)
        Me.tabTrait.Location = New System.Drawing.Point(4, 23)
        Me.tabTrait.Name = "tabTrait"
        Me.tabTrait.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTrait.Size = New System.Drawing.Size(759, 440)
        Me.tabTrait.TabIndex = 4
        Me.tabTrait.Text = "特色表示"
        Me.tabTrait.UseVisualStyleBackColor = True
        '
        'grdTokusyoku
        '
        Me.grdTokusyoku.AllowUserToAddRows = False
        Me.grdTokusyoku.AllowUserToDeleteRows = False
        Me.grdTokusyoku.AllowUserToResizeColumns = False
        Me.grdTokusyoku.AllowUserToResizeRows = False
        Me.grdTokusyoku.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdTokusyoku.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTokusyoku.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmTokusyoku_id, Me.clmTokusyoku_no, Me.clmTokuCheck, Me.clmTokusyokuName, Me.clmSort_no})
        Me.grdTokusyoku.Location = New System.Drawing.Point(6, 247)
        Me.grdTokusyoku.MultiSelect = False
        Me.grdTokusyoku.Name = "grdTokusyoku"
        Me.grdTokusyoku.RowHeadersVisible = False
        Me.grdTokusyoku.RowTemplate.Height = 21
        Me.grdTokusyoku.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdTokusyoku.Size = New System.Drawing.Size(186, 187)
        Me.grdTokusyoku.TabIndex = 11
        '
        'clmTokusyoku_id
        '
        Me.clmTokusyoku_id.HeaderText = "ID"
        Me.clmTokusyoku_id.Name = "clmTokusyoku_id"
        Me.clmTokusyoku_id.ReadOnly = True
        Me.clmTokusyoku_id.Visible = False
        '
        'clmTokusyoku_no
        '
        Me.clmTokusyoku_no.HeaderText = "特色番号"
        Me.clmTokusyoku_no.Name = "clmTokusyoku_no"
        Me.clmTokusyoku_no.ReadOnly = True
        Me.clmTokusyoku_no.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmTokusyoku_no.Visible = False
        '
        'clmTokuCheck
        '
        Me.clmTokuCheck.HeaderText = ""
        Me.clmTokuCheck.Name = "clmTokuCheck"
        Me.clmTokuCheck.Width = 30
        '
        'clmTokusyokuName
        '
        Me.clmTokusyokuName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmTokusyokuName.HeaderText = "特色"
        Me.clmTokusyokuName.Name = "clmTokusyokuName"
        Me.clmTokusyokuName.ReadOnly = True
        Me.clmTokusyokuName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmSort_no
        '
        Me.clmSort_no.HeaderText = "表示順"
        Me.clmSort_no.Name = "clmSort_no"
        Me.clmSort_no.ReadOnly = True
        Me.clmSort_no.Visible = False
        '
        'grdTrait
        '
        Me.grdTrait.AllowUserToAddRows = False
        Me.grdTrait.AllowUserToDeleteRows = False
        Me.grdTrait.AllowUserToResizeRows = False
        Me.grdTrait.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdTrait.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTrait.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmTrait_no, Me.clmTokuName, Me.clmShowName, Me.clmTraitSort_no})
        Me.grdTrait.Location = New System.Drawing.Point(201, 63)
        Me.grdTrait.Name = "grdTrait"
        Me.grdTrait.RowHeadersVisible = False
        Me.grdTrait.RowTemplate.Height = 21
        Me.grdTrait.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdTrait.Size = New System.Drawing.Size(387, 371)
        Me.grdTrait.TabIndex = 10
        '
        'clmTrait_no
        '
        Me.clmTrait_no.HeaderText = "ID"
        Me.clmTrait_no.Name = "clmTrait_no"
        Me.clmTrait_no.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmTrait_no.Visible = False
        '
        'clmTokuName
        '
        Me.clmTokuName.HeaderText = "カテゴリ割り当て"
        Me.clmTokuName.Name = "clmTokuName"
        Me.clmTokuName.ReadOnly = True
        Me.clmTokuName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmTokuName.Width = 183
        '
        'clmShowName
        '
        Me.clmShowName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmShowName.HeaderText = "表示名"
        Me.clmShowName.MaxInputLength = 20
        Me.clmShowName.Name = "clmShowName"
        Me.clmShowName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmTraitSort_no
        '
        Me.clmTraitSort_no.HeaderText = "表示順"
        Me.clmTraitSort_no.Name = "clmTraitSort_no"
        Me.clmTraitSort_no.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbSyubetu3)
        Me.GroupBox1.Controls.Add(Me.rdbSyubetu1)
        Me.GroupBox1.Controls.Add(Me.rdbSyubetu2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(582, 51)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "設定種別"
        '
        'rdbSyubetu3
        '
        Me.rdbSyubetu3.AutoSize = True
        Me.rdbSyubetu3.Location = New System.Drawing.Point(216, 21)
        Me.rdbSyubetu3.Name = "rdbSyubetu3"
        Me.rdbSyubetu3.Size = New System.Drawing.Size(59, 16)
        Me.rdbSyubetu3.TabIndex = 4
        Me.rdbSyubetu3.Text = "駐車場"
        Me.rdbSyubetu3.UseVisualStyleBackColor = True
        '
        'rdbSyubetu1
        '
        Me.rdbSyubetu1.AutoSize = True
        Me.rdbSyubetu1.Checked = True
        Me.rdbSyubetu1.Location = New System.Drawing.Point(16, 21)
        Me.rdbSyubetu1.Name = "rdbSyubetu1"
        Me.rdbSyubetu1.Size = New System.Drawing.Size(59, 16)
        Me.rdbSyubetu1.TabIndex = 1
        Me.rdbSyubetu1.TabStop = True
        Me.rdbSyubetu1.Text = "居住用"
        Me.rdbSyubetu1.UseVisualStyleBackColor = True
        '
        'rdbSyubetu2
        '
        Me.rdbSyubetu2.AutoSize = True
        Me.rdbSyubetu2.Location = New System.Drawing.Point(116, 21)
        Me.rdbSyubetu2.Name = "rdbSyubetu2"
        Me.rdbSyubetu2.Size = New System.Drawing.Size(59, 16)
        Me.rdbSyubetu2.TabIndex = 2
        Me.rdbSyubetu2.Text = "事業用"
        Me.rdbSyubetu2.UseVisualStyleBackColor = True
        '
        'grdCategory
        '
        Me.grdCategory.AllowUserToResizeColumns = False
        Me.grdCategory.AllowUserToResizeRows = False
        Me.grdCategory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCategory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmCategory_no, Me.clmCategoryName})
        Me.grdCategory.Location = New System.Drawing.Point(6, 63)
        Me.grdCategory.MultiSelect = False
        Me.grdCategory.Name = "grdCategory"
        Me.grdCategory.RowHeadersVisible = False
        Me.grdCategory.RowTemplate.Height = 21
        Me.grdCategory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdCategory.Size = New System.Drawing.Size(186, 178)
        Me.grdCategory.TabIndex = 0
        '
        'clmCategory_no
        '
        Me.clmCategory_no.HeaderText = "ID"
        Me.clmCategory_no.Name = "clmCategory_no"
        Me.clmCategory_no.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmCategory_no.Visible = False
        '
        'clmCategoryName
        '
        Me.clmCategoryName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmCategoryName.HeaderText = "特色カテゴリ"
        Me.clmCategoryName.MaxInputLength = 20
        Me.clmCategoryName.Name = "clmCategoryName"
        Me.clmCategoryName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tabCondSet
        '
        Me.tabCondSet.Controls.Add(Me.Label42)
        Me.tabCondSet.Controls.Add(Me.btnDOWN)
        Me.tabCondSet.Controls.Add(Me.btnUP)
        Me.tabCondSet.Controls.Add(Me.btnSearchSet)
        Me.tabCondSet.Controls.Add(Me.grdSearchSet)
        Me.tabCondSet.Controls.Add(Me.GroupBox8)
        Me.tabCondSet.Location = New System.Drawing.Point(4, 23)
        Me.tabCondSet.Name = "tabCondSet"
        Me.tabCondSet.Size = New System.Drawing.Size(759, 440)
        Me.tabCondSet.TabIndex = 7
        Me.tabCondSet.Text = "検索条件表示"
        Me.tabCondSet.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(354, 6)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(376, 52)
        Me.Label42.TabIndex = 23
        Me.Label42.Text = "※アイコンを表示する場合は32×32ピクセル以下の画像(*.png)を設定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 してください。" &
    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 大きすぎる画像を設定した場合、デザインが崩れる可能性があります。" &
    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 アイコン未設定でも動作に問題はありません。"
        '
        'btnDOWN
        '
        Me.btnDOWN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDOWN.Image = Global.DynamicHP.My.Resources.Resources.DataContainer_MoveNextHS
        Me.btnDOWN.Location = New System.Drawing.Point(723, 412)
        Me.btnDOWN.Name = "btnDOWN"
        Me.btnDOWN.Size = New System.Drawing.Size(24, 23)
        Me.btnDOWN.TabIndex = 22
        Me.btnDOWN.UseVisualStyleBackColor = True
        '
        'btnUP
        '
        Me.btnUP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUP.Image = Global.DynamicHP.My.Resources.Resources.DataContainer_MovePreviousHS
        Me.btnUP.Location = New System.Drawing.Point(723, 383)
        Me.btnUP.Name = "btnUP"
        Me.btnUP.Size = New System.Drawing.Size(24, 23)
        Me.btnUP.TabIndex = 21
        Me.btnUP.UseVisualStyleBackColor = True
        '
        'btnSearchSet
        '
        Me.btnSearchSet.Image = CType(resources.GetObject("btnSearchSet.Image"), System.Drawing.Image)
        Me.btnSearchSet.Location = New System.Drawing.Point(314, 27)
        Me.btnSearchSet.Name = "btnSearchSet"
        Me.btnSearchSet.Size = New System.Drawing.Size(34, 29)
        Me.btnSearchSet.TabIndex = 20
        Me.btnSearchSet.UseVisualStyleBackColor = True
        '
        'grdSearchSet
        '
        Me.grdSearchSet.AllowUserToAddRows = False
        Me.grdSearchSet.AllowUserToDeleteRows = False
        Me.grdSearchSet.AllowUserToResizeRows = False
        Me.grdSearchSet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchSet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdSearchSet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchSet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmSetID, Me.clmSetShow, Me.clmSetName, Me.clmSetComment, Me.clmSortNo, Me.clmIcon})
        Me.grdSearchSet.ContextMenuStrip = Me.cmsSearchSet
        Me.grdSearchSet.Location = New System.Drawing.Point(6, 63)
        Me.grdSearchSet.MultiSelect = False
        Me.grdSearchSet.Name = "grdSearchSet"
        Me.grdSearchSet.RowHeadersVisible = False
        Me.grdSearchSet.RowTemplate.Height = 34
        Me.grdSearchSet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdSearchSet.Size = New System.Drawing.Size(712, 371)
        Me.grdSearchSet.TabIndex = 19
        '
        'clmSetID
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmSetID.DefaultCellStyle = DataGridViewCellStyle10
        Me.clmSetID.HeaderText = "SetID"
        Me.clmSetID.Name = "clmSetID"
        Me.clmSetID.ReadOnly = True
        Me.clmSetID.Visible = False
        '
        'clmSetShow
        '
        Me.clmSetShow.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmSetShow.HeaderText = ""
        Me.clmSetShow.Name = "clmSetShow"
        Me.clmSetShow.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmSetShow.Width = 30
        '
        'clmSetName
        '
        Me.clmSetName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.clmSetName.DefaultCellStyle = DataGridViewCellStyle11
        Me.clmSetName.HeaderText = "検索条件名"
        Me.clmSetName.Name = "clmSetName"
        Me.clmSetName.ReadOnly = True
        Me.clmSetName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmSetName.Width = 200
        '
        'clmSetComment
        '
        Me.clmSetComment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.clmSetComment.DefaultCellStyle = DataGridViewCellStyle12
        Me.clmSetComment.HeaderText = "コメント"
        Me.clmSetComment.Name = "clmSetComment"
        Me.clmSetComment.ReadOnly = True
        Me.clmSetComment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmSortNo
        '
        Me.clmSortNo.HeaderText = "clmSortNo"
        Me.clmSortNo.Name = "clmSortNo"
        Me.clmSortNo.ReadOnly = True
        Me.clmSortNo.Visible = False
        '
        'clmIcon
        '
        Me.clmIcon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmIcon.HeaderText = "アイコン"
        Me.clmIcon.Name = "clmIcon"
        Me.clmIcon.ReadOnly = True
        '
        'cmsSearchSet
        '
        Me.cmsSearchSet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAll, Me.tsmiClear, Me.ToolStripMenuItem1, Me.tsmiDeleteIcon, Me.tsmiDeleteIconAll})
        Me.cmsSearchSet.Name = "ContextMenuStrip1"
        Me.cmsSearchSet.Size = New System.Drawing.Size(185, 98)
        '
        'tsmiAll
        '
        Me.tsmiAll.Name = "tsmiAll"
        Me.tsmiAll.Size = New System.Drawing.Size(184, 22)
        Me.tsmiAll.Text = "全てチェック"
        '
        'tsmiClear
        '
        Me.tsmiClear.Name = "tsmiClear"
        Me.tsmiClear.Size = New System.Drawing.Size(184, 22)
        Me.tsmiClear.Text = "全てクリア"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(181, 6)
        '
        'tsmiDeleteIcon
        '
        Me.tsmiDeleteIcon.Name = "tsmiDeleteIcon"
        Me.tsmiDeleteIcon.Size = New System.Drawing.Size(184, 22)
        Me.tsmiDeleteIcon.Text = "選択行アイコン削除"
        '
        'tsmiDeleteIconAll
        '
        Me.tsmiDeleteIconAll.Name = "tsmiDeleteIconAll"
        Me.tsmiDeleteIconAll.Size = New System.Drawing.Size(184, 22)
        Me.tsmiDeleteIconAll.Text = "全アイコン削除"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rdbParking)
        Me.GroupBox8.Controls.Add(Me.rdbKyoju)
        Me.GroupBox8.Controls.Add(Me.rdbJigyo)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(302, 51)
        Me.GroupBox8.TabIndex = 18
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "設定種別"
        '
        'rdbParking
        '
        Me.rdbParking.AutoSize = True
        Me.rdbParking.Location = New System.Drawing.Point(216, 21)
        Me.rdbParking.Name = "rdbParking"
        Me.rdbParking.Size = New System.Drawing.Size(59, 16)
        Me.rdbParking.TabIndex = 3
        Me.rdbParking.Text = "駐車場"
        Me.rdbParking.UseVisualStyleBackColor = True
        '
        'rdbKyoju
        '
        Me.rdbKyoju.AutoSize = True
        Me.rdbKyoju.Checked = True
        Me.rdbKyoju.Location = New System.Drawing.Point(16, 21)
        Me.rdbKyoju.Name = "rdbKyoju"
        Me.rdbKyoju.Size = New System.Drawing.Size(59, 16)
        Me.rdbKyoju.TabIndex = 1
        Me.rdbKyoju.TabStop = True
        Me.rdbKyoju.Text = "居住用"
        Me.rdbKyoju.UseVisualStyleBackColor = True
        '
        'rdbJigyo
        '
        Me.rdbJigyo.AutoSize = True
        Me.rdbJigyo.Location = New System.Drawing.Point(116, 21)
        Me.rdbJigyo.Name = "rdbJigyo"
        Me.rdbJigyo.Size = New System.Drawing.Size(59, 16)
        Me.rdbJigyo.TabIndex = 2
        Me.rdbJigyo.Text = "事業用"
        Me.rdbJigyo.UseVisualStyleBackColor = True
        '
        'tabMail
        '
        Me.tabMail.AutoScroll = True
        Me.tabMail.Controls.Add(Me.TableLayoutPanel1)
        Me.tabMail.Controls.Add(Me.grpAddress)
        Me.tabMail.Location = New System.Drawing.Point(4, 23)
        Me.tabMail.Name = "tabMail"
        Me.tabMail.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMail.Size = New System.Drawing.Size(759, 440)
        Me.tabMail.TabIndex = 2
        Me.tabMail.Text = "メール送受信"
        Me.tabMail.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.grp11, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.grp10, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.grp9, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.grp1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grp7, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.grp3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.grp6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.grp2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grp5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.grp4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.grp8, 0, 7)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 86)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 11
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(592, 1637)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'grp11
        '
        Me.grp11.Controls.Add(Me.txtSignSmf)
        Me.grp11.Controls.Add(Me.extUp11)
        Me.grp11.Controls.Add(Me.extDown11)
        Me.grp11.Location = New System.Drawing.Point(3, 1550)
        Me.grp11.Name = "grp11"
        Me.grp11.Size = New System.Drawing.Size(582, 84)
        Me.grp11.TabIndex = 10
        Me.grp11.TabStop = False
        Me.grp11.Text = "署名(スマートフォン)"
        '
        'txtSignSmf
        '
        Me.txtSignSmf.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSignSmf.Location = New System.Drawing.Point(14, 25)
        Me.txtSignSmf.Multiline = True
        Me.txtSignSmf.Name = "txtSignSmf"
        Me.txtSignSmf.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSignSmf.Size = New System.Drawing.Size(555, 45)
        Me.txtSignSmf.TabIndex = 0
        '
        'extUp11
        '
        Me.extUp11.BackColor = System.Drawing.Color.Transparent
        Me.extUp11.ExtHeight = 86
        Me.extUp11.Location = New System.Drawing.Point(554, 156)
        Me.extUp11.Name = "extUp11"
        Me.extUp11.Size = New System.Drawing.Size(17, 11)
        Me.extUp11.TabIndex = 10
        Me.extUp11.TabStop = False
        Me.extUp11.TargetGroup = Me.grp11
        Me.extUp11.TargetText = Me.txtSignSmf
        '
        'extDown11
        '
        Me.extDown11.BackColor = System.Drawing.Color.Transparent
        Me.extDown11.ExtHeight = 86
        Me.extDown11.Location = New System.Drawing.Point(554, 70)
        Me.extDown11.Name = "extDown11"
        Me.extDown11.Size = New System.Drawing.Size(19, 11)
        Me.extDown11.TabIndex = 9
        Me.extDown11.TabStop = False
        Me.extDown11.TargetGroup = Me.grp11
        Me.extDown11.TargetText = Me.txtSignSmf
        '
        'grp10
        '
        Me.grp10.Controls.Add(Me.txtSign)
        Me.grp10.Controls.Add(Me.extUp10)
        Me.grp10.Controls.Add(Me.extDown10)
        Me.grp10.Location = New System.Drawing.Point(3, 1460)
        Me.grp10.Name = "grp10"
        Me.grp10.Size = New System.Drawing.Size(582, 84)
        Me.grp10.TabIndex = 9
        Me.grp10.TabStop = False
        Me.grp10.Text = "署名(PC)"
        '
        'txtSign
        '
        Me.txtSign.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSign.Location = New System.Drawing.Point(14, 25)
        Me.txtSign.Multiline = True
        Me.txtSign.Name = "txtSign"
        Me.txtSign.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSign.Size = New System.Drawing.Size(555, 45)
        Me.txtSign.TabIndex = 0
        '
        'extUp10
        '
        Me.extUp10.BackColor = System.Drawing.Color.Transparent
        Me.extUp10.ExtHeight = 86
        Me.extUp10.Location = New System.Drawing.Point(554, 156)
        Me.extUp10.Name = "extUp10"
        Me.extUp10.Size = New System.Drawing.Size(17, 11)
        Me.extUp10.TabIndex = 10
        Me.extUp10.TabStop = False
        Me.extUp10.TargetGroup = Me.grp10
        Me.extUp10.TargetText = Me.txtSign
        '
        'extDown10
        '
        Me.extDown10.BackColor = System.Drawing.Color.Transparent
        Me.extDown10.ExtHeight = 86
        Me.extDown10.Location = New System.Drawing.Point(554, 70)
        Me.extDown10.Name = "extDown10"
        Me.extDown10.Size = New System.Drawing.Size(19, 11)
        Me.extDown10.TabIndex = 9
        Me.extDown10.TabStop = False
        Me.extDown10.TargetGroup = Me.grp10
        Me.extDown10.TargetText = Me.txtSign
        '
        'grp9
        '
        Me.grp9.Controls.Add(Me.txtBodySmf)
        Me.grp9.Controls.Add(Me.txtSubjectSmf)
        Me.grp9.Controls.Add(Me.txtRecSubjectSmf)
        Me.grp9.Controls.Add(Me.Label18)
        Me.grp9.Controls.Add(Me.Label19)
        Me.grp9.Controls.Add(Me.extUp9)
        Me.grp9.Controls.Add(Me.Label20)
        Me.grp9.Controls.Add(Me.extDown9)
        Me.grp9.Location = New System.Drawing.Point(3, 1260)
        Me.grp9.Name = "grp9"
        Me.grp9.Size = New System.Drawing.Size(582, 194)
        Me.grp9.TabIndex = 8
        Me.grp9.TabStop = False
        Me.grp9.Text = "詳細お問合せ(スマートフォン)"
        '
        'txtBodySmf
        '
        Me.txtBodySmf.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBodySmf.Location = New System.Drawing.Point(14, 135)
        Me.txtBodySmf.Multiline = True
        Me.txtBodySmf.Name = "txtBodySmf"
        Me.txtBodySmf.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBodySmf.Size = New System.Drawing.Size(555, 45)
        Me.txtBodySmf.TabIndex = 2
        '
        'txtSubjectSmf
        '
        Me.txtSubjectSmf.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubjectSmf.Location = New System.Drawing.Point(14, 86)
        Me.txtSubjectSmf.MaxLength = 100
        Me.txtSubjectSmf.Name = "txtSubjectSmf"
        Me.txtSubjectSmf.Size = New System.Drawing.Size(555, 20)
        Me.txtSubjectSmf.TabIndex = 1
        '
        'txtRecSubjectSmf
        '
        Me.txtRecSubjectSmf.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtRecSubjectSmf.Location = New System.Drawing.Point(14, 40)
        Me.txtRecSubjectSmf.MaxLength = 100
        Me.txtRecSubjectSmf.Name = "txtRecSubjectSmf"
        Me.txtRecSubjectSmf.Size = New System.Drawing.Size(555, 20)
        Me.txtRecSubjectSmf.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 120)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "返信本文"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(12, 71)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "返信件名"
        '
        'extUp9
        '
        Me.extUp9.BackColor = System.Drawing.Color.Transparent
        Me.extUp9.ExtHeight = 86
        Me.extUp9.Location = New System.Drawing.Point(554, 266)
        Me.extUp9.Name = "extUp9"
        Me.extUp9.Size = New System.Drawing.Size(17, 11)
        Me.extUp9.TabIndex = 10
        Me.extUp9.TabStop = False
        Me.extUp9.TargetGroup = Me.grp9
        Me.extUp9.TargetText = Me.txtBodySmf
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "受信件名"
        '
        'extDown9
        '
        Me.extDown9.BackColor = System.Drawing.Color.Transparent
        Me.extDown9.ExtHeight = 86
        Me.extDown9.Location = New System.Drawing.Point(554, 180)
        Me.extDown9.Name = "extDown9"
        Me.extDown9.Size = New System.Drawing.Size(19, 11)
        Me.extDown9.TabIndex = 9
        Me.extDown9.TabStop = False
        Me.extDown9.TargetGroup = Me.grp9
        Me.extDown9.TargetText = Me.txtBodySmf
        '
        'grp1
        '
        Me.grp1.Controls.Add(Me.txtSubject1)
        Me.grp1.Controls.Add(Me.txtBody1)
        Me.grp1.Controls.Add(Me.Label14)
        Me.grp1.Controls.Add(Me.Label15)
        Me.grp1.Controls.Add(Me.extUp1)
        Me.grp1.Controls.Add(Me.extDown1)
        Me.grp1.Location = New System.Drawing.Point(3, 3)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(582, 145)
        Me.grp1.TabIndex = 1
        Me.grp1.TabStop = False
        Me.grp1.Text = "アカウント仮登録"
        '
        'txtSubject1
        '
        Me.txtSubject1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubject1.Location = New System.Drawing.Point(14, 40)
        Me.txtSubject1.MaxLength = 100
        Me.txtSubject1.Name = "txtSubject1"
        Me.txtSubject1.Size = New System.Drawing.Size(555, 20)
        Me.txtSubject1.TabIndex = 0
        '
        'txtBody1
        '
        Me.txtBody1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBody1.Location = New System.Drawing.Point(14, 86)
        Me.txtBody1.Multiline = True
        Me.txtBody1.Name = "txtBody1"
        Me.txtBody1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody1.Size = New System.Drawing.Size(555, 45)
        Me.txtBody1.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "返信本文"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "返信件名"
        '
        'extUp1
        '
        Me.extUp1.BackColor = System.Drawing.Color.Transparent
        Me.extUp1.ExtHeight = 86
        Me.extUp1.Location = New System.Drawing.Point(554, 217)
        Me.extUp1.Name = "extUp1"
        Me.extUp1.Size = New System.Drawing.Size(17, 11)
        Me.extUp1.TabIndex = 8
        Me.extUp1.TabStop = False
        Me.extUp1.TargetGroup = Me.grp1
        Me.extUp1.TargetText = Me.txtBody1
        '
        'extDown1
        '
        Me.extDown1.BackColor = System.Drawing.Color.Transparent
        Me.extDown1.ExtHeight = 86
        Me.extDown1.Location = New System.Drawing.Point(554, 131)
        Me.extDown1.Name = "extDown1"
        Me.extDown1.Size = New System.Drawing.Size(19, 11)
        Me.extDown1.TabIndex = 7
        Me.extDown1.TabStop = False
        Me.extDown1.TargetGroup = Me.grp1
        Me.extDown1.TargetText = Me.txtBody1
        '
        'grp7
        '
        Me.grp7.Controls.Add(Me.txtSubject7)
        Me.grp7.Controls.Add(Me.txtBody7)
        Me.grp7.Controls.Add(Me.Label12)
        Me.grp7.Controls.Add(Me.Label13)
        Me.grp7.Controls.Add(Me.extUp7)
        Me.grp7.Controls.Add(Me.extDown7)
        Me.grp7.Location = New System.Drawing.Point(3, 909)
        Me.grp7.Name = "grp7"
        Me.grp7.Size = New System.Drawing.Size(582, 145)
        Me.grp7.TabIndex = 6
        Me.grp7.TabStop = False
        Me.grp7.Text = "パスワード変更手続き完了"
        '
        'txtSubject7
        '
        Me.txtSubject7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubject7.Location = New System.Drawing.Point(14, 40)
        Me.txtSubject7.MaxLength = 100
        Me.txtSubject7.Name = "txtSubject7"
        Me.txtSubject7.Size = New System.Drawing.Size(555, 20)
        Me.txtSubject7.TabIndex = 0
        '
        'txtBody7
        '
        Me.txtBody7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBody7.Location = New System.Drawing.Point(14, 86)
        Me.txtBody7.Multiline = True
        Me.txtBody7.Name = "txtBody7"
        Me.txtBody7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody7.Size = New System.Drawing.Size(555, 45)
        Me.txtBody7.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "返信本文"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "返信件名"
        '
        'extUp7
        '
        Me.extUp7.BackColor = System.Drawing.Color.Transparent
        Me.extUp7.ExtHeight = 86
        Me.extUp7.Location = New System.Drawing.Point(554, 217)
        Me.extUp7.Name = "extUp7"
        Me.extUp7.Size = New System.Drawing.Size(17, 11)
        Me.extUp7.TabIndex = 10
        Me.extUp7.TabStop = False
        Me.extUp7.TargetGroup = Me.grp7
        Me.extUp7.TargetText = Me.txtBody7
        '
        'extDown7
        '
        Me.extDown7.BackColor = System.Drawing.Color.Transparent
        Me.extDown7.ExtHeight = 86
        Me.extDown7.Location = New System.Drawing.Point(554, 131)
        Me.extDown7.Name = "extDown7"
        Me.extDown7.Size = New System.Drawing.Size(19, 11)
        Me.extDown7.TabIndex = 9
        Me.extDown7.TabStop = False
        Me.extDown7.TargetGroup = Me.grp7
        Me.extDown7.TargetText = Me.txtBody7
        '
        'grp3
        '
        Me.grp3.Controls.Add(Me.txtSubject3)
        Me.grp3.Controls.Add(Me.txtBody3)
        Me.grp3.Controls.Add(Me.Label4)
        Me.grp3.Controls.Add(Me.Label5)
        Me.grp3.Controls.Add(Me.extUp3)
        Me.grp3.Controls.Add(Me.extDown3)
        Me.grp3.Location = New System.Drawing.Point(3, 305)
        Me.grp3.Name = "grp3"
        Me.grp3.Size = New System.Drawing.Size(582, 145)
        Me.grp3.TabIndex = 3
        Me.grp3.TabStop = False
        Me.grp3.Text = "アカウント名通知依頼"
        '
        'txtSubject3
        '
        Me.txtSubject3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubject3.Location = New System.Drawing.Point(14, 40)
        Me.txtSubject3.MaxLength = 100
        Me.txtSubject3.Name = "txtSubject3"
        Me.txtSubject3.Size = New System.Drawing.Size(555, 20)
        Me.txtSubject3.TabIndex = 0
        '
        'txtBody3
        '
        Me.txtBody3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBody3.Location = New System.Drawing.Point(14, 86)
        Me.txtBody3.Multiline = True
        Me.txtBody3.Name = "txtBody3"
        Me.txtBody3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody3.Size = New System.Drawing.Size(555, 45)
        Me.txtBody3.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "返信本文"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "返信件名"
        '
        'extUp3
        '
        Me.extUp3.BackColor = System.Drawing.Color.Transparent
        Me.extUp3.ExtHeight = 86
        Me.extUp3.Location = New System.Drawing.Point(554, 217)
        Me.extUp3.Name = "extUp3"
        Me.extUp3.Size = New System.Drawing.Size(17, 11)
        Me.extUp3.TabIndex = 10
        Me.extUp3.TabStop = False
        Me.extUp3.TargetGroup = Me.grp3
        Me.extUp3.TargetText = Me.txtBody3
        '
        'extDown3
        '
        Me.extDown3.BackColor = System.Drawing.Color.Transparent
        Me.extDown3.ExtHeight = 86
        Me.extDown3.Location = New System.Drawing.Point(554, 131)
        Me.extDown3.Name = "extDown3"
        Me.extDown3.Size = New System.Drawing.Size(19, 11)
        Me.extDown3.TabIndex = 9
        Me.extDown3.TabStop = False
        Me.extDown3.TargetGroup = Me.grp3
        Me.extDown3.TargetText = Me.txtBody3
        '
        'grp6
        '
        Me.grp6.Controls.Add(Me.txtSubject6)
        Me.grp6.Controls.Add(Me.txtBody6)
        Me.grp6.Controls.Add(Me.Label10)
        Me.grp6.Controls.Add(Me.Label11)
        Me.grp6.Controls.Add(Me.extUp6)
        Me.grp6.Controls.Add(Me.extDown6)
        Me.grp6.Location = New System.Drawing.Point(3, 758)
        Me.grp6.Name = "grp6"
        Me.grp6.Size = New System.Drawing.Size(582, 145)
        Me.grp6.TabIndex = 5
        Me.grp6.TabStop = False
        Me.grp6.Text = "パスワード変更手続き依頼"
        '
        'txtSubject6
        '
        Me.txtSubject6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubject6.Location = New System.Drawing.Point(14, 40)
        Me.txtSubject6.MaxLength = 100
        Me.txtSubject6.Name = "txtSubject6"
        Me.txtSubject6.Size = New System.Drawing.Size(555, 20)
        Me.txtSubject6.TabIndex = 0
        '
        'txtBody6
        '
        Me.txtBody6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBody6.Location = New System.Drawing.Point(14, 86)
        Me.txtBody6.Multiline = True
        Me.txtBody6.Name = "txtBody6"
        Me.txtBody6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody6.Size = New System.Drawing.Size(555, 45)
        Me.txtBody6.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "返信本文"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "返信件名"
        '
        'extUp6
        '
        Me.extUp6.BackColor = System.Drawing.Color.Transparent
        Me.extUp6.ExtHeight = 86
        Me.extUp6.Location = New System.Drawing.Point(554, 217)
        Me.extUp6.Name = "extUp6"
        Me.extUp6.Size = New System.Drawing.Size(17, 11)
        Me.extUp6.TabIndex = 10
        Me.extUp6.TabStop = False
        Me.extUp6.TargetGroup = Me.grp6
        Me.extUp6.TargetText = Me.txtBody6
        '
        'extDown6
        '
        Me.extDown6.BackColor = System.Drawing.Color.Transparent
        Me.extDown6.ExtHeight = 86
        Me.extDown6.Location = New System.Drawing.Point(554, 131)
        Me.extDown6.Name = "extDown6"
        Me.extDown6.Size = New System.Drawing.Size(19, 11)
        Me.extDown6.TabIndex = 9
        Me.extDown6.TabStop = False
        Me.extDown6.TargetGroup = Me.grp6
        Me.extDown6.TargetText = Me.txtBody6
        '
        'grp2
        '
        Me.grp2.Controls.Add(Me.txtSubject2)
        Me.grp2.Controls.Add(Me.txtBody2)
        Me.grp2.Controls.Add(Me.extUp2)
        Me.grp2.Controls.Add(Me.extDown2)
        Me.grp2.Controls.Add(Me.Label16)
        Me.grp2.Controls.Add(Me.Label17)
        Me.grp2.Location = New System.Drawing.Point(3, 154)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(582, 145)
        Me.grp2.TabIndex = 2
        Me.grp2.TabStop = False
        Me.grp2.Text = "アカウント本登録完了"
        '
        'txtSubject2
        '
        Me.txtSubject2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubject2.Location = New System.Drawing.Point(14, 40)
        Me.txtSubject2.MaxLength = 100
        Me.txtSubject2.Name = "txtSubject2"
        Me.txtSubject2.Size = New System.Drawing.Size(555, 20)
        Me.txtSubject2.TabIndex = 0
        '
        'txtBody2
        '
        Me.txtBody2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBody2.Location = New System.Drawing.Point(14, 86)
        Me.txtBody2.Multiline = True
        Me.txtBody2.Name = "txtBody2"
        Me.txtBody2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody2.Size = New System.Drawing.Size(555, 45)
        Me.txtBody2.TabIndex = 1
        '
        'extUp2
        '
        Me.extUp2.BackColor = System.Drawing.Color.Transparent
        Me.extUp2.ExtHeight = 86
        Me.extUp2.Location = New System.Drawing.Point(554, 217)
        Me.extUp2.Name = "extUp2"
        Me.extUp2.Size = New System.Drawing.Size(17, 11)
        Me.extUp2.TabIndex = 10
        Me.extUp2.TabStop = False
        Me.extUp2.TargetGroup = Me.grp2
        Me.extUp2.TargetText = Me.txtBody2
        '
        'extDown2
        '
        Me.extDown2.BackColor = System.Drawing.Color.Transparent
        Me.extDown2.ExtHeight = 86
        Me.extDown2.Location = New System.Drawing.Point(554, 131)
        Me.extDown2.Name = "extDown2"
        Me.extDown2.Size = New System.Drawing.Size(19, 11)
        Me.extDown2.TabIndex = 9
        Me.extDown2.TabStop = False
        Me.extDown2.TargetGroup = Me.grp2
        Me.extDown2.TargetText = Me.txtBody2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 71)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "返信本文"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "返信件名"
        '
        'grp5
        '
        Me.grp5.Controls.Add(Me.txtSubject5)
        Me.grp5.Controls.Add(Me.txtBody5)
        Me.grp5.Controls.Add(Me.Label8)
        Me.grp5.Controls.Add(Me.Label9)
        Me.grp5.Controls.Add(Me.extUp5)
        Me.grp5.Controls.Add(Me.extDown5)
        Me.grp5.Location = New System.Drawing.Point(3, 607)
        Me.grp5.Name = "grp5"
        Me.grp5.Size = New System.Drawing.Size(582, 145)
        Me.grp5.TabIndex = 5
        Me.grp5.TabStop = False
        Me.grp5.Text = "メールアドレス変更手続き完了"
        '
        'txtSubject5
        '
        Me.txtSubject5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubject5.Location = New System.Drawing.Point(14, 40)
        Me.txtSubject5.MaxLength = 100
        Me.txtSubject5.Name = "txtSubject5"
        Me.txtSubject5.Size = New System.Drawing.Size(555, 20)
        Me.txtSubject5.TabIndex = 0
        '
        'txtBody5
        '
        Me.txtBody5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBody5.Location = New System.Drawing.Point(14, 86)
        Me.txtBody5.Multiline = True
        Me.txtBody5.Name = "txtBody5"
        Me.txtBody5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody5.Size = New System.Drawing.Size(555, 45)
        Me.txtBody5.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "返信本文"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "返信件名"
        '
        'extUp5
        '
        Me.extUp5.BackColor = System.Drawing.Color.Transparent
        Me.extUp5.ExtHeight = 86
        Me.extUp5.Location = New System.Drawing.Point(554, 217)
        Me.extUp5.Name = "extUp5"
        Me.extUp5.Size = New System.Drawing.Size(17, 11)
        Me.extUp5.TabIndex = 10
        Me.extUp5.TabStop = False
        Me.extUp5.TargetGroup = Me.grp5
        Me.extUp5.TargetText = Me.txtBody5
        '
        'extDown5
        '
        Me.extDown5.BackColor = System.Drawing.Color.Transparent
        Me.extDown5.ExtHeight = 86
        Me.extDown5.Location = New System.Drawing.Point(554, 131)
        Me.extDown5.Name = "extDown5"
        Me.extDown5.Size = New System.Drawing.Size(19, 11)
        Me.extDown5.TabIndex = 9
        Me.extDown5.TabStop = False
        Me.extDown5.TargetGroup = Me.grp5
        Me.extDown5.TargetText = Me.txtBody5
        '
        'grp4
        '
        Me.grp4.Controls.Add(Me.txtSubject4)
        Me.grp4.Controls.Add(Me.txtBody4)
        Me.grp4.Controls.Add(Me.Label6)
        Me.grp4.Controls.Add(Me.Label7)
        Me.grp4.Controls.Add(Me.extUp4)
        Me.grp4.Controls.Add(Me.extDown4)
        Me.grp4.Location = New System.Drawing.Point(3, 456)
        Me.grp4.Name = "grp4"
        Me.grp4.Size = New System.Drawing.Size(582, 145)
        Me.grp4.TabIndex = 4
        Me.grp4.TabStop = False
        Me.grp4.Text = "メールアドレス変更手続き依頼"
        '
        'txtSubject4
        '
        Me.txtSubject4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubject4.Location = New System.Drawing.Point(14, 40)
        Me.txtSubject4.MaxLength = 100
        Me.txtSubject4.Name = "txtSubject4"
        Me.txtSubject4.Size = New System.Drawing.Size(555, 20)
        Me.txtSubject4.TabIndex = 0
        '
        'txtBody4
        '
        Me.txtBody4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBody4.Location = New System.Drawing.Point(14, 86)
        Me.txtBody4.Multiline = True
        Me.txtBody4.Name = "txtBody4"
        Me.txtBody4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody4.Size = New System.Drawing.Size(555, 45)
        Me.txtBody4.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "返信本文"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "返信件名"
        '
        'extUp4
        '
        Me.extUp4.BackColor = System.Drawing.Color.Transparent
        Me.extUp4.ExtHeight = 86
        Me.extUp4.Location = New System.Drawing.Point(554, 217)
        Me.extUp4.Name = "extUp4"
        Me.extUp4.Size = New System.Drawing.Size(17, 11)
        Me.extUp4.TabIndex = 10
        Me.extUp4.TabStop = False
        Me.extUp4.TargetGroup = Me.grp4
        Me.extUp4.TargetText = Me.txtBody4
        '
        'extDown4
        '
        Me.extDown4.BackColor = System.Drawing.Color.Transparent
        Me.extDown4.ExtHeight = 86
        Me.extDown4.Location = New System.Drawing.Point(554, 131)
        Me.extDown4.Name = "extDown4"
        Me.extDown4.Size = New System.Drawing.Size(19, 11)
        Me.extDown4.TabIndex = 9
        Me.extDown4.TabStop = False
        Me.extDown4.TargetGroup = Me.grp4
        Me.extDown4.TargetText = Me.txtBody4
        '
        'grp8
        '
        Me.grp8.Controls.Add(Me.txtBody8)
        Me.grp8.Controls.Add(Me.txtSubject8)
        Me.grp8.Controls.Add(Me.txtRecSubject8)
        Me.grp8.Controls.Add(Me.Label3)
        Me.grp8.Controls.Add(Me.Label2)
        Me.grp8.Controls.Add(Me.extUp8)
        Me.grp8.Controls.Add(Me.Label1)
        Me.grp8.Controls.Add(Me.extDown8)
        Me.grp8.Location = New System.Drawing.Point(3, 1060)
        Me.grp8.Name = "grp8"
        Me.grp8.Size = New System.Drawing.Size(582, 194)
        Me.grp8.TabIndex = 7
        Me.grp8.TabStop = False
        Me.grp8.Text = "詳細お問合せ(PC)"
        '
        'txtBody8
        '
        Me.txtBody8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBody8.Location = New System.Drawing.Point(14, 135)
        Me.txtBody8.Multiline = True
        Me.txtBody8.Name = "txtBody8"
        Me.txtBody8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody8.Size = New System.Drawing.Size(555, 45)
        Me.txtBody8.TabIndex = 2
        '
        'txtSubject8
        '
        Me.txtSubject8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubject8.Location = New System.Drawing.Point(14, 86)
        Me.txtSubject8.MaxLength = 100
        Me.txtSubject8.Name = "txtSubject8"
        Me.txtSubject8.Size = New System.Drawing.Size(555, 20)
        Me.txtSubject8.TabIndex = 1
        '
        'txtRecSubject8
        '
        Me.txtRecSubject8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtRecSubject8.Location = New System.Drawing.Point(14, 40)
        Me.txtRecSubject8.MaxLength = 100
        Me.txtRecSubject8.Name = "txtRecSubject8"
        Me.txtRecSubject8.Size = New System.Drawing.Size(555, 20)
        Me.txtRecSubject8.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "返信本文"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "返信件名"
        '
        'extUp8
        '
        Me.extUp8.BackColor = System.Drawing.Color.Transparent
        Me.extUp8.ExtHeight = 86
        Me.extUp8.Location = New System.Drawing.Point(554, 266)
        Me.extUp8.Name = "extUp8"
        Me.extUp8.Size = New System.Drawing.Size(17, 11)
        Me.extUp8.TabIndex = 10
        Me.extUp8.TabStop = False
        Me.extUp8.TargetGroup = Me.grp8
        Me.extUp8.TargetText = Me.txtBody8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "受信件名"
        '
        'extDown8
        '
        Me.extDown8.BackColor = System.Drawing.Color.Transparent
        Me.extDown8.ExtHeight = 86
        Me.extDown8.Location = New System.Drawing.Point(554, 180)
        Me.extDown8.Name = "extDown8"
        Me.extDown8.Size = New System.Drawing.Size(19, 11)
        Me.extDown8.TabIndex = 9
        Me.extDown8.TabStop = False
        Me.extDown8.TargetGroup = Me.grp8
        Me.extDown8.TargetText = Me.txtBody8
        '
        'grpAddress
        '
        Me.grpAddress.Controls.Add(Me.Label44)
        Me.grpAddress.Controls.Add(Me.Label43)
        Me.grpAddress.Controls.Add(Me.txtMailName)
        Me.grpAddress.Controls.Add(Me.txtAddress)
        Me.grpAddress.Location = New System.Drawing.Point(6, 6)
        Me.grpAddress.Name = "grpAddress"
        Me.grpAddress.Size = New System.Drawing.Size(582, 74)
        Me.grpAddress.TabIndex = 0
        Me.grpAddress.TabStop = False
        Me.grpAddress.Text = "受信・返信メールアドレス"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(354, 25)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(46, 13)
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "表示名"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(12, 25)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "メールアドレス"
        '
        'txtMailName
        '
        Me.txtMailName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtMailName.Location = New System.Drawing.Point(356, 40)
        Me.txtMailName.MaxLength = 100
        Me.txtMailName.Name = "txtMailName"
        Me.txtMailName.Size = New System.Drawing.Size(213, 20)
        Me.txtMailName.TabIndex = 1
        '
        'txtAddress
        '
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddress.Location = New System.Drawing.Point(14, 40)
        Me.txtAddress.MaxLength = 100
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(325, 20)
        Me.txtAddress.TabIndex = 0
        '
        'tabRecommend
        '
        Me.tabRecommend.Controls.Add(Me.btnSearchClear)
        Me.tabRecommend.Controls.Add(Me.TableLayoutPanel2)
        Me.tabRecommend.Controls.Add(Me.lblRecommend)
        Me.tabRecommend.Controls.Add(Me.GroupBox2)
        Me.tabRecommend.Controls.Add(Me.btnSearch)
        Me.tabRecommend.Controls.Add(Me.chkOther)
        Me.tabRecommend.Controls.Add(Me.txtBukken_no)
        Me.tabRecommend.Location = New System.Drawing.Point(4, 23)
        Me.tabRecommend.Name = "tabRecommend"
        Me.tabRecommend.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRecommend.Size = New System.Drawing.Size(759, 440)
        Me.tabRecommend.TabIndex = 3
        Me.tabRecommend.Text = "お勧め物件"
        Me.tabRecommend.UseVisualStyleBackColor = True
        '
        'btnSearchClear
        '
        Me.btnSearchClear.Location = New System.Drawing.Point(45, 61)
        Me.btnSearchClear.Name = "btnSearchClear"
        Me.btnSearchClear.Size = New System.Drawing.Size(75, 23)
        Me.btnSearchClear.TabIndex = 13
        Me.btnSearchClear.Text = "検索解除"
        Me.btnSearchClear.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.grdBukken, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.grdRecommend, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 90)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(747, 347)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'grdBukken
        '
        Me.grdBukken.AllowUserToAddRows = False
        Me.grdBukken.AllowUserToDeleteRows = False
        Me.grdBukken.AllowUserToResizeRows = False
        Me.grdBukken.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmBukken_no, Me.clmName, Me.clmAddress})
        Me.grdBukken.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdBukken.Location = New System.Drawing.Point(3, 3)
        Me.grdBukken.MultiSelect = False
        Me.grdBukken.Name = "grdBukken"
        Me.grdBukken.ReadOnly = True
        Me.grdBukken.RowHeadersVisible = False
        Me.grdBukken.RowTemplate.Height = 21
        Me.grdBukken.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdBukken.Size = New System.Drawing.Size(320, 341)
        Me.grdBukken.TabIndex = 0
        '
        'clmBukken_no
        '
        Me.clmBukken_no.HeaderText = "物件番号"
        Me.clmBukken_no.Name = "clmBukken_no"
        Me.clmBukken_no.ReadOnly = True
        '
        'clmName
        '
        Me.clmName.HeaderText = "物件名"
        Me.clmName.Name = "clmName"
        Me.clmName.ReadOnly = True
        '
        'clmAddress
        '
        Me.clmAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmAddress.HeaderText = "住所"
        Me.clmAddress.Name = "clmAddress"
        Me.clmAddress.ReadOnly = True
        '
        'grdRecommend
        '
        Me.grdRecommend.AllowUserToAddRows = False
        Me.grdRecommend.AllowUserToDeleteRows = False
        Me.grdRecommend.AllowUserToResizeRows = False
        Me.grdRecommend.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmRecBukken_no, Me.clmRecName, Me.clmRecAddress})
        Me.grdRecommend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdRecommend.Location = New System.Drawing.Point(423, 3)
        Me.grdRecommend.MultiSelect = False
        Me.grdRecommend.Name = "grdRecommend"
        Me.grdRecommend.ReadOnly = True
        Me.grdRecommend.RowHeadersVisible = False
        Me.grdRecommend.RowTemplate.Height = 21
        Me.grdRecommend.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdRecommend.Size = New System.Drawing.Size(321, 341)
        Me.grdRecommend.TabIndex = 2
        '
        'clmRecBukken_no
        '
        Me.clmRecBukken_no.HeaderText = "物件番号"
        Me.clmRecBukken_no.Name = "clmRecBukken_no"
        Me.clmRecBukken_no.ReadOnly = True
        '
        'clmRecName
        '
        Me.clmRecName.HeaderText = "物件名"
        Me.clmRecName.Name = "clmRecName"
        Me.clmRecName.ReadOnly = True
        '
        'clmRecAddress
        '
        Me.clmRecAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmRecAddress.HeaderText = "住所"
        Me.clmRecAddress.Name = "clmRecAddress"
        Me.clmRecAddress.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.btnAllSet)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.btnRemove)
        Me.Panel1.Controls.Add(Me.btnReset)
        Me.Panel1.Location = New System.Drawing.Point(329, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(87, 282)
        Me.Panel1.TabIndex = 11
        '
        'btnAllSet
        '
        Me.btnAllSet.Location = New System.Drawing.Point(0, 144)
        Me.btnAllSet.Name = "btnAllSet"
        Me.btnAllSet.Size = New System.Drawing.Size(87, 59)
        Me.btnAllSet.TabIndex = 9
        Me.btnAllSet.Text = "全追加 >>"
        Me.btnAllSet.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(0, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(87, 25)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "追加 >"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(0, 52)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(87, 25)
        Me.btnRemove.TabIndex = 6
        Me.btnRemove.Text = "< 削除"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(0, 223)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(87, 59)
        Me.btnReset.TabIndex = 7
        Me.btnReset.Text = "<< 全削除"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'lblRecommend
        '
        Me.lblRecommend.AutoSize = True
        Me.lblRecommend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRecommend.Location = New System.Drawing.Point(420, 63)
        Me.lblRecommend.Name = "lblRecommend"
        Me.lblRecommend.Size = New System.Drawing.Size(232, 26)
        Me.lblRecommend.TabIndex = 9
        Me.lblRecommend.Text = "※設定する場合は5件以上設定してください" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 5件未満ではレイアウトが崩れます。"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdbRecSyubetu3)
        Me.GroupBox2.Controls.Add(Me.rdbRecSyubetu1)
        Me.GroupBox2.Controls.Add(Me.rdbRecSyubetu2)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(582, 51)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "設定種別"
        '
        'rdbRecSyubetu3
        '
        Me.rdbRecSyubetu3.AutoSize = True
        Me.rdbRecSyubetu3.Location = New System.Drawing.Point(216, 21)
        Me.rdbRecSyubetu3.Name = "rdbRecSyubetu3"
        Me.rdbRecSyubetu3.Size = New System.Drawing.Size(59, 16)
        Me.rdbRecSyubetu3.TabIndex = 4
        Me.rdbRecSyubetu3.Text = "駐車場"
        Me.rdbRecSyubetu3.UseVisualStyleBackColor = True
        '
        'rdbRecSyubetu1
        '
        Me.rdbRecSyubetu1.AutoSize = True
        Me.rdbRecSyubetu1.Checked = True
        Me.rdbRecSyubetu1.Location = New System.Drawing.Point(16, 21)
        Me.rdbRecSyubetu1.Name = "rdbRecSyubetu1"
        Me.rdbRecSyubetu1.Size = New System.Drawing.Size(59, 16)
        Me.rdbRecSyubetu1.TabIndex = 1
        Me.rdbRecSyubetu1.TabStop = True
        Me.rdbRecSyubetu1.Text = "居住用"
        Me.rdbRecSyubetu1.UseVisualStyleBackColor = True
        '
        'rdbRecSyubetu2
        '
        Me.rdbRecSyubetu2.AutoSize = True
        Me.rdbRecSyubetu2.Location = New System.Drawing.Point(116, 21)
        Me.rdbRecSyubetu2.Name = "rdbRecSyubetu2"
        Me.rdbRecSyubetu2.Size = New System.Drawing.Size(59, 16)
        Me.rdbRecSyubetu2.TabIndex = 2
        Me.rdbRecSyubetu2.Text = "事業用"
        Me.rdbRecSyubetu2.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(5, 58)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(34, 29)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'chkOther
        '
        Me.chkOther.AutoSize = True
        Me.chkOther.Location = New System.Drawing.Point(206, 68)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(84, 16)
        Me.chkOther.TabIndex = 4
        Me.chkOther.Text = "商談中表示"
        Me.chkOther.UseVisualStyleBackColor = True
        Me.chkOther.Visible = False
        '
        'txtBukken_no
        '
        Me.txtBukken_no.Location = New System.Drawing.Point(6, 63)
        Me.txtBukken_no.MaxLength = 20
        Me.txtBukken_no.Name = "txtBukken_no"
        Me.txtBukken_no.Size = New System.Drawing.Size(125, 20)
        Me.txtBukken_no.TabIndex = 1
        Me.txtBukken_no.Visible = False
        '
        'tabLink
        '
        Me.tabLink.AutoScroll = True
        Me.tabLink.Controls.Add(Me.GroupBox4)
        Me.tabLink.Controls.Add(Me.GroupBox3)
        Me.tabLink.Location = New System.Drawing.Point(4, 23)
        Me.tabLink.Name = "tabLink"
        Me.tabLink.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLink.Size = New System.Drawing.Size(759, 440)
        Me.tabLink.TabIndex = 5
        Me.tabLink.Text = "各種リンク"
        Me.tabLink.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtResp_SMF)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.txtCorp_SMF)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.txtPriva_SMF)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.txtInq_SMF)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.txtTop_SMF)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 281)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(582, 269)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "スマートフォン向けページ"
        '
        'txtResp_SMF
        '
        Me.txtResp_SMF.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtResp_SMF.Location = New System.Drawing.Point(14, 132)
        Me.txtResp_SMF.MaxLength = 100
        Me.txtResp_SMF.Name = "txtResp_SMF"
        Me.txtResp_SMF.Size = New System.Drawing.Size(555, 20)
        Me.txtResp_SMF.TabIndex = 4
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 117)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 13)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "免責事項"
        '
        'txtCorp_SMF
        '
        Me.txtCorp_SMF.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCorp_SMF.Location = New System.Drawing.Point(14, 224)
        Me.txtCorp_SMF.MaxLength = 100
        Me.txtCorp_SMF.Name = "txtCorp_SMF"
        Me.txtCorp_SMF.Size = New System.Drawing.Size(555, 20)
        Me.txtCorp_SMF.TabIndex = 8
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 209)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 13)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "会社概要"
        '
        'txtPriva_SMF
        '
        Me.txtPriva_SMF.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPriva_SMF.Location = New System.Drawing.Point(14, 178)
        Me.txtPriva_SMF.MaxLength = 100
        Me.txtPriva_SMF.Name = "txtPriva_SMF"
        Me.txtPriva_SMF.Size = New System.Drawing.Size(555, 20)
        Me.txtPriva_SMF.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 163)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(96, 13)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "個人情報取扱い"
        '
        'txtInq_SMF
        '
        Me.txtInq_SMF.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInq_SMF.Location = New System.Drawing.Point(14, 86)
        Me.txtInq_SMF.MaxLength = 100
        Me.txtInq_SMF.Name = "txtInq_SMF"
        Me.txtInq_SMF.Size = New System.Drawing.Size(555, 20)
        Me.txtInq_SMF.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(12, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "お問合せ"
        '
        'txtTop_SMF
        '
        Me.txtTop_SMF.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTop_SMF.Location = New System.Drawing.Point(14, 40)
        Me.txtTop_SMF.MaxLength = 100
        Me.txtTop_SMF.Name = "txtTop_SMF"
        Me.txtTop_SMF.Size = New System.Drawing.Size(555, 20)
        Me.txtTop_SMF.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(67, 13)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "トップページ"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtResp_PC)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtCorp_PC)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.txtPriva_PC)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.txtInq_PC)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.txtTop_PC)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(582, 269)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ＰＣ向けページ"
        '
        'txtResp_PC
        '
        Me.txtResp_PC.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtResp_PC.Location = New System.Drawing.Point(14, 132)
        Me.txtResp_PC.MaxLength = 100
        Me.txtResp_PC.Name = "txtResp_PC"
        Me.txtResp_PC.Size = New System.Drawing.Size(555, 20)
        Me.txtResp_PC.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(12, 117)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 13)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "免責事項"
        '
        'txtCorp_PC
        '
        Me.txtCorp_PC.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCorp_PC.Location = New System.Drawing.Point(14, 224)
        Me.txtCorp_PC.MaxLength = 100
        Me.txtCorp_PC.Name = "txtCorp_PC"
        Me.txtCorp_PC.Size = New System.Drawing.Size(555, 20)
        Me.txtCorp_PC.TabIndex = 8
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 209)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "会社概要"
        '
        'txtPriva_PC
        '
        Me.txtPriva_PC.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPriva_PC.Location = New System.Drawing.Point(14, 178)
        Me.txtPriva_PC.MaxLength = 100
        Me.txtPriva_PC.Name = "txtPriva_PC"
        Me.txtPriva_PC.Size = New System.Drawing.Size(555, 20)
        Me.txtPriva_PC.TabIndex = 6
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 163)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 13)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "個人情報取扱い"
        '
        'txtInq_PC
        '
        Me.txtInq_PC.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInq_PC.Location = New System.Drawing.Point(14, 86)
        Me.txtInq_PC.MaxLength = 100
        Me.txtInq_PC.Name = "txtInq_PC"
        Me.txtInq_PC.Size = New System.Drawing.Size(555, 20)
        Me.txtInq_PC.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 71)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "お問合せ"
        '
        'txtTop_PC
        '
        Me.txtTop_PC.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTop_PC.Location = New System.Drawing.Point(14, 40)
        Me.txtTop_PC.MaxLength = 100
        Me.txtTop_PC.Name = "txtTop_PC"
        Me.txtTop_PC.Size = New System.Drawing.Size(555, 20)
        Me.txtTop_PC.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(67, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "トップページ"
        '
        'tabFixedKey
        '
        Me.tabFixedKey.Controls.Add(Me.GroupBox5)
        Me.tabFixedKey.Controls.Add(Me.grdFixedKey)
        Me.tabFixedKey.Location = New System.Drawing.Point(4, 23)
        Me.tabFixedKey.Name = "tabFixedKey"
        Me.tabFixedKey.Size = New System.Drawing.Size(759, 440)
        Me.tabFixedKey.TabIndex = 8
        Me.tabFixedKey.Text = "データ表示形式"
        Me.tabFixedKey.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBox8)
        Me.GroupBox5.Controls.Add(Me.TextBox7)
        Me.GroupBox5.Controls.Add(Me.TextBox6)
        Me.GroupBox5.Controls.Add(Me.TextBox5)
        Me.GroupBox5.Controls.Add(Me.TextBox4)
        Me.GroupBox5.Controls.Add(Me.TextBox3)
        Me.GroupBox5.Controls.Add(Me.TextBox2)
        Me.GroupBox5.Controls.Add(Me.TextBox1)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Location = New System.Drawing.Point(426, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(280, 253)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "記号書式例"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(16, 210)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(100, 20)
        Me.TextBox8.TabIndex = 15
        Me.TextBox8.Text = "&amp;"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(16, 184)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(100, 20)
        Me.TextBox7.TabIndex = 14
        Me.TextBox7.Text = "&gt;"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(16, 158)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(100, 20)
        Me.TextBox6.TabIndex = 13
        Me.TextBox6.Text = "&lt;"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(16, 132)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(100, 20)
        Me.TextBox5.TabIndex = 12
        Me.TextBox5.Text = "&nbsp;"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(16, 106)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox4.TabIndex = 11
        Me.TextBox4.Text = "&quot;"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(16, 80)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 10
        Me.TextBox3.Text = "&yen;"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(16, 54)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 9
        Me.TextBox2.Text = "m&sup3;"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(16, 28)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = "m&sup2;"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(122, 83)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(77, 13)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "\ (円マーク)"
        Me.Label41.UseMnemonic = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(122, 57)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(64, 13)
        Me.Label40.TabIndex = 6
        Me.Label40.Text = "㎥ (立米)"
        Me.Label40.UseMnemonic = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(122, 31)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(64, 13)
        Me.Label39.TabIndex = 5
        Me.Label39.Text = "㎡ (平米)"
        Me.Label39.UseMnemonic = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(122, 135)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(138, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "改行されない空白文字"
        Me.Label38.UseMnemonic = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(122, 109)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(149, 13)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = """ (ダブルクォーテーション)"
        Me.Label37.UseMnemonic = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(122, 187)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "> (大なり)"
        Me.Label36.UseMnemonic = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(122, 161)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 13)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "< (小なり)"
        Me.Label35.UseMnemonic = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(122, 213)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(98, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "& (アンパサンド)"
        Me.Label34.UseMnemonic = False
        '
        'grdFixedKey
        '
        Me.grdFixedKey.AllowUserToAddRows = False
        Me.grdFixedKey.AllowUserToDeleteRows = False
        Me.grdFixedKey.AllowUserToResizeRows = False
        Me.grdFixedKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdFixedKey.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdFixedKey.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmKeyName, Me.clmField, Me.clmUnit, Me.clmSubText, Me.clmReplaceType})
        Me.grdFixedKey.Location = New System.Drawing.Point(6, 6)
        Me.grdFixedKey.Name = "grdFixedKey"
        Me.grdFixedKey.RowHeadersVisible = False
        Me.grdFixedKey.RowTemplate.Height = 21
        Me.grdFixedKey.Size = New System.Drawing.Size(414, 428)
        Me.grdFixedKey.TabIndex = 2
        '
        'clmKeyName
        '
        Me.clmKeyName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmKeyName.HeaderText = "キー名"
        Me.clmKeyName.Name = "clmKeyName"
        Me.clmKeyName.ReadOnly = True
        Me.clmKeyName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmField
        '
        Me.clmField.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmField.HeaderText = "フィールド名"
        Me.clmField.Name = "clmField"
        Me.clmField.ReadOnly = True
        Me.clmField.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmField.Visible = False
        '
        'clmUnit
        '
        Me.clmUnit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmUnit.HeaderText = "単位"
        Me.clmUnit.Name = "clmUnit"
        Me.clmUnit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmSubText
        '
        Me.clmSubText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmSubText.HeaderText = "代替文字"
        Me.clmSubText.Name = "clmSubText"
        Me.clmSubText.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmReplaceType
        '
        Me.clmReplaceType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmReplaceType.HeaderText = "置換タイプ"
        Me.clmReplaceType.Items.AddRange(New Object() {"price", "number", "text", "pre", "link", "special", "unique"})
        Me.clmReplaceType.Name = "clmReplaceType"
        Me.clmReplaceType.ReadOnly = True
        Me.clmReplaceType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmReplaceType.Visible = False
        '
        'tabAccount
        '
        Me.tabAccount.AutoScroll = True
        Me.tabAccount.Controls.Add(Me.chkLogin)
        Me.tabAccount.Controls.Add(Me.chkAcr)
        Me.tabAccount.Controls.Add(Me.Label31)
        Me.tabAccount.Controls.Add(Me.GroupBox7)
        Me.tabAccount.Controls.Add(Me.rdbRestrictionMem)
        Me.tabAccount.Controls.Add(Me.GroupBox6)
        Me.tabAccount.Controls.Add(Me.rdbRestrictionAll)
        Me.tabAccount.Controls.Add(Me.TableLayoutPanel3)
        Me.tabAccount.Location = New System.Drawing.Point(4, 23)
        Me.tabAccount.Name = "tabAccount"
        Me.tabAccount.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAccount.Size = New System.Drawing.Size(759, 440)
        Me.tabAccount.TabIndex = 6
        Me.tabAccount.Text = "アカウント制限"
        Me.tabAccount.UseVisualStyleBackColor = True
        '
        'chkLogin
        '
        Me.chkLogin.AutoSize = True
        Me.chkLogin.Location = New System.Drawing.Point(355, 37)
        Me.chkLogin.Name = "chkLogin"
        Me.chkLogin.Size = New System.Drawing.Size(131, 17)
        Me.chkLogin.TabIndex = 3
        Me.chkLogin.Text = "ログインを表示しない"
        Me.chkLogin.UseVisualStyleBackColor = True
        '
        'chkAcr
        '
        Me.chkAcr.AutoSize = True
        Me.chkAcr.Location = New System.Drawing.Point(12, 16)
        Me.chkAcr.Name = "chkAcr"
        Me.chkAcr.Size = New System.Drawing.Size(200, 17)
        Me.chkAcr.TabIndex = 0
        Me.chkAcr.Text = "アカウント作成ページを公開しない"
        Me.chkAcr.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(19, 56)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(372, 13)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "※アカウント作成ページを公開する場合は会員物件が公開されません。"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtAccount)
        Me.GroupBox7.Location = New System.Drawing.Point(22, 208)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(566, 47)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "アカウント名自動生成用固定文言"
        '
        'txtAccount
        '
        Me.txtAccount.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAccount.Location = New System.Drawing.Point(9, 19)
        Me.txtAccount.MaxLength = 5
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.Size = New System.Drawing.Size(100, 20)
        Me.txtAccount.TabIndex = 0
        '
        'rdbRestrictionMem
        '
        Me.rdbRestrictionMem.AutoSize = True
        Me.rdbRestrictionMem.Checked = True
        Me.rdbRestrictionMem.Location = New System.Drawing.Point(175, 36)
        Me.rdbRestrictionMem.Name = "rdbRestrictionMem"
        Me.rdbRestrictionMem.Size = New System.Drawing.Size(173, 17)
        Me.rdbRestrictionMem.TabIndex = 2
        Me.rdbRestrictionMem.TabStop = True
        Me.rdbRestrictionMem.Text = "会員物件のみ表示制限する"
        Me.rdbRestrictionMem.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtRegPageURLSMF)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.txtRegPageURL)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Location = New System.Drawing.Point(22, 81)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(566, 115)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "独自会員登録ページ"
        '
        'txtRegPageURLSMF
        '
        Me.txtRegPageURLSMF.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegPageURLSMF.Location = New System.Drawing.Point(9, 68)
        Me.txtRegPageURLSMF.MaxLength = 100
        Me.txtRegPageURLSMF.Name = "txtRegPageURLSMF"
        Me.txtRegPageURLSMF.Size = New System.Drawing.Size(547, 20)
        Me.txtRegPageURLSMF.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(6, 91)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(236, 13)
        Me.Label32.TabIndex = 15
        Me.Label32.Text = "※スマートフォン用のURLを設定してください。"
        '
        'txtRegPageURL
        '
        Me.txtRegPageURL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegPageURL.Location = New System.Drawing.Point(9, 20)
        Me.txtRegPageURL.MaxLength = 100
        Me.txtRegPageURL.Name = "txtRegPageURL"
        Me.txtRegPageURL.Size = New System.Drawing.Size(547, 20)
        Me.txtRegPageURL.TabIndex = 0
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(6, 43)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(458, 13)
        Me.Label33.TabIndex = 13
        Me.Label33.Text = "※アカウント作成ページの代わりとなる希望条件登録ページ等のURLを設定してください。"
        '
        'rdbRestrictionAll
        '
        Me.rdbRestrictionAll.AutoSize = True
        Me.rdbRestrictionAll.Checked = True
        Me.rdbRestrictionAll.Location = New System.Drawing.Point(22, 36)
        Me.rdbRestrictionAll.Name = "rdbRestrictionAll"
        Me.rdbRestrictionAll.Size = New System.Drawing.Size(147, 17)
        Me.rdbRestrictionAll.TabIndex = 1
        Me.rdbRestrictionAll.TabStop = True
        Me.rdbRestrictionAll.Text = "全物件を表示制限する"
        Me.rdbRestrictionAll.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.grpAcBody, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.grpAcSubject, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.grpAcSign, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.grpPassSubject, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.grpPassBody, 0, 3)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(19, 262)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(575, 366)
        Me.TableLayoutPanel3.TabIndex = 16
        '
        'grpAcBody
        '
        Me.grpAcBody.Controls.Add(Me.extUpAcBody)
        Me.grpAcBody.Controls.Add(Me.txtAcBody)
        Me.grpAcBody.Controls.Add(Me.extDownAcBody)
        Me.grpAcBody.Location = New System.Drawing.Point(3, 60)
        Me.grpAcBody.Name = "grpAcBody"
        Me.grpAcBody.Size = New System.Drawing.Size(566, 78)
        Me.grpAcBody.TabIndex = 7
        Me.grpAcBody.TabStop = False
        Me.grpAcBody.Text = "アカウント作成通知本文"
        '
        'extUpAcBody
        '
        Me.extUpAcBody.BackColor = System.Drawing.Color.Transparent
        Me.extUpAcBody.ExtHeight = 86
        Me.extUpAcBody.Location = New System.Drawing.Point(541, 150)
        Me.extUpAcBody.Name = "extUpAcBody"
        Me.extUpAcBody.Size = New System.Drawing.Size(23, 13)
        Me.extUpAcBody.TabIndex = 13
        Me.extUpAcBody.TabStop = False
        Me.extUpAcBody.TargetGroup = Me.grpAcBody
        Me.extUpAcBody.TargetText = Me.txtAcBody
        '
        'txtAcBody
        '
        Me.txtAcBody.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAcBody.Location = New System.Drawing.Point(7, 19)
        Me.txtAcBody.Multiline = True
        Me.txtAcBody.Name = "txtAcBody"
        Me.txtAcBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAcBody.Size = New System.Drawing.Size(549, 45)
        Me.txtAcBody.TabIndex = 0
        '
        'extDownAcBody
        '
        Me.extDownAcBody.BackColor = System.Drawing.Color.Transparent
        Me.extDownAcBody.ExtHeight = 86
        Me.extDownAcBody.Location = New System.Drawing.Point(541, 64)
        Me.extDownAcBody.Name = "extDownAcBody"
        Me.extDownAcBody.Size = New System.Drawing.Size(26, 13)
        Me.extDownAcBody.TabIndex = 12
        Me.extDownAcBody.TabStop = False
        Me.extDownAcBody.TargetGroup = Me.grpAcBody
        Me.extDownAcBody.TargetText = Me.txtAcBody
        '
        'grpAcSubject
        '
        Me.grpAcSubject.Controls.Add(Me.txtAcSubject)
        Me.grpAcSubject.Location = New System.Drawing.Point(3, 3)
        Me.grpAcSubject.Name = "grpAcSubject"
        Me.grpAcSubject.Size = New System.Drawing.Size(566, 51)
        Me.grpAcSubject.TabIndex = 6
        Me.grpAcSubject.TabStop = False
        Me.grpAcSubject.Text = "アカウント作成通知件名"
        '
        'txtAcSubject
        '
        Me.txtAcSubject.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAcSubject.Location = New System.Drawing.Point(7, 19)
        Me.txtAcSubject.MaxLength = 100
        Me.txtAcSubject.Name = "txtAcSubject"
        Me.txtAcSubject.Size = New System.Drawing.Size(549, 20)
        Me.txtAcSubject.TabIndex = 0
        '
        'grpAcSign
        '
        Me.grpAcSign.Controls.Add(Me.extUpAcSign)
        Me.grpAcSign.Controls.Add(Me.txtAcSign)
        Me.grpAcSign.Controls.Add(Me.extDownAcSign)
        Me.grpAcSign.Location = New System.Drawing.Point(3, 285)
        Me.grpAcSign.Name = "grpAcSign"
        Me.grpAcSign.Size = New System.Drawing.Size(566, 78)
        Me.grpAcSign.TabIndex = 10
        Me.grpAcSign.TabStop = False
        Me.grpAcSign.Text = "通知署名(フッタ)"
        '
        'extUpAcSign
        '
        Me.extUpAcSign.BackColor = System.Drawing.Color.Transparent
        Me.extUpAcSign.ExtHeight = 86
        Me.extUpAcSign.Location = New System.Drawing.Point(541, 150)
        Me.extUpAcSign.Name = "extUpAcSign"
        Me.extUpAcSign.Size = New System.Drawing.Size(27, 14)
        Me.extUpAcSign.TabIndex = 20
        Me.extUpAcSign.TabStop = False
        Me.extUpAcSign.TargetGroup = Me.grpAcSign
        Me.extUpAcSign.TargetText = Me.txtAcSign
        '
        'txtAcSign
        '
        Me.txtAcSign.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAcSign.Location = New System.Drawing.Point(7, 19)
        Me.txtAcSign.Multiline = True
        Me.txtAcSign.Name = "txtAcSign"
        Me.txtAcSign.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAcSign.Size = New System.Drawing.Size(549, 45)
        Me.txtAcSign.TabIndex = 0
        '
        'extDownAcSign
        '
        Me.extDownAcSign.BackColor = System.Drawing.Color.Transparent
        Me.extDownAcSign.ExtHeight = 86
        Me.extDownAcSign.Location = New System.Drawing.Point(541, 64)
        Me.extDownAcSign.Name = "extDownAcSign"
        Me.extDownAcSign.Size = New System.Drawing.Size(30, 14)
        Me.extDownAcSign.TabIndex = 19
        Me.extDownAcSign.TabStop = False
        Me.extDownAcSign.TargetGroup = Me.grpAcSign
        Me.extDownAcSign.TargetText = Me.txtAcSign
        '
        'grpPassSubject
        '
        Me.grpPassSubject.Controls.Add(Me.txtPassSubject)
        Me.grpPassSubject.Location = New System.Drawing.Point(3, 144)
        Me.grpPassSubject.Name = "grpPassSubject"
        Me.grpPassSubject.Size = New System.Drawing.Size(566, 51)
        Me.grpPassSubject.TabIndex = 8
        Me.grpPassSubject.TabStop = False
        Me.grpPassSubject.Text = "パスワード再発行通知件名"
        '
        'txtPassSubject
        '
        Me.txtPassSubject.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtPassSubject.Location = New System.Drawing.Point(7, 19)
        Me.txtPassSubject.MaxLength = 100
        Me.txtPassSubject.Name = "txtPassSubject"
        Me.txtPassSubject.Size = New System.Drawing.Size(549, 20)
        Me.txtPassSubject.TabIndex = 0
        '
        'grpPassBody
        '
        Me.grpPassBody.Controls.Add(Me.extUpPassBody)
        Me.grpPassBody.Controls.Add(Me.txtPassBody)
        Me.grpPassBody.Controls.Add(Me.extDownPassBody)
        Me.grpPassBody.Location = New System.Drawing.Point(3, 201)
        Me.grpPassBody.Name = "grpPassBody"
        Me.grpPassBody.Size = New System.Drawing.Size(566, 78)
        Me.grpPassBody.TabIndex = 9
        Me.grpPassBody.TabStop = False
        Me.grpPassBody.Text = "パスワード再発行通知本文"
        '
        'extUpPassBody
        '
        Me.extUpPassBody.BackColor = System.Drawing.Color.Transparent
        Me.extUpPassBody.ExtHeight = 86
        Me.extUpPassBody.Location = New System.Drawing.Point(541, 150)
        Me.extUpPassBody.Name = "extUpPassBody"
        Me.extUpPassBody.Size = New System.Drawing.Size(23, 13)
        Me.extUpPassBody.TabIndex = 13
        Me.extUpPassBody.TabStop = False
        Me.extUpPassBody.TargetGroup = Me.grpPassBody
        Me.extUpPassBody.TargetText = Me.txtPassBody
        '
        'txtPassBody
        '
        Me.txtPassBody.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtPassBody.Location = New System.Drawing.Point(7, 19)
        Me.txtPassBody.Multiline = True
        Me.txtPassBody.Name = "txtPassBody"
        Me.txtPassBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPassBody.Size = New System.Drawing.Size(549, 45)
        Me.txtPassBody.TabIndex = 0
        '
        'extDownPassBody
        '
        Me.extDownPassBody.BackColor = System.Drawing.Color.Transparent
        Me.extDownPassBody.ExtHeight = 86
        Me.extDownPassBody.Location = New System.Drawing.Point(541, 64)
        Me.extDownPassBody.Name = "extDownPassBody"
        Me.extDownPassBody.Size = New System.Drawing.Size(26, 13)
        Me.extDownPassBody.TabIndex = 12
        Me.extDownPassBody.TabStop = False
        Me.extDownPassBody.TargetGroup = Me.grpPassBody
        Me.extDownPassBody.TargetText = Me.txtPassBody
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSave.Location = New System.Drawing.Point(672, 470)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(87, 26)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblSaveEnd
        '
        Me.lblSaveEnd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSaveEnd.AutoSize = True
        Me.lblSaveEnd.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblSaveEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSaveEnd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSaveEnd.ForeColor = System.Drawing.Color.LightCyan
        ' Mono の TextRenderer は枠付きの自動サイズのラベルを枠の分だけ低く作り、入らない行を描かない（.NET は枠の分も取る）ため、GDI+ で描かせる。
        Me.lblSaveEnd.UseCompatibleTextRendering = True
        Me.lblSaveEnd.Location = New System.Drawing.Point(314, 214)
        Me.lblSaveEnd.Name = "lblSaveEnd"
        Me.lblSaveEnd.Size = New System.Drawing.Size(106, 21)
        Me.lblSaveEnd.TabIndex = 3
        Me.lblSaveEnd.Text = "保存しました"
        Me.lblSaveEnd.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "画像ファイル(*.png)|*.png"
        Me.OpenFileDialog.InitialDirectory = "B_Icon\srch"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(763, 499)
        Me.Controls.Add(Me.lblSaveEnd)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TabControl)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(779, 537)
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "各種設定"
        Me.TabControl.ResumeLayout(False)
        Me.tabStation.ResumeLayout(False)
        Me.tabStation.PerformLayout()
        CType(Me.grdStation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCondValue.ResumeLayout(False)
        Me.grpSyubetu.ResumeLayout(False)
        Me.grpSyubetu.PerformLayout()
        CType(Me.grdCondValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabKind.ResumeLayout(False)
        CType(Me.grdType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdKind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.grdTypeCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTrait.ResumeLayout(False)
        CType(Me.grdTokusyoku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTrait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCondSet.ResumeLayout(False)
        Me.tabCondSet.PerformLayout()
        CType(Me.grdSearchSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsSearchSet.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tabMail.ResumeLayout(False)
        Me.tabMail.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grp11.ResumeLayout(False)
        Me.grp11.PerformLayout()
        Me.grp10.ResumeLayout(False)
        Me.grp10.PerformLayout()
        Me.grp9.ResumeLayout(False)
        Me.grp9.PerformLayout()
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.grp7.ResumeLayout(False)
        Me.grp7.PerformLayout()
        Me.grp3.ResumeLayout(False)
        Me.grp3.PerformLayout()
        Me.grp6.ResumeLayout(False)
        Me.grp6.PerformLayout()
        Me.grp2.ResumeLayout(False)
        Me.grp2.PerformLayout()
        Me.grp5.ResumeLayout(False)
        Me.grp5.PerformLayout()
        Me.grp4.ResumeLayout(False)
        Me.grp4.PerformLayout()
        Me.grp8.ResumeLayout(False)
        Me.grp8.PerformLayout()
        Me.grpAddress.ResumeLayout(False)
        Me.grpAddress.PerformLayout()
        Me.tabRecommend.ResumeLayout(False)
        Me.tabRecommend.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.grdBukken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdRecommend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabLink.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabFixedKey.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.grdFixedKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAccount.ResumeLayout(False)
        Me.tabAccount.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.grpAcBody.ResumeLayout(False)
        Me.grpAcBody.PerformLayout()
        Me.grpAcSubject.ResumeLayout(False)
        Me.grpAcSubject.PerformLayout()
        Me.grpAcSign.ResumeLayout(False)
        Me.grpAcSign.PerformLayout()
        Me.grpPassSubject.ResumeLayout(False)
        Me.grpPassSubject.PerformLayout()
        Me.grpPassBody.ResumeLayout(False)
        Me.grpPassBody.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
