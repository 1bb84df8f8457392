Imports SpNounyukin

''' <summary>
''' A school of three students in the start's year: 山田一郎 (1-1-1, eldest) and his sister 山田花子
''' (3-2-5) on one account, and 佐藤次郎 (2-1-2, cash). Two fee items, 教材費 1000 and PTA会費 300 a
''' month, planned for each of them; the 区分=2 plan (after exemptions) halves 教材費.
''' </summary>
Friend Module NyukinData
    ''' <summary>
    ''' Db and Y are shared by every helper and test below, and each Make overwrites them.
    ''' </summary>
    Public Db As String
    Public Y As Integer

    ''' <summary>Makes the database, runs the start's set-up as frmログイン does, and fills the data.</summary>
    Public Sub Make(Optional ByVal pKozaShukei As Integer = 0)
        Dim d As String = TestEnv.NewFolder()
        ' The database is built from the SQL script in a fresh folder. AccdbPath and mdl_conn then
        ' point the program at that folder and database.
        Db = TestEnv.CreateDb("001_SpNounyukin/db/納入金管理DATA2.sql", IO.Path.Combine(d, "納入金管理DATA2.mdb"))
        Module1.AccdbPath = d
        Module1.mdl_conn = TestEnv.Jet(Db)
        ' Y copies the year this set-up leaves in mdl_西暦年度, so every seeded row belongs to the
        ' year the screens use.
        frmログイン.sub初期設定()
        Y = Module1.mdl_西暦年度
        ' 出力先フォルダ_01 gets the test folder, and 口座集計 gets pKozaShukei: 0 by default, 1 where the
        ' unpaid check should group by guardian.
        TestEnv.Exec(Db, "insert into 基本情報 (KSEQ,学校名称,代表者名,PTA,金融機関CD_01,支店CD_01,企業CD_01,口座番号_01,口座名義名_01,預金種目_01,引落手数料_01,出力先フォルダ_01,最高学年,口座集計) values (1,'第一小学校','校長 一','会長 二','0001','001','1234567890','7654321','ﾀﾞｲｲﾁｼｮｳｶﾞｯｺｳ','1',10,?,6,?)", d, pKozaShukei)
        TestEnv.Exec(Db, "insert into 金融機関 values (1,'0001','みずほ銀行','ﾐｽﾞﾎ','001','本店','ﾎﾝﾃﾝ','みずほ銀行 本店'),(2,'0005','三菱銀行','ﾐﾂﾋﾞｼ','002','渋谷','ｼﾌﾞﾔ','三菱銀行 渋谷')")
        TestEnv.Exec(Db, "insert into 地区 values (1,'東地区')")
        TestEnv.Exec(Db, "insert into メッセージ (MCD,Txt表題,TableMsg,TableBiko,Txt連絡先) values (1,'口座振替のお知らせ','再振替します','','事務室'),(2,'督促状','お納めください','','事務室')")
        ' Students 1 and 2 share account 1111111 and 長子SSEQ 1. Student 3 has 徴収区分 1 and is his own
        ' 長子SSEQ 3.
        TestEnv.Exec(Db, "insert into 生徒台帳 (SSEQ,年度,学年,クラス,番号,児童名,保護者名,銀行NO,支店NO,種目,口座番号,口座名義カナ,納入パターン,長子区分,地区CD,徴収区分,長子SSEQ) values" &
            "(1,?,1,1,1,'山田一郎','山田太郎','0005','002','1','1111111','ﾔﾏﾀﾞ ﾀﾛｳ',0,1,1,0,1)," &
            "(2,?,3,2,5,'山田花子','山田太郎','0005','002','1','1111111','ﾔﾏﾀﾞ ﾀﾛｳ',0,2,1,0,1)," &
            "(3,?,2,1,2,'佐藤次郎','佐藤三郎','0005','002','1','2222222','ｻﾄｳ ｻﾌﾞﾛｳ',0,1,1,1,3)", Y, Y, Y)
        ' Only 金額05 carries money, so a May listing is due 1000 + 300 = 1300 per student.
        TestEnv.Exec(Db, "insert into 費目 (年度,学年,費目CD,費目名,金額05,金額計) values (?,99,1,'教材費',1000,1000),(?,99,2,'PTA会費',300,300)", Y, Y)
        ' n numbers NSEQ across both plan tables. Each student and item gets one 納入計画パ row (区分 1)
        ' and two 納入計画 rows (区分 1 and 2), giving 3 × 2 × 3 = 18 rows. Only the 区分 2 教材費 row is
        ' 500; every other row, and every 金額計, is the full amount.
        Dim n As Integer = 0
        For Each s In {New Object() {1, 1, 1, 1, "山田一郎"}, New Object() {2, 3, 2, 5, "山田花子"}, New Object() {3, 2, 1, 2, "佐藤次郎"}}
            For Each h In {New Object() {1, "教材費", 1000}, New Object() {2, "PTA会費", 300}}
                For Each t In {"納入計画パ", "納入計画"}
                    For kubun As Integer = 1 To If(t = "納入計画", 2, 1)
                        n += 1
                        TestEnv.Exec(Db, "insert into " & t & " (NSEQ,年度,区分,学年,クラス,番号,児童名,SSEQ,長子SSEQ,費目CD,費目名,金額05,金額計) values (?,?,?,?,?,?,?,?,?,?,?,?,?)",
                                     n, Y, kubun, s(1), s(2), s(3), s(4), s(0), If(CInt(s(0)) = 3, 3, 1), h(0), h(1), If(kubun = 2 AndAlso CInt(h(0)) = 1, 500, h(2)), h(2))
                    Next
                Next
            Next
        Next
        For Each t In {"納入計画パ", "納入計画", "費目"}
            ' The remaining months are set to 0 so that sums over them are not null.
            TestEnv.Exec(Db, "update " & t & " set 金額04=0,金額06=0,金額07=0,金額08=0,金額09=0,金額10=0,金額11=0,金額12=0,金額01=0,金額02=0,金額03=0")
        Next
        TestEnv.WatchDialogs()
        ' Dialog capture starts and previously printed pages are cleared, so each test sees only
        ' its own messages and pages.
        Musashi.RprtNET.PrintControl.PrintedPages.Clear()
    End Sub

    ''' <summary>Shows a screen and lets it load.</summary>
    Public Function Open(Of T As {Form, New})() As T
        Dim f As New T
        f.Show() : Pump(100)
        TestEnv.Pump(100)
        Return f
    End Function

    ''' <summary>Clicks a button (it takes the focus, so a grid commits its edit) and lets the dialogs it opens be answered.</summary>
    Public Sub Click(ByVal b As Button)
        b.Select()
        b.PerformClick()
        TestEnv.Pump(200)
    End Sub

    ''' <summary>Clicks with the mouse the check box of row pRow in the column bound to pField.</summary>
    Public Sub Tick(ByVal g As DataGridView, ByVal pRow As Integer, Optional ByVal pField As String = "対象")
        ' The column is found by DataPropertyName, and the click lands at the cell's centre. For a
        ' rectangle at X 100 with width 20, x is 110. The three non-public handlers run in the
        ' order a real click raises them, so the grid's own check-box handling happens.
        Dim r = g.GetCellDisplayRectangle(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = pField).Index, pRow, False)
        Dim a As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        g.Select()
        For Each m In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(m, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {a})
        Next
        TestEnv.Pump(50)
    End Sub

    ''' <summary>Whether the grid draws a tick in the middle of the check box of row pRow.</summary>
    Public Function Drawn(ByVal g As DataGridView, ByVal pRow As Integer) As Boolean
        ' The column is looked up by its name c対象. The whole grid is rendered, and a 7 × 7 block
        ' of pixels around the cell centre is tested. Any pixel darker than brightness 0.5 counts
        ' as a tick.
        Dim r = g.GetCellDisplayRectangle(g.Columns("c対象").Index, pRow, False)
        Using b As New Drawing.Bitmap(g.Width, g.Height)
            g.DrawToBitmap(b, New Drawing.Rectangle(0, 0, g.Width, g.Height))
            Return Enumerable.Range(-3, 7).Any(Function(x) Enumerable.Range(-3, 7).Any(Function(y) b.GetPixel(r.X + r.Width \ 2 + x, r.Y + r.Height \ 2 + y).GetBrightness() < 0.5))
        End Using
    End Function

    ''' <summary>The printed pages' texts, joined.</summary>
    Public Function Printed() As String
        ' Joining with LF lets one Contains search across all pages.
        Return String.Join(vbLf, Musashi.RprtNET.PrintControl.PrintedPages)
    End Function

    Public Function Payments(Optional ByVal pWhere As String = "1=1") As DataTable
        ' pWhere is spliced into the SQL text as it stands. The default 1=1 selects every payment,
        ' and ordering by NKSEQ keeps row positions stable.
        Return TestEnv.Query(Db, "select * from 入金 where " & pWhere & " order by NKSEQ")
    End Function

    ''' <summary>A payment row as the screens book it (入金日 in the stand-in's stored form).</summary>
    Public Sub Pay(ByVal pNk As Integer, ByVal pSseq As Integer, ByVal pHimoku As Integer, ByVal pKin As Integer, ByVal pKubun As Integer, Optional ByVal pDate As String = "2026-05-20")
        ' Values go in by position in the table's column order, with two fixed at 1 and 5 and one
        ' empty string. If(pSseq = 3, 3, 1) repeats the seeded 長子SSEQ, and a time of midnight is
        ' appended to the date.
        TestEnv.Exec(Db, "insert into 入金 values (?,?,1,?,?,?,?,5,?,'',?)", pNk, Y, pDate & " 00:00:00", pSseq, If(pSseq = 3, 3, 1), pHimoku, pKin, pKubun)
    End Sub

    ''' <summary>Answers a print: presses 印刷 on the print form, OK in the print dialog, closes the preview and the form.</summary>
    Public Function Printer(Optional ByVal pSetup As Action(Of Form) = Nothing) As Action(Of Form)
        ' The branches are tried in order. A preview is closed after it renders, and a frmPrn form
        ' gets pSetup and then a deferred btnExec. Another program form gets only pSetup. Anything
        ' else, such as the printer dialog, is accepted.
        Return Sub(f As Form)
                   If TypeOf f Is PrintPreviewDialog Then
                       ' The close is deferred so that the preview has 300 ms of message pumping
                       ' to render before it goes.
                       f.BeginInvoke(Sub()
                                         TestEnv.Pump(300) : f.Close()
                                     End Sub)
                   ElseIf f.GetType().Name.StartsWith("frmPrn") Then
                       If pSetup IsNot Nothing Then pSetup(f)
                       ' later, from the message loop: the watcher's timer does not tick again while it runs
                       f.BeginInvoke(Sub()
                                         CType(f.Controls.Find("btnExec", True)(0), Button).PerformClick()
                                         f.Close()
                                     End Sub)
                   ElseIf pSetup IsNot Nothing AndAlso Not f.GetType().Namespace.StartsWith("System") Then
                       pSetup(f)
                   Else
                       f.AcceptButton.PerformClick() ' OK in the printer dialog
                   End If
               End Sub
    End Function
