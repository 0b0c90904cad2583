<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtensionUpControl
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
        Me.extUp = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'extUp
        '
        Me.extUp.AutoSize = True
        Me.extUp.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.extUp.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.extUp.Location = New System.Drawing.Point(-1, 0)
        Me.extUp.Name = "extUp"
        Me.extUp.Size = New System.Drawing.Size(16, 11)
        Me.extUp.TabIndex = 5
        Me.extUp.Text = "▲"
        '
        'ExtensionUpControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.extUp)
        Me.Name = "ExtensionUpControl"
        Me.Size = New System.Drawing.Size(15, 13)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents extUp As System.Windows.Forms.Label

End Class
