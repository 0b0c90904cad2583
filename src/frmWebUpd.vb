' Opens a server page in an embedded browser to run an update and reports the outcome through the
' form's DialogResult. Load builds the create.php address from dyn\srv.xml and adds a timestamp
' key. Each DocumentCompleted starts Timer1, and its ticks poll the page for an element "ret"
' whose value is "OK". Setting OK ends the dialog. FormClosing then stops the timer and recomputes
' the result from the page, so a close without "ret" reading OK returns Abort.
Imports System.Data

Public Class frmWebUpd
    '------------------------------------------------------------------------------------------
    '定数宣言
    '------------------------------------------------------------------------------------------
    Dim gPath As String = Application.StartupPath '実行ファイルパス
    Const gHomeDir As String = "dyn"

    Private Sub frmWebUpd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Timer1.Stop()
            ' A user closing before the page reports OK, or a page without "ret", throws or
            ' mismatches here and yields Abort.
            If wbUpd.Document.GetElementById("ret").GetAttribute("value") = "OK" Then
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                DialogResult = Windows.Forms.DialogResult.Abort
            End If
        Catch ex As Exception
            DialogResult = Windows.Forms.DialogResult.Abort
        End Try

    End Sub

    Private Sub frmWebUpd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim domain As String
        Dim path As String
        Try
            If gPath.Substring(gPath.Length - 1, 1) <> "\" Then
                gPath = gPath & "\"
            End If

            Dim ds As DataSet = New DataSet
            ' A missing file, table or row throws and leads to the error message and Close.
            ds.ReadXml(gPath & gHomeDir & "\srv.xml")

            If cEnc.DecryptString(ds.Tables("domain").Rows(0).Item("name").ToString, frmServer.ak) <> "" Then
                domain = cEnc.DecryptString(ds.Tables("domain").Rows(0).Item("name").ToString, frmServer.ak)
            Else
                domain = cEnc.DecryptString(ds.Tables("ftp").Rows(0).Item("sv").ToString, frmServer.ak)
            End If

            path = ""
            ' rkey is the current local time as 14 digits, year through seconds, so each load
            ' sends a different value.
            path = Now.ToString("yyyyMMddHHmmss")

            ' Type "2" puts the domain in the host; otherwise the domain is a path segment under
            ' the ssl name or the fixed host.
            If ds.Tables("ssl").Rows(0).Item("type").ToString = "2" Then
                wbUpd.Navigate("https://" & domain & "/secure/c/import/create.php?rkey=" & path)
            Else
                If ds.Tables("ssl").Rows(0).Item("name").ToString <> "" Then
                    wbUpd.Navigate("https://" & ds.Tables("ssl").Rows(0).Item("name").ToString & "/" & domain & "/secure/c/import/create.php?rkey=" & path)
                Else
                    wbUpd.Navigate("https://fc.hosting.example/" & domain & "/secure/c/import/create.php?rkey=" & path)
                End If
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。" & vbCrLf & "処理を中止します。", MsgBoxStyle.Critical, "更新エラー")
            Me.Close()
        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Each level is checked because the page may still be loading or may lack the element.
        If wbUpd.Document IsNot Nothing Then
            If wbUpd.Document.GetElementById("ret") IsNot Nothing Then
                If wbUpd.Document.GetElementById("ret").GetAttribute("value") = "OK" Then
                    Timer1.Stop()
                    ' Setting DialogResult on a modal dialog closes it, which runs FormClosing.
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If

    End Sub

    Private Sub wbUpd_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbUpd.DocumentCompleted
        ' Polling starts only after a page has loaded, and a later completion calls Start again on
        ' the running timer.
        Timer1.Start()
    End Sub
End Class
