' Handles the main form's buttons that open the settings, design, server and URL dialogs and start
' an external Zip upload settings program. Each dialog handler sets the wait cursor, shows a modal
' form owned by this form, passes the shared cLog to dialogs that take one, calls Me.Show after
' the dialog closes, and then restores the default cursor. Before the settings and design dialogs
' open, the p and s image folders under dyn\release are copied over dyn\work. The design path can
' repeat: when the design form reports ReLoad, the user answers a message box, a flag is written
' to dyn\areas.xml, and the design form opens again.
Option Explicit On

Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports dreamZip.CyberSearch
Imports dreamzip.dreamZipCrypt
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " 基本処理 "

    ' ******************************************************************************
    '  Button処理:閉じる
    ' ------------------------------------------------------------------------------
    '   機能：ボタンをクリックされた場合に画面を閉じる
    '   引数：sender   :イベント発生オブジェクト
    '         e        :イベント内容
    '   戻値：なし
    ' ******************************************************************************
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

#Region " Button処理:各種設定 "

    ' ******************************************************************************
    '  Button処理:各種設定
    ' ------------------------------------------------------------------------------
    '   機能：ボタンをクリックされた場合に各種設定フォームを表示する
    '   引数：sender   :イベント発生オブジェクト
    '         e        :イベント内容
    '   戻値：なし
    ' ******************************************************************************
    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Me.Cursor = Cursors.WaitCursor
        '各種設定時に表示が壊れる為、一度releaseからコピー
        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\release\" & "p\images", gPath & "dyn\work\" & "p\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\release\" & "s\images", gPath & "dyn\work\" & "s\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
        ' The Using block disposes the dialog once ShowDialog returns. Handing over cLog lets the
        ' dialog write to the same log object as this form.
        Using FormC As New frmSettings
            FormC.cLog = cLog
            FormC.ShowDialog(Me)
            ' The dialog is modal, so this runs only after it closes and brings the main form back
            ' into view.
            Me.Show()
        End Using
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " Button処理:デザイン変更 "

    ' ******************************************************************************
    '  Button処理:デザイン変更
    ' ------------------------------------------------------------------------------
    '   機能：ボタンをクリックされた場合にデザイン変更フォームを表示する
    '   引数：sender   :イベント発生オブジェクト
    '         e        :イベント内容
    '   戻値：なし
    ' ******************************************************************************
    Private Sub btnDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesign.Click
        '各種設定時に表示が壊れる為、一度releaseからコピー
        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\release\" & "p\images", gPath & "dyn\work\" & "p\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
        My.Computer.FileSystem.CopyDirectory(gPath & "dyn\release\" & "s\images", gPath & "dyn\work\" & "s\images", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)

        ' This calls Desing_Load with the default flg of False, so the design form is first opened
        ' without reload mode.
        Desing_Load()
    End Sub

#End Region

#Region " デザイン変更画面表示処理 "

    ' ******************************************************************************
    '   機能：デザイン変更画面表示
    '   引数：flg      :再ロードフラグ
    '       [in]flg    :再ロードフラグ
    '   戻値：なし
    ' ******************************************************************************
    Private Sub Desing_Load(Optional ByVal flg As Boolean = False)
        ' reLoad is both an input and an output. It is passed to the design form and then
        ' overwritten with the value the form reports back.
        Dim reLoad As Boolean = flg

        Me.Cursor = Cursors.WaitCursor

        Using designForm As New frmDesign()
            designForm.ReLoad = reLoad
            designForm.cLog = cLog
            designForm.ShowDialog(Me)

            ' The flag is read back inside the Using block because the form is disposed at End
            ' Using.
            reLoad = designForm.ReLoad
            Me.Show()
        End Using

        '再読み込み
        If reLoad = True Then
            If IO.File.Exists(gPath & "dyn\areas.xml") = False Then
                IO.File.Delete(gPath & "dyn\areas.xml")
            End If
            ' This builds a DataSet with one table named Areas, holding a single string column
            ' named flag and exactly one row. For example, answering No writes flag "1", and any
            ' other answer writes "0". WriteXml then saves the set to dyn\areas.xml.
            Using ds As New DataSet()
                Using dt As New DataTable
                    dt.Columns.Add("flag", Type.GetType("System.String"))
                    dt.TableName = "Areas"
                    Using msgForm As New frmMsgBox()
                        ' The message box is shown without an owner. Only DialogResult.No triggers
                        ' the restore copies; Yes, Cancel or closing the box all record "0".
                        msgForm.ShowDialog()
                        If msgForm.DialogResult = Windows.Forms.DialogResult.No Then
                            dt.Rows.Add("1")
                            ' In the No branch, the same source folders are copied into both
                            ' dyn\work and dyn\release for p and s, so the two trees receive the
                            ' same content. The secure parts folders are also copied.
                            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\" & "dyn\orig\p", gPath & "dyn\work\" & "p", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\" & "dyn\orig\p", gPath & "dyn\release\" & "p", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\" & "dyn\orig\s", gPath & "dyn\work\" & "s", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\" & "dyn\orig\s", gPath & "dyn\release\" & "s", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\" & "dyn\orig\secure\" & "parts", gPath & "dyn\" & "secure\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                            My.Computer.FileSystem.CopyDirectory(gPath & "dyn\orig\areas\" & "dyn\orig\secure\s\" & "parts", gPath & "dyn\" & "secure\s\parts", FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
                        Else
                            dt.Rows.Add("0")
                        End If
                    End Using
                    ' The table is added to the set only after its single row, so the written XML
                    ' always contains exactly one flag row.
                    ds.Tables.Add(dt)
                    ds.WriteXml(gPath & "dyn\areas.xml")
                End Using
            End Using
            ' This recursive call reopens the design form with ReLoad set to True. The cycle
            ' continues for as long as the form returns ReLoad True, and it ends when the form
            ' returns False. Each level then resets the cursor as it unwinds.
            Call Desing_Load(True)
        End If
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " Button処理:サーバー設定 "

    ' ******************************************************************************
    '  Button処理:サーバー設定
    ' ------------------------------------------------------------------------------
    '   機能：ボタンをクリックされた場合にサーバー設定フォームを表示する
    '   引数：sender   :イベント発生オブジェクト
    '         e        :イベント内容
    '   戻値：なし
    ' ******************************************************************************
    Private Sub btnServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServer.Click
        Me.Cursor = Cursors.WaitCursor
        ' This follows the same modal pattern as the settings button, but without the image copy
        ' beforehand.
        Using sForm As New frmServer()
            sForm.cLog = cLog
            sForm.ShowDialog(Me)
            Me.Show()
        End Using
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " Button処理:アクセス先URL設定 "

    ' ******************************************************************************
    '  Button処理:アクセス先URL設定
    ' ------------------------------------------------------------------------------
    '   機能：ボタンをクリックされた場合にアクセス先URL設定フォームを表示する
    '   引数：sender   :イベント発生オブジェクト
    '         e        :イベント内容
    '   戻値：なし
    ' ******************************************************************************
    Private Sub btnURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnURL.Click
        Me.Cursor = Cursors.WaitCursor
        ' Unlike the other dialogs, the URL form is not given cLog.
        Using dForm As New frmURL()
            dForm.ShowDialog(Me)
            Me.Show()
        End Using
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " Button処理:Zip Upload 設定 "

    ' ******************************************************************************
    '  Button処理:Zip Upload 設定
    ' ------------------------------------------------------------------------------
    '   機能：ボタンをクリックされた場合に Zip Upload 設定を行う
    '   引数：sender   :イベント発生オブジェクト
    '         e        :イベント内容
    '   戻値：なし
    ' ******************************************************************************
    Private Sub btnZipSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZipSettings.Click

        ' With Wait set to True, Shell blocks this thread until ZipUpload_dyn.exe exits, so the
        ' main form stays unresponsive while the external program runs. The -s argument is passed
        ' on its command line.
        Shell(gPath & "ZipUpload_dyn.exe -s", AppWinStyle.NormalFocus, True)

    End Sub

#End Region

End Class
