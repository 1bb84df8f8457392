Imports System.IO
Imports Melnezo

' 002's master screens behind the login: 会計科目, 会計名, 摘要, 支払先, 決裁者, 出力調書.
Public Class MasterTests

    ''' <summary>The login's globals (MenuTests.Login), then the menu's start-up settings of the year.</summary>
    Friend Shared Function Start(Optional ByVal pStartMonth As Integer = 4) As String
        Dim mdb As String = MenuTests.Login(pStartMonth)
        Using m As New frmMainMenu
            m.Show() : Pump(100)
        End Using
        Return mdb
    End Function

    ''' <summary>Types v into cell (c, r) as a user would; the cell is left by the next Type or click.</summary>
    Friend Shared Sub Type(ByVal g As DataGridView, ByVal r As Integer, ByVal c As Integer, ByVal v As Object)
        g.Select()
        g.CurrentCell = g(c, r)
        g.BeginEdit(True)
        If TypeOf g.EditingControl Is ComboBox Then
            DirectCast(g.EditingControl, ComboBox).SelectedItem = v
        ElseIf TypeOf g.CurrentCell Is IDataGridViewEditingCell Then
            ' a check box, as a click on it changes what the cell commits
            DirectCast(g.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = v
        ElseIf g.EditingControl Is Nothing Then
            g.CurrentCell.Value = v
        Else
            g.EditingControl.Text = CStr(v)
        End If
        g.NotifyCurrentCellDirty(True)
        Pump(50)
    End Sub

    ''' <summary>Clicks b after the grid commits its row, as .NET's grid does when it loses the focus (Mono's does not).</summary>
    Friend Shared Sub Click(ByVal g As DataGridView, ByVal b As Button)
        b.Select()
        g.EndEdit(DataGridViewDataErrorContexts.LeaveControl)
        If g.DataSource IsNot Nothing Then g.BindingContext(g.DataSource).EndCurrentEdit()
        b.PerformClick()
    End Sub

    ''' <summary>Answers a FolderBrowserDialog with the folder pPath.</summary>
    Friend Shared Sub ChooseFolder(ByVal f As Form, ByVal pPath As String)
        Dim dlg As Object = f.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
        GetType(FolderBrowserDialog).GetField("selectedPath", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(dlg, pPath)
        f.DialogResult = DialogResult.OK
    End Sub

    Friend Shared Function Rows(ByVal t As DataTable) As String
        Return String.Join("|", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
    End Function

    <Fact>
    Public Sub KaikeiMeiM_RenamesAccountIntoItsCodes()
        Dim mdb As String = Start()
        Dim y As Integer = mdl_nendo + mdl_西暦開始年
        Exec(mdb, "insert into 同一通帳管理 values('01','一般会計','しない',?)", y)
        Exec(mdb, "insert into 会計科目マスタ(開始月,会計名コード,会計名,項,目,節,収支,項1,年度,KCD,CODE) values(4,'010001','一般会計','一般会計','入学金','','収入','01',?,1,'0001')", y)
        Using k As New frmKaikeiMeiM
            k.Show() : Pump(100)
            Type(k.DgvEx1, 0, 1, "普通会計")
            Type(k.DgvEx1, 0, 2, "同一通帳１")
            Click(k.DgvEx1, k.Button12)
        End Using
        Assert.Equal("01 普通会計 同一通帳１ " & y, Rows(Query(mdb, "select * from 同一通帳管理")))
        Assert.Equal("普通会計 普通会計", Rows(Query(mdb, "select 項,会計名 from 会計科目マスタ")))
    End Sub

    <Fact>
    Public Sub KaikeiM_SavesCodesRenamesLedgerDeletesAndExports()
        Dim mdb As String = Start()
        Dim y As Integer = mdl_nendo + mdl_西暦開始年
        Dim dir As String = NewFolder()
        Exec(mdb, "insert into 同一通帳管理 values('01','一般会計','しない',?)", y)
        For Each c In {"0001 入学金 収入", "0002 旅費 支出"}
            Dim v() As String = c.Split(" "c)
            Exec(mdb, "insert into 会計科目マスタ(開始月,会計名コード,会計名,項,目,節,収支,項1,年度,KCD,CODE) values(4,?,'一般会計','一般会計',?,'',?,'01',?,1,?)", "01" & v(0), v(1), v(2), y, v(0))
        Next
        Exec(mdb, "insert into 会計管理(SEQ,会計名コード,項,目,節,西暦年度) values(1,'010002','一般会計','旅費','',?)", y)
        Dim opened As String = ""
        WatchDialogs(Sub(f)
                         If TypeOf f Is frmKaikeiMeiM Then opened &= f.Name : f.Close() Else ChooseFolder(f, dir)
                     End Sub)
        Using f As New frmKaikeiM
            f.Show() : Pump(100)
            f.CmbKaikei.SelectedIndex = 0
            Assert.Equal(2, f.DgvEx1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Type(f.DgvEx1, 1, 2, "交通費")
            Type(f.DgvEx1, 0, 12, True)
            ' codes refused (too short, taken) stay in the new row, which then takes a good one
            For Each c In {"12", "0001", "0003"}
                Type(f.DgvEx1, 2, 0, c)
                GetType(DgvEx).GetMethod("ProcessDialogKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.DgvEx1, {Keys.Enter})
                Pump(200)
            Next
            Type(f.DgvEx1, 2, 2, "印刷費")
            f.DgvEx1.CurrentCell = f.DgvEx1(0, 3) ' a new row left untouched adds nothing
            Click(f.DgvEx1, f.Button9)
            Click(f.DgvEx1, f.Button12)
        End Using
        Assert.Equal(3, Messages.Count)
        Assert.Contains("４ケタ", Messages(0))
        Assert.Contains("登録済", Messages(1))
        Assert.Equal("010002 一般会計 交通費 支出 01 " & y & " 1 0002|010003 一般会計 印刷費  01 " & y & " 1 0003", Rows(Query(mdb, "select 会計名コード,項,目,収支,項1,年度,KCD,CODE from 会計科目マスタ")))
        Assert.Equal("交通費", Scalar(mdb, "select 目 from 会計管理"))
        Using f As New frmKaikeiM
            f.Show() : Pump(100)
            f.CmbKaikei.SelectedIndex = 0
            f.Button7.PerformClick()
            ' another account's row, read again on the way back from the sub form, stays hidden
            Exec(mdb, "insert into 会計科目マスタ(開始月,会計名コード,会計名,項,目,節,収支,項1,年度,KCD,CODE) values(4,'020001','特別会計','特別会計','積立','','収入','02',?,2,'0001')", y)
            f.Button13.PerformClick()
            Assert.Equal(2, f.DgvEx1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
        Assert.Equal("frmKaikeiMeiM", opened)
        Assert.Equal({"会計コード,会計名(項),科目名(目),費目名(節),収支区分", "010002,一般会計,交通費,,支出", "010003,一般会計,印刷費,,"},
                     File.ReadAllLines(Path.Combine(dir, "会計マスタデータ.csv"), Text.Encoding.GetEncoding("shift_jis")))
    End Sub

    <Fact>
    Public Sub KaikeiM_SavesWhenARowWasOnlyPassedThrough()
        Dim mdb As String = Start()
        Dim y As Integer = mdl_nendo + mdl_西暦開始年
        Exec(mdb, "insert into 同一通帳管理 values('01','一般会計','しない',?)", y)
        Exec(mdb, "insert into 会計科目マスタ(開始月,会計名コード,会計名,項,目,節,収支,項1,年度,KCD,CODE) values(4,'010001','一般会計','一般会計','入学金','','収入','01',?,1,'0001')", y)
        WatchDialogs()
        Using f As New frmKaikeiM
            f.Show() : Pump(100)
            f.CmbKaikei.SelectedIndex = 0
            f.DgvEx1.CurrentCell = f.DgvEx1(3, 0)
            f.DgvEx1.CurrentCell = f.DgvEx1(2, 0)
            Click(f.DgvEx1, f.Button12)
            Assert.False(f.Visible)
        End Using
        Assert.Empty(Messages)
        Assert.Equal("010001 入学金", Rows(Query(mdb, "select 会計名コード,目 from 会計科目マスタ")))
    End Sub

    <Fact>
    Public Sub TekiyoAndSiharaisaki_SaveNamesWithCodesRenumbered()
        Dim mdb As String = Start()
        WatchDialogs()
        For Each t In {"摘要", "支払先"}
            ' codes with gaps, as the older system's import leaves them
            For Each c In {"3 会議費", "7 交通費", "12 印刷費"}
                Exec(mdb, "insert into " & t & "マスタ values(?,?)", CInt(c.Split(" "c)(0)), c.Split(" "c)(1))
            Next
            Using f As Form = If(t = "摘要", CType(New frmTekiyoM, Form), New frmSiharaisakiM)
                f.Show() : Pump(100)
                Dim g = DirectCast(f.Controls("DgvEx1"), DataGridView)
                Type(g, 2, 1, "郵送費")
                Click(g, DirectCast(f.Controls("Button12"), Button))
                Assert.False(f.Visible)
            End Using
            Assert.Equal("1 会議費|2 交通費|3 郵送費", Rows(Query(mdb, "select * from " & t & "マスタ order by 1")))
        Next
    End Sub

    <Fact>
    Public Sub TekiyoAndSiharaisaki_AddAndDeleteRows()
        Dim mdb As String = Start()
        WatchDialogs()
        For Each t In {"摘要", "支払先"}
            Exec(mdb, "insert into " & t & "マスタ values(1,'会議費')")
            Using f As Form = If(t = "摘要", CType(New frmTekiyoM, Form), New frmSiharaisakiM)
                f.Show() : Pump(100)
                Dim g = DirectCast(f.Controls("DgvEx1"), DataGridView)
                g.CurrentCell = g(1, 1)
                Type(g, 1, 1, "交通費")
                g.CurrentCell = g(1, 0)
                DirectCast(f.Controls("Button3"), Button).PerformClick()
                Click(g, DirectCast(f.Controls("Button12"), Button))
            End Using
            Assert.Equal("1 交通費", Rows(Query(mdb, "select * from " & t & "マスタ order by 1")))
            ' F12 with the cursor on the blank row saves the row typed above it
            Using f As Form = If(t = "摘要", CType(New frmTekiyoM, Form), New frmSiharaisakiM)
                f.Show() : Pump(100)
                Dim g = DirectCast(f.Controls("DgvEx1"), DataGridView)
                Type(g, 1, 1, "文具費")
                g.CurrentCell = g(1, 2)
                GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {New KeyEventArgs(Keys.F12)})
            End Using
            ' the first of four deleted: the rows below take their new positions as codes before a row is added
            Exec(mdb, "insert into " & t & "マスタ values(3,'郵送費'),(4,'印刷費')")
            Using f As Form = If(t = "摘要", CType(New frmTekiyoM, Form), New frmSiharaisakiM)
                f.Show() : Pump(100)
                Dim g = DirectCast(f.Controls("DgvEx1"), DataGridView)
                g.CurrentCell = g(1, 0)
                DirectCast(f.Controls("Button3"), Button).PerformClick()
                Type(g, 3, 1, "茶菓")
                Click(g, DirectCast(f.Controls("Button12"), Button))
            End Using
            Assert.Equal("1 文具費|2 郵送費|3 印刷費|4 茶菓", Rows(Query(mdb, "select * from " & t & "マスタ order by 1")))
        Next
        Assert.Contains("削除しますか", Messages(0))
    End Sub

    <Fact>
    Public Sub Kessaisha_SavesSixKindsEvenlySpacedWhenAsked()
        Dim mdb As String = Start()
        WatchDialogs()
        Using f As New frmKessaisha
            f.Show() : Pump(100)
            Dim i As Integer = 0
            For Each x In {f.txt収入1, f.txt支出2, f.txt戻出3, f.txt戻入4, f.txt収入裁決1, f.txt支出裁決3}
                x.Text = {"校長", "教 頭", "事務長", "会計主任者", "長", "会計係主任者"}(i)
                i += 1
                f.ActiveControl = x
                f.ActiveControl = f.Button1
            Next
            f.chkKinto.Checked = False
            f.txt支出1.Text = "校長"
            f.ActiveControl = f.txt支出1
            f.ActiveControl = f.Button1
            f.Button12.PerformClick()
        End Using
        Dim t As DataTable = Query(mdb, "select * from 書式決裁者マスタ order by 区分")
        Assert.Equal("1 2 3 4 5 6", String.Join(" ", t.Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        ' two, three and one characters spread over five widths; five and six as typed; 支出1 typed unchecked
        Assert.Equal({" 校　　長 ", "校長", " 教　　頭 ", " 事 務 長 ", "会計主任者", "　　長　　", "会計係主任者", ""},
                     {t.Rows(0)(1), t.Rows(1)(1), t.Rows(1)(2), t.Rows(2)(3), t.Rows(3)(4), t.Rows(4)(1), t.Rows(5)(3), t.Rows(5)(4)})
        Using f As New frmKessaisha
            f.Show() : Pump(100)
            Assert.Equal(" 校　　長 ", f.txt収入1.Text)
            Assert.Equal("会計係主任者", f.txt支出裁決3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChoshoSeetei_SavesTheVouchersEachAccountPrints()
        Dim mdb As String = Start()
        Dim y As Integer = mdl_nendo + mdl_西暦開始年
        For Each k In {"01 一般会計", "02 特別会計"}
            Exec(mdb, "insert into 同一通帳管理 values(?,?,'しない',?)", k.Split(" "c)(0), k.Split(" "c)(1), y)
        Next
        Exec(mdb, "insert into 同一通帳管理 values('03','昨年会計','しない',?)", y - 1)
        WatchDialogs()
        Using f As New frmChoshoSeetei
            f.Show() : Pump(100)
            Assert.Equal(2, f.DgvEx1.Rows.Count)
            Type(f.DgvEx1, 0, 2, True)
            Type(f.DgvEx1, 1, 4, True)
            Type(f.DgvEx1, 1, 5, True)
            Click(f.DgvEx1, f.Button12)
        End Using
        Assert.Equal("01 一般会計 1 0 0 0|02 特別会計 0 0 1 1", Rows(Query(mdb, "select * from 出力調書マスタ order by 項1")))
        Using f As New frmChoshoSeetei
            f.Show() : Pump(100)
            Assert.Equal({True, False, False, False}, Enumerable.Range(2, 4).Select(Function(c) CBool(f.DgvEx1(c, 0).Value)).ToArray())
            Type(f.DgvEx1, 0, 2, False)
            Click(f.DgvEx1, f.Button12)
        End Using
        Assert.Equal("01 一般会計 0 0 0 0|02 特別会計 0 0 1 1", Rows(Query(mdb, "select * from 出力調書マスタ order by 項1")))
    End Sub

End Class
