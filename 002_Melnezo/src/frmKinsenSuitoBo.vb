' Builds a cash-book work table for the chosen account and then opens a follow-up form. On load,
' the combo box is filled from 同一通帳管理 with the year's shared-passbook group names and its
' individual 項 names. The first button packs the choice into a Wflg and calls subData作成. That
' routine clears wk金銭出納簿 in the local database, copies the matching 会計管理 rows into it with a
' running balance, adds month subtotal and cumulative rows, and then assigns page and line
' numbers. The form closes and opens frmKinsenSuitoBoChk only when that produced rows.
Imports System.Data.OleDb
Public Class frmKinsenSuitoBo

    ''' <summary>
    ''' Used only by Form1_Load; subData作成 declares its own local sqlstr and wdb, which hide these.
    ''' </summary>
    Dim wdb As clsDB
    Dim sqlstr As String
    ''' <summary>
    ''' Carries the selection into subData作成, and because it is passed ByRef it also carries the
    ''' resulting row count back out. The count goes to KensuSi when 収支区分 is empty and to KensuSh
    ''' otherwise.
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
    ''' Two queries append to cmb会計名 in turn, so group names (distinct values containing 同一) always
    ''' come before the individual 項 rows, which are listed in 項１ order. Both queries filter on the
    ''' year mdl_nendo + mdl_西暦開始年.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Using con As New OleDb.OleDbConnection()
            con.ConnectionString = mdl_conn

            sqlstr = "select distinct 同一通帳管理 from 同一通帳管理"
            sqlstr &= " where 同一通帳管理 like '%同一%' and 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr &= " order by 同一通帳管理"
            wdb = New clsDB(sqlstr)
            wdb.pConn = con
            wdb.read()
            For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                cmb会計名.Items.Add((wdb.pTable.Rows(i).Item(0)))
            Next
            sqlstr = "select 項 from 同一通帳管理"
            sqlstr &= " where 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr &= " order by 項１"
            wdb = New clsDB(sqlstr)
            wdb.pConn = con
            wdb.read()
            For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                cmb会計名.Items.Add((wdb.pTable.Rows(i).Item(0)))
            Next
            ' Guarded because setting SelectedIndex to 0 on an empty list would throw.
            If cmb会計名.Items.Count > 0 Then
                cmb会計名.SelectedIndex = 0
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 収支区分 is left empty so that subData作成 reports its row count through KensuSi, which is then
    ''' tested below.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim pr収支 As Wflg

        pr収支.年度 = mdl_nendo
        pr収支.収支区分 = ""
        pr収支.会計名 = cmb会計名.Text.Trim
        pr収支.費目名 = ""
        pr収支.KensuSi = 0
        pr収支.KensuSh = 0
        pr収支.HidukeS = mdl_dateStart
        pr収支.HidukeE = mdl_dateEnd

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        subData作成(pr収支)
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' KensuSi counts every work-table row, subtotal rows included. Subtotal rows are only
        ' created alongside detail rows, so zero means no 会計管理 row matched.
        If pr収支.KensuSi > 0 Then
            Me.Close()
            Dim sikin = New frmKinsenSuitoBoChk()
            sikin.prKaikeiKbn = ""
            sikin.prName = pr収支.会計名
            sikin.ShowDialog()
            sikin.Dispose()
        Else
            MessageBox.Show("該当データはありません。", "確認")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub subData作成(ByRef pr収支 As Wflg)
        Dim sqlstr As String
        Dim wdb As clsDB
        Dim wMeisai As String = ""
        Dim wSeq As Long
        Dim wZan As Decimal
        Dim gsyu As Integer
        Dim dsyu As Integer
        Dim gsyuK As Decimal
        Dim dsyuK As Decimal
        Dim gsyuKR As Decimal
        Dim dsyuKR As Decimal
        Using con = New OleDbConnection

            Using cmd = New OleDbCommand
                Using conA = New OleDbConnection
                    con.ConnectionString = mdl_conn
                    Call con.Open()

                    conA.ConnectionString = mdl_connLocal
                    Call conA.Open()

                    ' A group name expands to every 項 registered under it for the year; any other
                    ' text is used as a single 項. Either way the result is a quoted list for the
                    ' IN clause below.
                    If pr収支.会計名.IndexOf("同一通帳") > -1 Then
                        sqlstr = "select 項 from 同一通帳管理 where 同一通帳管理='" & pr収支.会計名.Replace("'", "''") & "'"
                        sqlstr &= " and 年度=" & mdl_nendo + mdl_西暦開始年
                        wdb = New clsDB(sqlstr)
                        wdb.pConn = con
                        wdb.read()
                        wMeisai = ""
                        For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                            ' Builds a comma-separated list with apostrophes doubled; items A and
                            ' B give 'A','B'.
                            If (wMeisai) <> "" Then
                                wMeisai &= ","
                            End If
                            wMeisai = wMeisai & "'" & wdb.pTable.Rows(i).Item(0).ToString.Replace("'", "''") & "'"
                        Next
                    Else
                        wMeisai = "'" & pr収支.会計名.Trim.Replace("'", "''") & "'"
                    End If

                    ' The work table is emptied first so that rows from an earlier run cannot mix
                    ' into the SEQ numbering or the max(SEQ) lookups further down.
                    sqlstr = "delete from wk金銭出納簿"
                    cmd.Connection = conA
                    cmd.CommandText = sqlstr
                    cmd.ExecuteNonQuery()

                    sqlstr = "select * from 会計管理"
                    sqlstr &= " where (収支='支出' or 収支='収入')"
                    sqlstr &= " and 項 in (" & wMeisai.Trim & ")"
                    sqlstr &= " and 西暦年度=" & mdl_nendo + mdl_西暦開始年
                    sqlstr &= " order by 年月日,SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = con
                    wdb.read()
                    wSeq = 0
                    wZan = 0
                    ' SEQ advances by 10 to leave gaps for the subtotal rows inserted at +7 and
                    ' +9. The balance accumulates income minus expense in date order: a 5000
                    ' income followed by a 1200 expense gives balances 5000 and 3800.
                    For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                        wSeq = wSeq + 10
                        wZan = wZan + (CDec(wdb.pTable.Rows(i).Item("収入額")) - CDec(wdb.pTable.Rows(i).Item("支出額")))

                        ' Positional insert with no column list, so the value order must match the
                        ' table definition of wk金銭出納簿.
                        sqlstr = "insert into wk金銭出納簿 values(" & wdb.pTable.Rows(i).Item("年度")
                        sqlstr &= ",#" & wdb.pTable.Rows(i).Item("年月日") & "#,'" & wdb.pTable.Rows(i).Item("会計名コード").ToString.Replace("'", "''")
                        sqlstr &= "','" & wdb.pTable.Rows(i).Item("項").ToString.Replace("'", "''") & "','" & wdb.pTable.Rows(i).Item("目").ToString.Replace("'", "''") & "','" & wdb.pTable.Rows(i).Item("節").ToString.Replace("'", "''")
                        sqlstr &= "','" & wdb.pTable.Rows(i).Item("摘要").ToString.Replace("'", "''")
                        sqlstr &= "'," & CDec(wdb.pTable.Rows(i).Item("収入額")) & "," & CDec(wdb.pTable.Rows(i).Item("支出額"))
                        sqlstr &= "," & wZan & "," & wSeq
                        sqlstr &= ",0,0,2"
                        ' The amount is formatted with "#,###", prefixed with ten spaces and
                        ' passed to RightB with 10 to right-align it. That format turns 0 into an
                        ' empty string, so zero amounts print blank, while 1234567 becomes
                        ' 1,234,567.
                        sqlstr &= ",'" & RightB(Space(10) & CDec(wdb.pTable.Rows(i).Item("収入額")).ToString("#,###").Trim, 10)
                        sqlstr &= "','" & RightB(Space(10) & CDec(wdb.pTable.Rows(i).Item("支出額")).ToString("#,###").Trim, 10)
                        sqlstr &= "','" & RightB(Space(10) & wZan.ToString("#,###").Trim, 10)
                        ' The print copy of 摘要 is cut to 18 characters; the full text was already
                        ' stored in the earlier column.
                        If wdb.pTable.Rows(i).Item("摘要").ToString.Trim.Length > 18 Then
                            sqlstr &= "','" & wdb.pTable.Rows(i).Item("摘要").ToString.Trim.Substring(0, 18).Replace("'", "''")
                        Else
                            sqlstr &= "','" & wdb.pTable.Rows(i).Item("摘要").ToString.Trim.Replace("'", "''")
                        End If
                        sqlstr &= "','" & wdb.pTable.Rows(i).Item("年")
                        sqlstr &= "','" & wdb.pTable.Rows(i).Item("月")
                        sqlstr &= "','" & wdb.pTable.Rows(i).Item("日")
                        sqlstr &= "')"
                        cmd.CommandText = sqlstr
                        cmd.ExecuteNonQuery()

                    Next

                    '小計・月計・累計レコードを作成する
                    sqlstr = "select * from wk金銭出納簿 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = conA
                    wdb.read()
                    gsyu = 0
                    dsyu = 0
                    gsyuK = 0
                    dsyuK = 0
                    gsyuKR = 0
                    dsyuKR = 0
                    ' With evaluates wdb.pTable once, so reassigning wdb inside the loop does not
                    ' change the table being walked. Subtotal rows inserted during the loop are
                    ' not visited either.
                    With wdb.pTable
                        For i As Integer = 0 To .Rows.Count - 1
                            ' The largest SEQ in the row's year and month marks that month's last
                            ' entry, because details were numbered in date order.
                            sqlstr = "select max(SEQ) from wk金銭出納簿 where MONTH(年月日)=" & (CDate(.Rows(i).Item("年月日")).Month)
                            sqlstr &= " and YEAR(年月日)=" & (CDate(.Rows(i).Item("年月日")).Year)
                            wdb = New clsDB(sqlstr)
                            wdb.pConn = conA
                            wdb.read()
                            gsyu = wdb.pTable.Rows(0).Item(0)

                            sqlstr = "select max(SEQ) from wk金銭出納簿"
                            wdb = New clsDB(sqlstr)
                            wdb.pConn = conA
                            wdb.read()
                            dsyu = wdb.pTable.Rows(0).Item(0)

                            ' Two pairs of totals run side by side: the monthly sums are reset
                            ' after each month's subtotal, while the cumulative sums run for the
                            ' whole year.
                            gsyuK += CDec(.Rows(i).Item("収入額"))
                            gsyuKR += CDec(.Rows(i).Item("収入額"))
                            dsyuK += CDec(.Rows(i).Item("支出額"))
                            dsyuKR += CDec(.Rows(i).Item("支出額"))

                            ' For example, if the last March entry has SEQ 120, a subtotal row 127
                            ' and a cumulative row 129 are inserted, and the first April entry at
                            ' 130 follows them when sorted by SEQ.
                            If gsyu = .Rows(i).Item("SEQ") Then
                                '月計出力
                                Dim wm As String = StrConv(RightB("  " & CInt(.Rows(i).Item("月")).ToString, 2), VbStrConv.Wide)
                                sqlstr = "insert into wk金銭出納簿 values(" & .Rows(i).Item("年度")
                                sqlstr &= ",#" & .Rows(i).Item("年月日") & "#,'"
                                sqlstr &= "','"
                                sqlstr &= "','','','　　　　　（小　計）',0,0,0," & CStr(CLng(.Rows(i).Item("SEQ")) + 7) & ",0,0,2"
                                sqlstr &= ",'" & RightB(Space(10) & gsyuK.ToString("#,##0").Trim, 10)
                                sqlstr &= "','" & RightB(Space(10) & dsyuK.ToString("#,##0").Trim, 10)
                                ' The subtotal row leaves its balance column blank, since "#,###"
                                ' renders 0 as empty.
                                sqlstr &= "','" & RightB(Space(10) & (0).ToString("#,###").Trim, 10)
                                sqlstr &= "','　　　　　　　　（" & wm & "月分　計）"
                                sqlstr &= "','','','')"
                                cmd.CommandText = sqlstr
                                cmd.ExecuteNonQuery()
                                gsyuK = 0
                                dsyuK = 0

                                '累計出力
                                sqlstr = "insert into wk金銭出納簿 values(" & .Rows(i).Item("年度")
                                sqlstr &= ",#" & .Rows(i).Item("年月日") & "#,'"
                                sqlstr &= "','"
                                sqlstr &= "','','','　　　　　（累　計）',0,0,0," & CStr(CLng(.Rows(i).Item("SEQ")) + 9) & ",0,0,2"
                                sqlstr &= ",'" & RightB(Space(10) & gsyuKR.ToString("#,##0").Trim, 10)
                                sqlstr &= "','" & RightB(Space(10) & dsyuKR.ToString("#,##0").Trim, 10)
                                ' The cumulative balance uses "#,##0", so a zero balance still
                                ' prints as 0.
                                sqlstr &= "','" & RightB(Space(10) & (gsyuKR - dsyuKR).ToString("#,##0").Trim, 10)

                                sqlstr &= "','　　　　　　　　　　　（累　計）"
                                sqlstr &= "','','','')"
                                cmd.CommandText = sqlstr
                                cmd.ExecuteNonQuery()
                            End If
                        Next
                    End With
                    '======================================
                    '印刷用のページ数と行数を作る

                    Dim PageSu As Integer = 40
                    Dim GyoSu As Integer = 0
                    Dim PageF As Integer = 0

                    ' Reads the finished table, with detail and subtotal rows interleaved by SEQ,
                    ' to number each row in print order.
                    sqlstr = "select SEQ,PAGE,GYO,LINE,項,年月日 from wk金銭出納簿 order by SEQ"
                    wdb = New clsDB(sqlstr)
                    wdb.pConn = conA
                    wdb.read()
                    With wdb.pTable
                        ' Button1 always passes an empty 収支区分, so the total lands in KensuSi.
                        If pr収支.収支区分 = "" Then
                            pr収支.KensuSi = .Rows.Count
                        Else
                            pr収支.KensuSh = .Rows.Count
                        End If
                        PageF = 1
                        For i As Integer = 0 To .Rows.Count - 1
                            GyoSu = GyoSu + 1
                            If GyoSu = PageSu Then
                                GyoSu = 1
                                PageF = PageF + 1
                            End If
                            ' SEQ is unique here because details are multiples of 10 and the added
                            ' rows sit at +7 and +9, so each update touches exactly one row.
                            sqlstr = "update wk金銭出納簿 set PAGE=" & PageF & ",GYO=" & GyoSu
                            sqlstr = sqlstr & " where SEQ=" & .Rows(i).Item("SEQ")
                            cmd.CommandText = sqlstr
                            cmd.ExecuteNonQuery()

                        Next

                    End With
                End Using 'conA
            End Using 'cmd
        End Using 'con
    End Sub

End Class
