' Drives the budget screens on a database seeded by ShusiTests.Start: frmYosanInput is reached
' from the main menu and frmYosanZogenInput is opened directly. Values are typed through the
' ShusiTests and MasterTests helpers, buttons are pressed, and then the 会計管理 and 処理履歴 rows and the
' captured messages are compared. OnDialog answers frmShusiInput1 and fills each frmYosanInput, so
' the order in which dialogs appear decides which queued amount each one gets. Y - 2018 is the
' Reiwa year typed into the year boxes.
Imports Melnezo

' 002's budgets behind the login: the year's budget (frmYosanInput, 収入 then 支出) and budget
' increases or decreases (frmYosanZogenInput).
Public Class YosanTests

    <Fact>
    Public Sub YosanInput_EntersIncomeThenExpenseBudgetFromMenu()
        Dim mdb As String = ShusiTests.Start()
        Dim Y As Integer = ShusiTests.Y
        ' last year's budget of 010001
        Exec(mdb, "insert into 会計管理(年度,年月日,会計名コード,予算額,SEQ,予算取込フラグ,収支,西暦年度) values(?,?,'010001',40000,1,1,'収入予算',?)",
             Y - 2019, New Date(Y - 1, 4, 1).ToString("yyyy-MM-dd HH:mm:ss"), Y - 1)
        ' Each budget dialog records its row count, code, budget, last year's budget, income total
        ' label and whether that label shows.
        Dim seen As New List(Of String)
        ' Dequeued in dialog order: the first menu click gives 50000 to income and 30000 to
        ' expense, the second gives 55000 and 30000.
        Dim amounts As New Queue(Of Integer)({50000, 30000, 55000, 30000})
        OnDialog = Sub(d)
                       If TypeOf d Is frmShusiInput1 Then
                           DirectCast(d, frmShusiInput1).Button1.PerformClick()
                           Return
                       End If
                       Dim f = DirectCast(d, frmYosanInput)
                       Dim r As DataGridViewRow = f.DgvEx1.Rows(0)
                       seen.Add(f.DgvEx1.Rows.Count & " " & r.Cells("gCD").Value & " " & fncNulRep0(r.Cells("g予算額").Value) & " " &
                                fncNulRep0(r.Cells("g前年度予算額").Value) & " " & f.lbl収入計予算.Text & " " & f.lbl収入計予算.Visible)
                       MasterTests.Type(f.DgvEx1, 0, f.DgvEx1.Columns("g備考").Index, "見込")
                       MasterTests.Type(f.DgvEx1, 0, f.DgvEx1.Columns("g予算額").Index, amounts.Dequeue())
                       f.Button12.PerformClick()
                   End Sub
        Using m As New frmMainMenu
            m.Show() : Pump(100)
            m.Button2.PerformClick()
            m.Button2.PerformClick()   ' again: the rows are shown and updated, not added
        End Using
        Assert.Empty(Messages)
        ' Traced: income first shows the seeded 40000 as last year's budget; expense then shows
        ' the 50,000 just saved as the income total; the second round shows the saved amounts and
        ' 55,000.
        Assert.Equal({"1 010001 0 40000 0 False", "1 010002 0 0 50,000 True", "1 010001 50000 40000 0 False", "1 010002 30000 0 55,000 True"}, seen)
        Dim t As DataTable = Query(mdb, "select 会計名コード,収支,予算額,当初予算,前年度予算額,比較増減,摘要,支払先,項,目,節,年,月,日,元号 from 会計管理 where 西暦年度=? order by SEQ", Y)
        Assert.Equal(2, t.Rows.Count)
        ' The comparison 15000 is 55000 less last year's 40000.
        Assert.Equal("010001 収入予算 55000 55000 40000 15000 当初予算額 見込 一般会計 会費 PTA会費 " & (Y - 2018) & " 4 1 令和", String.Join(" ", t.Rows(0).ItemArray))
        Assert.Equal("010002 支出予算 30000", String.Join(" ", t.Rows(1).ItemArray.Take(3)))
        ' The expense row is dated 1 April of year Y.
        Assert.Equal(New Date(Y, 4, 1), CDate(Scalar(mdb, "select 年月日 from 会計管理 where SEQ=2")))
        ' All four saves are logged, including the two updates.
        Assert.Equal(4L, Scalar(mdb, "select count(*) from 処理履歴 where 処理='予算入力' and 内容='更新しました'"))
    End Sub

    ''' <summary>
    ''' Types the date (Reiwa year, the given month, day 15), code, summary and amount, then presses
    ''' Button12 to save.
    ''' </summary>
    Private Shared Sub Enter(ByVal f As frmYosanZogenInput, ByVal pMonth As Integer, ByVal pCode As String, ByVal pTekiyo As String, ByVal pAmount As String)
        ShusiTests.Type(f.txt年, ShusiTests.Y - 2018, f.txt月, pMonth, f.txt日, 15, f.txtコード, pCode, f.txt摘要, pTekiyo, f.txt予算額, pAmount)
        f.Button12.PerformClick()
    End Sub

    <Fact>
    Public Sub YosanZogen_EntersCorrectsAndDeletesAnIncrease()
        Dim mdb As String = ShusiTests.Start()
        Using f As New frmYosanZogenInput
            f.Show() : Pump(100)
            Enter(f, 9, "010002", "補正", "-2000")
        End Using
        Dim t As DataTable = Query(mdb, "select SEQ,収支,予算額,予算取込フラグ,伝番,支出調書,項,節,摘要 from 会計管理")
        Assert.Equal("1 支出予算 -2000 0 0 0 一般会計 茶菓代 補正", String.Join(" ", t.Rows(0).ItemArray))
        ' prSeq = 1 opens the saved row for correction, and its amount shows with a thousands
        ' separator.
        Using f As New frmYosanZogenInput With {.prSeq = 1}
            f.Show() : Pump(100)
            Assert.Equal("-2,000", f.txt予算額.Text)
            ShusiTests.Type(f.txt予算額, -2500)
            f.Button12.PerformClick()
            ' Saving a correction closes the form.
            Assert.True(f.IsDisposed)
        End Using
        Assert.Equal(-2500L, Scalar(mdb, "select 予算額 from 会計管理 where SEQ=1"))
        ' Two history rows: the new entry and its correction.
        Assert.Equal(2L, Scalar(mdb, "select count(*) from 処理履歴 where 処理='予算増減入力'"))
        Using f As New frmYosanZogenInput With {.prSeq = 1}
            f.Show() : Pump(100)
            ' Button3 deletes the row opened by prSeq.
            f.Button3.PerformClick()
        End Using
        Assert.Equal(0L, Scalar(mdb, "select count(*) from 会計管理"))
        ' a row whose code the year's master lacks: told so, and F12 keeps its heads
        Using f As New frmYosanZogenInput
            f.Show() : Pump(100)
            Enter(f, 9, "010002", "補正", "-2000")
        End Using
        ' After this rename, the stored row's code is no longer in the master.
        Exec(mdb, "update 会計科目マスタ set 会計名コード='019999' where 会計名コード='010002'")
        Using f As New frmYosanZogenInput With {.prSeq = 1}
            f.Show() : Pump(100)
            ShusiTests.F12(f)
        End Using
        Assert.Contains(Messages, Function(m) m.Contains("コードが会計科目マスタに設定されていません"))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("でエラー"))
        ' The row's heads stay as they were after the refused save.
        Assert.Equal("支出予算 茶菓代", String.Join(" ", Query(mdb, "select 収支,節 from 会計管理 where SEQ=1").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub YosanZogen_PicksTekiyoAndCode()
        Dim mdb As String = ShusiTests.Start()
        Exec(mdb, "insert into 摘要マスタ予算 values(1,'補正予算')")
        OnDialog = Sub(d)
                       Dim s = DirectCast(d, frmSelect)
                       ' Every selection list is answered with its last row.
                       s.DgvEx1.CurrentCell = s.DgvEx1(0, s.DgvEx1.Rows.Count - 1)
                       s.Button1.PerformClick()
                   End Sub
        Using f As New frmYosanZogenInput With {.prKaikeiKbn = "02"}
            f.Show() : Pump(100)
            ' Button5 opens the list for the focused box, so each box is selected first.
            For Each box In {f.txtコード, f.txt摘要}
                box.Select()
                f.Button5.PerformClick()
            Next
            Assert.Equal("020001 補正予算", f.txtコード.Text & " " & f.txt摘要.Text)
        End Using
    End Sub

    <Fact>
    Public Sub YosanZogen_RefusesDateOutsideYearUnknownCodeAndNoAmount()
        Dim mdb As String = ShusiTests.Start()
        Using f As New frmYosanZogenInput
            f.Show() : Pump(100)
            ShusiTests.Type(f.txt年, ShusiTests.Y - 2018, f.txt月, 5, f.txt日, 15, f.txtコード, "123456", f.txt摘要, "x")
            ' The unknown code 123456 is refused as soon as the box is left, and focus goes back
            ' to it.
            Assert.Contains(Messages, Function(m) m.Contains("コードが会計科目マスタに設定されていません"))
            Assert.Same(f.txtコード, f.ActiveControl)
            ' April of the next Reiwa year is outside the year and is refused on save.
            ShusiTests.Type(f.txtコード, "010001", f.txt年, ShusiTests.Y - 2018 + 1, f.txt月, 4, f.txt摘要, "翌年度", f.txt予算額, 100)
            f.Button12.PerformClick()
            Assert.Contains(Messages, Function(m) m.Contains("日付入力が範囲外です"))
            ' An amount of 0 counts as not entered.
            Enter(f, 5, "010001", "補正", "0")
            Assert.Contains(Messages, Function(m) m.Contains("予算額、摘要は入力してください"))
            ' F12 while still in the code box, over an unknown code
            ShusiTests.Type(f.txt予算額, 100, f.txtコード, "999999")
            ShusiTests.F12(f)
            ShusiTests.Type(f.txtコード, "010001")
        End Using
        ' None of these attempts saved a row.
        Assert.Equal(0L, Scalar(mdb, "select count(*) from 会計管理"))
    End Sub

End Class
