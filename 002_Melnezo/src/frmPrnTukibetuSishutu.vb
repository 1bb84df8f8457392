' Builds and prints a landscape monthly expenditure list for one 項, or for a group of 項, chosen in
' cmb会計名. Button1_Click calls subDataMk, which rebuilds the local work table wk月別支出 from 会計科目マスタ
' and monthly sums of 会計管理. It then adds 目 subtotal and 項 total rows, stores every amount as
' formatted text, and gives each row a PAGE and GYO. The preview then raises
' PrintDocument1_PrintPage once per page, and each call reads back only the rows of the current
' page through the shared counter wPage. subDataMk must therefore finish before the preview opens,
' because the row data PrintPage draws comes only from that table.
Imports System.Data.OleDb

Public Class frmPrnTukibetuSishutu
    ''' <summary>
    ''' Page counter shared by Button1_Click and PrintDocument1_PrintPage. Each PrintPage call
    ''' increments it before reading the rows whose PAGE equals it, and it returns to 0 after the
    ''' last page so a later run starts again at page 1.
    ''' </summary>
    Dim wPage As Integer
    ''' <summary>
    ''' Rows of the page being drawn, refilled by each PrintPage call; subDataMk declares a local dt
    ''' of its own and leaves this field alone.
    ''' </summary>
    Dim dt As DataTable
    Dim sqlstr As String
    ''' <summary>
    ''' Reused for every query: each use sets pConn, calls read and takes the rows from pTable, so a
    ''' result must be copied out (as dt and dt2 are) before the next query replaces wdb.
    ''' </summary>
    Dim wdb As clsDB
    ''' <summary>
    ''' Set to 支出 by Button1_Click and passed to subDataMk, where it is the LIKE filter on 会計管理.収支
    ''' and decides which count field receives the row total.
    ''' </summary>
    Dim wflg収支区分 As String
    ''' <summary>
    ''' Number of rows in the paginated work table, subtotal and total rows included, set by
    ''' subDataMk when the filter is 支出; Button1_Click prints only when it is above zero.
    ''' </summary>
    Dim wKensuSi As Integer = 0
    ''' <summary>
    ''' Receives the row count instead when subDataMk runs with any filter other than 支出.
    ''' </summary>
    Dim wKensuSh As Integer = 0
    Dim wHidukeS As Date
    Dim wHidukeE As Date
    ''' <summary>
    ''' Comma-separated list of quoted 項 values built in subDataMk and used in both of its IN
    ''' clauses.
    ''' </summary>
    Dim strWhere As String = ""

    ''' <summary>
    ''' Builds the work table, then shows the preview maximised, in landscape at 1.2 zoom. With
    ''' mdl_PrnDlg equal to 1 a PrintDialog comes first and anything but OK ends without a preview.
    ''' An exception from building the data or from printing is caught here and shown in a message
    ''' box.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            wHidukeS = mdl_dateStart
            wHidukeE = mdl_dateEnd
            ' Reset so that the first PrintPage call of this run draws page 1, even if an earlier
            ' run stopped part way through.
            wPage = 0

            wflg収支区分 = "支出"
            Call subDataMk(wflg収支区分)

            ' wKensuSi counts every row left in wk月別支出, so a list whose amounts are all zero is
            ' still printed whenever matching master rows exist.
            If wKensuSi > 0 Then
                If mdl_PrnDlg = 1 Then
                    Dim dlg1 As New PrintDialog
                    dlg1.Document = Me.PrintDocument1
                    ' Only OK continues to the preview; the dialog was bound to PrintDocument1, so
                    ' the printer chosen stays on that document.
                    If dlg1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        PrintDocument1.DefaultPageSettings.Landscape = True
                        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.2
                        PrintPreviewDialog1.Document = PrintDocument1

                        With PrintPreviewDialog1
                            .WindowState = System.Windows.Forms.FormWindowState.Maximized
                            ' ShowDialog renders the document by raising PrintDocument1_PrintPage
                            ' repeatedly until a call sets HasMorePages to False.
                            .ShowDialog()
                        End With
                    End If
                Else
                    ' Same preview as above, without asking for a printer first.
                    PrintDocument1.DefaultPageSettings.Landscape = True
                    PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                    PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.2
                    PrintPreviewDialog1.Document = PrintDocument1

                    With PrintPreviewDialog1
                        .WindowState = System.Windows.Forms.FormWindowState.Maximized
                        .ShowDialog()
                    End With
                End If
            Else
                MessageBox.Show("印刷する支出データはありません。", "印刷データなし")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "印刷処理でエラー")
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds wk月別支出 in four passes: copy the master rows, add monthly sums, write the formatted
    ''' text and subtotal rows, then assign PAGE and GYO. Source queries use Conn and every command
    ''' on cmb runs against ConnLocal. The Using blocks close both connections even when a query
    ''' throws, and the exception then reaches Button1_Click.
    ''' </summary>
    Private Sub subDataMk(ByVal pr収支 As String)
        Using Conn As New OleDb.OleDbConnection
            Using cmb As OleDbCommand = New OleDbCommand
                Using ConnLocal As New OleDb.OleDbConnection
                    Conn.ConnectionString = mdl_conn
                    Conn.Open()
                    ConnLocal.ConnectionString = mdl_connLocal
                    ConnLocal.Open()

                    ' A name containing 同一通帳 stands for a group, and the 項 values registered for
                    ' it in 同一通帳管理 for the year are joined into strWhere. For example, rows A and
                    ' B give 'A','B'. Single quotes inside a value are doubled before quoting.
                    If cmb会計名.Text.IndexOf("同一通帳") > -1 Then
                        sqlstr = "select 項 from 同一通帳管理 where 同一通帳管理='" & Replace(cmb会計名.Text, "'", "''") & "'"
                        ' The year condition is mdl_nendo plus mdl_西暦開始年, the same sum used by
                        ' every year filter in this form.
                        sqlstr &= " and 年度=" & mdl_nendo + mdl_西暦開始年
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = Conn
                        wdb.read()
                        strWhere = ""
                        For inx As Integer = 0 To wdb.pTable.Rows.Count - 1
                            If strWhere <> "" Then strWhere &= ","
                            strWhere &= "'" & Replace(wdb.pTable.Rows(inx).Item(0).ToString, "'", "''") & "'"
                        Next
                    Else
                        ' Any other entry is treated as a single 項 and quoted the same way.
                        strWhere = "'" & Replace(cmb会計名.Text.Trim, "'", "''") & "'"
                    End If

                    'wk月別支出テーブルをクリアして
                    '　選択した会計名コードを元に会計科目マスタからwk月別支出テーブルにデータをコピーする
                    sqlstr = "delete from wk月別支出"
                    ' The delete and every later write go to the local work table; cmb keeps
                    ' ConnLocal for the rest of the method.
                    cmb.Connection = ConnLocal
                    cmb.CommandText = sqlstr
                    cmb.ExecuteNonQuery()

                    sqlstr = "select 会計名コード,項,目,節 from 会計科目マスタ where 収支='支出'"
                    ' With an empty strWhere, for example a group with no 項 rows, this clause
                    ' becomes in ().
                    sqlstr &= " and 項 in (" & strWhere.Trim & ")"
                    sqlstr &= " and 年度=" & mdl_nendo + mdl_西暦開始年
                    ' Ordering by 会計名コード fixes the SEQ numbers and so the print order. Rows are
                    ' later grouped by the highest SEQ of their 目 and 項, so the subtotals assume
                    ' each group's rows come one after another in this order.
                    sqlstr &= " order by 会計名コード"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = Conn
                    wdb.read()

                    For inx As Integer = 0 To wdb.pTable.Rows.Count - 1
                        sqlstr = "insert into wk月別支出(会計名コード,項,目,節,SEQ,LINE) values("
                        sqlstr &= "'" & wdb.pTable.Rows(inx).Item("会計名コード")
                        sqlstr &= "','" & wdb.pTable.Rows(inx).Item("項")
                        sqlstr &= "','" & wdb.pTable.Rows(inx).Item("目")
                        sqlstr &= "','" & wdb.pTable.Rows(inx).Item("節")
                        sqlstr &= "'," & (inx + 1) * 10 & ",1)"
                        cmb.Connection = ConnLocal
                        cmb.CommandText = sqlstr
                        cmb.ExecuteNonQuery()
                    Next

                    'wk月別支出へ会計管理から月の支出額をSUMする
                    '　会計管理の年月日が4月~3月でも月別支出では上にくる
                    sqlstr = "select 会計名コード,YEAR(年月日) AS 年,MONTH(年月日) AS 月,SUM(予算額) AS SUM予算,SUM(支出額) AS SUM支出 from 会計管理"
                    ' pr収支 is matched with LIKE, so every 収支 value that contains it is summed.
                    sqlstr &= " where 収支 LIKE '%" & pr収支 & "%'"
                    sqlstr &= " and 項 in (" & strWhere.Trim & ")"
                    sqlstr &= " and 西暦年度=" & mdl_nendo + mdl_西暦開始年
                    ' Grouping by code, calendar year and month gives one sum per code per month.
                    ' The calendar year is kept because a fiscal year covers two calendar years,
                    ' and the start month occurs in both of them.
                    sqlstr &= " group by 会計名コード,YEAR(年月日),MONTH(年月日)"
                    sqlstr &= " order by 会計名コード,YEAR(年月日),MONTH(年月日)"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = Conn
                    wdb.read()
                    Dim imoku As Long
                    Dim m金額 As Decimal
                    Dim m月 As String
                    imoku = 0
                    m金額 = 0
                    m月 = ""
                    For inx2 As Integer = 0 To wdb.pTable.Rows.Count - 1
                        ' Each sum goes into the column named 支出額 plus the full-width month
                        ' number. The start month of the following calendar year, the thirteenth
                        ' month of the span, goes into 支出額０ instead. Example: with mdl_startMonth
                        ' 4 and a year sum of 2023, April 2024 goes to 支出額０ while April 2023 goes
                        ' to 支出額４.
                        If wdb.pTable.Rows(inx2).Item("年") = mdl_nendo + mdl_西暦開始年 + 1 AndAlso wdb.pTable.Rows(inx2).Item("月") = mdl_startMonth Then
                            m月 = "０"
                        Else
                            m月 = StrConv(CType(wdb.pTable.Rows(inx2).Item("月"), Integer).ToString.Trim, VbStrConv.Wide)
                        End If
                        sqlstr = "update wk月別支出 set"
                        ' The budget sums of every month are added into the single 予算額 column, so
                        ' after the loop it holds the total for the whole span.
                        If CDec(wdb.pTable.Rows(inx2).Item("SUM予算")) <> 0 Then
                            sqlstr &= " 予算額=予算額+" & CDec(wdb.pTable.Rows(inx2).Item("SUM予算")) & ","
                        Else
                            sqlstr &= " 予算額=予算額+0,"
                        End If
                        If CDec(wdb.pTable.Rows(inx2).Item("SUM支出")) <> 0 Then
                            sqlstr &= " 支出額" & m月 & "=支出額" & m月 & "+" & CDec(wdb.pTable.Rows(inx2).Item("SUM支出"))
                        Else
                            sqlstr &= " 支出額" & m月 & "=支出額" & m月 & "+0"
                        End If
                        ' Every work row carrying this 会計名コード is updated, so a code copied from
                        ' several master rows gets the amounts added to each copy.
                        sqlstr &= " where 会計名コード='" & wdb.pTable.Rows(inx2).Item("会計名コード") & "'"
                        cmb.CommandText = sqlstr
                        cmb.ExecuteNonQuery()
                    Next

                    ' The detail rows are loaded into a table once, so the subtotal rows inserted
                    ' in the loop below are never visited by it.
                    sqlstr = "select * from wk月別支出 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = ConnLocal
                    wdb.read()
                    Dim io As Integer = 0
                    Dim i項 As Integer = 0
                    ' Indexes 0 to 12 hold the columns 支出額０ to 支出額１２, index 13 the total of all
                    ' months and index 14 the budget minus that total. imoku金額 collects the
                    ' current 目, gimoku金額 the current 項.
                    Dim imoku金額(15) As Decimal
                    Dim gimoku金額(15) As Decimal
                    Dim imokuYosan As Decimal
                    Dim inKei As Decimal
                    Dim prZan2 As Decimal
                    Dim gimokuYosan As Decimal

                    ' This local dt hides the form field of the same name for the rest of the
                    ' method.
                    Dim dt As DataTable = wdb.pTable
                    For inx As Integer = 0 To dt.Rows.Count - 1
                        '-----------------------------
                        '目のmaxseqを取得するsql文
                        sqlstr = "select max(SEQ) from wk月別支出 where 目='" & dt.Rows(inx).Item("目") & "'"
                        sqlstr &= " and 項='" & dt.Rows(inx).Item("項") & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = ConnLocal
                        wdb.read()
                        ' io is the highest SEQ among rows sharing this 目 and 項, which is the last
                        ' row of the 目 group; when the loop reaches that row the 目 subtotal is
                        ' written.
                        io = wdb.pTable.Rows(0).Item(0)

                        ' i項 is the highest SEQ of the 項. A 目 subtotal inserted earlier in this 項
                        ' sits at the SEQ of an earlier row plus 7, below the next detail row, so
                        ' at this point the maximum is still the last detail row.
                        sqlstr = "select max(SEQ) from wk月別支出"
                        sqlstr &= " where 項='" & dt.Rows(inx).Item("項") & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = ConnLocal
                        wdb.read()
                        i項 = wdb.pTable.Rows(0).Item(0)
                        imokuYosan += CDec(dt.Rows(inx).Item("予算額"))
                        gimokuYosan += CDec(dt.Rows(inx).Item("予算額"))

                        imoku金額(0) += CDec(dt.Rows(inx).Item("支出額０"))
                        gimoku金額(0) += CDec(dt.Rows(inx).Item("支出額０"))
                        imoku金額(1) += CDec(dt.Rows(inx).Item("支出額１"))
                        gimoku金額(1) += CDec(dt.Rows(inx).Item("支出額１"))
                        imoku金額(2) += CDec(dt.Rows(inx).Item("支出額２"))
                        gimoku金額(2) += CDec(dt.Rows(inx).Item("支出額２"))
                        imoku金額(3) += CDec(dt.Rows(inx).Item("支出額３"))
                        gimoku金額(3) += CDec(dt.Rows(inx).Item("支出額３"))
                        imoku金額(4) += CDec(dt.Rows(inx).Item("支出額４"))
                        gimoku金額(4) += CDec(dt.Rows(inx).Item("支出額４"))
                        imoku金額(5) += CDec(dt.Rows(inx).Item("支出額５"))
                        gimoku金額(5) += CDec(dt.Rows(inx).Item("支出額５"))
                        imoku金額(6) += CDec(dt.Rows(inx).Item("支出額６"))
                        gimoku金額(6) += CDec(dt.Rows(inx).Item("支出額６"))
                        imoku金額(7) += CDec(dt.Rows(inx).Item("支出額７"))
                        gimoku金額(7) += CDec(dt.Rows(inx).Item("支出額７"))
                        imoku金額(8) += CDec(dt.Rows(inx).Item("支出額８"))
                        gimoku金額(8) += CDec(dt.Rows(inx).Item("支出額８"))
                        imoku金額(9) += CDec(dt.Rows(inx).Item("支出額９"))
                        gimoku金額(9) += CDec(dt.Rows(inx).Item("支出額９"))
                        imoku金額(10) += CDec(dt.Rows(inx).Item("支出額１０"))
                        gimoku金額(10) += CDec(dt.Rows(inx).Item("支出額１０"))
                        imoku金額(11) += CDec(dt.Rows(inx).Item("支出額１１"))
                        gimoku金額(11) += CDec(dt.Rows(inx).Item("支出額１１"))
                        imoku金額(12) += CDec(dt.Rows(inx).Item("支出額１２"))
                        gimoku金額(12) += CDec(dt.Rows(inx).Item("支出額１２"))

                        inKei = 0
                        ' inKei is this row's own total over all 13 month columns, used for its
                        ' total text and remaining budget.
                        inKei = CDec(dt.Rows(inx).Item("支出額０")) + CDec(dt.Rows(inx).Item("支出額１")) + CDec(dt.Rows(inx).Item("支出額２"))
                        inKei += CDec(dt.Rows(inx).Item("支出額３")) + CDec(dt.Rows(inx).Item("支出額４")) + CDec(dt.Rows(inx).Item("支出額５"))
                        inKei += CDec(dt.Rows(inx).Item("支出額６")) + CDec(dt.Rows(inx).Item("支出額７")) + CDec(dt.Rows(inx).Item("支出額８"))
                        inKei += CDec(dt.Rows(inx).Item("支出額９")) + CDec(dt.Rows(inx).Item("支出額１０"))
                        inKei += CDec(dt.Rows(inx).Item("支出額１１")) + CDec(dt.Rows(inx).Item("支出額１２"))

                        ' Stores the text printed for this row. The budget and totals use #,##0,
                        ' so zero prints as 0, while month amounts use #,###, so zero prints as an
                        ' empty cell. Each text is padded on the left with spaces and passed to
                        ' RightB with a width of 11 or 10 so the digits line up on the right; for
                        ' example, 1234567 becomes 1,234,567 in the 11-wide budget field.
                        sqlstr = "update wk月別支出 set 予算額S='" & RightB(Space(11) & CDec(dt.Rows(inx).Item("予算額")).ToString("#,##0").Trim, 11) & "'"
                        sqlstr &= ",支出額１S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額１")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額２S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額２")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額３S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額３")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額４S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額４")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額５S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額５")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額６S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額６")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額７S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額７")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額８S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額８")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額９S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額９")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額１０S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額１０")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額１１S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額１１")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額１２S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額１２")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額０S='" & RightB(Space(10) & CDec(dt.Rows(inx).Item("支出額０")).ToString("#,###").Trim, 10) & "'"
                        sqlstr &= ",支出額合計S='" & RightB(Space(11) & inKei.ToString("#,##0").Trim, 11) & "'"
                        ' Remaining budget is 予算額 minus inKei; a budget of 500,000 with 320,000
                        ' spent gives 180,000, and overspending gives a negative value.
                        sqlstr &= ",予算残額S='" & RightB(Space(11) & (CDec(dt.Rows(inx).Item("予算額")) - inKei).ToString("#,##0").Trim, 11) & "'"
                        sqlstr &= " where SEQ=" & dt.Rows(inx).Item("SEQ")
                        cmb.CommandText = sqlstr
                        cmb.ExecuteNonQuery()

                        If io = dt.Rows(inx).Item("SEQ") Then
                            For inx2 As Integer = 0 To 12
                                imoku金額(13) += imoku金額(inx2)
                            Next
                            gimoku金額(13) += imoku金額(13)
                            imoku金額(14) = imokuYosan - imoku金額(13)

                            sqlstr = "insert into wk月別支出 values(" & dt.Rows(inx).Item("年度")
                            sqlstr &= ",#" & Today.ToString("yyyy/MM/dd") & "#"
                            sqlstr &= ",'" & ""
                            sqlstr &= "','" & dt.Rows(inx).Item("項") & "','" & dt.Rows(inx).Item("目")
                            sqlstr &= "','　　　　　(目)計"
                            sqlstr &= "'," & imokuYosan
                            sqlstr &= "," & imoku金額(1)
                            sqlstr &= "," & imoku金額(2)
                            sqlstr &= "," & imoku金額(3)
                            sqlstr &= "," & imoku金額(4)
                            sqlstr &= "," & imoku金額(5)
                            sqlstr &= "," & imoku金額(6)
                            sqlstr &= "," & imoku金額(7)
                            sqlstr &= "," & imoku金額(8)
                            sqlstr &= "," & imoku金額(9)
                            sqlstr &= "," & imoku金額(10)
                            sqlstr &= "," & imoku金額(11)
                            sqlstr &= "," & imoku金額(12)
                            sqlstr &= "," & imoku金額(0)
                            sqlstr &= "," & imoku金額(13)
                            sqlstr &= "," & imoku金額(14)
                            sqlstr &= "," & CLng(dt.Rows(inx).Item("SEQ")) + 7
                            sqlstr &= ",0,0,3"
                            sqlstr &= ",'" & RightB(Space(11) & imokuYosan.ToString("#,##0").Trim, 11)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(1).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(2).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(3).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(4).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(5).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(6).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(7).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(8).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(9).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(10).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(11).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(12).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & imoku金額(0).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(11) & imoku金額(13).ToString("#,##0").Trim, 11)
                            sqlstr &= "','" & RightB(Space(11) & imoku金額(14).ToString("#,##0").Trim, 11)
                            sqlstr &= "','(目)　計"
                            sqlstr &= "')"
                            cmb.CommandText = sqlstr
                            ' The subtotal row is written only when chk目計印字 is checked, but the 目
                            ' accumulators are cleared either way, and the 項 total has already
                            ' received this 目's amounts.
                            If chk目計印字.Checked = True Then cmb.ExecuteNonQuery()
                            imokuYosan = 0
                            For inxw As Integer = 0 To imoku金額.Length - 1
                                imoku金額(inxw) = 0
                            Next
                        End If

                        ' This row ends its 項. The test must follow the 目 test, because the last
                        ' row of a 項 also closes its 目, and only that block adds the 目 total into
                        ' gimoku金額(13).
                        If i項 = dt.Rows(inx).Item("SEQ") Then
                            gimoku金額(14) = gimokuYosan - gimoku金額(13)

                            sqlstr = "insert into wk月別支出 values(" & dt.Rows(inx).Item("年度")
                            sqlstr &= ",#" & Today.ToString("yyyy/MM/dd") & "#"
                            sqlstr &= ",'" & ""
                            sqlstr &= "','" & dt.Rows(inx).Item("項") & "','" & dt.Rows(inx).Item("目")
                            sqlstr &= "','　　　　　　合計"
                            sqlstr &= "'," & gimokuYosan
                            sqlstr &= "," & gimoku金額(1)
                            sqlstr &= "," & gimoku金額(2)
                            sqlstr &= "," & gimoku金額(3)
                            sqlstr &= "," & gimoku金額(4)
                            sqlstr &= "," & gimoku金額(5)
                            sqlstr &= "," & gimoku金額(6)
                            sqlstr &= "," & gimoku金額(7)
                            sqlstr &= "," & gimoku金額(8)
                            sqlstr &= "," & gimoku金額(9)
                            sqlstr &= "," & gimoku金額(10)
                            sqlstr &= "," & gimoku金額(11)
                            sqlstr &= "," & gimoku金額(12)
                            sqlstr &= "," & gimoku金額(0)
                            sqlstr &= "," & gimoku金額(13)
                            sqlstr &= "," & gimoku金額(14)
                            sqlstr &= "," & CLng(dt.Rows(inx).Item("SEQ")) + 9
                            sqlstr &= ",0,0,2"
                            sqlstr &= ",'" & RightB(Space(11) & gimokuYosan.ToString("#,##0").Trim, 11)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(1).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(2).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(3).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(4).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(5).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(6).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(7).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(8).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(9).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(10).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(11).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(12).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(10) & gimoku金額(0).ToString("#,###").Trim, 10)
                            sqlstr &= "','" & RightB(Space(11) & gimoku金額(13).ToString("#,##0").Trim, 11)
                            sqlstr &= "','" & RightB(Space(11) & gimoku金額(14).ToString("#,##0").Trim, 11)
                            sqlstr &= "',' 　 　計"
                            sqlstr &= "')"
                            cmb.CommandText = sqlstr
                            cmb.ExecuteNonQuery()
                            ' Cleared so the next 項 starts from zero.
                            gimokuYosan = 0
                            For inxw As Integer = 0 To gimoku金額.Length - 1
                                gimoku金額(inxw) = 0
                            Next
                        End If
                    Next
                    '----------------------------------------------
                    Dim ichigyo As Integer = 40 '１ページ改行する行数
                    Dim page As Integer
                    Dim gyo As Integer
                    page = 0
                    gyo = 0
                    ' Read again after the inserts, so detail, subtotal and total rows are all
                    ' paged together in SEQ order.
                    sqlstr = "select SEQ,PAGE,GYO,LINE,項,年月日 from wk月別支出 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = ConnLocal
                    wdb.read()
                    Dim dt2 As DataTable = wdb.pTable
                    ' The count includes subtotal and total rows, and Button1_Click only prints
                    ' when wKensuSi is above zero.
                    If pr収支 = "支出" Then wKensuSi = dt2.Rows.Count Else : wKensuSh = dt2.Rows.Count
                    page = 1
                    For inx As Integer = 0 To dt2.Rows.Count - 1
                        '-----------------------------
                        '項のmaxseqを取得するsql文
                        sqlstr = "select max(SEQ) from wk月別支出"
                        sqlstr &= " where 項='" & dt2.Rows(inx).Item("項") & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = ConnLocal
                        wdb.read()
                        ' The highest SEQ of a 項 now belongs to its total row at SEQ+9, so the
                        ' break test below fires right after each 項 total.
                        i項 = wdb.pTable.Rows(0).Item(0)
                        '----------------------------
                        gyo += 1
                        sqlstr = "update wk月別支出 set PAGE=" & page & ",GYO=" & gyo
                        sqlstr &= " where SEQ=" & dt2.Rows(inx).Item("SEQ")
                        cmb.CommandText = sqlstr
                        cmb.ExecuteNonQuery()
                        ' A new page starts after 40 rows or after a 項 total, so every 項 begins on
                        ' a fresh page at GYO 1. Example: a 項 of 45 rows fills page 1 with 40 and
                        ' page 2 with 5, and the next 項 starts on page 3.
                        If (gyo = ichigyo) OrElse dt2.Rows(inx).Item("SEQ") = i項 Then
                            gyo = 0
                            page += 1
                        End If
                    Next
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Draws one page. It loads the rows whose PAGE equals the incremented wPage and checks whether
    ''' page wPage+1 exists to set HasMorePages. It then draws the header, the shaded column titles,
    ''' each row and the grid. Rows are placed by their position in dt, which is ordered by GYO.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim gcs As Graphics = e.Graphics
        Dim pen_waku18 As New Pen(Color.Black, 0.2)
        Dim pen_waku18b As New Pen(Color.Black, 0.4)
        Dim pen_waku18w As New Pen(Color.White, 0.2)

        Dim HeighHantei As Integer

        Dim prLASTpage As Long
        Dim drFont6 As New Font("ＭＳ 明朝", 5, Drawing.FontStyle.Bold)
        Dim drFont7 As New Font("ＭＳ 明朝", 6, Drawing.FontStyle.Bold)
        Dim drBrushes As Brush
        drBrushes = Brushes.Black

        ' Incremented before the query, so the first call after a reset draws page 1.
        wPage += 1
        Using Conn As New OleDb.OleDbConnection
            Using ConnLocal As New OleDb.OleDbConnection
                Conn.ConnectionString = mdl_conn
                ConnLocal.ConnectionString = mdl_connLocal

                sqlstr = "select * from wk月別支出 where PAGE=" & wPage & " order by PAGE,GYO"
                wdb = New clsDB(sqlstr)
                wdb.pConn = ConnLocal
                wdb.read()
                dt = wdb.pTable
                ' Kept for the page number in the header, because wPage is reset below when this
                ' is the last page.
                prLASTpage = wPage

                sqlstr = "select * from wk月別支出 where PAGE=" & wPage + 1 & " order by PAGE,GYO"
                wdb = New clsDB(sqlstr)
                wdb.pConn = ConnLocal
                wdb.read()
                ' No rows on the next page means this page is the last; wPage goes back to 0 so
                ' printing from the preview draws from page 1 again.
                If wdb.pTable.Rows.Count = 0 Then
                    e.HasMorePages = False
                    wPage = 0
                Else
                    e.HasMorePages = True
                End If
            End Using
        End Using

        '単位をミリメートルにする
        gcs.PageUnit = GraphicsUnit.Millimeter

        Dim ffMain As New Font("ＭＳ 明朝", 16, Drawing.FontStyle.Bold)
        Dim ffTitle As New Font("ＭＳ 明朝", 8, Drawing.FontStyle.Bold)

        '行数
        Dim gyoDot As Integer = 4 '行の高さ
        ' Top of the column-title row in millimetres. Detail row n, counted from 0, is drawn at
        ' tateSta plus gyoDot times (n+1), so row 0 starts at 34 and row 39 at 190.
        Dim tateSta As Integer = 30
        ' Used as the left x coordinate of the table and as the base of every column offset: 10 mm
        ' plus mdl_Yohaku.
        Dim MarginTop As Integer = 10 + mdl_Yohaku

        ' Used as the right x coordinate of the table: 280 mm plus mdl_Yohaku.
        Dim MarginLEFT As Integer = 280 + mdl_Yohaku
        Dim GyoSuuNyusi As Integer = 40

        '網掛設定
        Dim hs5 As System.Drawing.Drawing2D.HatchStyle = _
                        CType([Enum].Parse(GetType(System.Drawing.Drawing2D.HatchStyle), "Percent75"), System.Drawing.Drawing2D.HatchStyle)

        ' Light gray on white hatch used to shade the title row, 項 total rows and 目 subtotal rows.
        Dim hb12 As New System.Drawing.Drawing2D.HatchBrush(hs5, Color.LightGray, Color.White)
        Dim rect As New Rectangle(0, 0, 10, 10)


        gcs.DrawString("月　別　支　出　一　覧　表", ffMain, drBrushes, MarginTop + 94, tateSta - 12)
        ' The year shown after mdl_gengo is Today.Year minus mdl_西暦開始年.
        gcs.DrawString("作成日　" & mdl_gengo + " " & Today.Year - mdl_西暦開始年 & "年" & Today.ToString("MM月dd日"), ffTitle, drBrushes, MarginTop + 210, tateSta - 3)
        gcs.DrawString("Page : " & RightB(Space(4) & prLASTpage.ToString(), 4), ffTitle, Brushes.Black, MarginTop + 253, tateSta - 3)   'ページ


        '明細上部の網掛け
        rect = New Rectangle(MarginTop, tateSta, MarginLEFT - MarginTop, gyoDot)
        gcs.FillRectangle(hb12, rect)
        gcs.DrawString("会計名(項)", ffTitle, drBrushes, MarginTop + 2, tateSta + 1)
        gcs.DrawString("科目名(目)", ffTitle, drBrushes, MarginTop + 21, tateSta + 1)
        gcs.DrawString("ｺｰﾄﾞ", ffTitle, drBrushes, MarginTop + 38, tateSta + 1)
        gcs.DrawString("費目名(節)", ffTitle, drBrushes, MarginTop + 47, tateSta + 1)
        gcs.DrawString("　　予算額", ffTitle, drBrushes, MarginTop + 61, tateSta + 1)


        ' Thirteen month labels start at mdl_startMonth and wrap after 12, so the last label
        ' repeats the first. Example: a start month of 4 gives 4 to 12, 1, 2, 3 and again 4.
        ' One-digit months get an extra full-width space so the labels line up.
        Dim tukiUnit(12) As Integer
        Dim wTuki As Integer = mdl_startMonth
        Dim tukiStr(12) As String
        For inx As Integer = 0 To 12
            tukiUnit(inx) = wTuki
            wTuki += 1
            If wTuki = 13 Then wTuki = 1
            tukiStr(inx) = StrConv(tukiUnit(inx).ToString.Trim, VbStrConv.Wide)

            If tukiUnit(inx) < 10 Then
                tukiStr(inx) = "　　" & tukiStr(inx) & "月"
            Else
                tukiStr(inx) = "　" & tukiStr(inx) & "月"
            End If
        Next
        gcs.DrawString(tukiStr(0), ffTitle, drBrushes, MarginTop + 77, tateSta + 1)
        gcs.DrawString(tukiStr(1), ffTitle, drBrushes, MarginTop + 89, tateSta + 1)
        gcs.DrawString(tukiStr(2), ffTitle, drBrushes, MarginTop + 101, tateSta + 1)
        gcs.DrawString(tukiStr(3), ffTitle, drBrushes, MarginTop + 113, tateSta + 1)
        gcs.DrawString(tukiStr(4), ffTitle, drBrushes, MarginTop + 125, tateSta + 1)
        gcs.DrawString(tukiStr(5), ffTitle, drBrushes, MarginTop + 137, tateSta + 1)

        gcs.DrawString(tukiStr(6), ffTitle, drBrushes, MarginTop + 150, tateSta + 1)
        gcs.DrawString(tukiStr(7), ffTitle, drBrushes, MarginTop + 162, tateSta + 1)
        gcs.DrawString(tukiStr(8), ffTitle, drBrushes, MarginTop + 174, tateSta + 1)
        gcs.DrawString(tukiStr(9), ffTitle, drBrushes, MarginTop + 185, tateSta + 1)
        gcs.DrawString(tukiStr(10), ffTitle, drBrushes, MarginTop + 197, tateSta + 1)
        gcs.DrawString(tukiStr(11), ffTitle, drBrushes, MarginTop + 209, tateSta + 1)
        gcs.DrawString(tukiStr(12), ffTitle, drBrushes, MarginTop + 221, tateSta + 1)


        gcs.DrawString("支出額合計", ffTitle, drBrushes, MarginTop + 237, tateSta + 1)
        gcs.DrawString("　予算残額", ffTitle, drBrushes, MarginTop + 252, tateSta + 1)


        '上のライン
        gcs.DrawLine(pen_waku18, MarginTop, tateSta, MarginLEFT, tateSta)
        '下のライン
        gcs.DrawLine(pen_waku18, MarginTop, tateSta + gyoDot, MarginLEFT, tateSta + gyoDot)


        Dim inx1 As Integer = 0
        Dim prZyutyu As String = ""
        Dim prItem As String = ""
        Dim prMoku As String = ""
        Dim prSetu As String = ""
        Dim prKamoku As String = ""

        ' inx1 is declared outside the loop, so afterwards it equals the number of rows, and the
        ' vertical lines below end at the bottom of the last row.
        For inx1 = 0 To dt.Rows.Count - 1
            If dt.Rows(inx1).Item("LINE") = 2 Then
                '科目の場合網掛する
                rect = New Rectangle(MarginTop, tateSta + gyoDot * (inx1 + 1), MarginLEFT - MarginTop, gyoDot)
                gcs.FillRectangle(hb12, rect)
            ElseIf dt.Rows(inx1).Item("LINE") = 3 Then
                '　合計・計　行の場合網掛する
                rect = New Rectangle(MarginTop + 18, tateSta + gyoDot * (inx1 + 1), MarginLEFT - MarginTop - 18, gyoDot)
                gcs.FillRectangle(hb12, rect)
            End If
            ' The 項 name is drawn only on the first row of a page (GYO 1) and only when the 目
            ' differs from the previous row. prMoku starts empty on each page, so page-top rows
            ' pass the test. Names are cut to 10 characters, and any longer than 8 use the smaller
            ' font.
            If Not IsDBNull(dt.Rows(inx1).Item("項")) And dt.Rows(inx1).Item("目") <> prMoku Then  '目が変わったときにセット
                If dt.Rows(inx1).Item("項").ToString.Length > 10 Then prZyutyu = dt.Rows(inx1).Item("項").ToString.Substring(0, 10) Else prZyutyu = dt.Rows(inx1).Item("項")
                If dt.Rows(inx1).Item("GYO") = 1 Then
                    If dt.Rows(inx1).Item("項").ToString.Length > 8 Then
                        gcs.DrawString(fncNullSP(prZyutyu), drFont6, drBrushes, MarginTop + 0, tateSta + (gyoDot) * (inx1 + 1) + 1)
                    Else
                        gcs.DrawString(fncNullSP(prZyutyu), drFont7, drBrushes, MarginTop + 0, tateSta + (gyoDot) * (inx1 + 1) + 1)
                    End If
                End If
            End If
            If Not IsDBNull(dt.Rows(inx1).Item("目")) And dt.Rows(inx1).Item("目") <> prMoku Then  '科目名・目が変わったときにセット
                If dt.Rows(inx1).Item("目").ToString.Length > 10 Then prItem = dt.Rows(inx1).Item("目").ToString.Substring(0, 10) Else prItem = dt.Rows(inx1).Item("目")
                If dt.Rows(inx1).Item("目").ToString.Length > 8 Then
                    gcs.DrawString(fncNullSP(prItem), drFont6, drBrushes, MarginTop + 19, tateSta + (gyoDot) * (inx1 + 1) + 1)
                Else
                    gcs.DrawString(fncNullSP(prItem), drFont7, drBrushes, MarginTop + 19, tateSta + (gyoDot) * (inx1 + 1) + 1)
                End If
            End If
            ' Updated for every row so the next row compares its 目 with this one.
            prMoku = dt.Rows(inx1).Item("目")

            If Not IsDBNull(dt.Rows(inx1).Item("会計名コード")) Then
                gcs.DrawString(fncNullSP(dt.Rows(inx1).Item("会計名コード")), drFont7, drBrushes, MarginTop + 38, tateSta + (gyoDot) * (inx1 + 1) + 1)
            End If

            If Not IsDBNull(dt.Rows(inx1).Item("節")) Then
                If dt.Rows(inx1).Item("節").ToString.Length > 10 Then prSetu = dt.Rows(inx1).Item("節").ToString.Substring(0, 10) Else prSetu = dt.Rows(inx1).Item("節")
                If dt.Rows(inx1).Item("節").ToString.Length > 8 Then
                    gcs.DrawString(fncNullSP(prSetu), drFont6, drBrushes, MarginTop + 44, tateSta + (gyoDot) * (inx1 + 1) + 1)
                Else
                    gcs.DrawString(fncNullSP(prSetu), drFont7, drBrushes, MarginTop + 44, tateSta + (gyoDot) * (inx1 + 1) + 1)
                End If
            End If
            If Not IsDBNull(dt.Rows(inx1).Item("予算額Ｓ")) Then gcs.DrawString(fncNullSP(dt.Rows(inx1).Item("予算額Ｓ")), drFont7, drBrushes, MarginTop + 66, tateSta + (gyoDot) * (inx1 + 1) + 1)

            ' Month cells start 80 mm in and step 12 mm. The first twelve read the column named
            ' after that label's month, and the thirteenth reads 支出額０Ｓ, the start month of the
            ' next calendar year. Example: a start month of 4 reads 支出額４Ｓ first, 支出額３Ｓ twelfth and
            ' 支出額０Ｓ last.
            Dim x As Integer = 80
            Dim itm支出 As String
            For iinx As Integer = 0 To tukiUnit.Length - 1
                If iinx <> tukiUnit.Length - 1 Then
                    itm支出 = "支出額" & StrConv(tukiUnit(iinx).ToString.Trim, VbStrConv.Wide) & "Ｓ"
                Else
                    itm支出 = "支出額０Ｓ"
                End If
                If Not IsDBNull(dt.Rows(inx1).Item(itm支出)) Then
                    gcs.DrawString(dt.Rows(inx1).Item(itm支出), drFont7, drBrushes, MarginTop + x, tateSta + (gyoDot) * (inx1 + 1) + 1)
                End If
                x = x + 12
            Next
            If Not IsDBNull(dt.Rows(inx1).Item("支出額合計Ｓ")) Then gcs.DrawString(dt.Rows(inx1).Item("支出額合計Ｓ"), drFont7, drBrushes, MarginTop + 238, tateSta + (gyoDot) * (inx1 + 1) + 1)
            If Not IsDBNull(dt.Rows(inx1).Item("予算残額Ｓ")) Then gcs.DrawString(dt.Rows(inx1).Item("予算残額Ｓ"), drFont7, drBrushes, MarginTop + 255, tateSta + (gyoDot) * (inx1 + 1) + 1)

            Dim rcCou As Integer
            If dt.Rows(inx1).Item("LINE") = 1 Then
                If dt.Rows(inx1).Item("GYO") <> GyoSuuNyusi Then
                    gcs.DrawLine(pen_waku18, MarginTop + 19, tateSta + (gyoDot) * (inx1 + 2), MarginLEFT, tateSta + (gyoDot) * (inx1 + 2))
                Else
                    gcs.DrawLine(pen_waku18, MarginTop + 0, tateSta + (gyoDot) * (inx1 + 2), MarginLEFT, tateSta + (gyoDot) * (inx1 + 2))
                End If
            ElseIf dt.Rows(inx1).Item("LINE") = 2 Then
                gcs.DrawLine(pen_waku18, MarginTop + 0, tateSta + (gyoDot) * (inx1 + 2), MarginLEFT, tateSta + (gyoDot) * (inx1 + 2))
            ElseIf dt.Rows(inx1).Item("LINE") = 3 Then
                gcs.DrawLine(pen_waku18, MarginTop + 19, tateSta + (gyoDot) * (inx1 + 2), MarginLEFT, tateSta + (gyoDot) * (inx1 + 2))
            End If
        Next


        '左端
        gcs.DrawLine(pen_waku18, MarginTop, tateSta, MarginTop, tateSta + (gyoDot) * (inx1 + 1))
        ' Column separators at the title offsets. Each runs from the title row to the bottom of
        ' the last row, tateSta plus 4 times (rows+1), which is 194 mm for a full page of 40. On a
        ' page with no rows they cover only the title row.
        gcs.DrawLine(pen_waku18, MarginTop + 19, tateSta, MarginTop + 19, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 38, tateSta, MarginTop + 38, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 44, tateSta, MarginTop + 44, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 64, tateSta, MarginTop + 64, tateSta + (gyoDot) * (inx1 + 1))

        gcs.DrawLine(pen_waku18, MarginTop + 80, tateSta, MarginTop + 80, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 92, tateSta, MarginTop + 92, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 104, tateSta, MarginTop + 104, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 116, tateSta, MarginTop + 116, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 128, tateSta, MarginTop + 128, tateSta + (gyoDot) * (inx1 + 1))

        gcs.DrawLine(pen_waku18, MarginTop + 140, tateSta, MarginTop + 140, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 152, tateSta, MarginTop + 152, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 164, tateSta, MarginTop + 164, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 176, tateSta, MarginTop + 176, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 188, tateSta, MarginTop + 188, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 200, tateSta, MarginTop + 200, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 212, tateSta, MarginTop + 212, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 224, tateSta, MarginTop + 224, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 236, tateSta, MarginTop + 236, tateSta + (gyoDot) * (inx1 + 1))
        gcs.DrawLine(pen_waku18, MarginTop + 252, tateSta, MarginTop + 252, tateSta + (gyoDot) * (inx1 + 1))

        '右端
        gcs.DrawLine(pen_waku18, MarginLEFT, tateSta, MarginLEFT, tateSta + (gyoDot) * (inx1 + 1))

    End Sub

    ''' <summary>
    ''' Returns a, or an empty string when IsDBNull is true for it; the PrintPage callers already
    ''' test the raw column with IsDBNull before calling.
    ''' </summary>
    Public Function fncNullSP(ByVal a As String) As String
        Return If(IsDBNull(a), "", a)
    End Function

    ''' <summary>
    ''' Closes the form; wk月別支出 keeps the rows of the last run.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills cmb会計名 first with the distinct 同一通帳管理 names containing 同一 for the year, then with
    ''' every 項 of that year ordered by 項１, and selects the first entry. subDataMk expands a name
    ''' containing 同一通帳 into its 項 list and uses any other entry as a single 項.
    ''' </summary>
    Private Sub frmPrnTukibetuSishutu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Using Conn As New OleDb.OleDbConnection
            Conn.ConnectionString = mdl_conn

            sqlstr = "select distinct 同一通帳管理 from 同一通帳管理"
            sqlstr &= " where 同一通帳管理 like '%同一%' and 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr &= " order by 同一通帳管理"
            wdb = New clsDB(sqlstr)
            wdb.pConn = Conn
            wdb.read()
            For inx As Integer = 0 To wdb.pTable.Rows.Count - 1
                cmb会計名.Items.Add(wdb.pTable.Rows(inx).Item(0))
            Next

            sqlstr = "select 項 from 同一通帳管理"
            sqlstr &= " where 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr &= " order by 項１"
            wdb = New clsDB(sqlstr)
            wdb.pConn = Conn
            wdb.read()
            For inx As Integer = 0 To wdb.pTable.Rows.Count - 1
                cmb会計名.Items.Add(wdb.pTable.Rows(inx).Item(0))
            Next

            If cmb会計名.Items.Count > 0 Then
                cmb会計名.SelectedIndex = 0
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Selects the whole text when the box is entered; the sender is cast to TextBoxEx, so another
    ''' control type would throw here.
    ''' </summary>
    Private Sub txt年_Enter(sender As Object, e As System.EventArgs)
        Dim tb As TextBoxEx = CType(sender, TextBoxEx)
        tb.SelectAll()
    End Sub

End Class
