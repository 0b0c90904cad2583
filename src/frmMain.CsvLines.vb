' Turns property data held in DataRows and DataTables into tab-separated text records for export,
' with one function per data set. Each function reads columns by name in a fixed order, wraps
' every value in double quotes, joins the values with tabs and ends each record with vbCrLf. The
' functions that take a table return all of its rows joined, or an empty string for an empty
' table. The property-master builder also queries two lookup tables over the caller's OleDb
' connection to turn flag strings into ID lists. Every function logs a failure through cLog under
' its own name and rethrows it.
Option Explicit On
Option Strict On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " login処理 - Method(s)/Function(s) "


#End Region

#Region " PDF作成要求 - Method(s)/Function(s) "

#End Region

#Region " CSV作成ロジック - Method(s)/Function(s) "
    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 物件マスタ1行を形成する
    ''' </summary>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateBukkenLine(ByVal row As DataRow, ByVal Cn As OleDb.OleDbConnection) As String
        ' Accumulates one complete property record. Fields are positional, with no header or key,
        ' so inserting a field anywhere but the end shifts every later value by one tab for
        ' whoever reads the record.
        Dim strLine As String = ""
        ' Holds the result of each lookup query in the flag loops below. It is released after
        ' every query, so no result is carried from one flag position to the next.
        Dim dtTmast As DataTable
        ' Shared buffer for both derived ID lists. It is filled from 特色コード, written out, then
        ' reset and refilled from 特選コード.
        Dim strTokusyoku As String
        ' Zero-based character position in 特色コード. It is passed to the query as 表示順番, so the first
        ' character matches 表示順番 = 0.
        Dim i As Integer
        ' Zero-based character position in 特選コード, used as 表示順番 in the same way as i.
        Dim j As Integer
        ' Each column is read with Item(name), so the row's table must contain every listed
        ' column, or an ArgumentException goes to the Catch. DBNull.ToString gives an empty
        ' string, so a null column becomes an empty quoted field. The exceptions are 編集日, where
        ' CDate of an empty or non-date text throws, and 確認予定日, which goes through DateFormat
        ' first.
        Try
            '物件マスタ
            '------------------------------ 
            ' 物件分類
            '------------------------------ 
            strLine = """" & DoubleQuotePlus(row.Item("物件分類").ToString) & """"
            '------------------------------ 
            ' 物件番号
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("物件番号").ToString) & """"
            '------------------------------ 
            ' 物件コード
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("物件コード").ToString) & """"
            '------------------------------ 
            ' 種別
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("種別").ToString) & """"
            '------------------------------ 
            ' 種目コード
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("種目コード").ToString) & """"
            '------------------------------ 
            ' タイプ
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("タイプ").ToString) & """"
            '------------------------------ 
            ' 沿線番号
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("沿線番号").ToString) & """"
            '------------------------------ 
            ' 沿線
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("沿線").ToString) & """"
            '------------------------------ 
            ' 駅番号
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("駅番号").ToString) & """"
            '------------------------------ 
            ' 駅名
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("駅名").ToString) & """"
            '------------------------------ 
            ' バス
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("バス").ToString) & """"
            '------------------------------ 
            ' 徒歩
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("徒歩").ToString) & """"
            '------------------------------ 
            ' 距離
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("距離").ToString) & """"
            '------------------------------ 
            ' 賃料
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("賃料").ToString) & """"
            '------------------------------ 
            ' 坪賃料
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("坪賃料").ToString) & """"
            '------------------------------ 
            ' 坪管理費
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("坪管理費").ToString) & """"
            '------------------------------ 
            ' 共益費_管理費
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("共益費_管理費").ToString) & """"
            '------------------------------ 
            ' 礼金
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("礼金").ToString) & """"
            '------------------------------ 
            ' 礼金単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("礼金単位").ToString) & """"
            '------------------------------ 
            ' 敷金
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("敷金").ToString) & """"
            '------------------------------ 
            ' 敷金単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("敷金単位").ToString) & """"
            '------------------------------ 
            ' 保証金
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("保証金").ToString) & """"
            '------------------------------ 
            ' 保証金単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("保証金単位").ToString) & """"
            '------------------------------ 
            ' 敷引_償却
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("敷引_償却").ToString) & """"
            '------------------------------ 
            ' 敷引_償却単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("敷引_償却単位").ToString) & """"
            '------------------------------ 
            ' 入居費用
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("入居費用").ToString) & """"
            '------------------------------ 
            ' 物件名
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("物件名").ToString) & """"
            '------------------------------ 
            ' 物件名フリガナ
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("物件名フリガナ").ToString) & """"
            '------------------------------ 
            ' 号室
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("号室").ToString) & """"
            '------------------------------ 
            ' 間取番号
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("間取番号").ToString) & """"
            '------------------------------ 
            ' 部屋数
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("部屋数").ToString) & """"
            '------------------------------ 
            ' 間取
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("間取").ToString) & """"
            '------------------------------ 
            ' 間取詳細
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("間取詳細").ToString) & """"
            '------------------------------ 
            ' 郵便番号
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("郵便番号").ToString) & """"
            '------------------------------ 
            ' 住所1
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("住所1").ToString) & """"
            '------------------------------ 
            ' 住所2
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("住所2").ToString) & """"
            '------------------------------ 
            ' 和暦築年月
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("和暦築年月").ToString) & """"
            '------------------------------ 
            ' 西暦築年月
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("西暦築年月").ToString) & """"
            '------------------------------ 
            ' 引渡時期
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("引渡時期").ToString) & """"
            '------------------------------ 
            ' 引渡年月
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("引渡年月").ToString) & """"
            '------------------------------ 
            ' 現況
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("現況").ToString) & """"
            '------------------------------ 
            ' 階
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("階").ToString) & """"
            '------------------------------ 
            ' 階迄
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("階迄").ToString) & """"
            '------------------------------ 
            ' 階建
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("階建").ToString) & """"
            '------------------------------ 
            ' 駐車場在否
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("駐車場在否").ToString) & """"
            '------------------------------ 
            ' 駐車場料金
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("駐車場料金").ToString) & """"
            '------------------------------ 
            ' 向き
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("向き").ToString) & """"
            '------------------------------ 
            ' 火災保険
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("火災保険").ToString) & """"
            '------------------------------ 
            ' 火災保険料
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("火災保険料").ToString) & """"
            '------------------------------ 
            ' 保険期間
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("保険期間").ToString) & """"
            '------------------------------ 
            ' 面積㎡
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("面積㎡").ToString) & """"
            '------------------------------ 
            ' 建物構造
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("建物構造").ToString) & """"
            '------------------------------ 
            ' 客付
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("客付").ToString) & """"
            '------------------------------ 
            ' 客付単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("客付単位").ToString) & """"
            '------------------------------ 
            ' 広告料
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("広告料").ToString) & """"
            '------------------------------ 
            ' 広告単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("広告単位").ToString) & """"
            '------------------------------ 
            ' 総戸数
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("総戸数").ToString) & """"
            '------------------------------ 
            ' 登録日
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("登録日").ToString) & """"
            '------------------------------ 
            ' 確認日
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("確認日").ToString) & """"
            '------------------------------ 
            ' 特色
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("特色").ToString) & """"
            '------------------------------ 
            ' 特色コード
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("特色コード").ToString) & """"
            '------------------------------ 
            ' 特選コード
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("特選コード").ToString) & """"
            '------------------------------ 
            ' 仲介手数料
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("仲介手数料").ToString) & """"
            '------------------------------ 
            ' 仲介手数料単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("仲介手数料単位").ToString) & """"
            '------------------------------ 
            ' 小学校区
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("小学校区").ToString) & """"
            '------------------------------ 
            ' 中学校区
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("中学校区").ToString) & """"
            '------------------------------ 
            ' 取引態様
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("取引態様").ToString) & """"
            '------------------------------ 
            ' 契約期間
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("契約期間").ToString) & """"
            '------------------------------ 
            ' 更新
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("更新").ToString) & """"
            '------------------------------ 
            ' 更新料
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("更新料").ToString) & """"
            '------------------------------ 
            ' メモ
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("メモ").ToString) & """"
            '------------------------------ 
            ' バス停種別
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("バス停種別").ToString) & """"
            '------------------------------ 
            ' バス停名
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("バス停名").ToString) & """"
            '------------------------------ 
            ' バス停手段
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("バス停手段").ToString) & """"
            '------------------------------ 
            ' バス停時間
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("バス停時間").ToString) & """"
            '------------------------------ 
            ' 沿線番号2
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("沿線番号2").ToString) & """"
            '------------------------------ 
            ' 沿線2
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("沿線2").ToString) & """"
            '------------------------------ 
            ' 駅番号2
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("駅番号2").ToString) & """"
            '------------------------------ 
            ' 駅名2
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("駅名2").ToString) & """"
            '------------------------------ 
            ' バス2
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("バス2").ToString) & """"
            '------------------------------ 
            ' 徒歩2
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("徒歩2").ToString) & """"
            '------------------------------ 
            ' 距離2
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("距離2").ToString) & """"
            '------------------------------ 
            ' 沿線番号3
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("沿線番号3").ToString) & """"
            '------------------------------ 
            ' 沿線3
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("沿線3").ToString) & """"
            '------------------------------ 
            ' 駅番号3
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("駅番号3").ToString) & """"
            '------------------------------ 
            ' 駅名3
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("駅名3").ToString) & """"
            '------------------------------ 
            ' バス3
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("バス3").ToString) & """"
            '------------------------------ 
            ' 徒歩3
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("徒歩3").ToString) & """"
            '------------------------------ 
            ' 距離3
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("距離3").ToString) & """"
            '------------------------------ 
            ' Webコメント
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("Webコメント").ToString) & """"
            '------------------------------ 
            ' 公開オプション
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("公開オプション").ToString) & """"
            '------------------------------ 
            ' 区分
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("区分").ToString) & """"
            '------------------------------ 
            ' 携帯Webコメント
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("携帯Webコメント").ToString) & """"
            '------------------------------ 
            ' 自社
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("自社").ToString) & """"
            '------------------------------ 
            ' 元付業者No
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("元付業者No").ToString) & """"
            '------------------------------ 
            ' 客付業者No
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("客付業者No").ToString) & """"
            '------------------------------ 
            ' オーナーNo
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("オーナーNo").ToString) & """"
            '------------------------------ 
            ' 編集日
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(Format(CDate(row.Item("編集日").ToString), "yyyy/MM/dd HH:mm:ss")) & """"
            '------------------------------ 
            ' 評価点
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("評価点").ToString) & """"
            '------------------------------ 
            ' 契約タイプ
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("契約タイプ").ToString) & """"
            '------------------------------ 
            ' 更新料金
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("更新料金").ToString) & """"
            '------------------------------ 
            ' 更新料金単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("更新料金単位").ToString) & """"
            '------------------------------ 
            ' 更新期間
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("更新期間").ToString) & """"
            '------------------------------ 
            ' 契約更新期間
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("契約更新期間").ToString) & """"
            '------------------------------ 
            ' 契約更新期間ヶ月
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("契約更新期間ヶ月").ToString) & """"
            '------------------------------ 
            ' フリーレント
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("フリーレント").ToString) & """"
            '------------------------------ 
            ' フリーレント単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("フリーレント単位").ToString) & """"
            '------------------------------ 
            ' めやす賃料
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("めやす賃料").ToString) & """"
            '------------------------------ 
            ' 成約日
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("成約日").ToString) & """"
            '------------------------------ 
            ' 調整費用
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("調整費用").ToString) & """"
            '------------------------------ 
            ' 調整費用単位
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("調整費用単位").ToString) & """"
            '------------------------------ 
            ' めやす表示
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("めやす表示").ToString) & """"
            '------------------------------ 
            ' 保証会社利用
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("保証会社利用").ToString) & """"
            '------------------------------ 
            ' 保証会社名
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("保証会社名").ToString) & """"
            '------------------------------ 
            ' 保証会社利用料
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("保証会社利用料").ToString) & """"
            '------------------------------ 
            ' 確認予定日
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(DateFormat(row.Item("確認予定日").ToString)) & """"
            '------------------------------ 
            ' 最寄施設距離
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("最寄施設距離").ToString) & """"
            '------------------------------ 
            ' 小学校距離
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("小学校距離").ToString) & """"
            '------------------------------ 
            ' 中学校距離
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("中学校距離").ToString) & """"
            '------------------------------ 
            ' 車長
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("車長").ToString) & """"
            '------------------------------ 
            ' 車幅
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("車幅").ToString) & """"
            '------------------------------ 
            ' 車高
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("車高").ToString) & """"
            '------------------------------ 
            ' 重量
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("重量").ToString) & """"
            '------------------------------ 
            ' 間取予備
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("間取予備").ToString) & """"
            '------------------------------ 
            ' YoutubeID
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("YoutubeID").ToString) & """"
            '------------------------------ 
            ' フリー1
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("フリー1").ToString) & """"
            '------------------------------ 
            ' フリー2
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("フリー2").ToString) & """"
            '------------------------------ 
            ' フリー3
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("フリー3").ToString) & """"
            '------------------------------ 
            ' フリーテキスト
            '------------------------------ 
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("フリーテキスト").ToString) & """"

            '↑******↑
            ' 末尾に追加してください
            '------------------------------
            dtTmast = Nothing
            ' The derived 特色 list is rebuilt for every call, because strTokusyoku starts empty
            ' here.
            strTokusyoku = ""
            ' Scans 特色コード one character at a time. For an empty string the range is 0 To -1, the
            ' loop body never runs, and the derived field is written as an empty pair of quotes.
            For i = 0 To row.Item("特色コード").ToString.Length - 1
                ' Only the character "1" marks a position as selected. "0", spaces or any other
                ' character leave that position out.
                If row.Item("特色コード").ToString.Substring(i, 1) = "1" Then
                    ' Looks up the 特色マスタ entry whose 種別番号 equals this row's 種別 and whose 表示順番
                    ' equals the character position. The same flag string can therefore map to
                    ' different IDs for different 種別 values.
                    dtTmast = clsDB.GetDataFromSql(Cn, "SELECT * FROM 特色マスタ WHERE 種別番号 = " & row.Item("種別").ToString & " AND 表示順番 = " & CStr(i))
                    ' Takes the ID of the first matching row only, and wraps each hit in its own
                    ' pair of pipes. Example: 特色コード "0101" checks positions 1 and 3. If these give
                    ' IDs 15 and 27, the result is "|15||27|", with a doubled pipe between
                    ' entries. A position with no matching row adds nothing.
                    If (Not dtTmast Is Nothing) AndAlso (dtTmast.Rows.Count > 0) Then strTokusyoku += "|" & dtTmast.Rows(0).Item("ID").ToString & "|"
                    ' The lookup table is emptied, disposed and dropped after each selected
                    ' position, so at most one lookup result is held at a time.
                    dtTmast.Clear()
                    dtTmast.Dispose()
                    dtTmast = Nothing
                End If
            Next
            '------------------------------ 
            ' 特色
            '------------------------------ 
            strLine += vbTab & """" & strTokusyoku & """"
            ' Cleared so the 特選 list does not start with the 特色 IDs just written.
            strTokusyoku = ""
            ' Same positional scan over 特選コード. An empty code gives an empty quoted field.
            For j = 0 To row.Item("特選コード").ToString.Length - 1
                ' As with 特色, only "1" selects a position.
                If row.Item("特選コード").ToString.Substring(j, 1) = "1" Then
                    ' Matches 特選マスタ on 切替フラグ = this row's 種別 rather than on a 種別番号 column, and on
                    ' 表示順番 = the zero-based position j.
                    dtTmast = clsDB.GetDataFromSql(Cn, "SELECT * FROM 特選マスタ WHERE 切替フラグ = " & row.Item("種別").ToString & " AND 表示順番 = " & CStr(j))
                    ' Produces the same pipe format as the 特色 list. Example: 特選コード "100" selects
                    ' only position 0, giving "|ID|" for the first matching row, or an empty field
                    ' if no row matches.
                    If (Not dtTmast Is Nothing) AndAlso (dtTmast.Rows.Count > 0) Then strTokusyoku += "|" & dtTmast.Rows(0).Item("ID").ToString & "|"
                    ' Releases each 特選 lookup result before the next position is checked.
                    dtTmast.Clear()
                    dtTmast.Dispose()
                    dtTmast = Nothing
                End If
            Next
            '------------------------------ 
            ' 特選
            '------------------------------ 
            strLine += vbTab & """" & strTokusyoku & """" & vbCrLf

            ' The returned record already ends with vbCrLf, added with the last field above, so a
            ' caller can append records directly without adding separators.
            Return strLine
        Catch ex As Exception
            ' The message is tagged with the function name before rethrowing. The partial strLine
            ' is discarded, so a caller never receives a half-built record.
            cLog.WriteLog("【エラー】【CreateBukkenLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 物件マスタ（削除）1行を形成する
    ''' </summary>
    ''' <param name="dtBukken_DEL"></param>
    ''' <param name="dtBukken_DEL_H"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateBukkenDelLine(ByVal dtBukken_DEL As DataTable, ByVal dtBukken_DEL_H As DataTable) As String
        ' Collects one line per deleted property across both input tables. Both tables must have a
        ' 物件番号 column.
        Dim strLines As String = ""
        ' Holds the current single-field line before it is appended.
        Dim strLine As String = ""
        ' Errors from either loop, such as a missing 物件番号 column in either table, are logged and
        ' rethrown by the Catch below.
        Try
            '物件マスタ（削除）
            For Each row As DataRow In dtBukken_DEL.Rows
                ' A deletion record is just the quoted 物件番号. It does not go through
                ' DoubleQuotePlus, unlike the fields of the full property record.
                strLine = """" & row.Item("物件番号").ToString & """"
                ' Each deletion becomes its own CRLF-terminated line, so the result is a list of
                ' single-field records.
                strLines += strLine & vbCrLf
            Next
            '物件マスタ（削除）履歴
            For Each row As DataRow In dtBukken_DEL_H.Rows
                ' History rows use exactly the same one-field format and come after all current
                ' deletion rows. Nothing marks which table a line came from, and a number present
                ' in both tables is written twice.
                strLine = """" & row.Item("物件番号").ToString & """"
                ' Appended after the lines from dtBukken_DEL, keeping the order: current deletions
                ' first, then history.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string when both tables have no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows, so the caller sees the original
            ' failure.
            cLog.WriteLog("【エラー】【CreateBukkenDelLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 画像1行を形成する
    ''' </summary>
    ''' <param name="dtImages"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateImagesLine(ByVal dtImages As DataTable) As String
        ' Collects one line per image row, in the table's row order.
        Dim strLines As String = ""
        ' Holds one image record while it is built.
        Dim strLine As String = ""
        ' A missing column in any image row aborts the whole table through the Catch, so no
        ' partial list is returned.
        Try
            '画像
            For Each row As DataRow In dtImages.Rows
                ' Each image record has eight fields in this order: ID, 物件番号, 種類, 表示順, 公開, 画像公開,
                ' コメント, 簡易コメント.
                strLine = """" & row.Item("ID").ToString & """"
                ' 物件番号 ties each image to a property record.
                strLine += vbTab & """" & row.Item("物件番号").ToString & """"
                strLine += vbTab & """" & row.Item("種類").ToString & """"
                strLine += vbTab & """" & row.Item("表示順").ToString & """"
                ' The two publication columns, 公開 and 画像公開, are written as their raw ToString
                ' text.
                strLine += vbTab & """" & row.Item("公開").ToString & """"
                strLine += vbTab & """" & row.Item("画像公開").ToString & """"
                ' Only the two comment columns pass through DoubleQuotePlus. The ID, number and
                ' flag columns are written as-is.
                strLine += vbTab & """" & DoubleQuotePlus(row.Item("コメント").ToString) & """"
                strLine += vbTab & """" & DoubleQuotePlus(row.Item("簡易コメント").ToString) & """"

                ' Each image becomes its own CRLF-terminated record.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string for an image table with no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateImagesLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 地図1行を形成する
    ''' </summary>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateLatLngLine(ByVal row As DataRow) As String
        ' Unlike the table-based builders, this one formats a single map row, so a caller
        ' producing several map records must call it once per row.
        Dim strLine As String = ""
        ' Any missing column among the nine read below goes to the Catch.
        Try
            '地図
            strLine = """" & row.Item("ID").ToString & """"
            ' 物件ID links the map entry to its property.
            strLine += vbTab & """" & row.Item("物件ID").ToString & """"
            ' Latitude and longitude are written as their ToString text, with no rounding or
            ' reformatting here.
            strLine += vbTab & """" & row.Item("緯度").ToString & """"
            strLine += vbTab & """" & row.Item("経度").ToString & """"
            ' GoogleMap公開 and 会員公開 are passed through unchanged as flag text.
            strLine += vbTab & """" & row.Item("GoogleMap公開").ToString & """"
            strLine += vbTab & """" & row.Item("会員公開").ToString & """"
            ' Of the nine fields, only 名称 and コメント go through DoubleQuotePlus.
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("名称").ToString) & """"
            strLine += vbTab & """" & DoubleQuotePlus(row.Item("コメント").ToString) & """"
            ' 分類ID is the ninth and last field of the map record.
            strLine += vbTab & """" & row.Item("分類ID").ToString & """"

            ' The line terminator is appended once after the last field, so the returned string is
            ' exactly one CRLF-terminated record.
            strLine += vbCrLf

            ' Returns the single map record.
            Return strLine
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateLatLngLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 設備1行を形成する
    ''' </summary>
    ''' <param name="dtSetudo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateSetudoLine(ByVal dtSetudo As DataTable) As String
        ' strLines collects every 設備 record, and strLine holds the one being built.
        Dim strLine As String = "", strLines As String = ""
        ' A missing column in any row aborts the whole table through the Catch.
        Try
            '設備
            For Each row As DataRow In dtSetudo.Rows
                ' Each 設備 record has seven fields: 物件番号, 表示順, 種別, 位置指定, 方向, 幅員, 接面.
                strLine = """" & row.Item("物件番号").ToString & """"
                ' 表示順 is copied through as stored. Output order follows the DataTable's row order,
                ' not this column.
                strLine += vbTab & """" & row.Item("表示順").ToString & """"
                strLine += vbTab & """" & row.Item("種別").ToString & """"
                ' The position, direction, width and frontage values are written as raw ToString
                ' text, without DoubleQuotePlus.
                strLine += vbTab & """" & row.Item("位置指定").ToString & """"
                strLine += vbTab & """" & row.Item("方向").ToString & """"
                strLine += vbTab & """" & row.Item("幅員").ToString & """"
                strLine += vbTab & """" & row.Item("接面").ToString & """"

                ' Each row ends up as one CRLF-terminated record.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string when dtSetudo has no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateSetudoLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 諸費用1行を形成する
    ''' </summary>
    ''' <param name="dtSyohiyou"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateSyohiyouLine(ByVal dtSyohiyou As DataTable) As String
        ' strLines collects every 諸費用 record, and strLine holds the one being built.
        Dim strLine As String = "", strLines As String = ""
        ' A missing column in any row aborts the whole table through the Catch.
        Try
            '諸費用
            For Each row As DataRow In dtSyohiyou.Rows
                ' Each 諸費用 record has four fields: 物件番号, 表示順, 諸費用名, 諸費用額.
                strLine = """" & row.Item("物件番号").ToString & """"
                strLine += vbTab & """" & row.Item("表示順").ToString & """"
                ' The fee name is written as-is, without DoubleQuotePlus.
                strLine += vbTab & """" & row.Item("諸費用名").ToString & """"
                ' The fee amount is the ToString text of whatever the column holds, with no number
                ' formatting applied here.
                strLine += vbTab & """" & row.Item("諸費用額").ToString & """"

                ' Each row becomes one CRLF-terminated record.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string when dtSyohiyou has no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateSyohiyouLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 沿線マスタ1行を形成する
    ''' </summary>
    ''' <param name="dtEnsen"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateEnsenLine(ByVal dtEnsen As DataTable) As String
        ' Collects one record per 沿線 row.
        Dim strLines As String = ""
        ' Holds the record currently being built.
        Dim strLine As String = ""
        ' A missing column in any row aborts the whole table through the Catch.
        Try
            '沿線マスタ
            For Each row As DataRow In dtEnsen.Rows
                ' Each 沿線 record has four fields: 沿線番号, 沿線名, 沿線名 again, then 表示順位.
                strLine = """" & row.Item("沿線番号").ToString & """"
                strLine += vbTab & """" & row.Item("沿線名").ToString & """"
                ' Fills the third field with the same 沿線名 column as the second, so the second and
                ' third fields are always identical.
                strLine += vbTab & """" & row.Item("沿線名").ToString & """"
                ' 表示順位 is copied through. Output order is the table's row order.
                strLine += vbTab & """" & row.Item("表示順位").ToString & """"

                ' Each row becomes one CRLF-terminated record.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string when dtEnsen has no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateEnsenLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function


    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 駅マスタ1行を形成する
    ''' </summary>
    ''' <param name="dtEki"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateEkiLine(ByVal dtEki As DataTable) As String
        ' Collects one record per 駅 row.
        Dim strLines As String = ""
        ' Holds the record currently being built.
        Dim strLine As String = ""
        ' A missing column in any row aborts the whole table through the Catch.
        Try
            '駅マスタ
            For Each row As DataRow In dtEki.Rows
                ' 「沿線番号」以降
                strLine = """" & row.Item("沿線番号").ToString & """"
                ' 沿線番号 plus 駅番号 identify the station within its line record.
                strLine += vbTab & """" & row.Item("駅番号").ToString & """"
                ' 駅名 is written twice in a row, filling the third and fourth fields with identical
                ' text.
                strLine += vbTab & """" & row.Item("駅名").ToString & """"
                strLine += vbTab & """" & row.Item("駅名").ToString & """"
                ' The three display columns 動的表示, 動的表示J and 動的表示P fill fields five to seven, in
                ' that fixed order.
                strLine += vbTab & """" & row.Item("動的表示").ToString & """"
                strLine += vbTab & """" & row.Item("動的表示J").ToString & """"
                strLine += vbTab & """" & row.Item("動的表示P").ToString & """"
                ' 表示順位 is the eighth and last field.
                strLine += vbTab & """" & row.Item("表示順位").ToString & """"

                ' Each station becomes one CRLF-terminated record.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string when dtEki has no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateEkiLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 間取1行を形成する
    ''' </summary>
    ''' <param name="dtMadori"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateMadoriLine(ByVal dtMadori As DataTable) As String
        ' strLines collects every 間取 record, and strLine holds the one being built.
        Dim strLine As String = "", strLines As String = ""
        ' A missing column in any row aborts the whole table through the Catch.
        Try
            ' Rows are emitted in the DataTable's current order, one record each.
            For Each row As DataRow In dtMadori.Rows
                ' Each 間取 record has three fields: 間取番号, 間取, 表示順. None of them goes through
                ' DoubleQuotePlus.
                strLine = """" & row.Item("間取番号").ToString & """"
                strLine += vbTab & """" & row.Item("間取").ToString & """"
                strLine += vbTab & """" & row.Item("表示順").ToString & """"

                ' Each row becomes one CRLF-terminated record.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string when dtMadori has no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateMadoriLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' カテゴリ1行を形成する
    ''' </summary>
    ''' <param name="dtCategory"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateCategoryLine(ByVal dtCategory As DataTable) As String
        ' strLines collects every category record, and strLine holds the one being built.
        Dim strLine As String = "", strLines As String = ""
        ' This table is read with English column names. A missing one aborts the whole table
        ' through the Catch.
        Try
            'カテゴリ
            For Each row As DataRow In dtCategory.Rows
                ' Each category record has four fields: Category_no, Syubetu, Category_name,
                ' Sort_no.
                strLine = """" & row.Item("Category_no").ToString & """"
                strLine += vbTab & """" & row.Item("Syubetu").ToString & """"
                ' The category name is written without DoubleQuotePlus.
                strLine += vbTab & """" & row.Item("Category_name").ToString & """"
                strLine += vbTab & """" & row.Item("Sort_no").ToString & """"

                ' Each row becomes one CRLF-terminated record.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string when dtCategory has no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateCategoryLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' 特徴1行を形成する
    ''' </summary>
    ''' <param name="dtTrait"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateTraitLine(ByVal dtTrait As DataTable) As String
        ' strLines collects every trait record, and strLine holds the one being built.
        Dim strLine As String = "", strLines As String = ""
        ' A missing column in any row aborts the whole table through the Catch.
        Try
            '特徴
            For Each row As DataRow In dtTrait.Rows
                ' Each trait record starts with Category_no and Syubetu, the same leading pair as
                ' a category record. It then has Trait_no, Trait_name, Origin_no and Sort_no,
                ' making six fields.
                strLine = """" & row.Item("Category_no").ToString & """"
                strLine += vbTab & """" & row.Item("Syubetu").ToString & """"
                strLine += vbTab & """" & row.Item("Trait_no").ToString & """"
                ' The trait name is written without DoubleQuotePlus.
                strLine += vbTab & """" & row.Item("Trait_name").ToString & """"
                strLine += vbTab & """" & row.Item("Origin_no").ToString & """"
                strLine += vbTab & """" & row.Item("Sort_no").ToString & """"

                ' Each row becomes one CRLF-terminated record.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string when dtTrait has no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateTraitLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function

    ''' --------------------------------------------------------------
    ''' <summary>
    ''' スタッフレコメンド1行を形成する
    ''' </summary>
    ''' <param name="dtRecommend"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------
    Private Function CreateRecommendLine(ByVal dtRecommend As DataTable) As String
        ' strLines collects every recommendation record, and strLine holds the one being built.
        Dim strLine As String = "", strLines As String = ""
        ' A missing Bukken_no or Sort_no column aborts the whole table through the Catch.
        Try
            ' One record per recommendation row, in the table's row order.
            For Each row As DataRow In dtRecommend.Rows
                ' Each recommendation record has just two fields: Bukken_no and Sort_no.
                strLine = """" & row.Item("Bukken_no").ToString & """"
                strLine += vbTab & """" & row.Item("Sort_no").ToString & """"

                ' Each row becomes one CRLF-terminated record.
                strLines += strLine & vbCrLf
            Next
            ' Returns an empty string when dtRecommend has no rows.
            Return strLines
        Catch ex As Exception
            ' Logs under this function's name and rethrows.
            cLog.WriteLog("【エラー】【CreateRecommendLine】" & ex.Message)
            ' exを再度スロー
            Throw ex
        Finally
        End Try
    End Function


#End Region

End Class
