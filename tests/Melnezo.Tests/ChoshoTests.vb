Imports System.Drawing.Printing
Imports System.Reflection
Imports Melnezo

' Vouchers (frmPrnChosho) from both callers, and 出力調書マスタ deciding which kinds print.
Public Class ChoshoTests

    Private mdb As String
    Private ReadOnly y As Integer = MenuTests.FiscalYear(4)
    Private pages As Integer
    Private kinds As String = ""

    ''' <summary>Behind the login with the menu's start-up done: a 支出 and a 収入 code of 会計 01, approvers, and its 出力調書マスタ row.</summary>
    Private Function Menu(ByVal p支出 As Integer, ByVal p戻入 As Integer, ByVal p収入 As Integer, ByVal p戻出 As Integer) As frmMainMenu
        mdb = MenuTests.Login()
        For Each k In {"010001|支出", "010002|収入"}
            Exec(mdb, "insert into 会計科目マスタ values(4,?,'一般会計','一般会計','事務費','消耗品費',?,'','','01',?,1,?,0,0)", k.Split("|"c)(0), k.Split("|"c)(1), y, k.Substring(2, 4))
        Next
        Exec(mdb, "insert into 書式決裁者マスタ values(2,'校長','教頭','事務長','','','','')")
        Exec(mdb, "insert into 出力調書マスタ values('01','一般会計',?,?,?,?)", p支出, p戻入, p収入, p戻出)
        Dim m As New frmMainMenu
        m.Show() : Pump(100)
        Return m
    End Function

    Private Sub AddRow(ByVal pSeq As Integer, ByVal pCd As String, ByVal p収支 As String, ByVal p金額 As Integer, ByVal pFlag As Integer)
        Exec(mdb, "insert into 会計管理 values(?,?,?,?,'コピー用紙','文具店',0,?,?,0,0,0,0,'',0,0,?,0,?,'一般会計','事務費','消耗品費',?,?,?,'令和',1,?)",
             y - 2018, Today.ToString("yyyy-MM-dd 00:00:00"), pCd, pFlag, If(p収支 = "収入", p金額, 0), If(p収支 = "支出", p金額, 0), pSeq, p収支,
             Today.Year - 2018, Today.Month, Today.Day, y)
    End Sub

    ''' <summary>Answers the dialogs: pAct on the screen the menu opens, 印刷 then 終了 on frmPrnChosho, and counts the preview's pages.</summary>
    Private Sub Watch(ByVal pAct As Action(Of Form))
        WatchDialogs(Sub(f) f.BeginInvoke(Sub()
                                              If TypeOf f Is PrintPreviewDialog Then
                                                  Dim doc As PrintDocument = DirectCast(f, PrintPreviewDialog).Document
                                                  Dim h As PrintPageEventHandler = Sub(s, e) pages += 1
                                                  AddHandler doc.PrintPage, h
                                                  doc.PrintController = New PreviewPrintController
                                                  doc.Print()
                                                  RemoveHandler doc.PrintPage, h
                                                  f.Close()
                                              ElseIf TypeOf f Is frmPrnChosho Then
                                                  DirectCast(f, frmPrnChosho).Button1.PerformClick()
                                                  Dim dt = CType(GetType(frmPrnChosho).GetField("DtPrn", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DataTable)
                                                  kinds = String.Join(" ", dt.Rows.Cast(Of DataRow).Select(Function(r) r("調書") & r("金額")))
                                                  DirectCast(f, frmPrnChosho).Button2.PerformClick()
                                              Else
                                                  pAct(f)
                                              End If
                                          End Sub))
    End Sub

    <Fact>
    Public Sub ShusiInput3_FinishingAfterAnEntryPrintsItsVoucherAndClearsTheFlag()
        Using m = Menu(1, 1, 1, 1)
            Watch(Sub(f)
                      Dim s = DirectCast(f, frmShusiInput3)
                      s.txt月.Text = Today.Month : s.txt日.Text = Today.Day
                      s.txtコード.Text = "010001"
                      s.txtコード.Focus() : s.txt摘要.Focus()
                      s.txt摘要.Text = "コピー用紙" : s.txt支払先.Text = "文具店" : s.txt支出額.Text = "5000"
                      s.Button12.PerformClick()
                      s.Button1.PerformClick()
                  End Sub)
            m.Button1.PerformClick()
        End Using
        Assert.Equal(1, pages)
        Assert.Equal("支出調書5000", kinds)
        Assert.Equal(0L, Scalar(mdb, "select 支出調書 from 会計管理 where 支出額=5000 and 摘要='コピー用紙'"))
    End Sub

    <Fact>
    Public Sub ShusiSearch_F9PrintsTheListedRows()
        Using m = Menu(1, 1, 1, 1)
            AddRow(1, "010001", "支出", 5000, 0)
            AddRow(2, "010002", "収入", 3000, 0)
            Watch(Sub(f)
                      DirectCast(f, frmShusi修正検索).Button9.PerformClick()
                      f.DialogResult = DialogResult.Cancel
                  End Sub)
            m.Button4.PerformClick()
        End Using
        Assert.Equal(2, pages)
        Assert.Equal("支出調書5000 収入調書3000", kinds)
    End Sub

    <Fact>
    Public Sub Master_KindTurnedOffPrintsNoVoucherOfThatKind()
        Using m = Menu(0, 1, 1, 0)
            AddRow(1, "010001", "支出", 5000, 1)
            AddRow(2, "010001", "支出", -500, 1)
            AddRow(3, "010002", "収入", 3000, 1)
            AddRow(4, "010002", "収入", -300, 1)
            Watch(Nothing)
            Using p As New frmPrnChosho
                p.Show() : Pump(100)
                p.Button1.PerformClick()
                kinds = String.Join(" ", CType(GetType(frmPrnChosho).GetField("DtPrn", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p), DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("調書") & r("金額")))
            End Using
        End Using
        Assert.Equal(2, pages)
        Assert.Equal("戻入調書500 収入調書3000", kinds)
        Assert.Equal(0L, Scalar(mdb, "select count(*) from 会計管理 where 支出調書=1"))
    End Sub

End Class
