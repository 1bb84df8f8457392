' Drives the print screens from the main menu and checks what each preview shows. Print presses a
' menu button and passes WatchDialogs a handler that sorts the forms it receives. A frmPrn screen
' gets the test's fill action, which sets its boxes and presses its print button. Each preview is
' snapshotted and then closed. Any other dialog goes to the optional other handler or to its
' accept button. A snapshot holds the preview's page count and the rows of a local work-db query
' or of a DataTable field of the screen, and Seed builds the 一般会計 fixture that most tests compare
' against.
Imports System.IO
Imports System.Drawing.Printing
Imports Melnezo

' 002's print screens from the main menu: each builds its local work table and shows a print preview.
Public Class PrintTests

    ''' <summary>
    ''' Clicks menu entry pButton; fill sets up the print screen and clicks its print button. For each
    ''' preview shown, the result holds "pages:" (the pages it shows) and the rows of pSnap (a query of the local work db, or the
    ''' name of the screen's own table of what it prints).
    ''' </summary>
    Friend Shared Function Print(ByVal m As frmMainMenu, ByVal pButton As Integer, ByVal pSnap As String, ByVal fill As Action(Of Form),
                                 Optional ByVal other As Action(Of Form) = Nothing) As List(Of String)
        ' Gets one entry per preview, in the order the previews appear. It stays empty when the
        ' screen refuses to print, which is what the refusal tests check.
        Dim shown As New List(Of String)
        ' The handler sets this when the frmPrn screen appears. Snap reads pSnap's field from it,
        ' so it has to be set before any preview shows, which the screen-first order of opening
        ' ensures.
        Dim screen As Form = Nothing
        ' Snapshot routine for a visible preview. It closes the preview itself, so the screen's
        ' print call can go on.
        Dim Snap = Sub(pv As Form)
                       Pump(500)
                       ' A pSnap that starts with "select" is run against kaikeiMdbLocal.
                       ' Otherwise pSnap names a non-public instance field of the screen that
                       ' holds a DataTable. Each row becomes its values, with DBNull turned into
                       ' "", trimmed and joined by commas, and the rows are joined by "|". For
                       ' example, the row (一般会計, 摘要2, "3,000", "13,000") gives
                       ' "一般会計,摘要2,3,000,13,000".
                       shown.Add("pages:" & PreviewPages(pv) & " " & String.Join("|", If(pSnap.StartsWith("select"), Query(kaikeiMdbLocal, pSnap), DirectCast(screen.GetType().GetField(pSnap, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), DataTable)).Rows.Cast(Of DataRow).Select(
                                 Function(r) String.Join(",", r.ItemArray.Select(Function(v) CStr(If(IsDBNull(v), "", v)).Trim)))))
                       pv.Close()

                   End Sub

        WatchDialogs(Sub(f)
                         ' Screens are recognised by the frmPrn prefix of their type name, so the
                         ' preview and other dialogs fall through to the later branches.
                         If f.GetType().Name.StartsWith("frmPrn") Then
                             screen = f
                             ' the screen may show its one preview more than once
                             Dim pv As PrintPreviewDialog = f.GetType().GetProperty("PrintPreviewDialog1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                             AddHandler pv.VisibleChanged, Sub()
                                                               ' The handler ignores hiding, so each showing gives
                                                               ' one snapshot. BeginInvoke delays the snapshot
                                                               ' until the preview has finished showing, instead of
                                                               ' reading it inside VisibleChanged.
                                                               If pv.Visible Then pv.BeginInvoke(Sub() Snap(pv))
                                                           End Sub
                             ' Delayed so that fill runs after the screen has finished opening.
                             ' Closing the screen afterwards ends it once its previews are done.
                             f.BeginInvoke(Sub()
                                               fill(f)
                                               f.Close()
                                           End Sub)
                         ElseIf TypeOf f Is PrintPreviewDialog Then
                         ElseIf other IsNot Nothing Then
                             ' Takes extra dialogs a screen opens itself, such as frmKessanBiko in
                             ' the 決算書 test.
                             other(f)
                         Else
                             f.AcceptButton.PerformClick() ' OK in the printer dialog
                         End If
                     End Sub)
        ' A menu button is found by its name "Button" plus the number; 7, for example, gives
        ' Button7, which opens frmPrnNikkei below.
        DirectCast(m.Controls("Button" & pButton), Button).PerformClick()
        Return shown
    End Function

    <Fact>
    Public Sub 日計表_PrintsReceiptsThenPaymentsOfOneDay()
        Dim mdb = "", local = ""
        Using m = ChoboTests.Start(mdb, local)
            Dim y As Integer = MenuTests.FiscalYear(4)
            ' The printed day. The April receipt is not listed on it and only feeds the opening
            ' balance.
            Dim d As New Date(y, 6, 10)
            Exec(mdb, "insert into 書式決裁者マスタ values(5,'校長','教頭','事務長','','','','')")
            Exec(mdb, "insert into 書式決裁者マスタ values(6,'校長','教頭','会計','','','','')")
            ' The 10,000 received earlier carries into the 6/10 balance: 10,000 + 3,000 = 13,000
            ' in the first snapshot.
            ChoboTests.伝票(mdb, 1, New Date(y, 4, 10), "収入", "一般会計", "節A", 10000)
            ChoboTests.伝票(mdb, 2, d, "収入", "一般会計", "節A", 3000)
            ChoboTests.伝票(mdb, 3, d, "支出", "特別会計", "節B", 1200)
            ChoboTests.伝票(mdb, 4, d, "支出", "旅行会計", "節B", 700)
            ' Prints one date's 日計表 and returns both snapshots. The year box takes the era year, y
            ' − 2018.
            Dim day = Function(pDay As String) Print(m, 7, "select 項,摘要S,支出額S,通帳残額S from wk日計表 order by SEQ",
                              Sub(f)
                                  Dim p = DirectCast(f, frmPrnNikkei)
                                  p.txt年.Text = CStr(y - 2018)
                                  p.txt月.Text = "6"
                                  p.txt日.Text = pDay
                                  p.Button1.PerformClick()
                              End Sub)
            Assert.Equal({"pages:1 一般会計,摘要2,3,000,13,000|,小　計,3,000,0|,合　計,3,000,0",
                          "pages:1 特別会計,摘要3,1,200,11,800|,小　計,1,200,0|旅行会計,摘要4,700,-700|,小　計,700,0|,合　計,1,900,0"}, day("10"))
            ' 項 with no 同一通帳管理 row each stay together under their own subtotal
            ChoboTests.伝票(mdb, 5, d.AddDays(1), "支出", "会計X", "節B", 100)
            ChoboTests.伝票(mdb, 6, d.AddDays(1), "支出", "会計Y", "節B", 200)
            ' SEQ 7 comes after 会計Y's SEQ 6 yet prints with 会計X: its subtotal is 100 + 300 = 400,
            ' and the day's total is 600.
            ChoboTests.伝票(mdb, 7, d.AddDays(1), "支出", "会計X", "節B", 300)
            Assert.Equal({"pages:1 会計X,摘要5,100,0|会計X,摘要7,300,0|,小　計,400,0|会計Y,摘要6,200,0|,小　計,200,0|,合　計,600,0"}, day("11"))
        End Using
    End Sub

    ''' <summary>一般会計: 節A income, 節B and 節C (目B) expense, with their budgets, a receipt, payments and a budget increase.</summary>
    Friend Shared Function Seed(ByRef mdb As String, ByRef local As String) As frmMainMenu
        ' The returned menu belongs to the caller, which disposes it in a Using block.
        Dim m = ChoboTests.Start(mdb, local)
        Dim y As Integer = MenuTests.FiscalYear(4)
        ChoboTests.科目(mdb, "一般会計", "目A", "節A", "収入")
        ChoboTests.科目(mdb, "一般会計", "目A", "節B", "支出")
        ChoboTests.科目(mdb, "一般会計", "目B", "節C", "支出")
        ' Initial budgets dated 4/1: 100,000 of income for 節A, and 60,000 and 40,000 of expense
        ' for 節B and 節C.
        ChoboTests.伝票(mdb, 1, New Date(y, 4, 1), "収入予算", "一般会計", "節A", 100000, 0, 1)
        ChoboTests.伝票(mdb, 2, New Date(y, 4, 1), "支出予算", "一般会計", "節B", 60000, 0, 1)
        ChoboTests.伝票(mdb, 3, New Date(y, 4, 1), "支出予算", "一般会計", "節C", 40000, 0, 1, "目B")
        ChoboTests.伝票(mdb, 4, New Date(y, 4, 10), "収入", "一般会計", "節A", 100000, 1)
        ChoboTests.伝票(mdb, 5, New Date(y, 5, 20), "支出", "一般会計", "節B", 12000, 1)
        ChoboTests.伝票(mdb, 6, New Date(y, 6, 10), "支出", "一般会計", "節C", 3000, 2, 0, "目B")
        ' This 5,000 for 節B is the budget increase. 予算書 leaves it out (節B stays 60,000), while
        ' 予算整理簿 and 決算書 add it (65,000).
        ChoboTests.伝票(mdb, 7, New Date(y, 7, 1), "支出予算", "一般会計", "節B", 5000)
        Return m
    End Function

    <Fact>
    Public Sub 金銭出納簿_PrintsTheCashBookWith伝No()
        Dim mdb = "", local = ""
        Using m = Seed(mdb, local)
            Dim shown = Print(m, 8, "select PAGE,目,摘要S,収入額S,支出額S,通帳残額S from wk金銭出納簿 order by SEQ",
                              Sub(f)
                                  Dim p = DirectCast(f, frmPrnKinsenSito)
                                  p.cmb会計名.SelectedItem = "一般会計"
                                  p.Chk伝No.Checked = True
                                  p.Button1.PerformClick()
                              End Sub)
            Assert.Equal({"pages:1 1,目A001,摘要4,100,000,,100,000|1,,４月分　計,100,000,0,|1,,累　計,100,000,0,100,000|" &
                          "1,目A001,摘要5,,12,000,88,000|1,,５月分　計,0,12,000,|1,,累　計,100,000,12,000,88,000|" &
                          "1,目B002,摘要6,,3,000,85,000|1,,６月分　計,0,3,000,|1,,累　計,100,000,15,000,85,000"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub 予算整理簿_PrintsOnePagePer節()
        Dim mdb = "", local = ""
        Using m = Seed(mdb, local)
            Dim shown = Print(m, 9, "select PAGE,節,摘要S,収入予定額S,収入額S,収入未済額S,SEQS from wk予算整理簿 order by SEQ",
                              Sub(f)
                                  Dim p = DirectCast(f, frmPrnYosanSeiri)
                                  p.cmb収支.SelectedItem = "支出"
                                  p.cmb会計名.SelectedItem = "一般会計"
                                  p.Button1.PerformClick()
                              End Sub)
            ' One page per expense 節. For 節B, 60,000 plus the July 5,000 gives 65,000, and less
            ' the 12,000 paid leaves 53,000. For 節C, 40,000 less 3,000 leaves 37,000.
            Assert.Equal({"pages:2 1,節B,摘要2,60,000,,60,000,|1,,４月分　計,60,000,0,,|1,,累　計,60,000,0,60,000,|" &
                          "1,節B,摘要5,,12,000,48,000,1|1,,５月分　計,0,12,000,,|1,,累　計,60,000,12,000,48,000,|" &
                          "1,節B,摘要7,5,000,,53,000,1|1,,７月分　計,5,000,0,,|1,,累　計,65,000,12,000,53,000,|" &
                          "2,節C,摘要3,40,000,,40,000,|2,,４月分　計,40,000,0,,|2,,累　計,40,000,0,40,000,|" &
                          "2,節C,摘要6,,3,000,37,000,2|2,,６月分　計,0,3,000,,|2,,累　計,40,000,3,000,37,000,"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub 予算書_PrintsTheInitialBudgetBy目And節()
        Dim mdb = "", local = ""
        Using m = Seed(mdb, local)
            Dim shown = Print(m, 10, "select PAGE,目,節,摘要S,予算額S,前年度予算額S,比較増減S from wk予算書 order by SEQ",
                              Sub(f)
                                  Dim p = DirectCast(f, frmPrnYosansho)
                                  p.cmb会計名.SelectedItem = "一般会計"
                                  p.Button1.PerformClick()
                              End Sub)
            ' The income table (目A 100,000) comes before the expense table, where 目A's 60,000 and
            ' 目B's 40,000 make the 100,000 total. 前年度 is 0 because no earlier year is seeded.
            Assert.Equal({"pages:1 1,,目A,支払先,100,000,0,0|1,,合　計,,100,000,0,0|1,,目A,,60,000,0,0|1,目A,節B,支払先,60,000,0,0|" &
                          "1,,目B,,40,000,0,0|1,目B,節C,支払先,40,000,0,0|1,,合　計,,100,000,0,0"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub 決算書_PrintsTheRemarkEnteredFor節()
        Dim mdb = "", local = ""
        Using m = Seed(mdb, local)
            Dim shown = Print(m, 11, "select PAGE,目,節,摘要S,当初予算S,増減予算S,現予算額S,収支額S,過不足S from wk決算書 order by SEQ",
                              Sub(f)
                                  Dim p = DirectCast(f, frmPrnKessansho)
                                  p.cmb会計名.SelectedItem = "一般会計"
                                  p.rdo決算書.Checked = True
                                  p.Button1.PerformClick()
                              End Sub,
                              Sub(f)
                                  ' The remark screen is opened by the print screen, so it reaches
                                  ' Print's other handler and not the fill.
                                  Dim b = DirectCast(f, frmKessanBiko)
                                  ' typed past its 32 bytes: cut to them
                                  MasterTests.Type(b.DgvEx2, 0, 2, "備品を購入した代金の一部を支払った分")
                                  b.Button12.PerformClick()

                              End Sub)
            ' 節B shows 60,000 + 5,000 = 65,000 as its current budget, 12,000 spent and 53,000
            ' left; the totals are 105,000, 15,000 and 90,000. The remark keeps its first 16
            ' full-width characters, which are its 32 bytes.
            Assert.Equal({"pages:1 1,,目A,,100,000,0,100,000,100,000,0|1,目A,節A,,100,000,0,100,000,100,000,0|1,,合　計,,100,000,0,100,000,100,000,0|" &
                          "1,,目A,,60,000,5,000,65,000,12,000,53,000|1,目A,節B,備品を購入した代金の一部を支払っ,60,000,5,000,65,000,12,000,53,000|" &
                          "1,,目B,,40,000,0,40,000,3,000,37,000|1,目B,節C,,40,000,0,40,000,3,000,37,000|1,,合　計,,100,000,5,000,105,000,15,000,90,000"}, shown)
            ' The work table keys the remark by the 節 name, held in its 会計名 column.
            Assert.Equal("備品を購入した代金の一部を支払っ", Scalar(mdb, "select 備考 from wk決算書備考 where 会計名='節B'"))
            ' 30 income 節 run onto page 2, where the expense table follows them
            For k = 10 To 39
                ' Adds 節10 to 節39 as income 節 with no entries.
                ChoboTests.科目(mdb, "一般会計", "目A", "節" & k, "収入")
            Next
            Dim page2 As Drawing.Bitmap = Nothing
            ' Grouping by the comparison SEQ<100000 gives two counts of page-2 rows: one for SEQ
            ' below 100000 and one for the rest.
            shown = Print(m, 11, "select count(*) from wk決算書 where PAGE=2 group by SEQ<100000",
                          Sub(f)
                              Dim p = DirectCast(f, frmPrnKessansho)
                              p.cmb会計名.SelectedItem = "一般会計"
                              p.Button1.PerformClick()
                              ' A PreviewPrintController draws each page into an image, so page 2
                              ' can be read as a bitmap. This print runs after the preview from
                              ' Button1 has been snapshotted and closed.
                              Dim pc As New PreviewPrintController
                              p.PrintDocument1.PrintController = pc
                              p.PrintDocument1.Print()
                              ' Index 1 is the second page.
                              page2 = pc.GetPreviewPageInfo()(1).Image
                          End Sub)
            ' Two pages, and page 2 holds 5 rows in one group and 4 in the other.
            Assert.Equal({"pages:2 5|4"}, shown)
            ' the expense table stands below them: two runs of ink down the left rule (10 mm) below the 40 mm of heading
            Dim mm As Single = Drawing.Graphics.FromImage(page2).DpiX / 25.4, x As Integer = 10 * mm, top As Integer = 40 * mm
            ' A row counts as inked when any of the pixels at x − 1, x or x + 1 is darker than
            ' half brightness, which allows the rule to sit one pixel off.
            Dim ink = Function(r As Integer) Enumerable.Range(x - 1, 3).Any(Function(c) page2.GetPixel(c, r).GetBrightness() < 0.5)
            ' Counts the rows where ink begins after an uninked row. Two starts mean two separate
            ' runs of the left rule below the heading, one for each table.
            Assert.Equal(2, Enumerable.Range(top, page2.Height - top).Count(Function(r) ink(r) AndAlso Not ink(r - 1)))
        End Using
    End Sub

    <Fact>
    Public Sub 月別支出_PrintsPaymentsInTheirMonthColumns()
        Dim mdb = "", local = ""
        Using m = Seed(mdb, local)
            ' The month columns read here are 1, 5, 6 and 0, then the total and the remaining
            ' budget.
            Dim shown = Print(m, 12, "select 節,支出額1S,支出額5S,支出額6S,支出額0S,支出額合計S,予算残額S,摘要S from wk月別支出 order by SEQ",
                              Sub(f)
                                  Dim p = DirectCast(f, frmPrnTukibetuSishutu)
                                  p.cmb会計名.SelectedItem = "一般会計"
                                  p.Button1.PerformClick()
                              End Sub)
            ' 節B's 12,000 sits in the 5 column and 節C's 3,000 in the 6 column. The remaining
            ' budgets are 65,000 − 12,000 = 53,000 and 40,000 − 3,000 = 37,000.
            Assert.Equal({"pages:1 節B,,12,000,,,12,000,53,000,|節C,,,3,000,,3,000,37,000,|合計,,12,000,3,000,,15,000,90,000,計"}, shown)
            ' 同一通帳１ also holds 特別会計, whose 目A has a 節 too: each 項 closes its own 目A
            ChoboTests.科目(mdb, "特別会計", "目A", "節D", "支出")
            ' 700 is paid against 節D, which has no budget, so its remaining budget is −700.
            ChoboTests.伝票(mdb, 8, New Date(MenuTests.FiscalYear(4), 5, 1), "支出", "特別会計", "節D", 700)
            shown = Print(m, 12, "select 項,節,支出額合計S,予算残額S from wk月別支出 order by SEQ",
                          Sub(f)
                              Dim p = DirectCast(f, frmPrnTukibetuSishutu)
                              p.cmb会計名.SelectedItem = "同一通帳１"
                              ' chk目計印字 adds a (目)計 line after each 目's 節.
                              p.chk目計印字.Checked = True
                              p.Button1.PerformClick()
                          End Sub)
            Assert.Equal({"pages:2 一般会計,節B,12,000,53,000|一般会計,(目)計,12,000,53,000|一般会計,節C,3,000,37,000|一般会計,(目)計,3,000,37,000|一般会計,合計,15,000,90,000|" &
                          "特別会計,節D,700,-700|特別会計,(目)計,700,-700|特別会計,合計,700,-700"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub 残額_PrintsTheBalanceOfEach会計()
        Dim mdb = "", local = ""
        Using m = Seed(mdb, local)
            ' DtPrn is the screen's own DataTable field, read through reflection instead of a
            ' query.
            Dim shown = Print(m, 13, "DtPrn",
                              Sub(f)
                                  Dim p = DirectCast(f, frmPrnZandaka)
                                  p.Button1.PerformClick()
                              End Sub)
            ' One row for 一般会計: 100,000 received, 12,000 + 3,000 = 15,000 paid and 85,000 left.
            ' The values are unformatted.
            Assert.Equal({"pages:1 1,一般会計,100000,15000,85000"}, shown)
            ' 25 rows fill one page: the preview's print button prints that page alone
            For k = 1 To 24
                ' Adds 24 more 会計, each with one receipt of k, so with 一般会計 there are 25 rows.
                ChoboTests.伝票(mdb, 10 + k, New Date(MenuTests.FiscalYear(4), 8, 1), "収入", "会計" & k, "節A", k)
            Next
            Dim printed As Integer = 0
            shown = Print(m, 13, "DtPrn",
                          Sub(f)
                              Dim p = DirectCast(f, frmPrnZandaka), pv = p.PrintPreviewDialog1
                              ' Reset on each BeginPrint, so only the pages of the last print job
                              ' are counted and not those drawn for the preview.
                              AddHandler p.PrintDocument1.BeginPrint, Sub() printed = 0
                              AddHandler p.PrintDocument1.PrintPage, Sub() printed += 1
                              ' once the preview has drawn its page, the user presses its print button
                              Dim press As Action = Sub()
                                                        Pump(200)
                                                        ' The preview's toolbar. Its first button is taken
                                                        ' as the print button.
                                                        Dim tb = pv.Controls.OfType(Of ToolBar)().First()
                                                        ' Calls ToolBar's protected OnButtonClick through
                                                        ' reflection, as a click on that button would.
                                                        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
                                                    End Sub
                              ' Delayed until the preview has shown. Print's own handler snapshots
                              ' the same showing.
                              AddHandler pv.VisibleChanged, Sub() If pv.Visible Then pv.BeginInvoke(press)
                              p.Button1.PerformClick()
                          End Sub)
            ' Single fails unless exactly one preview appeared.
            Assert.StartsWith("pages:1 ", shown.Single())
            ' Exactly one page went to the printer in the job started from the preview.
            Assert.Equal(1, printed)
        End Using
    End Sub

    <Fact>
    Public Sub Prints_RefuseABadDateOrNothingToPrint()
        Dim mdb = "", local = ""
        Using m = Seed(mdb, local)
            Dim y As Integer = MenuTests.FiscalYear(4)
            For Each d In {"2/30", "3/31"} ' not a date; the day before the year
                ' The query "select 1" is never run: the screen refuses before any preview opens,
                ' so nothing is snapshotted.
                Dim shown = Print(m, 7, "select 1", Sub(f)
                                                        Dim p = DirectCast(f, frmPrnNikkei)
                                                        ' Both dates use the era year, y − 2018.
                                                        p.txt年.Text = CStr(y - 2018)
                                                        p.txt月.Text = d.Split("/"c)(0)
                                                        p.txt日.Text = d.Split("/"c)(1)
                                                        p.Button1.PerformClick()
                                                    End Sub)
                Assert.Empty(shown)
                ' Single fails unless the refusal left exactly one message.
                Assert.Contains(If(d = "2/30", "日付が正しくありません", "年度が間違っています。"), Messages.Single())
            Next
            For Each k In {"旅行会計:1", "一般会計:2"} ' no entries; a start page past the last one
                Dim shown = Print(m, 8, "select 1", Sub(f)
                                                        Dim p = DirectCast(f, frmPrnKinsenSito)
                                                        p.cmb会計名.SelectedItem = k.Split(":"c)(0)
                                                        ' txtPage is the page to start from. 2 is past
                                                        ' 一般会計's single page of entries.
                                                        p.txtPage.Text = k.Split(":"c)(1)
                                                        p.Button1.PerformClick()
                                                    End Sub)
                Assert.Empty(shown)
                Assert.Contains("印刷するデータはありません。", Messages.Single())
            Next
        End Using
    End Sub

End Class

