' Tests the entry, 会計 choice, search and school-fee link screens against a database that Start
' prepares. Start logs in and runs the main menu once. It then stores the fiscal year in Y and
' inserts three 会計科目マスタ rows and two 同一通帳管理 rows for that year. Y has to be set before Enter,
' SearchData or FeeData build dates. Enter and Type drive frmShusiInput3 the way a user moves from
' box to box, while F12 presses the key without moving the focus. The tests handle dialogs through
' OnDialog and check refusals through Messages and the queued Answers.
Imports System.IO
Imports Melnezo

' 002's receipts and expenses behind the login: entry (frmShusiInput3), 会計 choice (frmShusiInput1),
' search and correction (frmShusi修正検索) and the school-fee link (frmKamokuShukei).
Public Class ShusiTests

    ''' <summary>
    ''' Set by Start. Enter, SearchData and FeeData build their dates from it, so Start has to run
    ''' first.
    ''' </summary>
    Friend Shared Y As Integer

    ''' <summary>Login globals, the menu's start-up (year 4月-3月), and the 会計/科目 masters of the year.</summary>
    Friend Shared Function Start() As String
        ' Every Exec below uses the database path that Login returns.
        Dim mdb As String = MenuTests.Login()
        Using m As New frmMainMenu
            ' Pump lets the shown menu handle its messages before it is disposed.
            m.Show() : Pump(100)
        End Using
        Y = MenuTests.FiscalYear(4)
        For Each r In {({"010001", "一般会計", "会費", "PTA会費", "収入", "01", 3, 0}), ({"010002", "一般会計", "会議費", "茶菓代", "支出", "01", 0, 0}),
                       ({"020001", "特別会計", "積立", "積立金", "収入", "02", 5, 2})}
            ' Each row gives the code, 項 (twice), 目, 節, 収支 and the passbook code. The passbook
            ' code also goes in as a number, and the code's last four characters ("0001" from
            ' "010001") fill another column. In the fee test, fee 3's payments are booked under
            ' 010001 and fee 5's under 020001.
            Exec(mdb, "insert into 会計科目マスタ values(4,?,?,?,?,?,?,'しない','',?,?,?,?,?,?)", r(0), r(1), r(1), r(2), r(3), r(4), r(5), Y, CInt(r(5)), Right(r(0), 4), r(6), r(7))
        Next
        ' Passbook codes 01 and 02 match the master rows' sixth value.
        Exec(mdb, "insert into 同一通帳管理 values('01','一般会計','しない',?)", Y)
        Exec(mdb, "insert into 同一通帳管理 values('02','特別会計','しない',?)", Y)
        WatchDialogs()
        Return mdb
    End Function

    ''' <summary>Types a date (era year of the fiscal year), a code, 摘要 and amount, going from box to box as with Tab, then F12.</summary>
    Friend Shared Sub Enter(ByVal f As frmShusiInput3, ByVal pMonth As Integer, ByVal pCode As String, ByVal pTekiyo As String, ByVal pAmount As Integer)
        ' The era year is the calendar year of the month minus 2018, so month 5 gives Y − 2018,
        ' and the day is always 10. Leaving txtコード fills txt収支, which the next line reads.
        Type(f.txt年, New Date(Y, 4, 1).AddMonths(pMonth - 4).Year - 2018, f.txt月, pMonth, f.txt日, 10, f.txtコード, pCode, f.txt摘要, pTekiyo, f.txt支払先, "山田商店")
        ' The amount goes in 収入額 for a 収入 code and in 支出額 otherwise.
        Type(If(f.txt収支.Text = "収入", f.txt収入額, f.txt支出額), pAmount)
        f.Button12.PerformClick()
    End Sub

    ''' <summary>Goes into each box in turn and types its value (leaving a box runs its checks).</summary>
    Friend Shared Sub Type(ParamArray pBoxValues() As Object)
        ' Values come in box, value pairs, so an odd count would fail at i + 1.
        For i As Integer = 0 To pBoxValues.Length - 1 Step 2
            ' Selecting first moves the focus, so the previous box is left and its checks run
            ' before this box is filled.
            pBoxValues(i).Select()
            pBoxValues(i).Text = CStr(pBoxValues(i + 1))
        Next
    End Sub

    ''' <summary>Presses F12 where the focus is.</summary>
    Friend Shared Sub F12(ByVal f As Form)
        ' Calls the form's protected OnKeyDown directly, so no box loses focus and the current
        ' box's leave checks do not run first.
        GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {New KeyEventArgs(Keys.F12)})
    End Sub

    <Fact>
    Public Sub ShusiInput3_EntersCorrectsAndDeletes()
        Dim mdb As String = Start()
        Dim opened As New List(Of String)
        ' Records each dialog the screen opens by type name and closes it at once.
        OnDialog = Sub(d)
                       opened.Add(d.GetType().Name)
                       d.Close()
                   End Sub
        Using f As New frmShusiInput3
            f.Show() : Pump(100)
            Enter(f, 5, "010001", "5月分会費", 3000)
            Enter(f, 5, "010002", "会議茶菓", 800)
            Enter(f, 6, "010002", "研修茶菓", 1200)
        End Using
        Dim t As DataTable = Query(mdb, "select SEQ,伝番,収支,項,目,節,収入額,支出額,年月日,西暦年度,支出調書,年 from 会計管理 order by SEQ")
        ' 伝番 counts separately for each 収支. The receipt is 1, the first expense is also 1, and the
        ' next expense is 2.
        Assert.Equal("1 1 収入 一般会計 会費 PTA会費 3000 0", String.Join(" ", t.Rows(0).ItemArray.Take(8)))
        Assert.Equal("2 1 支出 一般会計 会議費 茶菓代 0 800", String.Join(" ", t.Rows(1).ItemArray.Take(8)))
        Assert.Equal("3 2 支出", String.Join(" ", t.Rows(2).ItemArray.Take(3)))
        Assert.Equal(New Date(Y, 5, 10), CDate(t.Rows(0)("年月日")))
        Assert.Equal(CLng(Y), t.Rows(0)("西暦年度"))
        ' One history line per registration, so three.
        Assert.Equal(3L, Scalar(mdb, "select count(*) from 処理履歴 where 処理='収支データ入力' and 内容 like 'No: %を登録%'"))

        ' correct: the row is shown, saved, and the screen finishes through the voucher print
        Using f As New frmShusiInput3 With {.prSeq = 2}
            ' prSeq is set before Show, which loads that row into the boxes.
            f.Show() : Pump(100)
            Assert.Equal("会議茶菓", f.txt摘要.Text)
            Assert.Equal("会議費", f.lbl目.Text)
            Type(f.txt支出額, 900)
            f.Button12.PerformClick()
            ' Saving a correction opens only the voucher print screen, which OnDialog closes.
            Assert.Equal({"frmPrnChosho"}, opened)
            Assert.True(f.IsDisposed)
        End Using
        Assert.Equal(900L, Scalar(mdb, "select 支出額 from 会計管理 where SEQ=2"))
        ' The history records the changed column with its old and new amounts.
        Assert.Contains("(支出額:800 → 900)", CStr(Scalar(mdb, "select 内容 from 処理履歴 where 内容 like 'No: 2を更新%'")))

        ' a row whose code the year's master lacks: told so, and F12 keeps its heads
        Exec(mdb, "update 会計科目マスタ set 会計名コード='019999' where 会計名コード='010002'")
        Using f As New frmShusiInput3 With {.prSeq = 3}
            f.Show() : Pump(100)
            ' F12 at once, with the focus still where the loaded row left it.
            F12(f)
        End Using
        Assert.Contains(Messages, Function(m) m.Contains("コードが会計科目マスタに設定されていません"))
        ' The missing code has to be reported as such, not as an error caught in txt_Validating.
        Assert.DoesNotContain(Messages, Function(m) m.Contains("txt_Validatingでエラー"))
        Assert.Equal("支出 会議費", String.Join(" ", Query(mdb, "select 収支,目 from 会計管理 where SEQ=3").Rows(0).ItemArray))

        ' delete, after the confirmation (No keeps the row)
        Using f As New frmShusiInput3 With {.prSeq = 1}
            f.Show() : Pump(100)
            ' The first press takes the queued No.
            Answers.Enqueue(DialogResult.No)
            f.Button3.PerformClick()
            Assert.Equal(1L, Scalar(mdb, "select count(*) from 会計管理 where SEQ=1"))
            ' With the queue empty, this press deletes SEQ 1, as the count after the screen closes
            ' shows.
            f.Button3.PerformClick()
        End Using
        Assert.Equal(0L, Scalar(mdb, "select count(*) from 会計管理 where SEQ=1"))
    End Sub

    <Fact>
    Public Sub ShusiInput3_PicksCodeTekiyoAndPayee()
        Dim mdb As String = Start()
        ' One 摘要 and one payee, so those lists each hold a single row.
        Exec(mdb, "insert into 摘要マスタ values(1,'会費入金')")
        Exec(mdb, "insert into 支払先マスタ values(1,'文具店')")
        Dim listed As New List(Of Integer)
        OnDialog = Sub(d)
                       Dim s = DirectCast(d, frmSelect)
                       listed.Add(s.DgvEx1.Rows.Count)
                       ' Picks the last row of each list and confirms with Button1.
                       s.DgvEx1.CurrentCell = s.DgvEx1(0, s.DgvEx1.Rows.Count - 1)
                       s.Button1.PerformClick()
                   End Sub
        Using f As New frmShusiInput3 With {.prKaikeiKbn = "01"}
            f.Show() : Pump(100)
            For Each box In {f.txtコード, f.txt摘要, f.txt支払先}
                box.Select()
                ' Button5 opens the picker for whichever box has the focus.
                f.Button5.PerformClick()
            Next
            ' The last row of 会計 01's code list is 010002.
            Assert.Equal("010002 会費入金 文具店", f.txtコード.Text & " " & f.txt摘要.Text & " " & f.txt支払先.Text)
        End Using
        Assert.Equal({2, 1, 1}, listed)   ' codes of 会計 01 only
    End Sub

    <Fact>
    Public Sub ShusiInput3_RefusesDateOutsideYearUnknownCodeAndMissingAmount()
        Dim mdb As String = Start()
        Using f As New frmShusiInput3
            f.Show() : Pump(100)
            Type(f.txt年, Y - 2018, f.txt月, 5, f.txt日, 10, f.txtコード, "999999", f.txt摘要, "x")
            Assert.Contains(Messages, Function(m) m.Contains("コードが会計科目マスタに設定されていません"))
            Assert.Same(f.txtコード, f.ActiveControl)   ' the user stays in the code box
            Type(f.txtコード, "010001", f.txt年, Y - 2018 + 1, f.txt月, 4, f.txt摘要, "翌年度", f.txt収入額, 100)
            f.Button12.PerformClick()
            Assert.Contains(Messages, Function(m) m.Contains("日付入力が範囲外です"))
            Enter(f, 5, "010001", "", 0)
            Assert.Contains(Messages, Function(m) m.Contains("収入額または支出額、摘要は入力してください"))
            ' F12 while still in the code box, over an unknown code
            Type(f.txt摘要, "会費", f.txt収入額, 100, f.txtコード, "999999")
            F12(f)
            Type(f.txtコード, "010001")
            OnDialog = Sub(d) Assert.Fail(d.Text)   ' finishing with nothing entered prints no vouchers
            f.Button1.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
        Assert.Equal(0L, Scalar(mdb, "select count(*) from 会計管理"))
    End Sub

    <Fact>
    Public Sub ShusiInput1_Lists会計LimitedByAuth()
        Start()
        For Each auth In {"", "特別会計"}
            ' An empty mdl_Auth lists both 会計, while "特別会計" lists only that one.
            mdl_Auth = auth
            Using f As New frmShusiInput1 With {.prType = 1}
                f.Show() : Pump(100)
                Dim n As Integer = f.DgvEx1.Rows.Count
                ' Column 1 holds the name.
                f.DgvEx1.CurrentCell = f.DgvEx1(1, n - 1)   ' a click on the last name
                f.Button1.PerformClick()
                Assert.Equal(If(auth = "", 2, 1), n)
                ' Both lists end with 02 特別会計.
                Assert.Equal("02 特別会計", f.prCodeS & " " & f.prName)
            End Using
        Next
        Using f As New frmShusiInput1 With {.prType = 1}
            f.Show() : Pump(100)
            ' Button2 cancels, which leaves prName empty.
            f.Button2.PerformClick()
            Assert.Equal("", f.prName)   ' cancelled
        End Using
    End Sub

    ''' <summary>Three rows of the year (a receipt, an expense, a budget increase) and last year's receipt.</summary>
    Private Shared Function SearchData() As String
        Dim mdb As String = Start()
        Using f As New frmShusiInput3
            f.Show() : Pump(100)
            ' These two entries become SEQ 1 and SEQ 2.
            Enter(f, 5, "010001", "5月分会費", 3000)
            Enter(f, 6, "010002", "会議茶菓", 800)
        End Using
        ' SEQ, 摘要, 予算額, 収入額, 予算取込フラグ, 収支, date
        For Each r In {({3, "補正", 5000, 0, 0, "収入予算", New Date(Y, 7, 1)}), ({4, "当初予算額", 9000, 0, 1, "収入予算", New Date(Y, 4, 1)}),
                       ({5, "前年度", 0, 700, 0, "収入", New Date(Y - 1, 5, 10)})}
            ' Months before April belong to the previous fiscal year. 5/10 of Y − 1 is in fiscal
            ' year Y − 1, so SEQ 5 falls outside this year's list.
            Dim d As Date = r(6), fy As Integer = If(d.Month < 4, d.Year - 1, d.Year)
            ' 年 and 年度 are stored as era years (the calendar and fiscal year minus 2018), and the
            ' date is passed as text.
            Exec(mdb, "insert into 会計管理(SEQ,摘要,予算額,収入額,予算取込フラグ,収支,年月日,年,月,日,年度,西暦年度,会計名コード,支払先,支出額,項,目,節,元号) values(?,?,?,?,?,?,?,?,?,?,?,?,'010001','',0,'一般会計','会費','PTA会費','令和')",
                 r(0), r(1), r(2), r(3), r(4), r(5), d.ToString("yyyy-MM-dd HH:mm:ss"), d.Year - 2018, d.Month, d.Day, fy - 2018, fy)
        Next
        Return mdb
    End Function

    <Fact>
    Public Sub Search_FiltersAndTotals()
        SearchData()
        Using f As New frmShusi修正検索
            f.Show() : Pump(100)
            ' SEQ 5, from last year, is left out.
            Assert.Equal(4, f.DgvEx1.Rows.Count)   ' the year's rows only
            Dim count = Function(c As CheckBox, box As Control, text As String) As Integer
                            ' Button2 clears the conditions before each search, so each count uses
                            ' one condition alone.
                            f.Button2.PerformClick()
                            c.Checked = True : box.Text = text
                            f.Button12.PerformClick()
                            Return f.DgvEx1.Rows.Count
                        End Function
            Assert.Equal(0, count(f.chk会計名, f.txt会計名, "特別会計"))
            Assert.Equal(1, count(f.chk費目cd, f.txt費目CD, "010002"))
            ' "3,000" with its comma matches the 3000 receipt.
            Assert.Equal(1, count(f.chk金額sy, f.txt収入額, "3,000"))
            ' 5000 matches 補正; 当初予算額 holds 9000.
            Assert.Equal(1, count(f.chk金額yo, f.txt予算額, "5000"))
            Assert.Equal(1, count(f.chk摘要, f.txt摘要, "茶菓"))
            ' Only the two entered rows have a payee; the inserted rows have ''.
            Assert.Equal(2, count(f.chk支払先, f.txt支払先, "山田"))
            Assert.Equal(1, count(f.chk収支, f.cmb収支, "支出"))
            f.Button2.PerformClick()
            f.chk日付.Checked = True
            f.txt年S.Text = CStr(Y - 2018) : f.txt月S.Text = "6" : f.txt日S.Text = "1"
            f.txt年E.Text = CStr(Y - 2018) : f.txt月E.Text = "7" : f.txt日E.Text = "1"
            ' The range 6/1 to 7/1 keeps the 6/10 expense and the 7/1 increase, so the end date is
            ' included.
            f.Button12.PerformClick()
            Assert.Equal(2, f.DgvEx1.Rows.Count)
            f.Button11.PerformClick()
            ' Over those two rows, receipts total 0 (the increase has 収入額 0) and expenses total
            ' 800.
            Assert.Contains(Messages, Function(m) m.Contains("収入額合計 : 0") AndAlso m.Contains("支出額合計 : 800"))
            f.txt月E.Text = "13"   ' no such date: the year's rows
            f.Button12.PerformClick()
            Assert.Equal(4, f.DgvEx1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Search_OpensRowForCorrectionAndPrintsListedVouchers()
        SearchData()
        Dim opened As New List(Of String)
        OnDialog = Sub(d)
                       If TypeOf d Is frmShusiInput3 Then opened.Add("input3 " & DirectCast(d, frmShusiInput3).txt摘要.Text)
                       If TypeOf d Is frmYosanZogenInput Then opened.Add("zogen " & DirectCast(d, frmYosanZogenInput).txt摘要.Text)
                       If TypeOf d Is frmPrnChosho Then opened.Add("print " & String.Join(",", DirectCast(d, frmPrnChosho).prSeqDV.Cast(Of DataRowView).Select(Function(r) r("SEQ"))))
                       d.Close()
                   End Sub
        Using f As New frmShusi修正検索
            f.Show() : Pump(100)
            For Each row In {0, 1, 2, 3}   ' SEQ 4 (initial budget), 3 (increase), 2, 1
                f.DgvEx1.CurrentCell = f.DgvEx1(0, row)
                ' Button7 opens the selected row for correction.
                f.Button7.PerformClick()
            Next
            Assert.Contains(Messages, Function(m) m.Contains("予算入力で修正してください"))
            ' SEQ 4 gives only the message, SEQ 3 opens the budget change screen, and SEQ 2 and
            ' SEQ 1 open the entry screen.
            Assert.Equal({"zogen 補正", "input3 会議茶菓", "input3 5月分会費"}, opened)
            opened.Clear()
            ' With the 収支 filter on its second item, Button9 hands the print screen only SEQ 1.
            f.chk収支.Checked = True : f.cmb収支.SelectedIndex = 1
            f.Button9.PerformClick()
            Assert.Equal({"print 1"}, opened)
            ' a user whose 権限 is another 会計 may not open the rows
            mdl_Auth = "特別会計"
            f.DgvEx1.CurrentCell = f.DgvEx1(0, 0)
            ' Button7 is disabled once 権限 names another 会計.
            Assert.False(f.Button7.Enabled)
        End Using
    End Sub

    ''' <summary>001's database with two payments of fee 3 and one of fee 5 (grade 2) on 5/10, and NouFolder.txt naming its folder.</summary>
    Private Shared Function FeeData() As String
        Dim dir As String = NewFolder()
        ' Builds 001's database from its SQL script in a new folder.
        Dim nou As String = CreateDb("001_SpNounyukin/db/納入金管理DATA2.sql", Path.Combine(dir, "納入金管理DATA2.mdb"))
        ' Pupil 1 is in grade 1, and pupils 2 and 3 are in grade 2.
        Exec(nou, "insert into 生徒台帳(SSEQ,学年) values(1,1),(2,2),(3,2)")
        Dim d As String = New Date(Y, 5, 10).ToString("yyyy-MM-dd HH:mm:ss")
        ' Each array is NKSEQ, SSEQ, fee code and amount, all 5月分 and paid on 5/10. Payment 4 is 9
        ' of fee 5, paid by the grade-1 pupil.
        For Each p In {({1, 1, 3, 1500}), ({2, 2, 3, 1500}), ({3, 3, 5, 2000}), ({4, 1, 5, 9})}
            Exec(nou, "insert into 入金(NKSEQ,入金日,SSEQ,費目CD,月分,金額) values(?,?,?,?,5,?)", p(0), d, p(1), p(2), p(3))
        Next
        ' A 6月分 payment made on 6/10, outside the 5/10 extraction.
        Exec(nou, "insert into 入金(NKSEQ,入金日,SSEQ,費目CD,月分,金額) values(9,?,1,3,6,700)", New Date(Y, 6, 10).ToString("yyyy-MM-dd HH:mm:ss"))
        ' Writes the folder with Windows separators and a line break, in shift_jis. The tests
        ' delete the file in Finally.
        File.WriteAllText(Path.Combine(Application.StartupPath, "NouFolder.txt"), dir.Replace("/", "\") & vbCrLf, Text.Encoding.GetEncoding("shift_jis"))
        Return nou
    End Function

    <Fact>
    Public Sub KamokuShukei_RegistersOneDaysFeesAsReceipts()
        Dim mdb As String = Start()
        Using f As New frmShusiInput3
            f.Show() : Pump(100)
            ' This manual receipt takes 伝番 1 in 一般会計.
            Enter(f, 5, "010001", "手入力", 100)
        End Using
        FeeData()
        Try
            For Each pass In {1, 2}   ' the second registration replaces the first
                Using f As New frmKamokuShukei
                    f.Show() : Pump(100)
                    f.txt年.Text = CStr(Y - 2018) : f.txt月.Text = "5" : f.txt日.Text = "10"
                    ' Button5 extracts the day's payments: two rows, one for each code.
                    f.Button5.PerformClick()
                    Assert.Equal(2, f.DgvEx1.Rows.Count)
                    ' Button12 registers the extracted rows.
                    f.Button12.PerformClick()
                End Using
            Next
        Finally
            File.Delete(Path.Combine(Application.StartupPath, "NouFolder.txt"))
        End Try
        Assert.Contains(Messages, Function(m) m.Contains("登録処理が終了しました"))
        ' The linked rows are those whose 同一通帳管理 is '連動'.
        Dim t As DataTable = Query(mdb, "select 会計名コード,摘要,収入額,収支,項,節,伝番,年月日,西暦年度 from 会計管理 where 同一通帳管理='連動' order by 会計名コード")
        Assert.Equal(2, t.Rows.Count)
        ' The two fee-3 payments, 1,500 + 1,500, give 3,000 from 2 people. 伝番 2 follows the manual
        ' entry.
        Assert.Equal("010001 5月分 2名 3000 収入 一般会計 PTA会費 2", String.Join(" ", t.Rows(0).ItemArray.Take(7)))
        ' Only the grade-2 payment of fee 5 (2,000) counts, not the grade-1 payment of 9. 特別会計 had
        ' no earlier entry, so its 伝番 is 1.
        Assert.Equal("020001 5月分 1名 2000 収入 特別会計 積立金 1", String.Join(" ", t.Rows(1).ItemArray.Take(7)))
        Assert.Equal(New Date(Y, 5, 10), CDate(t.Rows(0)("年月日")))
    End Sub

    <Fact>
    Public Sub KamokuShukei_RefusesBadDateDateOutsideYearAndNothingExtracted()
        Start()
        FeeData()
        Try
            Using f As New frmKamokuShukei
                f.Show() : Pump(100)
                ' Button12 before any extraction is refused.
                f.Button12.PerformClick()
                Assert.Contains(Messages, Function(m) m.Contains("入金日を指定し、データ抽出をしてください"))
                ' Month 13 makes no date.
                f.txt年.Text = CStr(Y - 2018) : f.txt月.Text = "13" : f.txt日.Text = "1"
                f.Button5.PerformClick()
                Assert.Contains(Messages, Function(m) m.Contains("日付が正しくありません"))
                f.txt年.Text = "8" : f.txt月.Text = "2" : f.txt日.Text = "29"   ' 2026 has no 29 February (2008 had)
                f.Button5.PerformClick()
                Assert.Equal(2, Messages.Where(Function(m) m.Contains("日付が正しくありません")).Count())
                ' The day is still 29, so this is 4/29 of the next fiscal year.
                f.txt年.Text = CStr(Y - 2018 + 1) : f.txt月.Text = "4"
                f.Button5.PerformClick()
                Assert.Contains(Messages, Function(m) m.Contains("年度が間違っています"))
                ' 7/29 of this year has no payments.
                f.txt年.Text = CStr(Y - 2018) : f.txt月.Text = "7"
                f.Button5.PerformClick()
                Assert.Contains(Messages, Function(m) m.Contains("データがありません"))
            End Using
        Finally
            File.Delete(Path.Combine(Application.StartupPath, "NouFolder.txt"))
        End Try
    End Sub

End Class
