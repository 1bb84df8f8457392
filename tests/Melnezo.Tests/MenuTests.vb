Imports System.IO
Imports Melnezo

' 002's main menu behind the login: start-up settings, its entries, and the 会計名 dialog.
Public Class MenuTests

    ''' <summary>Kaikei.mdb from the schema, and the globals frmログイン sets after the licence check.</summary>
    Friend Shared Function Login(Optional ByVal pStartMonth As Integer = 4) As String
        ' The database is built from 002's SQL schema inside the folder NewFolder returns, under
        ' DataSP2015.
        Dim mdb As String = CreateDb("002_Melnezo/db/Kaikei.sql", Path.Combine(NewFolder(), "DataSP2015", "Kaikei.mdb"))
        ' The second 管理 value is the fiscal start month; the first test checks that the menu
        ' copies it into mdl_startMonth.
        Exec(mdb, "insert into 管理 values(2,?,0,0)", pStartMonth)
        kaikeiMdb = mdb
        mdl_conn = Jet(mdb)
        mdl_User = "admin"
        mdl_Auth = ""
        mdl_AccSettei = Application.StartupPath & "\acc.dat"
        mdl_SeverName = ""
        Return mdb
    End Function

    ''' <summary>Data\Kihon.mdb beside the program, where __frm会計名 looks for it; the caller deletes it.</summary>
    Friend Shared Function Kihon() As String
        ' The path is fixed beside the program rather than in a new folder, so a file left by one
        ' test is found by the next unless it is deleted.
        Return CreateDb("002_Melnezo/db/Kihon.sql", Path.Combine(Application.StartupPath, "Data", "Kihon.mdb"))
    End Function

    Friend Shared Function FiscalYear(ByVal pStartMonth As Integer) As Integer
        ' With start month 4, a run in month 3 returns the previous calendar year and a run in
        ' month 4 or later returns the current one; with start month 1 the test is never true, so
        ' the current year comes back.
        Return If(Today.Month < pStartMonth, Today.Year - 1, Today.Year)
    End Function

    <Fact>
    Public Sub Menu_SetsYearEraAndWindowFromStartMonth()
        ' The second start month is the one after today's, and 12 wraps to 1. Outside December it
        ' lies ahead of today, so FiscalYear falls back a calendar year, which covers both of its
        ' branches.
        For Each sm In {4, Today.Month Mod 12 + 1}
            Login(sm)
            Using m As New frmMainMenu
                m.Show() : Pump(100)
                Dim y As Integer = FiscalYear(sm)
                Assert.Equal(sm, mdl_startMonth)
                Assert.Equal("令和", mdl_gengo)
                Assert.Equal(2018, mdl_西暦開始年)
                ' mdl_nendo is the 令和 year of the fiscal year, y minus 2018, so fiscal 2020 gives
                ' 2.
                Assert.Equal(y - 2018, mdl_nendo)
                Assert.Equal(New Date(y, sm, 1), mdl_dateStart)
                ' The window runs from day 1 of the start month to the day before the same day a
                ' year later: start month 4 gives 1 April of y to 31 March of y + 1.
                Assert.Equal(New Date(y, sm, 1).AddYears(1).AddDays(-1), mdl_dateEnd)
                Assert.EndsWith("\Data\KaikeiLocal.mdb", kaikeiMdbLocal)
                ' The menu also sets up a local work database under Data and connects to it; the
                ' print tests read their work tables from it.
                Assert.Contains(kaikeiMdbLocal, mdl_connLocal)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Menu_EachEntryOpensItsScreen()
        Dim mdb As String = Login()
        ' Gives 同一通帳管理 a row for code 01 in the fiscal year that Login's default start month 4
        ' implies.
        Exec(mdb, "insert into 同一通帳管理 values('01','一般会計','しない',?)", FiscalYear(4))
        Dim opened As New List(Of String)
        Dim w収入計 As String = ""
        ' Every form the menu opens is recorded by type name and then handled through BeginInvoke.
        ' That posts the work to the form's message queue, so it runs once the form is up rather
        ' than inside this callback.
        WatchDialogs(Sub(f)
                         opened.Add(f.GetType().Name)
                         f.BeginInvoke(Sub()
                                           If TypeOf f Is frmShusiInput1 Then
                                               With DirectCast(f, frmShusiInput1)
                                                   ' The 会計 choice is taken with Button1 when it is
                                                   ' enabled and left with Button2 otherwise.
                                                   If .Button1.Enabled Then .Button1.PerformClick() Else .Button2.PerformClick()
                                               End With
                                           ElseIf TypeOf f Is frmYosanInput AndAlso opened.Count = 2 Then
                                               ' the 収入 screen hands its totals on to the 支出 screen
                                               DirectCast(f, frmYosanInput).lbl予算額計.Text = "1,234"
                                               ' opened.Count = 2 singles out the first
                                               ' frmYosanInput of entry 2, the one opened after
                                               ' frmShusiInput1. Its total is set and Button1 moves
                                               ' on to the second frmYosanInput, which the Else
                                               ' branch then reads and cancels.
                                               DirectCast(f, frmYosanInput).Button1.PerformClick()
                                           Else
                                               If TypeOf f Is frmYosanInput Then w収入計 = DirectCast(f, frmYosanInput).lbl収入計予算.Text
                                               ' Every other screen is cancelled so that
                                               ' PerformClick on the menu returns and the next
                                               ' entry can be tried.
                                               f.DialogResult = DialogResult.Cancel
                                           End If
                                       End Sub)
                     End Sub)
        ' Entry 19, __frm会計名, reads the Kihon database.
        Dim kihon As String = MenuTests.Kihon()
        Using m As New frmMainMenu
            m.Show() : Pump(100)
            ' Each menu button number maps to the type names of the forms it opens, in order and
            ' joined by spaces; only entry 2 opens more than one.
            Dim expected As New Dictionary(Of Integer, String) From {
                {1, "frmShusiInput3"}, {2, "frmShusiInput1 frmYosanInput frmYosanInput"}, {3, "frmYosanZogenInput"},
                {4, "frmShusi修正検索"}, {5, "frmSelect処理"}, {6, "frmKamokuShukei"}, {7, "frmPrnNikkei"},
                {8, "frmPrnKinsenSito"}, {9, "frmPrnYosanSeiri"}, {10, "frmPrnYosansho"}, {11, "frmPrnKessansho"},
                {12, "frmPrnTukibetuSishutu"}, {13, "frmPrnZandaka"}, {14, "frmKaikeiM"}, {15, "frmTekiyoM"},
                {16, "frmSiharaisakiM"}, {17, "frmKessaisha"}, {18, "frmChoshoSeetei"}, {19, "__frm会計名"},
                {20, "frmNendoChange"}, {21, "frmStartMonth"}, {22, "frmDbBackUp2"}, {23, "frmCsvOut"},
                {24, "frmCSVIO"}, {25, "TLfrmMasterCsvInput"}}
            For Each kv In expected
                opened.Clear()
                ' Buttons are looked up by name in the menu's own Controls collection, so each of
                ' them must sit directly on the form.
                DirectCast(m.Controls("Button" & kv.Key), Button).PerformClick()
                Assert.Equal(kv.Value, String.Join(" ", opened))
                Assert.True(m.Visible)
            Next
            ' The total set on the first 予算 screen must arrive on the second one.
            Assert.Equal("1,234", w収入計)
            m.Button26.PerformClick()
            ' Button26 leaves the menu, which is then hidden.
            Assert.False(m.Visible)
        End Using
        File.Delete(kihon)
    End Sub

    <Fact>
    Public Sub 会計登録_AddsAndRenamesWhat会計名Lists()
        Login()
        Dim kihon As String = MenuTests.Kihon()
        Try
            Dim name As String = "一般会計"
            WatchDialogs(Sub(f) f.BeginInvoke(Sub()
                                                  Dim d = DirectCast(f, __frm会計登録)
                                                  ' An empty pCd marks the dialog as opened for
                                                  ' adding, so it needs a code. Opened for a listed
                                                  ' row, it keeps that row's code and only the name
                                                  ' changes.
                                                  If d.pCd = "" Then d.txtCD.Text = "01"
                                                  d.txt会計名.Text = name
                                                  d.Button12.PerformClick()
                                              End Sub))
            Using f As New __frm会計名
                f.Show() : Pump(100)
                f.Button1.PerformClick()
                Assert.Equal("一般会計", CType(f.DgvEx1.DataSource, DataTable).Rows(0)(1))
                ' The dialog handler reads name only when the next dialog appears, so changing it
                ' here makes Button2's dialog type the new name.
                name = "特別会計"
                ' Row 0 is made current so that Button2 acts on the 会計 just added.
                f.DgvEx1.CurrentCell = f.DgvEx1(0, 0)
                f.Button2.PerformClick()
                Assert.Equal("特別会計", CType(f.DgvEx1.DataSource, DataTable).Rows(0)(1))
            End Using
            ' The rename reached the Kihon file itself, not just the grid.
            Assert.Equal(1L, Scalar(kihon, "select count(*) from 会計名 where CD='01' and 会計名='特別会計'"))
        Finally
            ' The Kihon path is fixed, so the file is removed even when an assertion fails.
            File.Delete(kihon)
        End Try
    End Sub

End Class
