Imports System.IO
Imports System.Text
Imports SpNounyukin

' The bank debit jobs: the month's debit list and file, its prints, and the import of
' the bank's results (data of NyukinData; 佐藤 is moved to debit where a second account is needed).
Public Class FurikaeTests
    Private Shared ReadOnly Sjis As Encoding = Encoding.GetEncoding("shift_jis")

    ''' <summary>Runs frmFurikae for May and writes Furikae.txt; returns the screen and the file's records.</summary>
    Private Shared Function Debit(ByRef pLines As String()) As frmFurikae
        Dim f = NyukinData.Open(Of frmFurikae)()
        f.TxtYM.Text = NyukinData.Y & "/05"
        f.TxtHikiotosiBi.Text = NyukinData.Y & "/05/27"
        f.ValidateChildren()
        NyukinData.Click(f.BtnExec)
        NyukinData.Click(f.BtnMkTxt)
        Dim txt As String = Path.Combine(Path.GetDirectoryName(NyukinData.Db), "Furikae.txt")
        pLines = If(File.Exists(txt), File.ReadAllLines(txt, Sjis), {})
        Return f
    End Function

    ''' <summary>The bank's answer: each detail record with its result code (position 112) set.</summary>
    Private Shared Function Result(ByVal pLines As String(), ParamArray pCodes() As Char) As String
        Dim n As Integer = 0
        Dim res = pLines.Select(Function(l) If(l(0) = "2"c, l.Substring(0, 111) & pCodes(Threading.Interlocked.Increment(n) - 1) & l.Substring(112), l))
        Dim p As String = Path.Combine(Path.GetDirectoryName(NyukinData.Db), "kekka.txt")
        File.WriteAllLines(p, res, Sjis)
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "bk")) ' made by the first backup
        Return p
    End Function

    <Fact>
    Public Sub Furikae_WritesTheDebitFilePerAccountPrintsAndOpensTheFolder()
        NyukinData.Make(1)
        NyukinData.Pay(1, 2, 1, 1000, 0)
        Dim lines As String() = Nothing
        Dim f = Debit(lines)
        Dim r As DataRowView = f.DDgvEx1.Rows(0).DataBoundItem
        ' one debit for the family: 2600 planned, less 1000 paid, plus the fee 10; 佐藤 pays cash
        Assert.Equal(1, f.DDgvEx1.Rows.Count)
        Assert.Equal(1610, CInt(r("振替金額")))
        Assert.Equal("1289", String.Concat(lines.Select(Function(l) l(0))))
        Assert.All(lines, Sub(l) Assert.Equal(120, Sjis.GetByteCount(l)))
        Assert.Equal("1910" & "1234567890" & "ﾀﾞｲｲﾁｼﾖｳｶﾞﾂｺｳ".PadRight(40) & "0527" & "0001" & "ﾐｽﾞﾎ".PadRight(15) & "001", lines(0).Substring(0, 80))
        Assert.Equal("20005" & "ﾐﾂﾋﾞｼ".PadRight(15) & "002" & "ｼﾌﾞﾔ".PadRight(15) & "    " & "1" & "1111111" & "ﾔﾏﾀﾞ ﾀﾛｳ".PadRight(30) & "0000001610" & "1" & "0000000001", lines(1).Substring(0, 101))
        Assert.Equal("8000001000000001610", lines(2).Substring(0, 19))
        ' a school name of 20 full-width characters (40 bytes) is cut to the 32 bytes of its field
        TestEnv.Exec(NyukinData.Db, "update 基本情報 set 学校名称='東京都第一区立第一小学校附属特別支援学校'")
        TestEnv.OnDialog = NyukinData.Printer(Sub(d)
                                                   Dim g = d.Controls.Find("DataGridView1", True)
                                                   If g.Length > 0 Then CType(d.Controls.Find("ChkOnOff", True)(0), CheckBox).Checked = True
                                               End Sub)
        NyukinData.Click(f.BtnPrnIrai)
        NyukinData.Click(f.BtnPrnToku)
        NyukinData.Click(f.BtnPrnMeisai)
        Dim pages = NyukinData.Printed()
        Assert.Contains("04引落し依頼書", pages)
        Assert.Contains("05督促状再", pages)
        Assert.Contains("Txt学校名=東京都第一区立第一小学校附属特別", pages)
        Assert.DoesNotContain("附属特別支援学校", pages)
        Assert.Contains("08振替明細", pages)
        Assert.Contains("1,610", pages)
        ' the folder opens in the EXPLORER.EXE stand-in found on PATH
        Dim log As String = Path.Combine(Path.GetDirectoryName(NyukinData.Db), "explorer.log")
        Environment.SetEnvironmentVariable("EXPLORER_LOG", log)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(TestEnv.RepoRoot, "stubs") & ":" & Environment.GetEnvironmentVariable("PATH"))
        f.GetType().GetMethod("LblTxt_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.LblTxt, EventArgs.Empty})
        TestEnv.Pump(1000)
        Assert.Equal("/select," & Path.GetDirectoryName(NyukinData.Db), File.ReadAllText(log).Trim)
        f.Close()
    End Sub

    <Fact>
    Public Sub Furikae_PerStudentAndNothingToDebit()
        NyukinData.Make()
        Dim lines As String() = Nothing
        Dim f = Debit(lines)
        ' one debit a student (1300 + 10) on the same account, customer number = SSEQ
        Assert.Equal({"0000000002", "0000000001"}, lines.Where(Function(l) l(0) = "2"c).Select(Function(l) l.Substring(91, 10)))
        Assert.All(lines.Where(Function(l) l(0) = "2"c), Sub(l) Assert.Equal("0000001310", l.Substring(80, 10)))
        f.Close()
        ' all paid: no debit, no file written
        NyukinData.Make()
        NyukinData.Pay(1, 1, 1, 1300, 0)
        NyukinData.Pay(2, 2, 1, 1300, 0)
        f = Debit(lines)
        Assert.Empty(lines)
        Assert.Equal(2, TestEnv.Messages.Where(Function(m) m.Contains("作成する振替データはありません")).Count)
        f.Close()
        ' plans under a second 区分 make one debit, the month's payment taken off once: 1300 + 500 - 1300 + 10
        NyukinData.Make()
        TestEnv.Exec(NyukinData.Db, "insert into 納入計画パ (NSEQ,年度,区分,学年,クラス,番号,児童名,SSEQ,長子SSEQ,費目CD,費目名,金額05,金額計) values (99,?,2,1,1,1,'山田一郎',1,1,3,'遠足',500,500)", NyukinData.Y)
        NyukinData.Pay(1, 1, 1, 1300, 0)
        f = Debit(lines)
        Assert.Equal({"0000001310", "0000000510"}, lines.Where(Function(l) l(0) = "2"c).Select(Function(l) l.Substring(80, 10)))
        f.Close()
    End Sub

    <Fact>
    Public Sub FurikaeKekka_BooksTheSuccessfulDebitsAndPrintsBothLists()
        NyukinData.Make(1)
        TestEnv.Exec(NyukinData.Db, "update 生徒台帳 set 徴収区分=0 where SSEQ=3")
        Dim lines As String() = Nothing
        Debit(lines).Close()
        Dim f = NyukinData.Open(Of frmFurikaeKekka)()
        f.TxtYM.Text = NyukinData.Y & "/05"
        f.TxtHikiotosiBi.Text = NyukinData.Y & "/05/27"
        f.ValidateChildren()
        f.LblPath.Text = Result(lines, "1"c, "0"c) ' 佐藤 (grade 2) comes first
        NyukinData.Click(f.Button1)
        Dim rows = f.DDgvEx1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CType(x.DataBoundItem, DataRowView)).ToList()
        Assert.Equal({"佐藤三郎", "山田太郎"}, rows.Select(Function(x) x("保護者名").ToString).OrderBy(Function(x) x))
        Assert.Equal("振替済", rows.Single(Function(x) x("保護者名").ToString = "山田太郎")("備考"))
        Assert.Equal("", rows.Single(Function(x) x("保護者名").ToString = "佐藤三郎")("備考"))
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "fff.txt")))
        NyukinData.Click(f.Button2)
        Dim p = NyukinData.Payments()
        Assert.Equal(4, p.Rows.Count)
        Assert.All(p.Rows.Cast(Of DataRow), Sub(x) Assert.Equal({3L, 1L, 5L}, {CLng(x("徴収区分")), CLng(x("長子SSEQ")), CLng(x("月分"))}))
        Assert.Equal(2600L, p.Rows.Cast(Of DataRow).Sum(Function(x) CLng(x("金額"))))
        TestEnv.OnDialog = NyukinData.Printer()
        NyukinData.Click(f.Button3)
        NyukinData.Click(f.Button6)
        Dim pages = Musashi.RprtNET.PrintControl.PrintedPages
        Assert.Equal(2, pages.Count)
        ' the lists name the child of the register (the eldest for a family)
        Assert.Contains("佐藤次郎", pages(0))
        Assert.Contains("山田一郎", pages(1))
        f.Close()
    End Sub

    <Fact>
    Public Sub FurikaeKekka_RejectsAWrongDateOrLengthAndSkipsAmountsOffThePlan()
        NyukinData.Make(1)
        NyukinData.Pay(1, 2, 1, 1000, 1)
        Dim lines As String() = Nothing
        Debit(lines).Close()
        Dim f = NyukinData.Open(Of frmFurikaeKekka)()
        f.TxtYM.Text = NyukinData.Y & "/05"
        f.TxtHikiotosiBi.Text = NyukinData.Y & "/05/28"
        f.LblPath.Text = Result(lines, "0"c)
        NyukinData.Click(f.Button1)
        Assert.Contains(TestEnv.Messages, Function(m) m.Contains("引落日が間違っています"))
        ' the amount debited (less what was paid) differs from the plan plus fee: listed, not booked
        f.TxtHikiotosiBi.Text = NyukinData.Y & "/05/27"
        TestEnv.Pump(1000) ' the copy under bk\ is named by the second
        NyukinData.Click(f.Button1)
        Dim r As DataRowView = f.DDgvEx1.Rows(0).DataBoundItem
        Assert.Equal("振替済.予定額 2610", r("備考"))
        NyukinData.Click(f.Button2)
        Assert.Equal(1, NyukinData.Payments().Rows.Count)
        f.Close()
    End Sub

End Class
