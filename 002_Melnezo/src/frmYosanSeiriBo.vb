''' <summary>
''' Builds a printable budget ledger for one account and one income/expense kind in the current
''' year, writing it into the local work table wk予算整理簿. On load the form fills the account and kind
''' combos, and any change to either refills the item combo through sub費目表示. The OK handler packs
''' the selections into a Wflg value and passes it ByRef to subData作成. That routine runs three
''' passes in order: it copies matching 会計管理 rows with running balances, adds monthly subtotal and
''' cumulative rows, then assigns PAGE and GYO. The row count it writes back decides whether
''' frmYosanSeiriBoChk opens.
''' </summary>
Public Class frmYosanSeiriBo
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
    ''' Carries the selected year, kind, account, item and date range into subData作成, and carries
    ''' the row count back out through KensuSi.
    ''' </summary>
    Private Structure Wflg
        Dim 年度 As Integer
        Dim 収支区分 As String
        Dim 会計名 As String
        Dim 費目名 As String
        Dim KensuSi As Integer
        Dim KensuSh As Integer
        Dim HidukeS As Date
        Dim HidukeE As Date
        Public Sub setclear()
            年度 = 0
            収支区分 = ""
            会計名 = ""
            費目名 = ""
            KensuSi = 0
            KensuSh = 0
            HidukeS = ""
            HidukeE = ""
        End Sub
    End Structure
    ''' <summary>
    ''' OK
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Counts start at 0, so KensuSi stays 0 unless subData作成 finds rows to write.
        Dim pr収支区分 As Wflg
        pr収支区分.年度 = mdl_nendo
        pr収支区分.収支区分 = cmb収支.Text.Trim
        pr収支区分.会計名 = cmb会計名.Text.Trim
        pr収支区分.費目名 = cmb費目名.Text.Trim
        pr収支区分.KensuSi = 0
        pr収支区分.KensuSh = 0
        pr収支区分.HidukeS = mdl_dateStart
        pr収支区分.HidukeE = mdl_dateEnd

        'Wait Cursor
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The structure is passed ByRef, so the count set inside subData作成 is visible here
        ' afterwards.
        Call subData作成(pr収支区分)

        'Normal Cursor
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' KensuSi counts every work-table row, subtotals included, so it is positive whenever at
        ' least one source row was written.
        If pr収支区分.KensuSi > 0 Then
            Me.Close()
            ' This form closes before the check form is shown modally; the check form gets the
            ' untrimmed kind text and the trimmed account name.
            Dim frm予算 As New frmYosanSeiriBoChk
            frm予算.prKaikeiKbn = cmb収支.Text
            frm予算.prName = pr収支区分.会計名
            frm予算.ShowDialog()
        Else
            MessageBox.Show("該当データはありません。", "確認")
        End If
    End Sub

    ''' <summary>
    ''' cnAccess reads the source ledger, while the one command object is bound to cnLocal, so every
    ''' insert and update here goes to the local work table. The three passes must run in this order
    ''' because later passes rely on the SEQ spacing set by the first.
    ''' </summary>
    Private Sub subData作成(ByRef pr収支 As Wflg)
        Using cnAccess As New OleDb.OleDbConnection
            'コマンドオブジェクトの作成
            Using cmAccess As New OleDb.OleDbCommand
                Using cnLocal As New OleDb.OleDbConnection
                    cnAccess.ConnectionString = mdl_conn
                    cnAccess.Open()
                    cnLocal.ConnectionString = mdl_connLocal
                    cnLocal.Open()

                    ' Emptying the work table first keeps rows from an earlier run from mixing
                    ' into the SEQ order and page numbering.
                    sqlstr = "delete from wk予算整理簿"
                    cmAccess.Connection = cnLocal
                    cmAccess.CommandText = sqlstr
                    cmAccess.ExecuteNonQuery()

                    sqlstr = "select * from 会計管理"
                    ' 収支 is matched with LIKE and % on both sides, so any value containing the
                    ' kind text matches.
                    sqlstr += " where (収支 like '%" & pr収支.収支区分 & "%')"
                    sqlstr += " and 項='" & pr収支.会計名.Trim.Replace("'", "''") & "'"
                    ' Index 0 is the "すべて" entry added by sub費目表示, so the 節 filter is applied only
                    ' when a specific item is chosen.
                    If cmb費目名.SelectedIndex > 0 Then
                        sqlstr += " and 節='" & pr収支.費目名.Trim.Replace("'", "''") & "'"
                    End If

                    sqlstr += " and 西暦年度=" & mdl_nendo + mdl_西暦開始年
                    ' Sorting by account code, then date, then SEQ lets the running balance build
                    ' in date order and reset cleanly at each account change.
                    sqlstr += " order by 会計名コード,年月日,SEQ"

                    wdb = New clsDB(sqlstr)
                    wdb.pConn = cnAccess
                    wdb.read()

                    ' seq grows by 10 per source row, which leaves gaps. A month's subtotal goes
                    ' at SEQ+7 and its cumulative row at SEQ+9. For example, if the month ends at
                    ' 20, those rows take 27 and 29, ahead of the next row at 30.
                    Dim seq As Long = 0
                    Dim zandaka As Decimal = 0
                    Dim WRCD As String = ""
                    For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                        seq += 10
                        ' WRCD starts empty, so the first row also starts from a zero balance.
                        If WRCD <> wdb.pTable.Rows(i).Item("会計名コード") Then
                            zandaka = 0
                        End If
                        ' The balance adds budget minus the chosen actual for each row. Example:
                        ' budget 1000 with income 300 gives 700; a next row with budget 0 and
                        ' income 200 gives 500.
                        If pr収支.収支区分 = "収入" Then
                            zandaka += CDec(wdb.pTable.Rows(i).Item("予算額")) - CDec(wdb.pTable.Rows(i).Item("収入額"))
                        Else
                            zandaka += CDec(wdb.pTable.Rows(i).Item("予算額")) - CDec(wdb.pTable.Rows(i).Item("支出額"))
                        End If
                        ' Values are positional and must match the column order of wk予算整理簿. The
                        ' date is wrapped in # as an Access date literal, and text quotes are
                        ' doubled.
                        sqlstr = "insert into wk予算整理簿 values(" & wdb.pTable.Rows(i).Item("年度")
                        sqlstr += ",#" & wdb.pTable.Rows(i).Item("年月日") & "#,'" & wdb.pTable.Rows(i).Item("会計名コード")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("項").ToString.Replace("'", "''") & "','" & wdb.pTable.Rows(i).Item("目").ToString.Replace("'", "''") & "','" & wdb.pTable.Rows(i).Item("節").ToString.Replace("'", "''")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("摘要").ToString.Replace("'", "''")
                        If pr収支.収支区分 = "収入" Then
                            sqlstr += "'," & CDec(wdb.pTable.Rows(i).Item("予算額")) & "," & CDec(wdb.pTable.Rows(i).Item("収入額"))
                        Else
                            sqlstr += "'," & CDec(wdb.pTable.Rows(i).Item("予算額")) & "," & CDec(wdb.pTable.Rows(i).Item("支出額"))
                        End If
                        sqlstr += "," & zandaka & "," & seq
                        sqlstr += ",0,0,2"
                        ' Amounts are prefixed with spaces and cut to 10 by RightB to right-align
                        ' them. The "#,###" format turns 0 into empty text, so zero amounts print
                        ' blank.
                        sqlstr += ",'" & RightB(Space(10) + CDec(wdb.pTable.Rows(i).Item("予算額")).ToString("#,###").Trim, 10)
                        If pr収支.収支区分 = "収入" Then
                            sqlstr += "','" & RightB(Space(10) + CDec(wdb.pTable.Rows(i).Item("収入額")).ToString("#,###").Trim, 10)
                        Else
                            sqlstr += "','" & RightB(Space(10) + CDec(wdb.pTable.Rows(i).Item("支出額")).ToString("#,###").Trim, 10)
                        End If
                        sqlstr += "','" & RightB(Space(10) + zandaka.ToString("#,###").Trim, 10)
                        ' The full description goes in an earlier column; this display column
                        ' keeps only its first 17 characters.
                        If wdb.pTable.Rows(i).Item("摘要").ToString.Trim.Length > 17 Then
                            sqlstr += "','" & wdb.pTable.Rows(i).Item("摘要").ToString.Trim.Substring(0, 17).Replace("'", "''")
                        Else
                            sqlstr += "','" & wdb.pTable.Rows(i).Item("摘要").ToString.Trim.Replace("'", "''")
                        End If
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("年")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("月")
                        sqlstr += "','" & wdb.pTable.Rows(i).Item("日")
                        sqlstr += "','" & RightB(Space(7) + CDec(wdb.pTable.Rows(i).Item("SEQ")).ToString("#").Trim, 7) & "')"

                        cmAccess.CommandText = sqlstr
                        ' A row is skipped only when budget and income are both 0 and expense is
                        ' also 0. Its seq step and balance are still counted, so the SEQ gap
                        ' remains.
                        If Not (CDec(wdb.pTable.Rows(i).Item("予算額")) = 0 AndAlso CDec(wdb.pTable.Rows(i).Item("収入額")) = 0) OrElse (CDec(wdb.pTable.Rows(i).Item("支出額")) <> 0) Then
                            cmAccess.ExecuteNonQuery()
                        End If
                        WRCD = wdb.pTable.Rows(i).Item("会計名コード")
                    Next

                    ' The second pass works over a snapshot taken before its own inserts, so the
                    ' new subtotal rows are never read back in this loop.
                    Dim dtIB As DataTable
                    sqlstr = "select * from wk予算整理簿 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = cnLocal
                    wdb.read()

                    Dim maxseq As Integer = 0
                    Dim maxseqB As Integer = 0
                    Dim zandaka1 As Decimal = 0
                    Dim zandaka2 As Decimal = 0
                    Dim zandaka3 As Decimal = 0
                    Dim zandaka4 As Decimal = 0
                    Dim m As String
                    dtIB = wdb.pTable
                    For i As Integer = 0 To dtIB.Rows.Count - 1
                        WRCD = dtIB.Rows(i).Item("会計名コード")
                        ' maxseq is the highest SEQ for this account in this row's month. When the
                        ' current row equals it, the row is the month's last and triggers the
                        ' subtotal.
                        sqlstr = "select max(SEQ) from wk予算整理簿 where MONTH(年月日)=" & CDate(dtIB.Rows(i).Item("年月日")).Month
                        sqlstr += " and YEAR(年月日)=" & CDate(dtIB.Rows(i).Item("年月日")).Year
                        sqlstr += " and 会計名コード='" & WRCD & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = cnLocal
                        wdb.read()
                        maxseq = wdb.pTable.Rows(0).Item(0)

                        ' maxseqB is read before this row's subtotal inserts, so it equals the
                        ' account's last source-row SEQ. It marks where the cumulative totals
                        ' reset.
                        sqlstr = "select max(SEQ) from wk予算整理簿"
                        sqlstr += " where 会計名コード='" & WRCD & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = cnLocal
                        wdb.read()
                        maxseqB = wdb.pTable.Rows(0).Item(0)

                        ' zandaka1 and zandaka3 are the month's sums and are cleared after each
                        ' subtotal; zandaka2 and zandaka4 keep running until the account ends.
                        zandaka1 += CDec(dtIB.Rows(i).Item("収入予定額"))
                        zandaka2 += CDec(dtIB.Rows(i).Item("収入予定額"))
                        zandaka3 += CDec(dtIB.Rows(i).Item("収入額"))
                        zandaka4 += CDec(dtIB.Rows(i).Item("収入額"))

                        ' "#,##0" is used here so zero subtotals print as "0" rather than blank.
                        ' The subtotal's balance column still uses "#,###" and so is left empty.
                        If maxseq = dtIB.Rows(i).Item("SEQ") Then
                            m = StrConv(RightB("  " + CInt(dtIB.Rows(i).Item("月")).ToString, 2), VbStrConv.Wide)
                            sqlstr = "insert into wk予算整理簿 values(" & dtIB.Rows(i).Item("年度")
                            sqlstr += ",#" & dtIB.Rows(i).Item("年月日") & "#,'" & dtIB.Rows(i).Item("会計名コード")
                            sqlstr += "','"
                            sqlstr += "','','','　　　　　（小　計）',0,0,0," & CLng(dtIB.Rows(i).Item("SEQ")) + 7 & ",0,0,2"
                            sqlstr += ",'" & RightB(Space(10) + zandaka1.ToString("#,##0").Trim, 10)
                            sqlstr += "','" & RightB(Space(10) + zandaka3.ToString("#,##0").Trim, 10)
                            sqlstr += "','" & RightB(Space(10) + (0).ToString("#,###").Trim, 10)
                            sqlstr += "','　　　　　　　（" & m & "月分　計）"
                            sqlstr += "','" & dtIB.Rows(i).Item("年") & "','" & dtIB.Rows(i).Item("月") & "','" & dtIB.Rows(i).Item("日") & "','')"
                            cmAccess.CommandText = sqlstr
                            cmAccess.ExecuteNonQuery()
                            ' Only the monthly sums are cleared here; the cumulative sums carry
                            ' over into the next month.
                            zandaka1 = 0
                            zandaka3 = 0

                            sqlstr = "insert into wk予算整理簿 values(" & dtIB.Rows(i).Item("年度")
                            sqlstr += ",#" & dtIB.Rows(i).Item("年月日") & "#,'" & dtIB.Rows(i).Item("会計名コード")
                            sqlstr += "','"
                            sqlstr += "','','','　　　　　（累　計）',0,0,0," & CLng(dtIB.Rows(i).Item("SEQ")) + 9 & ",0,0,2"
                            sqlstr += ",'" & RightB(Space(10) + zandaka2.ToString("#,##0").Trim, 10)
                            sqlstr += "','" & RightB(Space(10) + zandaka4.ToString("#,##0").Trim, 10)
                            ' The cumulative balance is budget minus actual. Example: 5,000 budget
                            ' and 3,200 actual prints "1,800".
                            sqlstr += "','" & RightB(Space(10) + (zandaka2 - zandaka4).ToString("#,##0").Trim, 10)
                            sqlstr += "','　　　　　　　　　　（累　計）"
                            sqlstr += "','" & dtIB.Rows(i).Item("年") & "','" & dtIB.Rows(i).Item("月") & "','" & dtIB.Rows(i).Item("日") & "','')"
                            cmAccess.CommandText = sqlstr
                            cmAccess.ExecuteNonQuery()
                        End If
                        ' Resetting at the account's last source row makes the next account's
                        ' cumulative totals start from zero.
                        If maxseqB = dtIB.Rows(i).Item("SEQ") Then
                            zandaka2 = 0
                            zandaka4 = 0
                        End If
                    Next

                    ' The third pass gives 40 lines per page, and each account also starts a new
                    ' page. For example, a 41st row lands on page 2 at GYO 1.
                    Dim maxpage As Integer = 40
                    Dim gyou As Integer = 0
                    Dim page As Integer = 0
                    sqlstr = "select SEQ,PAGE,GYO,LINE,会計名コード,年月日 from wk予算整理簿 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = cnLocal
                    wdb.read()

                    dtIB = wdb.pTable
                    ' The count includes the subtotal and cumulative rows, and it is what the OK
                    ' handler tests.
                    pr収支.KensuSi = dtIB.Rows.Count
                    page = 1
                    For i As Integer = 0 To dtIB.Rows.Count - 1
                        WRCD = dtIB.Rows(i).Item("会計名コード")
                        ' This query now sees the inserted rows, so an account's last row is its
                        ' final cumulative row at SEQ+9.
                        sqlstr = "select max(SEQ) from wk予算整理簿"
                        sqlstr += " where 会計名コード='" & WRCD & "'"
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = cnLocal
                        wdb.read()
                        maxseqB = wdb.pTable.Rows(0).Item(0)

                        gyou += 1

                        sqlstr = "update wk予算整理簿 set PAGE=" & page & ",GYO=" & gyou
                        ' SEQ works as a row key because source rows are multiples of 10 and the
                        ' added rows use the +7 and +9 offsets.
                        sqlstr += " where SEQ=" & dtIB.Rows(i).Item("SEQ")
                        cmAccess.CommandText = sqlstr
                        cmAccess.ExecuteNonQuery()

                        If gyou = maxpage OrElse dtIB.Rows(i).Item("SEQ") = maxseqB Then
                            gyou = 0
                            page += 1
                        End If
                    Next
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Closes the form without building anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting the account index triggers sub費目表示 while the kind combo is still empty. Selecting
    ''' the first kind afterwards triggers it again, this time with both values set.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using cn As New OleDb.OleDbConnection
            cn.ConnectionString = mdl_conn

            sqlstr = "select 項 from 同一通帳管理"
            sqlstr += " where 年度=" & mdl_nendo + mdl_西暦開始年
            ' Accounts come from 同一通帳管理 for the same Western year used by the ledger query.
            sqlstr += " order by 項１"
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn
            wdb.read()
            For cnt As Integer = 0 To wdb.pTable.Rows.Count - 1
                cmb会計名.Items.Add(wdb.pTable.Rows(cnt).Item(0))
            Next

            If cmb会計名.Items.Count > 0 Then
                cmb会計名.SelectedIndex = 0
            End If

            cmb収支.Items.Add("収入")
            cmb収支.Items.Add("支出")

            If cmb収支.Items.Count > 0 Then
                cmb収支.SelectedIndex = 0
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds the item list with "すべて" always first, followed by the 節 values that match the
    ''' current account, kind and year.
    ''' </summary>
    Private Sub sub費目表示()
        cmb費目名.Items.Clear()
        cmb費目名.Items.Add("すべて")
        Using cn As New OleDb.OleDbConnection
            cn.ConnectionString = mdl_conn

            sqlstr = "select 節 from 会計科目マスタ where 項='" & cmb会計名.Text.Replace("'", "''") & "' and 収支='" & cmb収支.Text
            sqlstr += "' and 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr += " order by 会計名コード"
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn
            wdb.read()

            For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                cmb費目名.Items.Add(wdb.pTable.Rows(i).Item("節"))
            Next
        End Using

        ' The list always holds "すべて", so this selects it and resets any earlier item choice.
        If cmb費目名.Items.Count > 0 Then
            cmb費目名.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole text so that typing replaces it; the sender must be a TextBoxEx or the
    ''' cast throws.
    ''' </summary>
    Private Sub txt年_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txt As TextBoxEx = CType(sender, TextBoxEx)
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' A change to either combo refills the item list, so the list always matches both selections.
    ''' </summary>
    Private Sub cmb会計名_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb会計名.SelectedIndexChanged
        Call sub費目表示()
    End Sub

    Private Sub cmb収支_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb収支.SelectedIndexChanged
        Call sub費目表示()
    End Sub

End Class
