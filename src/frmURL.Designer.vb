<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmURL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmURL))
        Me.txtPC_K = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSMF = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAdmin = New System.Windows.Forms.TextBox
        Me.lblInputCheck = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPC_J = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPad = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPC_P = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtPC_K
        '
        Me.txtPC_K.Location = New System.Drawing.Point(33, 40)
        Me.txtPC_K.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPC_K.Name = "txtPC_K"
        Me.txtPC_K.ReadOnly = True
        Me.txtPC_K.Size = New System.Drawing.Size(624, 22)
        Me.txtPC_K.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "PC向けページURL(居住用)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 183)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "スマートフォン向けページURL"
        '
        'txtSMF
        '
        Me.txtSMF.Location = New System.Drawing.Point(33, 202)
        Me.txtSMF.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSMF.Name = "txtSMF"
        Me.txtSMF.ReadOnly = True
        Me.txtSMF.Size = New System.Drawing.Size(624, 22)
        Me.txtSMF.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 237)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "管理者用ページURL"
        '
        'txtAdmin
        '
        Me.txtAdmin.Location = New System.Drawing.Point(33, 256)
        Me.txtAdmin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAdmin.Name = "txtAdmin"
        Me.txtAdmin.ReadOnly = True
        Me.txtAdmin.Size = New System.Drawing.Size(624, 22)
        Me.txtAdmin.TabIndex = 4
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
        Me.lblInputCheck.Location = New System.Drawing.Point(235, 156)
        Me.lblInputCheck.Name = "lblInputCheck"
        Me.lblInputCheck.Size = New System.Drawing.Size(211, 21)
        Me.lblInputCheck.TabIndex = 15
        Me.lblInputCheck.Text = "サーバ設定を行ってください"
        Me.lblInputCheck.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 75)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "PC向けページURL(事業用)"
        '
        'txtPC_J
        '
        Me.txtPC_J.Location = New System.Drawing.Point(33, 94)
        Me.txtPC_J.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPC_J.Name = "txtPC_J"
        Me.txtPC_J.ReadOnly = True
        Me.txtPC_J.Size = New System.Drawing.Size(624, 22)
        Me.txtPC_J.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 291)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 15)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "物件検索案内ツール(iPad向け)"
        '
        'txtPad
        '
        Me.txtPad.Location = New System.Drawing.Point(33, 310)
        Me.txtPad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPad.Name = "txtPad"
        Me.txtPad.ReadOnly = True
        Me.txtPad.Size = New System.Drawing.Size(624, 22)
        Me.txtPad.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 129)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(171, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "PC向けページURL(駐車場)"
        '
        'txtPC_P
        '
        Me.txtPC_P.Location = New System.Drawing.Point(33, 148)
        Me.txtPC_P.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPC_P.Name = "txtPC_P"
        Me.txtPC_P.ReadOnly = True
        Me.txtPC_P.Size = New System.Drawing.Size(624, 22)
        Me.txtPC_P.TabIndex = 2
        '
        'frmURL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleTurquoise
        Me.ClientSize = New System.Drawing.Size(693, 359)
        Me.Controls.Add(Me.lblInputCheck)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPC_P)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPC_J)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAdmin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSMF)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPC_K)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmURL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ページURL"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPC_K As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSMF As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAdmin As System.Windows.Forms.TextBox
    Friend WithEvents lblInputCheck As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPC_J As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPad As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPC_P As System.Windows.Forms.TextBox
End Class
