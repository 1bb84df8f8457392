' Prints a balance-check report listing income, expenditure and remaining balance per account
' item. Button1 runs subDataMk, which loads the grouped totals into DtPrn and sets wMaxPage at 25
' rows per page, then shows a print dialog and a maximized preview of PrintDocument1. PrintPage
' draws one page per call and uses the form-level counter a to pick that page's rows. The counter
' must be 0 before printing starts and is reset to 0 after the last page, so DtPrn and wMaxPage
' must be filled before any PrintPage event.
Option Explicit On

Imports System.Data
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Drawing
Imports System.Drawing.Printing


Public Class frmPrnZandaka

    ''' <summary>
    ''' Number of the page being printed; PrintPage raises it by one before drawing and sets it back
    ''' to 0 after the last page.
    ''' </summary>
    Dim a As Integer
    Dim dt As DataTable
    Dim sqlstr As String
    Dim wdb As clsDB

    Dim wflg収支区分 As String
    Dim wKensuSi As Integer = 0
    Dim wKensuSh As Integer = 0

    Dim wHidukeS As Date
    Dim wHidukeE As Date

    Dim strWhere As String = ""

    ''' <summary>
    ''' Rows of the report, one per KCD and 項 pair, filled by subDataMk and read by PrintPage.
    ''' </summary>
    Dim DtPrn As New DataTable
    Dim wMaxPage As Decimal = 0



    Private Sub Button1_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles Button1.Click
        Try

            a = 0

            subDataMk()

            ' wMaxPage is 0 only when the query returned no rows.
            If wMaxPage < 1 Then
                MessageBox.Show("印刷するデータはありません。", "印刷データなし")
                Exit Sub
            End If

            Dim PRIVIEWDLG As New PrintDialog
            PRIVIEWDLG.Document = PrintDocument1
            ' Cancelling the printer dialog ends the click without opening the preview.
            If PRIVIEWDLG.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If


            PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
            PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "印刷処理でエラー")

        End Try
    End Sub
    Private Sub subDataMk()

        Using cn As New OleDb.OleDbConnection
            Using cmd As New OleDb.OleDbCommand

                Using DBcn As New OleDb.OleDbConnection
                    cn.ConnectionString = mdl_conn
                    cn.Open()

                    ' The left outer join keeps every 会計管理 row, so items with no match in the
                    ' master are grouped under an empty KCD. The balance for each group is income
                    ' total minus expenditure total.
                    sqlstr = "select KM.KCD,KK.項,sum(収入額) as 収入計,sum(支出額) as 支出計,sum(収入額)-sum(支出額) as 残高 from 会計管理 KK"
                    sqlstr &= " left outer join 会計科目マスタ KM"
                    sqlstr &= " on KM.会計名コード=KK.会計名コード"
                    ' The year is the sum of the two module values and is inserted into the SQL
                    ' text as a number.
                    sqlstr &= " where KK.西暦年度=" & mdl_nendo + mdl_西暦開始年
                    sqlstr &= " group by KM.KCD,KK.項"
                    sqlstr &= " order by KM.KCD"

                    wdb = New clsDB(sqlstr)
                    wdb.pConn = cn
                    wdb.read()

                    ' The table is copied, so DtPrn no longer depends on wdb.
                    DtPrn = wdb.pTable.Copy

                    ' The page count is the row count divided by 25, rounded up. For example, 50
                    ' rows give 2 pages, 51 rows give 3 pages and 0 rows give 0 pages.
                    If DtPrn.Rows.Count Mod 25 = 0 Then
                        wMaxPage = Math.Floor(DtPrn.Rows.Count / 25)
                    Else
                        wMaxPage = Math.Floor(DtPrn.Rows.Count / 25) + 1
                    End If


                End Using

            End Using
        End Using

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        '----------------------------------------------
        'データを印刷（１ページ分のデータ印刷処理）
        '----------------------------------------------
        '入　力：Graphicsオブジェクト ｅ．Graphics
        '　　　　印刷対象データ
        '出　力：印刷EVENT                           
        '----------------------------------------------
        '
        Dim g As Graphics = e.Graphics
        Dim p As Pen = New Pen(Color.Black, 0.2)
        Dim fnt1 As Font = New Font("ＭＳ 明朝", 10)
        Dim fnt2 As Font = New Font("ＭＳ 明朝", 11)
        Dim b As Brush = Brushes.Black


        a = a + 1
        ' The page whose number equals wMaxPage is the last one.
        If wMaxPage = a Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
        ' From here on, all coordinates are in millimetres, and mdl_Yohaku shifts the whole table
        ' to the right.
        g.PageUnit = GraphicsUnit.Millimeter

        Dim fnt As Font = New Font("ＭＳ 明朝", 9)
        Dim intHeader As Integer = 25                   'ヘッダー部の表示開始Y座標
        Dim intXS As Integer = 10 + mdl_Yohaku          '罫線左端の位置
        Dim intRowH As Integer = 10                     '行の高さ
        Dim intXE As Integer = 190 + mdl_Yohaku         '罫線右端の位置
        Dim intMaxRow As Integer = 25                   '1ページの行数


        Dim ws収入計 As String
        Dim ws支出計 As String
        Dim ws残額 As String
        '--------------------- 印刷処理 ----------------------------------
        g.DrawString("残額確認", fnt, b, intXS, 6)
        g.DrawString("日付 : " & Today.ToString("yyyy年 MM月 dd日"), fnt1, Brushes.Black, intXS, 20)
        g.DrawString("Page : " & RightB(Space(4) & a.ToString, 4), fnt1, Brushes.Black, intXS + 160, 20)

        'ヘッダー部タイトル
        g.DrawString("会計名", fnt1, b, intXS + 3, intHeader + 3)
        g.DrawString("　　　収入総額", fnt1, b, intXS + 50, intHeader + 3)
        g.DrawString("　　　支出総額", fnt1, b, intXS + 80, intHeader + 3)
        g.DrawString("　　　差引残額", fnt1, b, intXS + 110, intHeader + 3)
        g.DrawString("確　認", fnt1, b, intXS + 143, intHeader + 3)

        'ヘッダー部の横線
        g.DrawLine(p, intXS, intHeader, intXE, intHeader)      '上段　横線
        g.DrawLine(p, intXS, intHeader + intRowH - 1, intXE, intHeader + intRowH - 1)      '上段　横線
        g.DrawLine(p, intXS, intHeader + intRowH, intXE, intHeader + intRowH)      '上段　横線

        Dim intDX As Integer = 0
        ws収入計 = ""
        ws支出計 = ""
        ws残額 = ""

        For intDX = 0 To intMaxRow - 1
            ' The data index is the row on the page plus 25 rows for each earlier page, so the
            ' first row of page 2 is index 25. On a partly filled last page the loop stops at the
            ' first missing row.
            If intDX + intMaxRow * (a - 1) > DtPrn.Rows.Count - 1 Then
                'すべて印刷を終えたら中止
                a = 0
                Exit For
            End If
            g.DrawString("(" & DtPrn(intDX + intMaxRow * (a - 1))("KCD").ToString & ")" & DtPrn(intDX + intMaxRow * (a - 1))("項").ToString, fnt1, b, intXS + 2, intHeader + intRowH * (intDX + 1) + 4)

            ' Amounts are formatted with thousands separators and left-padded with spaces before
            ' being drawn at a fixed x position.
            ws収入計 = CDec(DtPrn(intDX + intMaxRow * (a - 1))("収入計")).ToString("#,##0")
            ws収入計 = RightB(Space(13) & ws収入計, 13)
            g.DrawString(ws収入計, fnt2, b, intXS + 52, intHeader + intRowH * (intDX + 1) + 4)

            ws支出計 = CDec(DtPrn(intDX + intMaxRow * (a - 1))("支出計")).ToString("#,##0")
            ws支出計 = RightB(Space(13) & ws支出計, 13)
            g.DrawString(ws支出計, fnt2, b, intXS + 82, intHeader + intRowH * (intDX + 1) + 4)

            ws残額 = CDec(DtPrn(intDX + intMaxRow * (a - 1))("残高")).ToString("#,##0")
            ws残額 = RightB(Space(13) & ws残額, 13)
            g.DrawString(ws残額, fnt2, b, intXS + 112, intHeader + intRowH * (intDX + 1) + 4)


            g.DrawLine(p, intXS, intHeader + intRowH * (intDX + 1), intXE, intHeader + intRowH * (intDX + 1))      '上段　横線
        Next intDX
        ' After the last page the counter starts again, so printing from the preview begins at page 1.
        If e.HasMorePages = False Then a = 0

        ' When a For loop finishes, its counter is one past the end, so intDX gives the bottom of
        ' the last drawn row. Three rows give 25 + 10 × 4 = 65 mm, and a full page gives 285 mm.
        g.DrawLine(p, intXS, intHeader, intXS, intHeader + intRowH * (intDX + 1))               '左　縦線
        g.DrawLine(p, intXS + 50, intHeader, intXS + 50, intHeader + intRowH * (intDX + 1))     '　　　　縦線
        g.DrawLine(p, intXS + 80, intHeader, intXS + 80, intHeader + intRowH * (intDX + 1))     '　　　　縦線
        g.DrawLine(p, intXS + 110, intHeader, intXS + 110, intHeader + intRowH * (intDX + 1))   '　　　　縦線
        g.DrawLine(p, intXS + 140, intHeader, intXS + 140, intHeader + intRowH * (intDX + 1))   '　　　　縦線
        g.DrawLine(p, intXE, intHeader, intXE, intHeader + intRowH * (intDX + 1))               '右　縦線
        g.DrawLine(p, intXS, intHeader + intRowH * (intDX + 1), intXE, intHeader + intRowH * (intDX + 1))      '上段　横線

    End Sub

    ''' <summary>
    ''' Closes the form without printing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
