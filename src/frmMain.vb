Imports System.IO
Imports DynamicHP.clsXml
Imports DynamicHP.clsConst

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' gPath is the application's startup folder. frmMain_Activated joins it with gHomeDir and
    ''' "fullupload" to find the marker file, so the marker is looked up next to the executable and
    ''' not in the current working directory.
    ''' </summary>
    Private gPath As String = System.Windows.Forms.Application.StartupPath

    ' ローカルのフォルダてす

    Private Const gHomeDir As String = "dyn" ' ローカルのベースディレクトリ
    Private Const gDataDir As String = "data" ' データディレクトリ
    Private Const gOrigDir As String = "orig" ' アップロード元データディレクトリ
    Private Const gWorkDir As String = "work" ' アップロード時の作業ディレクトリ
    Private Const gRelDir As String = "release" ' アップロードデータ一時置き場

    Private Const pcDir As String = "p"
    Private Const smfDir As String = "s"
    Private Const secDir As String = "secure"
    Private Const imgDir As String = "images"

    Private Const gAreasDir As String = "areas"
    Private Const iPadDir As String = "t"

    Private Const BackCount As Integer = 1

    ' ログ
    Private cLog As clsLog = Nothing

    Private Const gExpDir As String = "dyn_export" ' 画像他のエクスポート場所
    Private Const ghtdocs As String = "htdocs"

    ''' <summary>
    ''' InitializeComponent must run before any handler touches the controls, because the WithEvents
    ''' fields stay Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is still disposed even if disposing the components
        ' throws.
        Try
            ' disposing is False when this is called from a finalizer, and owned managed objects
            ' must not be touched then, so components are released only on an explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnDesign = New System.Windows.Forms.Button()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.btnServer = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dtpUpdate = New System.Windows.Forms.DateTimePicker()
        Me.dtpNext = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnURL = New System.Windows.Forms.Button()
        Me.rdbData = New System.Windows.Forms.RadioButton()
        Me.rdbFull = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbLocal = New System.Windows.Forms.RadioButton()
        Me.btnZipSettings = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSettings
        '
        Me.btnSettings.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSettings.Location = New System.Drawing.Point(105, 294)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnSettings.TabIndex = 1
        Me.btnSettings.Text = "各種設定"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnDesign
        '
        Me.btnDesign.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDesign.Location = New System.Drawing.Point(25, 294)
        Me.btnDesign.Name = "btnDesign"
        Me.btnDesign.Size = New System.Drawing.Size(75, 23)
        Me.btnDesign.TabIndex = 0
        Me.btnDesign.Text = "デザイン"
        Me.btnDesign.UseVisualStyleBackColor = True
        '
        'btnUpload
        '
        Me.btnUpload.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpload.Image = CType(resources.GetObject("btnUpload.Image"), System.Drawing.Image)
        Me.btnUpload.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpload.Location = New System.Drawing.Point(26, 12)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(236, 83)
        Me.btnUpload.TabIndex = 6
        Me.btnUpload.Text = "        アップロード"
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'btnServer
        '
        Me.btnServer.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnServer.Location = New System.Drawing.Point(186, 294)
        Me.btnServer.Name = "btnServer"
        Me.btnServer.Size = New System.Drawing.Size(75, 23)
        Me.btnServer.TabIndex = 2
        Me.btnServer.Text = "サーバ設定"
        Me.btnServer.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(25, 352)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(236, 36)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dtpUpdate
        '
        Me.dtpUpdate.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpUpdate.Location = New System.Drawing.Point(61, 212)
        Me.dtpUpdate.Name = "dtpUpdate"
        Me.dtpUpdate.Size = New System.Drawing.Size(200, 20)
        Me.dtpUpdate.TabIndex = 4
        '
        'dtpNext
        '
        Me.dtpNext.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpNext.Location = New System.Drawing.Point(61, 258)
        Me.dtpNext.Name = "dtpNext"
        Me.dtpNext.Size = New System.Drawing.Size(200, 20)
        Me.dtpNext.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 197)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "更新日"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 243)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "次回更新予定日"
        '
        'btnURL
        '
        Me.btnURL.Location = New System.Drawing.Point(105, 323)
        Me.btnURL.Name = "btnURL"
        Me.btnURL.Size = New System.Drawing.Size(75, 23)
        Me.btnURL.TabIndex = 3
        Me.btnURL.Text = "URL確認"
        Me.btnURL.UseVisualStyleBackColor = True
        '
        'rdbData
        '
        Me.rdbData.AutoSize = True
        Me.rdbData.Location = New System.Drawing.Point(16, 18)
        Me.rdbData.Name = "rdbData"
        Me.rdbData.Size = New System.Drawing.Size(132, 16)
        Me.rdbData.TabIndex = 9
        Me.rdbData.TabStop = True
        Me.rdbData.Text = "物件データ＋画像のみ"
        Me.rdbData.UseVisualStyleBackColor = True
        '
        'rdbFull
        '
        Me.rdbFull.AutoSize = True
        Me.rdbFull.Location = New System.Drawing.Point(16, 40)
        Me.rdbFull.Name = "rdbFull"
        Me.rdbFull.Size = New System.Drawing.Size(78, 16)
        Me.rdbFull.TabIndex = 10
        Me.rdbFull.TabStop = True
        Me.rdbFull.Text = "全ての情報"
        Me.rdbFull.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbLocal)
        Me.GroupBox1.Controls.Add(Me.rdbData)
        Me.GroupBox1.Controls.Add(Me.rdbFull)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(236, 93)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "アップロード形式"
        '
        'rdbLocal
        '
        Me.rdbLocal.AutoSize = True
        Me.rdbLocal.Location = New System.Drawing.Point(16, 62)
        Me.rdbLocal.Name = "rdbLocal"
        Me.rdbLocal.Size = New System.Drawing.Size(113, 16)
        Me.rdbLocal.TabIndex = 14
        Me.rdbLocal.TabStop = True
        Me.rdbLocal.Text = "ローカルに出力する"
        Me.rdbLocal.UseVisualStyleBackColor = True
        '
        'btnZipSettings
        '
        Me.btnZipSettings.Location = New System.Drawing.Point(186, 323)
        Me.btnZipSettings.Name = "btnZipSettings"
        Me.btnZipSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnZipSettings.TabIndex = 16
        Me.btnZipSettings.Text = "圧縮設定"
        Me.btnZipSettings.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(289, 400)
        Me.Controls.Add(Me.btnZipSettings)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnURL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpNext)
        Me.Controls.Add(Me.dtpUpdate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnServer)
        Me.Controls.Add(Me.btnUpload)
        Me.Controls.Add(Me.btnDesign)
        Me.Controls.Add(Me.btnSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "アップロード"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls' events. Assigning a new
    ''' control to a field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnDesign As System.Windows.Forms.Button
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents btnServer As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dtpUpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNext As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnURL As System.Windows.Forms.Button
    ''' <summary>
    ''' rdbData, rdbFull and rdbLocal sit together in GroupBox1, so checking one unchecks the other
    ''' two. frmMain_Activated relies on this to force a full upload.
    ''' </summary>
    Friend WithEvents rdbData As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFull As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbLocal As System.Windows.Forms.RadioButton
    Friend WithEvents btnZipSettings As System.Windows.Forms.Button

    ''' <summary>
    ''' Runs each time the form regains focus, not just once, so the marker file is re-checked after
    ''' a settings dialog closes or another window is left.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' フルアップロードか確認
        If File.Exists(Path.Combine(gPath, gHomeDir & "\fullupload")) Then
            ' If rdbData was checked, setting rdbFull leaves it unchecked and disabled, so
            ' data-only upload cannot be chosen again until the marker file is gone.
            rdbData.Enabled = False
            ' While the marker file exists, data-only upload is locked out and a full upload is
            ' forced; checking this radio button clears the others in the group.
            rdbFull.Checked = True
        Else
            ' Only re-enables data-only; whichever option was checked, including a forced full
            ' upload, stays selected.
            rdbData.Enabled = True
        End If
    End Sub

#Region "フォームロード"

    ''' <summary>
    ''' The Load handler is empty. The upload-mode state is set in frmMain_Activated instead, which
    ''' also runs when the form is first shown.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

#End Region

End Class
