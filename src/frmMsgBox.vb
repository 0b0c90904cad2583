''' <summary>
''' Asks whether to build the environment by line and station or by region and district, and reports
''' the choice through DialogResult: Yes for line/station, No for region/district.
''' </summary>
Public Class frmMsgBox
    Private Sub btnLine_Click(sender As System.Object, e As System.EventArgs) Handles btnLine.Click
        Dim res As MsgBoxResult
        ' DefaultButton2 makes No the default button, and answering No leaves this form open
        ' without setting a result.
        res = MsgBox("沿線・駅で環境を構築します。" & vbCrLf & "よろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "設定確認")
        If res = MsgBoxResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Me.Close()

        End If

    End Sub

    Private Sub btnArea_Click(sender As System.Object, e As System.EventArgs) Handles btnArea.Click
        Dim res As MsgBoxResult
        res = MsgBox("地域・地区で環境を構築します。" & vbCrLf & "よろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "設定確認")
        If res = MsgBoxResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.No
            Me.Close()

        End If
    End Sub
End Class
