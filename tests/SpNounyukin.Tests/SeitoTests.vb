Imports System.IO
Imports System.Reflection
Imports SpNounyukin.Musashi.RprtNET
Imports SpNounyukin

' 001's register jobs: student register, guardians and accounts, exemptions, CSV import, grade roll-over.
Public Class SeitoTests

    ''' <summary>納入金管理DATA2.mdb from the schema in a new DATA folder, and the globals the login sets.</summary>
    Friend Shared Function Start() As String
        Dim mdb As String = CreateDb("001_SpNounyukin/db/納入金管理DATA2.sql", Path.Combine(NewFolder(), "DATA", "納入金管理DATA2.mdb"))
        AccdbPath = Path.GetDirectoryName(mdb)
        mdl_conn = Jet(mdb)
        frmログイン.sub初期設定()
        Return mdb
    End Function

    ''' <summary>Raises a protected On… event method of a control, as the user's mouse or keys would.</summary>
    Friend Shared Sub Raise(ByVal c As Control, ByVal pMethod As String, ByVal e As EventArgs)
        c.GetType().GetMethod(pMethod, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>Answers dialogs; each other modal form goes to pOnDialog once its opener's timer tick is over (so its own message boxes get answered).</summary>
    Friend Shared Sub Watch(ByVal pOnDialog As Action(Of Form))
        WatchDialogs(Sub(f) f.BeginInvoke(Sub() pOnDialog(f)))
    End Sub

    ''' <summary>Picks row pRow of a picker's grid (DgSele) and presses its select button.</summary>
    Friend Shared Sub Pick(ByVal f As Form, ByVal pRow As Integer)
        Dim g As DataGridView = f.Controls.Find("DgSele", True)(0)
        g.CurrentCell = g.Rows(pRow).Cells(1)
        DirectCast(f.Controls.Find("BtnSel", True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Runs a print from its print form: 実行, OK on the print dialog, the preview closed once drawn, then 終了.</summary>
    Friend Shared Sub Print(ByVal f As Form)
        If TypeOf f Is PrintPreviewDialog Then
            Pump(300) : f.Close()
        ElseIf f.GetType().Name.StartsWith("frmPrn") Then
            DirectCast(f.Controls.Find("btnExec", True)(0), Button).PerformClick()
            DirectCast(f.Controls.Find("btnEnd", True)(0), Button).PerformClick()
        Else
            f.AcceptButton.PerformClick()
        End If
    End Sub
    Private Shared Sub Student(ByVal mdb As String, ByVal s As Integer, ByVal g As Integer, ByVal c As Integer, ByVal n As Integer, ByVal pName As String, Optional ByVal pKana As String = "", Optional ByVal pKoza As String = "")
        Exec(mdb, "insert into 生徒台帳(SSEQ,年度,学年,クラス,番号,児童名,保護者名,銀行NO,支店NO,種目,口座番号,口座名義カナ,徴収区分,納入パターン,長子区分,長子SSEQ,地区CD,よび2) values(?,?,?,?,?,?,'親','0001','001','1',?,?,0,0,1,?,0,'999')",
             s, mdl_西暦年度, g, c, n, pName, pKoza, pKana, s)
    End Sub

    <Fact>
    Public Sub SeitoHg_AddsAStudentAndRefusesATakenPlaceOrEmptyName()
        Dim mdb As String = Start()
        Student(mdb, 7, 3, 1, 1, "既存")
        Watch(Sub(f)
                         Dim a As frmSeitoAdd = f
                         a.Txt学年.Text = "2" : a.Txtクラス.Text = "1" : a.Txt番号.Text = "5" : a.Txt児童名.Text = "山田太郎"
                         a.Button5.PerformClick()
                         a.Txt児童名.Text = "別人"
                         a.Button5.PerformClick()
                         a.Txt学年.Text = "3" : a.Txt児童名.Text = ""
                         a.Button5.PerformClick()
                         a.Button4.PerformClick()
                     End Sub)
        Using f As New frmSeitoHg
            f.Show() : Pump(100)
            f.Button6.PerformClick()
        End Using
        Dim t As DataTable = Query(mdb, "select SSEQ,年度,学年,クラス,番号,児童名,長子区分,長子SSEQ from 生徒台帳 where SSEQ<>7")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("8 " & mdl_西暦年度 & " 2 1 5 山田太郎 1 8", String.Join(" ", t.Rows(0).ItemArray))
        Assert.Contains(Messages, Function(m) m.Contains("同じ年・クラス・番号"))
        Assert.Contains(Messages, Function(m) m.Contains("児童名が正しくありません"))
    End Sub

    <Fact>
    Public Sub SeitoHg_ListsEditsAndSavesDeletingThePlansAndPaymentsOfARemovedStudent()
        Dim mdb As String = Start()
        Exec(mdb, "insert into 地区 values(1,'北'),(2,'南')")
        Student(mdb, 1, 2, 1, 1, "一郎")
        Student(mdb, 2, 1, 1, 2, "二郎")
        Student(mdb, 3, 1, 1, 1, "三郎")
        Exec(mdb, "update 生徒台帳 set 地区CD=1 where SSEQ=3")
        For Each tb In {"納入計画", "納入計画パ"}
            Exec(mdb, "insert into " & tb & "(NSEQ,年度,区分,SSEQ,金額04) values(1,?,1,2,100),(2,?,1,1,100)", mdl_西暦年度, mdl_西暦年度)
        Next
        Exec(mdb, "insert into 入金(NKSEQ,年度,SSEQ,金額) values(1,?,2,100),(2,?,1,100)", mdl_西暦年度, mdl_西暦年度)
        Watch(Sub(d) Pick(d, 0))
        Using f As New frmSeitoHg
            f.Show() : Pump(100)
            ' district 1 (picked) only, then all, in grade/class/number order
            Raise(f.TxtChikuCd, "OnDoubleClick", EventArgs.Empty)
            f.Enabled = True   ' under Mono the screen stays disabled after a picker disposes itself
            Assert.Equal("北", f.LblChikuMei.Text)
            f.Button1.PerformClick()
            Assert.Equal("1 名", f.Lbl人数.Text)
            f.Button2.PerformClick()
            Assert.Equal({"三郎", "二郎", "一郎"}, f.DDgvEx1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(4).Value.ToString))
            ' district from the side list onto two selected cells
            f.DDgvEx1.CurrentCell = f.DDgvEx1(8, 0)
            f.DDgvEx1(8, 1).Selected = True
            f.DGVchiku.CurrentCell = f.DGVchiku(0, 1)
            Raise(f.DGVchiku, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))
            ' one value into the selected address cells
            f.DDgvEx1.ClearSelection()
            f.DDgvEx1.CurrentCell = f.DDgvEx1(7, 0)
            f.DDgvEx1(7, 2).Selected = True
            f.TxtMoji.Text = "本町1"
            f.Btn文字更新.PerformClick()
            ' a block pasted from a spreadsheet: guardian and postcode of the first two rows
            Clipboard.SetText("親A" & vbTab & "100-0001" & vbCrLf & "親B" & vbTab & "100-0002" & vbCrLf)
            f.DDgvEx1.ClearSelection()
            f.DDgvEx1.CurrentCell = f.DDgvEx1(5, 0)
            Raise(f.DDgvEx1, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
            ' 一郎 (SSEQ 1) removed: row selected, Delete key
            f.DDgvEx1.ClearSelection()
            f.DDgvEx1.CurrentCell = f.DDgvEx1(1, 2)
            f.DDgvEx1.Rows(2).Selected = True
            GetType(DataGridView).GetMethod("ProcessDeleteKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.DDgvEx1, {Keys.Delete})
            f.Button5.PerformClick()
            Pump(100)
            Assert.True(f.IsDisposed)
        End Using
        Dim t As DataTable = Query(mdb, "select SSEQ,保護者名,郵便番号,住所,地区CD from 生徒台帳 order by SSEQ")
        Assert.Equal({"2 親B 100-0002 | 2", "3 親A 100-0001 本町1 2"}, t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray).Replace("  ", " | ")))
        For Each tb In {"納入計画", "納入計画パ", "入金"}
            Assert.Equal("2", Scalar(mdb, "select group_concat(SSEQ) from " & tb).ToString)
        Next
    End Sub

    <Fact>
    Public Sub SeitoHg2_PicksBankAndPatternAndGroupsHouseholdsByAccount()
        Dim mdb As String = Start()
        Student(mdb, 1, 3, 1, 1, "長男", "ｷｬｯﾄ", "123")
        Student(mdb, 2, 1, 1, 1, "次男", "ｷﾔﾂﾄ", "0000123")
        Student(mdb, 3, 2, 1, 1, "他家", "ﾀﾅｶ", "555")
        Exec(mdb, "insert into 金融機関 values(1,'0005','五銀','ｺﾞ','010','本店','ﾎﾝﾃﾝ','五銀 本店')")
        Exec(mdb, "insert into 納入パターン values(1,'年2回',2,4,10,0,0,0,0)")
        For Each tb In {"納入計画", "納入計画パ"}
            Exec(mdb, "insert into " & tb & "(NSEQ,年度,区分,SSEQ,長子SSEQ) values(1,?,1,2,2)", mdl_西暦年度)
        Next
        Watch(Sub(f) Pick(f, If(TypeOf f Is frmSelectPatn, 1, 0)))
        Using f As New frmSeitoHg2
            f.Show() : Pump(100)
            f.Button1.PerformClick()
            Assert.Equal("3 名", f.Lbl人数.Text)
            ' bank codes not in 金融機関 turn pink
            f.Button8.PerformClick()
            Assert.Equal(Drawing.Color.Pink, f.DDgvEx1(8, 0).Style.BackColor)
            ' 他家 (row 1): bank and pattern from the pickers
            f.DDgvEx1.CurrentCell = f.DDgvEx1(7, 1)
            Raise(f.DDgvEx1, "OnCellDoubleClick", New DataGridViewCellEventArgs(7, 1))
            f.DDgvEx1.CurrentCell = f.DDgvEx1(13, 1)
            Raise(f.DDgvEx1, "OnCellDoubleClick", New DataGridViewCellEventArgs(13, 1))
            f.Enabled = True   ' under Mono the screen stays disabled after a picker disposes itself
            f.Cmb長子.Text = "口座番号"
            f.Btn長子.PerformClick()
            Pump(100)
            Assert.True(f.IsDisposed, String.Join("/", Messages))
        End Using
        Dim t As DataTable = Query(mdb, "select SSEQ,銀行NO,支店NO,口座番号,口座名義カナ,納入パターン,長子区分,長子SSEQ,長子児童,よび2 from 生徒台帳 order by SSEQ")
        Assert.Equal({"1 0001 001 0000123 ｷﾔﾂﾄ 0 1 1 3-1-1 1", "2 0001 001 0000123 ｷﾔﾂﾄ 0 2 1 3-1-1 999", "3 0005 010 0000555 ﾀﾅｶ 1 1 3 2-1-1 999"},
                     t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        Assert.Equal(1L, Scalar(mdb, "select 長子SSEQ from 納入計画"))
        Assert.Equal(1L, Scalar(mdb, "select 長子SSEQ from 納入計画パ"))
    End Sub

    <Fact>
    Public Sub SeitoHg2_PicksTheEldestFoldsKanaAndPrintsTheHouseholdList()
        Dim mdb As String = Start()
        Student(mdb, 1, 3, 1, 1, "長男")
        Student(mdb, 2, 1, 1, 2, "次男", "ｼﾞｭﾝ")
        Exec(mdb, "update 生徒台帳 set 長子SSEQ=null where SSEQ=1")   ' no eldest yet, as the CSV import leaves it
        Exec(mdb, "insert into 納入計画(NSEQ,年度,区分,SSEQ,長子SSEQ) values(1,?,1,2,2),(2,?,1,1,null)", mdl_西暦年度, mdl_西暦年度)
        PrintControl.PrintedPages.Clear()
        Watch(Sub(f)
                  If TypeOf f Is frmSelectJido Then Pick(f, 1) Else Print(f)
              End Sub)
        Using f As New frmSeitoHg2
            f.Show() : Pump(100)
            f.Button1.PerformClick()
            ' 次男 (row 0): eldest is 長男 (3-1-1)
            f.DDgvEx1.CurrentCell = f.DDgvEx1(15, 0)
            Raise(f.DDgvEx1, "OnCellDoubleClick", New DataGridViewCellEventArgs(15, 0))
            f.Enabled = True   ' under Mono the screen stays disabled after a picker disposes itself
            f.DDgvEx1(17, 0).Value = "999"
            f.DDgvEx1(17, 1).Value = "1"
            ' 長男's own SSEQ typed as his eldest, saved while the cell is still being edited
            f.DDgvEx1.CurrentCell = f.DDgvEx1(16, 1)
            f.DDgvEx1.BeginEdit(True)
            f.DDgvEx1.EditingControl.Text = "1"
            f.Button5.PerformClick()
            Pump(100)
        End Using
        Assert.True(Messages.Count > 1, String.Join("/", Messages))
        Assert.Equal("2 1 3-1-1 ｼﾞﾕﾝ", String.Join(" ", Query(mdb, "select 長子区分,長子SSEQ,長子児童,口座名義カナ from 生徒台帳 where SSEQ=2").Rows(0).ItemArray))
        Assert.Equal("1,1", Scalar(mdb, "select group_concat(長子SSEQ) from 納入計画").ToString)
        Exec(mdb, "insert into 生徒台帳(SSEQ,年度,学年,クラス,番号,児童名,よび2) values(3,?,2,1,1,'未定','999')", mdl_西暦年度)
        Using f As New frmSeitoHg2
            f.Show() : Pump(100)
            f.Button7.PerformClick()
        End Using
        Dim p As String = PrintControl.PrintedPages.Single()
        Assert.StartsWith("12世帯確認表", p)
        For Each s In {"Table1[0,1]=3-1-1", "Table1[0,3]=長男", "Table1[0,4]=1", "Table1[1,3]=次男", "Table1[1,5]=2名", "Table1[2,3]=未定"}
            Assert.Contains(s, p)
        Next
    End Sub

    <Fact>
    Public Sub SeitoHg3_ListsAndSavesExemptionFlagsUnderFeeNames()
        Dim mdb As String = Start()
        Student(mdb, 1, 2, 1, 1, "兄")
        Student(mdb, 2, 1, 1, 1, "弟")
        Exec(mdb, "update 生徒台帳 set 長子区分=2,よび2='999' where SSEQ=2")
        Exec(mdb, "update 生徒台帳 set よび2='1' where SSEQ=1")
        Exec(mdb, "insert into 費目(年度,学年,費目CD,費目名) values(?,99,1,'教材費'),(?,99,2,'PTA会費')", mdl_西暦年度, mdl_西暦年度)
        WatchDialogs()
        Using f As New frmSeitoHg3
            f.Show() : Pump(100)
            ' the youngest of each household only
            f.Cmb末子.Text = "末子　兄弟有"
            f.Button1.PerformClick()
            Assert.Equal("1 名", f.Lbl人数.Text)
            f.Cmb末子.Text = "全て"
            f.Button1.PerformClick()
            Assert.Equal({"教材費", "PTA会費", "免除03"}, {f.DDgvEx1.Columns(6).HeaderText, f.DDgvEx1.Columns(7).HeaderText, f.DDgvEx1.Columns(8).HeaderText})
            ' 免除02 set for both, a text refused
            f.DDgvEx1.CurrentCell = f.DDgvEx1(7, 0)
            f.DDgvEx1(7, 1).Selected = True
            f.TxtMoji.Text = "x"
            f.Btn文字更新.PerformClick()
            f.TxtMoji.Text = "１"
            f.Btn文字更新.PerformClick()
            ' two names pasted down 児童名
            Clipboard.SetText("山田花江" & vbCrLf & "川上花代")
            f.DDgvEx1.ClearSelection()
            f.DDgvEx1.CurrentCell = f.DDgvEx1(4, 0)
            Raise(f.DDgvEx1, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
            f.Button5.PerformClick()
            Pump(100)
        End Using
        Assert.Equal({"山田花江", "川上花代"}, Query(mdb, "select 児童名 from 生徒台帳 order by 児童名").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        Assert.Contains(Messages, Function(m) m.Contains("数値を入力してください"))
        Assert.Equal({"0 1 0", "0 1 0"}, Query(mdb, "select 免除01,免除02,免除20 from 生徒台帳 order by SSEQ").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
    End Sub

    <Fact>
    Public Sub SeitoHg3_PrintsTheHouseholdListWithEachStudentsNumber()
        Dim mdb As String = Start()
        Student(mdb, 1, 2, 1, 1, "兄")
        Student(mdb, 2, 1, 1, 1, "弟")
        Exec(mdb, "update 生徒台帳 set 長子区分=2,長子SSEQ=1,よび2='999' where SSEQ=2")
        Exec(mdb, "update 生徒台帳 set よび2='1' where SSEQ=1")
        Exec(mdb, "insert into 生徒台帳(SSEQ,年度,学年,クラス,番号,児童名,よび2) values(3,?,1,2,1,'未定','999')", mdl_西暦年度)
        PrintControl.PrintedPages.Clear()
        Watch(AddressOf Print)
        Using f As New frmSeitoHg3
            f.Show() : Pump(100)
            f.Button6.PerformClick()
        End Using
        Dim p As String = PrintControl.PrintedPages.Single()
        For Each s In {"Table1[0,1]=2-1-1", "Table1[0,3]=兄", "Table1[0,4]=1", "Table1[1,3]=弟", "Table1[1,4]=2", "Table1[1,5]=2名", "Table1[2,3]=未定"}
            Assert.Contains(s, p)
        Next
    End Sub

    <Fact>
    Public Sub SeitoMenjo_ListsAndSavesExemptionsInItsOwnDatabase()
        Const mdb As String = "/納入金管理/DATA/納入金管理DATA.mdb"
        Dim keep As Byte() = If(File.Exists(mdb), File.ReadAllBytes(mdb), Nothing)
        Try
            Start()
            Dim main As String = mdl_conn
            CreateDb("001_SpNounyukin/db/納入金管理DATA.sql", mdb)
            Dim y As String = Today.Year & "-04-01"
            Exec(mdb, "insert into T_会費マスタ values(1,'給食費',1),(3,'教材費',1)")
            Exec(mdb, "insert into T_生徒テーブル(年度,生徒番号,姓,学,組,出席番号,地区CD,援助免除フラグ) values(?,101,'山田',1,1,1,0,0),(?,102,'佐藤',1,2,1,0,1),(?,201,'鈴木',2,1,1,0,0)", y, y, y)
            Exec(mdb, "insert into T_徴収生徒免除テーブル(年度,生徒番号,免除ID,費目CD) values(?,102,6,1)", y & " 00:00:00")
            WatchDialogs()
            Using f As New frmSeitoMenjo
                f.Show() : Pump(100)
                Assert.Equal({"0 0", "1 0"}, f.DDgvEx1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(9).Value & " " & r.Cells(10).Value))
                Assert.Equal("給食費", f.DDgvEx1.Columns(9).HeaderText)
                f.TxtKumi.Text = "2"
                f.Button1.PerformClick()
                Assert.Equal("1 名", f.Lbl人数.Text)
                f.Button2.PerformClick()
                ' 山田: 教材費 set; 佐藤: 給食費 cleared
                f.DDgvEx1.CurrentCell = f.DDgvEx1(10, 0)
                f.Button6.PerformClick()
                f.DDgvEx1.CurrentCell = f.DDgvEx1(9, 1)
                f.Button7.PerformClick()
                f.Button5.PerformClick()
                Assert.Equal("データ更新が終了しました。", Messages.Last.Trim.Split(" "c)(0))
                ' saved again with nothing changed
                f.Button5.PerformClick()
                Assert.Equal("データ更新が終了しました。", Messages.Last.Trim.Split(" "c)(0))
            End Using
            Assert.Equal(main, mdl_conn)
            Assert.Equal("101 3 6 999999 " & y & " 00:00:00", String.Join(" ", Query(mdb, "select 生徒番号,費目CD,免除ID,設定額,cast(年度 as text) from T_徴収生徒免除テーブル").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray))))
            Assert.Equal("101 1,102 0,201 0", Scalar(mdb, "select group_concat(生徒番号||' '||援助免除フラグ) from (select * from T_生徒テーブル order by 生徒番号)"))
        Finally
            If keep IsNot Nothing Then File.WriteAllBytes(mdb, keep)
        End Try
    End Sub

    Private Shared Function Csv(ByVal ParamArray pLines() As String) As String
        Dim p As String = Path.Combine(NewFolder(), "in.csv")
        File.WriteAllText(p, String.Join(vbCrLf, pLines) & vbCrLf, Text.Encoding.GetEncoding("shift_jis"))
        Return p
    End Function

    <Fact>
    Public Sub CsvInput_ReplacesBanksAppendsStudentsMatchingTheBankByNameAndEmptiesTheRegister()
        Dim mdb As String = Start()
        Student(mdb, 5, 1, 1, 1, "既存")
        Exec(mdb, "insert into 金融機関 values(9,'9999','旧銀','','999','','','旧銀 旧')")
        WatchDialogs()
        Using f As New frmCsvInput
            f.Show() : Pump(100)
            f.lblCsvFileK.Text = Csv("名称,銀行NO,銀行名,銀行名カナ,支店NO,支店名,支店名カナ,備考", "一銀 本店,0001,一銀,ｲﾁｷﾞﾝ,001,本店,ﾎﾝﾃﾝ,", "二銀 駅前,0002,二銀,ﾆｷﾞﾝ,005,駅前,ｴｷﾏｴ,", ",,,,,,,")
            f.lblCsvFileS.Text = Csv("生徒一覧", "連番,学年,クラス,番号,児童名,保護者名,郵便番号,住所,電話番号,金融機関,銀行NO,支店NO,種目,口座番号,口座名義カナ,徴収区分",
                                     "1,2,1,3,田中一,田中親,100-0001,東町1,03-1,二銀 駅前,,,1,1234567,ﾀﾅｶ,0", "2,3,2,4,森二,森親,,西町2,03-2,,0003,007,1,7654321,ﾓﾘ,1", "3,,,,,,,,,,,,,,,")
            Assert.True(f.chk金融.Checked AndAlso f.chk生徒.Checked)
            f.Button1.PerformClick()
            Assert.Equal({"1 0001 一銀 ｲﾁｷﾞﾝ 001 本店 ﾎﾝﾃﾝ 一銀 本店", "2 0002 二銀 ﾆｷﾞﾝ 005 駅前 ｴｷﾏｴ 二銀 駅前"}, Query(mdb, "select * from 金融機関 order by GSEQ").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
            Assert.Equal({"6 " & mdl_西暦年度 & " 2 1 3 田中一 0002 005 1234567 0 0", "7 " & mdl_西暦年度 & " 3 2 4 森二 0003 007 7654321 1 0"},
                         Query(mdb, "select SSEQ,年度,学年,クラス,番号,児童名,銀行NO,支店NO,口座番号,徴収区分,免除20 from 生徒台帳 where SSEQ>5 order by SSEQ").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
            ' the register emptied, every year
            f.Button3.PerformClick()
            Assert.Equal(0L, Scalar(mdb, "select count(*) from 生徒台帳"))
        End Using
    End Sub

    <Fact>
    Public Sub CsvInput_RefusesFilesOfTheWrongWidthLeavingTheTablesAsTheyWere()
        Dim mdb As String = Start()
        Exec(mdb, "insert into 金融機関 values(9,'9999','旧銀','','999','','','旧銀 旧')")
        WatchDialogs()
        Using f As New frmCsvInput
            f.Show() : Pump(100)
            f.lblCsvFileK.Text = Csv("名称,銀行NO,銀行名,銀行名カナ,支店NO,支店名,支店名カナ", "一銀 本店,0001,一銀,ｲﾁｷﾞﾝ,001,本店,ﾎﾝﾃﾝ")
            f.lblCsvFileS.Text = Csv("連番,学年,クラス,番号,児童名,保護者名,郵便番号,住所,電話番号,金融機関,銀行NO,支店NO,種目,口座番号,口座名義カナ", "1,2,1,3,田中一,,,,,,,,1,1,ｱ")
            f.Button1.PerformClick()
            f.BtnCancel1.PerformClick()
            Assert.False(f.chk金融.Checked)
            ' a later line short of fields stops the import before the old banks are removed
            f.lblCsvFileK.Text = Csv("名称,銀行NO,銀行名,銀行名カナ,支店NO,支店名,支店名カナ,備考", "一銀 本店,0001,一銀,ｲﾁｷﾞﾝ,001,本店,ﾎﾝﾃﾝ,", "二銀 駅前,0002")
            f.Button1.PerformClick()
        End Using
        Assert.Contains(Messages, Function(m) m.Contains("データが間違っています"))
        Assert.Contains(Messages, Function(m) m.Contains("16個より少ない"))
        Assert.Equal(9L, Scalar(mdb, "select GSEQ from 金融機関"))
        Assert.Equal(0L, Scalar(mdb, "select count(*) from 生徒台帳"))
    End Sub

    <Fact>
    Public Sub GakunenUp_RollsTheYearIntoTheNextDroppingTheTopGradeOrStopsWhenTold()
        Dim mdb As String = Start()
        Exec(mdb, "insert into 基本情報(KSEQ,最高学年) values(1,6)")
        Student(mdb, 1, 6, 1, 1, "卒業")
        Student(mdb, 2, 5, 2, 3, "五年")
        Student(mdb, 3, 1, 1, 2, "一年")
        Exec(mdb, "insert into 生徒台帳(SSEQ,年度,学年,児童名) values(9,?,3,'古い翌年')", mdl_西暦年度 + 1)
        WatchDialogs()
        ' next year's register exists: No stops, Yes replaces it
        Answers.Enqueue(DialogResult.Yes) : Answers.Enqueue(DialogResult.Yes) : Answers.Enqueue(DialogResult.No)
        For Each pass In {1, 2}
            Using f As New frmGakunenUp
                f.Show() : Pump(100)
                f.BtnJikko.PerformClick()
            End Using
            If pass = 1 Then Assert.Equal("9", Scalar(mdb, "select group_concat(SSEQ) from 生徒台帳 where 年度=?", mdl_西暦年度 + 1).ToString)
        Next
        ' numbers go on from the highest left once next year's rows are gone
        Assert.Equal({"4 6 2 3 五年 親", "5 2 1 2 一年 親"}, Query(mdb, "select SSEQ,学年,クラス,番号,児童名,保護者名 from 生徒台帳 where 年度=? order by SSEQ", mdl_西暦年度 + 1).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        Assert.Equal(3L, Scalar(mdb, "select count(*) from 生徒台帳 where 年度=?", mdl_西暦年度))
    End Sub

End Class
