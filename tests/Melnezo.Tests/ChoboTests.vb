Imports System.IO
Imports Melnezo

' 002's check screens: the cash book (金銭出納簿) and the budget ledger (予算整理簿), from the menu's データ確認.
Public Class ChoboTests

    ''' <summary>Behind the login with the menu open (its Load sets the year and the local work db); the caller disposes it.</summary>
    Friend Shared Function Start(ByRef mdb As String, ByRef local As String) As frmMainMenu
        ' The local work database is made afresh from the shipped schema under the startup
        ' folder's Data, and the build screens write their wk tables there, which the tests read
        ' back directly.
        mdb = MenuTests.Login()
        local = CreateDb("002_Melnezo/db/KaikeiLocal.sql", Path.Combine(Application.StartupPath, "Data", "KaikeiLocal.mdb"))
        Dim y As Integer = MenuTests.FiscalYear(4)
        ' 01 and 02 share the bank book 同一通帳１ while 03 is 'しない', so choosing 同一通帳１ on the cash
        ' book covers 一般会計 and 特別会計 and leaves out 旅行会計.
        Exec(mdb, "insert into 同一通帳管理 values('01','一般会計','同一通帳１',?)", y)
        Exec(mdb, "insert into 同一通帳管理 values('02','特別会計','同一通帳１',?)", y)
        Exec(mdb, "insert into 同一通帳管理 values('03','旅行会計','しない',?)", y)
        Dim m As New frmMainMenu
        m.Show() : Pump(100)
        Return m
    End Function

    ''' <summary>A 会計管理 row as frmShusiInput3 / frmYosanInput write it (28 columns).</summary>
    Friend Shared Sub 伝票(ByVal mdb As String, ByVal seq As Integer, ByVal d As Date, ByVal 収支 As String, ByVal 項 As String,
                         ByVal 節 As String, ByVal 金額 As Integer, Optional ByVal 伝番 As Integer = 1, Optional ByVal 取込 As Integer = 0,
                         Optional ByVal 目 As String = "目A")
        ' The fiscal year starts in April, so a date in January to March counts for the year
        ' before: 31 March of y+1 gives y.
        Dim y As Integer = d.Year - If(d.Month < 4, 1, 0)
        ' Only 収支 values ending in 予算 (支出予算, 収入予算) fill the budget column; plain 収入 and 支出 fill
        ' the income or expense column instead.
        Dim 予算 As Integer = If(収支.EndsWith("予算"), 金額, 0)
        ' y − 2018 is the 令和 year (2024 gives 6), and the date goes in as the stored text
        ' 'yyyy-MM-dd 00:00:00'; when 取込 is 1 the amount is written to a further column as well.
        Exec(mdb, "insert into 会計管理 values(?,?,?,1,?,'支払先',?,?,?,0,0,?,0,'',0,0,?,?,?,?,?,?,?,?,?,'令和',?,?)",
             y - 2018, d.ToString("yyyy-MM-dd 00:00:00"), コード(項, 節), "摘要" & seq,
             予算, If(収支 = "収入", 金額, 0), If(収支 = "支出", 金額, 0), If(取込 = 1, 金額, 0), seq, 取込, 収支, 項, 目, 節,
             CStr(d.Year - 2018), CStr(d.Month), CStr(d.Day), 伝番, y)
    End Sub

    Friend Shared Function コード(ByVal 項 As String, ByVal 節 As String) As String
        ' The code is 01 for 一般会計 and 02 for anything else, then 00, then 節 without its first
        ' character: 一般会計 with 節A gives 0100A, 特別会計 with 節B gives 0200B.
        Return If(項 = "一般会計", "01", "02") & "00" & 節.Substring(1)
    End Function

    ''' <summary>A 会計科目マスタ row of the fiscal year (as Module1's 繰越 writes it).</summary>
    Friend Shared Sub 科目(ByVal mdb As String, ByVal 項 As String, ByVal 目 As String, ByVal 節 As String, ByVal 収支 As String)
        ' The code is split: its first two characters (01) and the rest (00A) go in separate
        ' columns.
        Exec(mdb, "insert into 会計科目マスタ values(4,?,?,?,?,?,?,'','',?,?,1,?,0,0)", コード(項, 節), 項, 項, 目, 節, 収支,
             コード(項, 節).Substring(0, 2), MenuTests.FiscalYear(4), コード(項, 節).Substring(2))
    End Sub

    ''' <summary>Menu → データ確認 → the chosen check screen; onCheck sees the filled build form, then the check form.</summary>
    Friend Shared Sub Run(ByVal m As frmMainMenu, ByVal 出納簿 As Boolean, ByVal onBuild As Action(Of Form), ByVal onCheck As Action(Of Form))
        ' TestEnv's tick answers message boxes before it calls this handler, so only other modal
        ' forms reach it: the choice form, the build form and then the check form.
        WatchDialogs(Sub(f)
                         If TypeOf f Is frmSelect処理 Then
                             Dim s = DirectCast(f, frmSelect処理)
                             s.Rb予算整理簿.Checked = Not 出納簿
                             s.Rb金銭出納簿.Checked = 出納簿
                             ' Queued with BeginInvoke so the timer tick returns before the click
                             ' opens the next modal form.
                             f.BeginInvoke(Sub()
                                               s.Button1.PerformClick()
                                               f.Close()
                                           End Sub)
                         ElseIf TypeOf f Is frmKinsenSuitoBo OrElse TypeOf f Is frmYosanSeiriBo Then
                             f.BeginInvoke(Sub() onBuild(f))
                         Else
                             ' Any form that is neither the choice form nor a build form is taken
                             ' as the check screen; it is closed once onCheck has read it.
                             onCheck(f)
                             f.Close()
                         End If
                     End Sub)
        m.Button5.PerformClick()
    End Sub

    Private Shared Function Cells(ByVal g As DataGridView, ByVal ParamArray cols() As String) As String
        ' Rows joined by "|", the named cells of a row by ",", with DBNull shown as empty and each
        ' value trimmed.
        Return String.Join("|", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", cols.Select(Function(c) CStr(If(IsDBNull(r.Cells(c).Value), "", r.Cells(c).Value)).Trim))))
    End Function

    <Fact>
    Public Sub 金銭出納簿_BuildsAndShowsTheCashBookOfABankGroup()
        Dim mdb = "", local = ""
        Using m = Start(mdb, local)
            Dim y As Integer = MenuTests.FiscalYear(4)
            伝票(mdb, 1, New Date(y, 4, 10), "収入", "一般会計", "節A", 10000)
            伝票(mdb, 2, New Date(y, 4, 20), "支出", "特別会計", "節B", 3000)
            伝票(mdb, 3, New Date(y, 5, 1), "支出", "一般会計", "節A", 2500)
            伝票(mdb, 4, New Date(y, 5, 2), "支出", "旅行会計", "節A", 999)
            伝票(mdb, 5, New Date(y, 5, 3), "支出予算", "一般会計", "節A", 50000)
            Dim shown = "", moved = "", reversed = ""
            Run(m, True, Sub(f)
                             Dim b = DirectCast(f, frmKinsenSuitoBo)
                             b.cmb会計名.Text = "同一通帳１"
                             b.Button1.PerformClick()
                         End Sub,
                Sub(f)
                    Dim c = DirectCast(f, frmKinsenSuitoBoChk)
                    shown = c.txt会計名.Text & ":" & Cells(c.DgvEx1, "摘要S", "会計名項", "収入額S", "支出額S", "通帳残額S")
                    c.Button5.PerformClick()
                    ' The visible column names in display order, read once after each Button5
                    ' press to catch both arrangements.
                    Dim order = Function() String.Join(",", c.DgvEx1.Columns.Cast(Of DataGridViewColumn).Where(Function(k) k.Visible).OrderBy(Function(k) k.DisplayIndex).Select(Function(k) k.Name))
                    moved = order()
                    c.Button5.PerformClick()
                    moved &= "/" & order()
                    c.ChkNarabi.Checked = True
                    ' With ChkNarabi checked, the first row is the last running total.
                    reversed = CStr(c.DgvEx1.Rows(0).Cells("摘要S").Value).Trim
                End Sub)
            ' Only the two 同一通帳１ accounts count, and budget rows are left out: 10,000 − 3,000 =
            ' 7,000, then − 2,500 = 4,500; each month adds a subtotal row and a running-total row.
            Assert.Equal("同一通帳１:摘要1,一般会計,10,000,,10,000|摘要2,特別会計,,3,000,7,000|" &
                         "（　４月分　計）,,10,000,3,000,|（累　計）,,10,000,3,000,7,000|" &
                         "摘要3,一般会計,,2,500,4,500|（　５月分　計）,,0,2,500,|（累　計）,,10,000,5,500,4,500", shown)
            ' (Mono places 通帳残額S after 会計名項 where .NET shifts it before; both put the amounts first.)
            Assert.StartsWith("年度,年,月,日,摘要S,収入額S,支出額S,", moved)
            Assert.EndsWith("/年度,年,月,日,摘要S,会計名項,目,節,収入額S,支出額S,通帳残額S", moved)
            Assert.Equal("（累　計）", reversed)
            ' Three entries, two month subtotals and two running totals make 7 rows.
            Assert.Equal(7L, Scalar(local, "select count(*) from wk金銭出納簿"))
        End Using
    End Sub

    <Fact>
    Public Sub 予算整理簿_BuildsAndShowsTheLedgerOfOne節()
        Dim mdb = "", local = ""
        Using m = Start(mdb, local)
            Dim y As Integer = MenuTests.FiscalYear(4)
            科目(mdb, "一般会計", "目A", "節A", "支出")
            科目(mdb, "一般会計", "目A", "節C", "支出")
            伝票(mdb, 1, New Date(y, 4, 1), "支出予算", "一般会計", "節A", 50000, 0, 1)
            伝票(mdb, 2, New Date(y, 4, 15), "支出", "一般会計", "節A", 2500, 7)
            伝票(mdb, 3, New Date(y, 5, 1), "支出", "一般会計", "節C", 1000)
            伝票(mdb, 4, New Date(y, 5, 2), "収入", "一般会計", "節A", 800)
            伝票(mdb, 5, New Date(y, 6, 2), "支出予算", "一般会計", "節A", -5000)
            Dim shown = ""
            Run(m, False, Sub(f)
                              Dim b = DirectCast(f, frmYosanSeiriBo)
                              b.cmb収支.SelectedItem = "支出"
                              b.cmb会計名.SelectedItem = "一般会計"
                              b.cmb費目名.SelectedItem = "節A"
                              b.Button1.PerformClick()
                          End Sub,
                Sub(f)
                    Dim c = DirectCast(f, frmYosanSeiriBoChk)
                    shown = c.txt会計名.Text & ":" & c.DgvEx1.Columns(11).HeaderText & ":" & Cells(c.DgvEx1, "摘要S", "節", "収入予定額S", "収入額S", "収入未済額S")
                End Sub)
            ' Only 支出 rows of 節A count, and the budget is part of the balance: 50,000 − 2,500 =
            ' 47,500, then the −5,000 budget in June gives 42,500, with the running budget 45,000.
            ' 節C and the 収入 row are left out.
            Assert.Equal("一般会計:支出額:摘要1,節A,50,000,,50,000|摘要2,節A,,2,500,47,500|" &
                         "（　４月分　計）,,50,000,2,500,|（累　計）,,50,000,2,500,47,500|" &
                         "摘要5,節A,-5,000,,42,500|（　６月分　計）,,-5,000,0,|（累　計）,,45,000,2,500,42,500", shown)
            ' SEQS is text padded to seven characters.
            Assert.Equal("      2", Scalar(local, "select SEQS from wk予算整理簿 where 摘要='摘要2'"))
        End Using
    End Sub

    <Fact>
    Public Sub Chobo_NoEntriesKeepsTheChoiceOpenAndLedgerRestartsPer節()
        Dim mdb = "", local = ""
        Using m = Start(mdb, local)
            Dim y As Integer = MenuTests.FiscalYear(4)
            Dim stays As Boolean = False
            Run(m, True, Sub(f)
                             Dim b = DirectCast(f, frmKinsenSuitoBo)
                             b.cmb会計名.Text = "旅行会計"
                             b.Button1.PerformClick()
                             ' Read before Close: a build that finds nothing leaves its form open.
                             stays = b.Visible
                             b.Close()
                         End Sub, Sub(f) Throw New Exception("no check screen expected"))
            Assert.True(stays)
            ' Exactly one message box was shown, and it is the no-data message.
            Assert.Contains("該当データはありません。", Messages.Single())
            ' 収入: balance = 予算 − 収入, restarting at each 節 (会計名コード), which also starts a new page
            科目(mdb, "一般会計", "目A", "節A", "収入")
            科目(mdb, "一般会計", "目A", "節D", "収入")
            伝票(mdb, 1, New Date(y, 4, 1), "収入予算", "一般会計", "節A", 1000, 0, 1)
            伝票(mdb, 2, New Date(y + 1, 3, 31), "収入", "一般会計", "節A", 400)
            伝票(mdb, 3, New Date(y, 4, 1), "収入予算", "一般会計", "節D", 700, 0, 1)
            Dim shown = ""
            Run(m, False, Sub(f)
                              Dim b = DirectCast(f, frmYosanSeiriBo)
                              b.cmb会計名.SelectedItem = "一般会計"
                              b.Button1.PerformClick()
                          End Sub,
                Sub(f) shown = DirectCast(f, frmYosanSeiriBoChk).DgvEx1.Columns(11).HeaderText)
            Assert.Equal("収入額", shown)
            ' 節A is page 1: budget 1,000, then 400 received on 31 March (still year y) leaves 600.
            ' 節D restarts on page 2 at 700. The month subtotal rows have an empty balance.
            Assert.Equal("1:1,000|1:|1:1,000|1:600|1:|1:600|2:700|2:|2:700", String.Join("|",
                Query(local, "select PAGE,trim(収入未済額S) from wk予算整理簿 order by SEQ").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1))))

        End Using
    End Sub

End Class


