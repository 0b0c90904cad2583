<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtensionDownControl
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.extDown = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'extDown
        '
        Me.extDown.AutoSize = True
        Me.extDown.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.extDown.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.extDown.Location = New System.Drawing.Point(-1, 0)
        Me.extDown.Name = "extDown"
        Me.extDown.Size = New System.Drawing.Size(16, 11)
        Me.extDown.TabIndex = 4
        Me.extDown.Text = "▼"
        '
        'ExtensionDownControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.extDown)
        Me.Name = "ExtensionDownControl"
        Me.Size = New System.Drawing.Size(15, 13)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents extDown As System.Windows.Forms.Label

End Class
