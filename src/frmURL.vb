' Builds the six site addresses shown in this form's text boxes from the server settings file
' dyn\srv.xml beside the executable. Load reads the file into a DataSet, gets the domain through
' cEnc.DecryptString, picks an https prefix from the ssl table and fills the boxes. A missing
' file, a blank domain or any exception ends in ShowUrlNotMade, which puts the same message in
' every box. When the form appears, its owner is hidden.
Imports System.Data
Imports System.IO

Public Class frmURL
    '------------------------------------------------------------------------------------------
    '定数宣言
    '------------------------------------------------------------------------------------------
    Dim gPath As String = Application.StartupPath '実行ファイルパス
    Const gHomeDir As String = "dyn"

    Private Sub frmURL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet
        Dim domain As String
        Dim path As String = ""
        domain = ""
        Try
            ' Adds a trailing backslash so the file name joins correctly, e.g. C:\App becomes
            ' C:\App\.
            If gPath.Substring(gPath.Length - 1, 1) <> "\" Then
                gPath = gPath & "\"
            End If

            If File.Exists(gPath & gHomeDir & "\srv.xml") Then
                ds.ReadXml(gPath & gHomeDir & "\srv.xml")
                ' The domain table is optional; when it is absent or its decrypted name is empty,
                ' the decrypted ftp sv value is used instead.
                If ds.Tables("domain") IsNot Nothing Then
                    If cEnc.DecryptString(ds.Tables("domain").Rows(0).Item("name").ToString, frmServer.ak) <> "" Then
                        domain = cEnc.DecryptString(ds.Tables("domain").Rows(0).Item("name").ToString, frmServer.ak)
                    Else
                        domain = cEnc.DecryptString(ds.Tables("ftp").Rows(0).Item("sv").ToString, frmServer.ak)
                    End If
                Else
                    domain = cEnc.DecryptString(ds.Tables("ftp").Rows(0).Item("sv").ToString, frmServer.ak)
                End If

                If domain.Trim <> "" Then
                    If ds.Tables("ssl").Rows(0).Item("type").ToString = "2" Then
                        path = "https://"
                    Else
                        If ds.Tables("ssl").Rows(0).Item("name").ToString <> "" Then
                            path = "https://" & ds.Tables("ssl").Rows(0).Item("name").ToString & "/"
                        Else
                            path = "https://fc.hosting.example/"
                        End If
                    End If

                    ' The public pages use plain http on the domain itself, and j is 0, 1 and 2
                    ' for the three PC boxes.
                    txtPC_K.Text = "http://" & domain & "/c/p/search.php?c=0&j=0"
                    txtPC_J.Text = "http://" & domain & "/c/p/search.php?c=0&j=1"
                    txtPC_P.Text = "http://" & domain & "/c/p/search.php?c=0&j=2"
                    txtSMF.Text = "http://" & domain & "/c/s/search.php?c=0"
                    txtAdmin.Text = path & domain & "/secure/admin_page/login.php"
                    txtPad.Text = path & domain & "/secure/c/t/login.php"
                Else
                    ShowUrlNotMade()
                End If
            Else
                ShowUrlNotMade()
            End If
        Catch ex As Exception
            ShowUrlNotMade()
        Finally
            ds.Clear()
            ds.Dispose()
            ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' URLが生成できないことを各欄と警告で示す
    ''' </summary>
    Private Sub ShowUrlNotMade()
        lblInputCheck.Visible = True
        txtPC_K.Text = "URLが生成できません。"
        txtPC_J.Text = "URLが生成できません。"
        txtPC_P.Text = "URLが生成できません。"
        txtSMF.Text = "URLが生成できません。"
        txtAdmin.Text = "URLが生成できません。"
        txtPad.Text = "URLが生成できません。"
    End Sub

    Private Sub frmURL_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The form must be opened with an owner, which stays hidden once this form is visible.
        Me.Owner.Hide()
    End Sub
End Class