End Module

' The payment jobs: entry per student, per guardian and per fee item, corrections,
' unpaid check and dunning, settlement, envelopes and the reconciliation sheets.
Public Class NyukinTests

    <Fact>
    Public Sub Nyukin_ListsDueAndBooksPaymentsPerPlanRow()
        NyukinData.Make()
        ' Student 3 collects in cash and is not listed. Each 山田 child is due 1000 + 300 = 1300 for
        ' May.
        Dim f = NyukinData.Open(Of frmNyukin)()
        f.TxtMonth.Text = "5"
        NyukinData.Click(f.Button1)
        Assert.Equal(2, f.DDgvEx1.Rows.Count)
        Dim r As DataRowView = f.DDgvEx1.Rows(0).DataBoundItem
        Assert.Equal("山田花子", r("児童名"))
        Assert.Equal(1300, CInt(r("徴収額")))
        ' 山田花子 left out: her 対象 unticked with the mouse
        NyukinData.Tick(f.DDgvEx1, 0)
        NyukinData.Click(f.Button6)
        ' Only 山田一郎 stays ticked. He gets one payment per plan row, 教材費 and PTA会費, which sum to
        ' 1300 in batch DSEQ 1 for 月分 5.
        NyukinData.Click(f.Button5)
        Dim p = NyukinData.Payments()
        Assert.Equal(2, p.Rows.Count)
        Assert.All(p.Rows.Cast(Of DataRow), Sub(x) Assert.Equal(1L, x("SSEQ")))
        Assert.All(p.Rows.Cast(Of DataRow), Sub(x) Assert.Equal(0L, x("徴収区分")))
        Assert.Equal(1300L, p.Rows.Cast(Of DataRow).Sum(Function(x) CLng(x("金額"))))
        Assert.Equal(1L, p.Rows(0)("DSEQ"))
        Assert.Equal(5L, p.Rows(0)("月分"))
        ' After the save the grid shows what remains due: 0 for the booked child and the full 1300
        ' for the unticked one.
        Dim due = f.DDgvEx1.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(x) CStr(x.Cells("c児童名").Value), Function(x) CInt(x.Cells("c未納額").Value))
        Assert.Equal(0, due("山田一郎"))
        Assert.Equal(1300, due("山田花子"))
        f.Close()
    End Sub

    <Fact>
    Public Sub NyukinHo_BooksTheWholeFamilyOfAGuardian()
        NyukinData.Make()
        Dim f = NyukinData.Open(Of frmNyukinHo)()
        f.TxtMonth.Text = "5"
        NyukinData.Click(f.Button1)
        ' The two 山田 children share a guardian, so they form one row due 2 × 1300 = 2600.
        Assert.Equal(1, f.DDgvEx1.Rows.Count)
        Dim r As DataRowView = f.DDgvEx1.Rows(0).DataBoundItem
        Assert.Equal(2600, CInt(r("徴収額")))
        ' the family's box, ticked (1) as listed, is drawn ticked; unticked with the mouse, nothing is booked
        Assert.True(NyukinData.Drawn(f.DDgvEx1, 0))
        NyukinData.Tick(f.DDgvEx1, 0)
        Assert.False(NyukinData.Drawn(f.DDgvEx1, 0))
        NyukinData.Click(f.Button6)
        NyukinData.Click(f.Button5)
        Assert.Equal(0, NyukinData.Payments().Rows.Count)
        ' listed again, ticked, the whole family is booked, for the listed month even when another is typed
        NyukinData.Click(f.Button6)
        f.TxtMonth.Text = "6"
        NyukinData.Click(f.Button5)
        Dim p = NyukinData.Payments()
        Assert.Equal(2600L, p.Rows.Cast(Of DataRow).Sum(Function(x) CLng(x("金額"))))
        ' Two children times two fee items give four payment rows.
        Assert.Equal({1L, 1L, 2L, 2L}, p.Rows.Cast(Of DataRow).Select(Function(x) CLng(x("SSEQ"))).OrderBy(Function(x) x))
        Assert.All(p.Rows.Cast(Of DataRow), Sub(x) Assert.Equal(1L, x("長子SSEQ")))
        f.Close()
    End Sub

    <Fact>
    Public Sub NyukinHimoku_BooksTheAmountTypedPerFeeItem()
        NyukinData.Make()
        ' Student 3 has already paid 400 toward 教材費 with 徴収区分 1. Index 1 of Cmb徴収 lists only his
        ' two fee items.
        NyukinData.Pay(1, 3, 1, 400, 1)
        Dim f = NyukinData.Open(Of frmNyukinHimoku)()
        f.TxtMonth.Text = "5"
        f.Cmb徴収.SelectedIndex = 1
        NyukinData.Click(f.Button1)
        Dim rows = f.DDgvEx1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CType(x.DataBoundItem, DataRowView)).ToList()
        Assert.Equal(2, rows.Count)
        Dim kyozai = rows.Single(Function(x) x("費目名").ToString = "教材費")
        Assert.Equal({1000, 400, 600}, {CInt(kyozai("徴収額")), CInt(kyozai("入金額")), CInt(kyozai("未納額"))})
        NyukinData.Click(f.Button6)
        ' 200 of the 600 typed into 今回入金額
        Dim g = f.DDgvEx1
        g.Select()
        ' Only 教材費 is overwritten with 200. PTA会費 keeps the 300 that Button6 filled, so exactly
        ' those two amounts are booked.
        g.CurrentCell = g.Rows(rows.IndexOf(kyozai)).Cells("今回入金額")
        g.BeginEdit(True)
        g.EditingControl.Text = "200"
        NyukinData.Click(f.Button5)
        Dim p = NyukinData.Payments("NKSEQ>1")
        Assert.Equal({200L, 300L}, p.Rows.Cast(Of DataRow).Select(Function(x) CLng(x("金額"))))
        Assert.All(p.Rows.Cast(Of DataRow), Sub(x) Assert.Equal(1L, x("徴収区分")))
        f.Close()
    End Sub

    <Fact>
    Public Sub Menjo_DueIsPlanLessExemptPlanAndBooksAsKubun5()
        NyukinData.Make()
        Dim f = NyukinData.Open(Of frmNyukin)()
        f.TxtMonth.Text = "5"
        f.Chk免除.Checked = True
        ' The exempt due is the 区分 1 plan less the 区分 2 plan: 教材費 1000 − 500 = 500 and PTA会費 300 −
        ' 300 = 0, giving 500.
        NyukinData.Click(f.Button1)
        Dim r As DataRowView = f.DDgvEx1.Rows(0).DataBoundItem
        Assert.Equal(500, CInt(r("徴収額")))
        NyukinData.Click(f.Button6)
        ' a month typed after listing does not change what the listed month books
        f.TxtMonth.Text = "6"
        NyukinData.Click(f.Button5)
        Dim p = NyukinData.Payments("費目CD=1")
        Assert.Equal(2, p.Rows.Count)
        Assert.All(p.Rows.Cast(Of DataRow), Sub(x) Assert.Equal(500L, x("金額")))
        Assert.All(NyukinData.Payments().Rows.Cast(Of DataRow), Sub(x) Assert.Equal(5L, x("徴収区分")))
        ' the exempt payments count only in exempt mode
        f.TxtMonth.Text = "5"
        f.Chk免除.Checked = False
        NyukinData.Click(f.Button1)
        r = f.DDgvEx1.Rows(0).DataBoundItem
        Assert.Equal(1300, CInt(r("未納額")))
        f.Close()
    End Sub

    <Fact>
    Public Sub Nyukin_RejectsAMonthOutsideOneToTwelveAndSavesNothingUnlisted()
        NyukinData.Make()
        Dim f = NyukinData.Open(Of frmNyukin)()
        f.TxtMonth.Text = "13"
        ' The listing is refused with a message, so the following save has no rows to book.
        NyukinData.Click(f.Button1)
        NyukinData.Click(f.Button5)
        Assert.Contains(TestEnv.Messages, Function(m) m.Contains("正しい月を入力してください"))
        Assert.Equal(0, NyukinData.Payments().Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub NyukinShusei_ListsByDateAndBatchDeletesAndAddsCorrections()
        NyukinData.Make()
        ' Two payments fall on 5/20 and one on 5/21, all in batch 1.
        NyukinData.Pay(1, 1, 1, 1000, 0)
        NyukinData.Pay(2, 1, 2, 300, 0)
        NyukinData.Pay(3, 2, 1, 1000, 0, "2026-05-21")
        Dim f = NyukinData.Open(Of frmNyukinShusei)()
        f.TxtMonth.Text = "5"
        f.TxtNyukin.Text = "2026/05/20"
        NyukinData.Click(f.抽出Button1)
        Assert.Equal(2, f.DDgvEx1.Rows.Count)
        ' 更新 (hidden and disabled in the designer) books what is typed in 今回入金額 as new payments of one new batch
        f.Button5.Visible = True : f.Button5.Enabled = True
        Dim r As DataRowView = f.DDgvEx1.Rows(0).DataBoundItem
        ' The amount is set on the bound row directly, without editing the grid.
        r("今回入金額") = 150
        NyukinData.Click(f.Button5)
        Dim p = NyukinData.Payments("NKSEQ=4")
        Assert.Equal(150L, p.Rows(0)("金額"))
        ' The correction is booked as NKSEQ 4 in batch 2, the next after the seeded batch 1, for
        ' the student of listed row 0.
        Assert.Equal(2L, p.Rows(0)("DSEQ"))
        Assert.Equal(1L, p.Rows(0)("SSEQ"))
        ' delete the listed batch 2 only
        f.TxtNyukin.Text = ""
        f.TxtDSEQ.Text = "2"
        NyukinData.Click(f.抽出Button1)
        Assert.Equal(1, f.DDgvEx1.Rows.Count)
        ' Button6 deletes the listed batch 2, which removes NKSEQ 4 and leaves batch 1 alone.
        NyukinData.Click(f.Button6)
        Assert.Equal({1L, 2L, 3L}, NyukinData.Payments().Rows.Cast(Of DataRow).Select(Function(x) CLng(x("NKSEQ"))))
        f.Close()
    End Sub

    <Fact>
    Public Sub MinouChk_ListsUnpaidPerGuardianBooksAndPrintsLettersAndList()
        ' With 口座集計 1 the unpaid check groups by guardian. The 山田 family owes 2600, has paid 1000
        ' (her 教材費) and still owes 1600.
        NyukinData.Make(1)
        NyukinData.Pay(1, 2, 1, 1000, 0)
        Dim f = NyukinData.Open(Of frmMinouChk)()
        f.TxtMonth.Text = "5"
        NyukinData.Click(f.Button1)
        Assert.Equal(1, f.DDgvEx1.Rows.Count)
        Dim r As DataRowView = f.DDgvEx1.Rows(0).DataBoundItem
        Assert.Equal({2600, 1000, 1600}, {CInt(r("徴収額")), CInt(r("入金額")), CInt(r("未納額"))})
        ' a school name of 20 full-width characters (40 bytes) is cut to the 32 bytes of its field
        TestEnv.Exec(NyukinData.Db, "update 基本情報 set 学校名称='東京都第一区立第一小学校附属特別支援学校'")
        TestEnv.OnDialog = NyukinData.Printer()
        ' Button7 prints the dunning letters and Button8 the list. The 32-byte field holds exactly
        ' the first 16 full-width characters.
        NyukinData.Click(f.Button7)
        NyukinData.Click(f.Button8)
        Dim pages = NyukinData.Printed()
        Assert.Contains("05督促状", pages)
        Assert.Contains("Txt学校名=東京都第一区立第一小学校附属特別", pages)
        Assert.DoesNotContain("附属特別支援学校", pages)
        Assert.Contains("09未納者一覧表", pages)
        Assert.Contains("1,600", pages)
        f.Button5.Visible = True : f.Button6.Visible = True
        NyukinData.Click(f.Button6)
        NyukinData.Click(f.Button5)
        Dim p = NyukinData.Payments("NKSEQ>1")
        Assert.Equal(4, p.Rows.Count)
        ' All four booked rows go under the eldest, 長子SSEQ 1.
        Assert.All(p.Rows.Cast(Of DataRow), Sub(x) Assert.Equal(1L, x("長子SSEQ")))
        f.Close()
    End Sub

    <Fact>
    Public Sub MinouChk_PerStudentAndExemptModes()
        NyukinData.Make()
        NyukinData.Pay(1, 2, 1, 1000, 0)
        Dim f = NyukinData.Open(Of frmMinouChk)()
        f.TxtMonth.Text = "5"
        NyukinData.Click(f.Button1)
        Dim rows = f.DDgvEx1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CType(x.DataBoundItem, DataRowView)).ToList()
        ' With 口座集計 0 each child is listed separately. 山田花子 owes only 300 because her 1000 for 教材費
        ' is paid.
        Assert.Equal({"山田花子", "山田一郎"}, rows.Select(Function(x) x("児童名").ToString))
        Assert.Equal({300, 1300}, rows.Select(Function(x) CInt(x("未納額"))))
        f.Button5.Visible = True : f.Button6.Visible = True ' 更新 and 今回入金に設定 are hidden in the designer
        ' book the sister only: her own plan rows, not her brother's
        NyukinData.Tick(f.DDgvEx1, 1)
        NyukinData.Click(f.Button6)
        NyukinData.Click(f.Button5)
        Assert.Equal({2L, 2L}, NyukinData.Payments("NKSEQ>1").Rows.Cast(Of DataRow).Select(Function(x) CLng(x("SSEQ"))))
        ' exempt mode: due is the 区分=1 plan less the 区分=2 plan
        f.Chk免除.Checked = True
        NyukinData.Click(f.Button1)
        rows = f.DDgvEx1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CType(x.DataBoundItem, DataRowView)).ToList()
        ' Each child's exempt due is 1000 − 500. Her earlier ordinary payment does not reduce it.
        Assert.Equal({500, 500}, rows.Select(Function(x) CInt(x("未納額"))))
        f.Close()
    End Sub

    <Fact>
    Public Sub Seisan_ComputesFromPaymentsSavesMessageAndPrints()
        NyukinData.Make()
        NyukinData.Pay(1, 1, 1, 1000, 0)
        NyukinData.Pay(2, 1, 1, 1000, 0)
        Dim f = NyukinData.Open(Of frmSeisan)()
        ' The picker's row for SSEQ 1 is made current and its non-public double-click handler is
        ' invoked, as choosing it by mouse would.
        TestEnv.OnDialog = NyukinData.Printer(Sub(d)
                                                   Dim g = CType(d.Controls.Find("DgSele", True)(0), DataGridView)
                                                   g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(x) x.Cells("SSEQ").Value.ToString = "1").Cells("児童名")
                                                   d.GetType().GetMethod("DgSele_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {g, EventArgs.Empty})
                                               End Sub)
        f.GetType().GetMethod("Txt04JIdo_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.Txt04JIdo, EventArgs.Empty})
        TestEnv.Pump(200)
        Assert.Equal("山田一郎", f.Txt04JIdo.Text)
        Dim r As DataRowView = f.DDgvEx1.Rows(0).DataBoundItem
        ' Two payments of 1000 give 2000 paid. With nothing needed yet, 0 − 2000 = −2000.
        Assert.Equal({2000, -2000}, {CInt(r("納入済み")), CInt(r("精算額"))})
        f.Enabled = True ' under Mono the screen stays disabled after the picker disposes itself (see report)
        ' 必要額 typed: 精算額 follows when the cell is left
        f.DDgvEx1.CurrentCell = f.DDgvEx1(3, 0)
        f.DDgvEx1.BeginEdit(True)
        f.DDgvEx1.EditingControl.Text = "5000"
        f.DDgvEx1.CurrentCell = f.DDgvEx1(3, 1)
        Assert.Equal({5000, 3000}, {CInt(r("必要額")), CInt(r("精算額"))})
        Assert.Equal("3,000", f.Lbl金額.Text)
        f.Txt03Renraku.Text = "担当：事務 花子"
        NyukinData.Click(f.Button5)
        ' The settlement's contact line is stored as message MCD 11.
        Assert.Equal("担当：事務 花子", TestEnv.Scalar(NyukinData.Db, "select Txt連絡先 from メッセージ where MCD=11"))
        ' saved again in the same session: the row saved first is updated
        f.Txt03Renraku.Text = "担当：事務 次郎"
        NyukinData.Click(f.Button5)
        Assert.Equal("担当：事務 次郎", TestEnv.Scalar(NyukinData.Db, "select Txt連絡先 from メッセージ where MCD=11"))
        TestEnv.OnDialog = NyukinData.Printer()
        NyukinData.Click(f.Button1)
        Assert.Contains("11精算のお願い", NyukinData.Printed())
        Assert.Contains("山田一郎", NyukinData.Printed())
        Assert.Contains("3,000", NyukinData.Printed())
        f.Close()
    End Sub

    <Fact>
    Public Sub NonyuBag_PrintsEnvelopesOfTickedStudentsInBothLayouts()
        NyukinData.Make()
        Dim f = NyukinData.Open(Of frmNonyuBag)()
        Dim st As DataTable = f.DDgvEx1.DataSource
        ' The row index comes from the bound table, so the tick lands on the grid row holding SSEQ
        ' 1.
        NyukinData.Tick(f.DDgvEx1, st.Rows.IndexOf(st.Select("SSEQ=1")(0)))
        Dim hi As DataTable = f.DDgvEx2.DataSource
        Dim kyozai As Integer = hi.Rows.IndexOf(hi.Select("費目名='教材費'")(0))
        NyukinData.Tick(f.DDgvEx2, kyozai)
        TestEnv.OnDialog = NyukinData.Printer()
        NyukinData.Click(f.Btn印刷)
        Assert.Contains("06納入袋", NyukinData.Printed())
        Assert.Contains("山田", NyukinData.Printed())
        ' Printing leaves only the ticked student in the work table W生徒抽出.
        Assert.Equal({1L}, TestEnv.Query(NyukinData.Db, "select SSEQ from W生徒抽出").Rows.Cast(Of DataRow).Select(Function(x) CLng(x(0))))
        ' Choosing RbFu on the print form switches to the other envelope layout.
        TestEnv.OnDialog = NyukinData.Printer(Sub(d) CType(d.Controls.Find("RbFu", True)(0), RadioButton).Checked = True)
        NyukinData.Click(f.Btn印刷)
        Assert.Contains("06納入袋Fu", NyukinData.Printed())
        ' nothing ticked: no print
        NyukinData.Tick(f.DDgvEx2, kyozai)
        NyukinData.Click(f.Btn印刷)
        Assert.Contains(TestEnv.Messages, Function(m) m.Contains("費目が選択されていません"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Shogohyo_PrintsOnePaymentDateByGradeAndByClass()
        NyukinData.Make()
        ' All three payments have 徴収区分 3. The two on 5/20 total 1000 + 300 = 1300; including the
        ' 700 from 5/21 would give 1,700.
        NyukinData.Pay(1, 1, 1, 1000, 3)
        NyukinData.Pay(2, 2, 2, 300, 3)
        NyukinData.Pay(3, 2, 1, 700, 3, "2026-05-21")
        TestEnv.OnDialog = NyukinData.Printer(Sub(d) CType(d.Controls.Find("TxtDate", True)(0), TextBox).Text = "2026/05/20")
        For Each t In {GetType(frmPrnShogohyo), GetType(frmPrnShogohyoCl)}
            ' Each form is created by reflection and shown modally. The callback types 5/20 into
            ' its date box and runs the print, so each form yields one page.
            Dim f As Form = Activator.CreateInstance(t)
            f.ShowDialog()
        Next
        Dim pages = Musashi.RprtNET.PrintControl.PrintedPages
        Assert.Equal(2, pages.Count)
        Assert.All(pages, Sub(x) Assert.Contains("03照合表", x))
        Assert.All(pages, Sub(x) Assert.Contains("1,300", x))
        Assert.DoesNotContain("1,700", NyukinData.Printed())
    End Sub

End Class
