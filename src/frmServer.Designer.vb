<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServer
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServer))
        Me.txtFtpServer = New System.Windows.Forms.TextBox
        Me.txtFtpID = New System.Windows.Forms.TextBox
        Me.txtFtpPass = New System.Windows.Forms.TextBox
        Me.txtMySqlID = New System.Windows.Forms.TextBox
        Me.txtMySqlPass = New System.Windows.Forms.TextBox
        Me.cmbMySqlServer = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.nmTimeSpan = New System.Windows.Forms.NumericUpDown
        Me.lblFtpPass = New System.Windows.Forms.Label
        Me.lblFtpID = New System.Windows.Forms.Label
        Me.lblFtpServer = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblMySqlServer = New System.Windows.Forms.Label
        Me.lblMySqlPass = New System.Windows.Forms.Label
        Me.lblMySqlID = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAccountDB = New System.Windows.Forms.TextBox
        Me.txtBukkenDB = New System.Windows.Forms.TextBox
        Me.txtMySqlServer = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdbSSL2 = New System.Windows.Forms.RadioButton
        Me.rdbSSL1 = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSslServer = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.lblSaveEnd = New System.Windows.Forms.Label
        Me.lblInputCheck = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtStaticPage = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBukkenDB_C = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDomain = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.nmTimeSpan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFtpServer
        '
        Me.txtFtpServer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFtpServer.Location = New System.Drawing.Point(86, 18)
        Me.txtFtpServer.Name = "txtFtpServer"
        Me.txtFtpServer.Size = New System.Drawing.Size(226, 20)
        Me.txtFtpServer.TabIndex = 0
        '
        'txtFtpID
        '
        Me.txtFtpID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFtpID.Location = New System.Drawing.Point(86, 43)
        Me.txtFtpID.Name = "txtFtpID"
        Me.txtFtpID.Size = New System.Drawing.Size(226, 20)
        Me.txtFtpID.TabIndex = 1
        '
        'txtFtpPass
        '
        Me.txtFtpPass.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFtpPass.Location = New System.Drawing.Point(86, 68)
        Me.txtFtpPass.Name = "txtFtpPass"
        Me.txtFtpPass.Size = New System.Drawing.Size(226, 20)
        Me.txtFtpPass.TabIndex = 2
        Me.txtFtpPass.UseSystemPasswordChar = True
        '
        'txtMySqlID
        '
        Me.txtMySqlID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMySqlID.Location = New System.Drawing.Point(86, 18)
        Me.txtMySqlID.Name = "txtMySqlID"
        Me.txtMySqlID.Size = New System.Drawing.Size(226, 20)
        Me.txtMySqlID.TabIndex = 0
        '
        'txtMySqlPass
        '
        Me.txtMySqlPass.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMySqlPass.Location = New System.Drawing.Point(86, 43)
        Me.txtMySqlPass.Name = "txtMySqlPass"
        Me.txtMySqlPass.Size = New System.Drawing.Size(226, 20)
        Me.txtMySqlPass.TabIndex = 1
        Me.txtMySqlPass.UseSystemPasswordChar = True
        '
        'cmbMySqlServer
        '
        Me.cmbMySqlServer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMySqlServer.FormattingEnabled = True
        Me.cmbMySqlServer.Items.AddRange(New Object() {"mysql5a", "mysql5b", "mysql5c", "mysql5d", "mysql5e", "mysql5f", "mysql5g"})
        Me.cmbMySqlServer.Location = New System.Drawing.Point(86, 68)
        Me.cmbMySqlServer.Name = "cmbMySqlServer"
        Me.cmbMySqlServer.Size = New System.Drawing.Size(121, 21)
        Me.cmbMySqlServer.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.nmTimeSpan)
        Me.GroupBox1.Controls.Add(Me.lblFtpPass)
        Me.GroupBox1.Controls.Add(Me.lblFtpID)
        Me.GroupBox1.Controls.Add(Me.lblFtpServer)
        Me.GroupBox1.Controls.Add(Me.txtFtpServer)
        Me.GroupBox1.Controls.Add(Me.txtFtpID)
        Me.GroupBox1.Controls.Add(Me.txtFtpPass)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "FTP接続設定"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(140, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "(0～300秒：0=タイムアウトなし)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "タイムアウト"
        '
        'nmTimeSpan
        '
        Me.nmTimeSpan.Location = New System.Drawing.Point(86, 94)
        Me.nmTimeSpan.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nmTimeSpan.Name = "nmTimeSpan"
        Me.nmTimeSpan.Size = New System.Drawing.Size(48, 20)
        Me.nmTimeSpan.TabIndex = 6
        Me.nmTimeSpan.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblFtpPass
        '
        Me.lblFtpPass.AutoSize = True
        Me.lblFtpPass.Location = New System.Drawing.Point(14, 71)
        Me.lblFtpPass.Name = "lblFtpPass"
        Me.lblFtpPass.Size = New System.Drawing.Size(58, 13)
        Me.lblFtpPass.TabIndex = 5
        Me.lblFtpPass.Text = "パスワード"
        '
        'lblFtpID
        '
        Me.lblFtpID.AutoSize = True
        Me.lblFtpID.Location = New System.Drawing.Point(14, 46)
        Me.lblFtpID.Name = "lblFtpID"
        Me.lblFtpID.Size = New System.Drawing.Size(72, 13)
        Me.lblFtpID.TabIndex = 4
        Me.lblFtpID.Text = "ID(ユーザ名)"
        '
        'lblFtpServer
        '
        Me.lblFtpServer.AutoSize = True
        Me.lblFtpServer.Location = New System.Drawing.Point(14, 21)
        Me.lblFtpServer.Name = "lblFtpServer"
        Me.lblFtpServer.Size = New System.Drawing.Size(53, 13)
        Me.lblFtpServer.TabIndex = 3
        Me.lblFtpServer.Text = "サーバ名"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblMySqlServer)
        Me.GroupBox2.Controls.Add(Me.lblMySqlPass)
        Me.GroupBox2.Controls.Add(Me.lblMySqlID)
        Me.GroupBox2.Controls.Add(Me.txtMySqlID)
        Me.GroupBox2.Controls.Add(Me.txtMySqlPass)
        Me.GroupBox2.Controls.Add(Me.cmbMySqlServer)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 138)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(331, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MySql接続設定"
        '
        'lblMySqlServer
        '
        Me.lblMySqlServer.AutoSize = True
        Me.lblMySqlServer.Location = New System.Drawing.Point(14, 71)
        Me.lblMySqlServer.Name = "lblMySqlServer"
        Me.lblMySqlServer.Size = New System.Drawing.Size(66, 13)
        Me.lblMySqlServer.TabIndex = 9
        Me.lblMySqlServer.Text = "接続サーバ"
        '
        'lblMySqlPass
        '
        Me.lblMySqlPass.AutoSize = True
        Me.lblMySqlPass.Location = New System.Drawing.Point(14, 46)
        Me.lblMySqlPass.Name = "lblMySqlPass"
        Me.lblMySqlPass.Size = New System.Drawing.Size(58, 13)
        Me.lblMySqlPass.TabIndex = 8
        Me.lblMySqlPass.Text = "パスワード"
        '
        'lblMySqlID
        '
        Me.lblMySqlID.AutoSize = True
        Me.lblMySqlID.Location = New System.Drawing.Point(14, 21)
        Me.lblMySqlID.Name = "lblMySqlID"
        Me.lblMySqlID.Size = New System.Drawing.Size(53, 13)
        Me.lblMySqlID.TabIndex = 7
        Me.lblMySqlID.Text = "ユーザ名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "アカウントDB"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "物件DB"
        '
        'txtAccountDB
        '
        Me.txtAccountDB.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAccountDB.Location = New System.Drawing.Point(78, 126)
        Me.txtAccountDB.Name = "txtAccountDB"
        Me.txtAccountDB.Size = New System.Drawing.Size(226, 19)
        Me.txtAccountDB.TabIndex = 12
        '
        'txtBukkenDB
        '
        Me.txtBukkenDB.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBukkenDB.Location = New System.Drawing.Point(78, 100)
        Me.txtBukkenDB.Name = "txtBukkenDB"
        Me.txtBukkenDB.Size = New System.Drawing.Size(226, 19)
        Me.txtBukkenDB.TabIndex = 11
        '
        'txtMySqlServer
        '
        Me.txtMySqlServer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMySqlServer.Location = New System.Drawing.Point(78, 74)
        Me.txtMySqlServer.Name = "txtMySqlServer"
        Me.txtMySqlServer.Size = New System.Drawing.Size(226, 19)
        Me.txtMySqlServer.TabIndex = 10
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdbSSL2)
        Me.GroupBox3.Controls.Add(Me.rdbSSL1)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 244)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(331, 65)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SSL接続設定"
        '
        'rdbSSL2
        '
        Me.rdbSSL2.AutoSize = True
        Me.rdbSSL2.Location = New System.Drawing.Point(16, 40)
        Me.rdbSSL2.Name = "rdbSSL2"
        Me.rdbSSL2.Size = New System.Drawing.Size(211, 17)
        Me.rdbSSL2.TabIndex = 1
        Me.rdbSSL2.TabStop = True
        Me.rdbSSL2.Text = "独自ドメイン専用のSSL接続が可能"
        Me.rdbSSL2.UseVisualStyleBackColor = True
        '
        'rdbSSL1
        '
        Me.rdbSSL1.AutoSize = True
        Me.rdbSSL1.Location = New System.Drawing.Point(16, 18)
        Me.rdbSSL1.Name = "rdbSSL1"
        Me.rdbSSL1.Size = New System.Drawing.Size(131, 17)
        Me.rdbSSL1.TabIndex = 0
        Me.rdbSSL1.TabStop = True
        Me.rdbSSL1.Text = "共有SSLを利用する"
        Me.rdbSSL1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "SSLサーバ"
        '
        'txtSslServer
        '
        Me.txtSslServer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSslServer.Location = New System.Drawing.Point(75, 190)
        Me.txtSslServer.Name = "txtSslServer"
        Me.txtSslServer.Size = New System.Drawing.Size(226, 19)
        Me.txtSslServer.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSave.Location = New System.Drawing.Point(188, 437)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(269, 437)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "閉じる"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(0, 12)
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 437)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(92, 12)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Mivivioマイデスク"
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
        Me.lblSaveEnd.Location = New System.Drawing.Point(123, 195)
        Me.lblSaveEnd.Name = "lblSaveEnd"
        Me.lblSaveEnd.Size = New System.Drawing.Size(106, 21)
        Me.lblSaveEnd.TabIndex = 13
        Me.lblSaveEnd.Text = "保存しました"
        Me.lblSaveEnd.Visible = False
        '
        'lblInputCheck
        '
        Me.lblInputCheck.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblInputCheck.AutoSize = True
        Me.lblInputCheck.BackColor = System.Drawing.Color.Crimson
        Me.lblInputCheck.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInputCheck.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInputCheck.ForeColor = System.Drawing.Color.LightCyan
        ' Mono の TextRenderer は枠付きの自動サイズのラベルを枠の分だけ低く作り、入らない行を描かない（.NET は枠の分も取る）ため、GDI+ で描かせる。
        Me.lblInputCheck.UseCompatibleTextRendering = True
        Me.lblInputCheck.Location = New System.Drawing.Point(33, 195)
        Me.lblInputCheck.Name = "lblInputCheck"
        Me.lblInputCheck.Size = New System.Drawing.Size(289, 21)
        Me.lblInputCheck.TabIndex = 14
        Me.lblInputCheck.Text = "保存しましたが情報が不足しています"
        Me.lblInputCheck.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtStaticPage)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 315)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(331, 111)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "静的ページディレクトリ指定"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(14, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(309, 60)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "※環境設定の参照URLが「http://ドメイン名/bukken/」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　以外の場合はドメイン名以降のパスを、末尾の「/」(スラ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　ッシュ)を除外し、先頭に「/」(スラッシュ)を付けて指定し" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　てください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　初期状態では「/bukken」となります。"
        '
        'txtStaticPage
        '
        Me.txtStaticPage.Location = New System.Drawing.Point(14, 18)
        Me.txtStaticPage.MaxLength = 100
        Me.txtStaticPage.Name = "txtStaticPage"
        Me.txtStaticPage.Size = New System.Drawing.Size(296, 19)
        Me.txtStaticPage.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtBukkenDB_C)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txtSslServer)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.txtDomain)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.txtAccountDB)
        Me.GroupBox5.Controls.Add(Me.txtMySqlServer)
        Me.GroupBox5.Controls.Add(Me.txtBukkenDB)
        Me.GroupBox5.Location = New System.Drawing.Point(349, 171)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(329, 228)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ドメイン名"
        Me.GroupBox5.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "物件DB_C"
        '
        'txtBukkenDB_C
        '
        Me.txtBukkenDB_C.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBukkenDB_C.Location = New System.Drawing.Point(78, 151)
        Me.txtBukkenDB_C.Name = "txtBukkenDB_C"
        Me.txtBukkenDB_C.Size = New System.Drawing.Size(226, 19)
        Me.txtBukkenDB_C.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ドメイン名"
        '
        'txtDomain
        '
        Me.txtDomain.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDomain.Location = New System.Drawing.Point(84, 18)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(226, 19)
        Me.txtDomain.TabIndex = 1
        '
        'frmServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 466)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lblSaveEnd)
        Me.Controls.Add(Me.lblInputCheck)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "アップロードサーバ設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nmTimeSpan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFtpServer As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpID As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpPass As System.Windows.Forms.TextBox
    Friend WithEvents txtMySqlID As System.Windows.Forms.TextBox
    Friend WithEvents txtMySqlPass As System.Windows.Forms.TextBox
    Friend WithEvents cmbMySqlServer As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbSSL2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSSL1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblFtpPass As System.Windows.Forms.Label
    Friend WithEvents lblFtpID As System.Windows.Forms.Label
    Friend WithEvents lblFtpServer As System.Windows.Forms.Label
    Friend WithEvents lblMySqlServer As System.Windows.Forms.Label
    Friend WithEvents lblMySqlPass As System.Windows.Forms.Label
    Friend WithEvents lblMySqlID As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSaveEnd As System.Windows.Forms.Label
    Friend WithEvents lblInputCheck As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtStaticPage As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAccountDB As System.Windows.Forms.TextBox
    Friend WithEvents txtBukkenDB As System.Windows.Forms.TextBox
    Friend WithEvents txtMySqlServer As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDomain As System.Windows.Forms.TextBox
    Friend WithEvents txtSslServer As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBukkenDB_C As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nmTimeSpan As System.Windows.Forms.NumericUpDown
End Class
