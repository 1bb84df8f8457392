Imports System.IO
Imports SpNounyukin

' 001's masters: school details, districts, letters, and frmETC's banks, users and table maintenance.
Public Class MasterTests
    Implements IDisposable

    ''' <summary>The login with its Load left out, so that it keeps the test's database.</summary>
    Private Class ログイン
        Inherits frmログイン
        ''' <summary>
        ''' The empty override never calls the base OnLoad, so the Load event is not raised and no
        ''' handler attached to it runs when the form is shown.
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
        End Sub
    End Class

    ''' <summary>
    ''' xUnit disposes a new instance of the class after each test, so this runs once per test. It
    ''' removes the "bk" folder under the startup folder together with its contents, because the
    ''' True argument makes the delete recursive. When the folder is absent, nothing happens.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim bk As String = Path.Combine(Application.StartupPath, "bk")
        If Directory.Exists(bk) Then Directory.Delete(bk, True)
    End Sub

    Private Shared Function Rows(ByVal t As DataTable) As IEnumerable(Of String)
        ' Each row becomes its values joined by single spaces, in table order, so a whole result
        ' can be compared with one string array. A DBNull prints as an empty string, so an empty
        ' column leaves two adjacent spaces: "連絡B" followed by two empty columns ends in "連絡B  ".
        Return t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToList
    End Function

    <Fact>
    Public Sub MstKihon_InsertsThenUpdatesRowOneAndSetsTheWording()
        Dim mdb As String = SeitoTests.Start()
        WatchDialogs()
        Using f As New frmMstKihon
            f.Show() : Pump(100)
            ' These are the screen's defaults on a fresh database: 口座で and PtaKbn are ticked and
            ' 児童生徒表示 is not.
            Assert.True(f.Ckb口座で.Checked AndAlso f.CkbPtaKbn.Checked AndAlso Not f.Ckb児童生徒表示.Checked)
            ' A blank 最高学年 and a non-numeric 手数料 are saved as defaults rather than rejected. The
            ' saved row shows 最高学年 6 and 引落手数料_01 0.
            f.Txt01Gakko.Text = "第一小学校" : f.Txt02MaxGa.Text = "" : f.Txt16Tesuuryo.Text = "x" : f.Txt17Path.Text = "C:\out"
            f.Ckb児童生徒表示.Checked = True
            ' The first save inserts row 1. The ticked 児童生徒表示 switches the shared wording to 生徒名
            ' at once.
            f.Button5.PerformClick()
            Assert.Equal("生徒名", mdl_SeitoKoumoku)
            f.Txt02ChouseiMonth.Text = "3"
            ' A second save on the same open screen has to update row 1. The query below returns a
            ' single row, and no UNIQUE error message appears.
            f.Button5.PerformClick()
        End Using
        ' The expected row reads KSEQ 1, name, fee 0, folder, grade 6, 調整月 3, then the three
        ' ticked flags as 1.
        Assert.Equal({"1 第一小学校 0 C:\out 6 3 1 1 1"}, Rows(Query(mdb, "select KSEQ,学校名称,引落手数料_01,出力先フォルダ_01,最高学年,調整月,口座集計,集金PTA,生徒表示 from 基本情報")))
        Using f As New frmMstKihon
            f.Show() : Pump(100)
            Assert.Equal("第一小学校", f.Txt01Gakko.Text)
            Assert.True(f.Ckb児童生徒表示.Checked)
            f.Txt01Gakko.Text = "第二小学校" : f.Txt02MaxGa.Text = "3"
            ' Unticking stores 0 for both flags and turns the wording back to 児童名 after the save.
            f.Ckb口座で.Checked = False : f.Ckb児童生徒表示.Checked = False
            f.Button5.PerformClick()
        End Using
        Assert.Equal("児童名", mdl_SeitoKoumoku)
        Assert.Equal({"1 第二小学校 3 0 0"}, Rows(Query(mdb, "select KSEQ,学校名称,最高学年,口座集計,生徒表示 from 基本情報")))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("エラー") OrElse m.Contains("UNIQUE"))
    End Sub

    <Fact>
    Public Sub MstChiku_SavesAddedEditedAndDeletedDistricts()
        Dim mdb As String = SeitoTests.Start()
        ' Two districts are seeded before the screen opens, so its count label reads "2 地区".
        Exec(mdb, "insert into 地区 values(1,'北'),(2,'南')")
        WatchDialogs()
        Using f As New frmMstChiku
            f.Show() : Pump(100)
            Assert.Equal("2 地区", f.Lbl人数.Text)
            Dim t As DataTable = f.DDgvEx1.DataSource
            t.Rows.Add(3, "東")
            ' Column 1 of grid row 0 is the name, so 北 is renamed in place.
            f.DDgvEx1(1, 0).Value = "北町"
            f.DDgvEx1.Rows(1).Selected = True
            f.DDgvEx1.CurrentCell = f.DDgvEx1(0, 1)
            ' ProcessDeleteKey is non-public, so reflection calls it to delete the selected row 1
            ' (南) as the Delete key would.
            GetType(DataGridView).GetMethod("ProcessDeleteKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.DDgvEx1, {Keys.Delete})
            f.Button5.PerformClick()
        End Using
        Assert.Equal({"1 北町", "3 東"}, Rows(Query(mdb, "select * from 地区 order by 地区CD")))
        ' a code already taken fails to save, and the screen says so rather than that it saved
        Using f As New frmMstChiku
            f.Show() : Pump(100)
            For Each c In {"0 1", "1 西"}
                ' Grid row 2 is the new row after the two saved districts. The code 1 typed into
                ' column 0 already belongs to 北町.
                f.DDgvEx1.CurrentCell = f.DDgvEx1(CInt(c.Split(" "c)(0)), 2)
                f.DDgvEx1.BeginEdit(True)
                f.DDgvEx1.EditingControl.Text = c.Split(" "c)(1)
            Next
            ' Earlier messages are cleared so that only this save's messages are checked.
            Messages.Clear()
            f.Button5.PerformClick()
        End Using
        Assert.Contains(Messages, Function(m) m.Contains("更新エラー"))
        Assert.DoesNotContain(Messages, Function(m) m.Contains("データ更新が終了しました"))
    End Sub

    <Fact>
    Public Sub MstTokusoku_SavesBothLettersThenUpdatesThem()
        Dim mdb As String = SeitoTests.Start()
        WatchDialogs()
        ' a second save on the screen that first added the letters updates them
        For Each v In {"A", "B"}
            Using f As New frmMstTokusoku
                f.Show() : Pump(100)
                ' 本文A is set only by the second save of pass A. Seeing it here shows that this
                ' save reached the database.
                If v = "B" Then Assert.Equal("本文A 内容A", f.Txt02Msg.Text & " " & f.Txt25Naiyo.Text)
                f.Txt01Hyodai.Text = "再振替" & v : f.Txt03Renraku.Text = "連絡" & v
                f.Txt21Hyodai.Text = "督促" & v : f.Txt24Houhou.Text = "方法" & v : f.Txt25Naiyo.Text = "内容" & v
                f.Button5.PerformClick()
                If v = "A" Then f.Txt02Msg.Text = "本文A" : f.Button5.PerformClick()
            End Using
        Next
        ' MCD 1 keeps 本文A from pass A, because pass B never touched Txt02Msg. Each letter's unused
        ' fields come back empty.
        Assert.Equal({"1 再振替B 本文A 連絡B  ", "2 督促B   方法B 内容B"}, Rows(Query(mdb, "select MCD,Txt表題,TableMsg,Txt連絡先,Txt納入方法,Txt未納内容 from メッセージ order by MCD")))
        ' a database that holds only the first letter gets the dunning letter added on save
        Exec(mdb, "delete from メッセージ where MCD=2")
        Using f As New frmMstTokusoku
            f.Show() : Pump(100)
            f.Txt21Hyodai.Text = "督促C" : f.Txt25Naiyo.Text = "内容C"
            f.Button5.PerformClick()
        End Using
        ' Adding MCD 2 leaves MCD 1 as it was.
        Assert.Equal({"1 再振替B", "2 督促C"}, Rows(Query(mdb, "select MCD,Txt表題 from メッセージ order by MCD")))
    End Sub

    <Fact>
    Public Sub ETC_NumbersNewBanksAddsAUserWhoCanLogInAndOpensTableMaintenance()
        Dim mdb As String = SeitoTests.Start()
        Dim opened As New List(Of String)
        ' The callback receives each dialog as it opens. It records the dialog's type name and
        ' answers it according to its type.
        SeitoTests.Watch(Sub(d)
                             opened.Add(d.GetType().Name)
                             If TypeOf d Is frmMstKinyuu Then
                                 Dim k As frmMstKinyuu = d
                                 Dim t As DataTable = k.DDgvEx1.DataSource
                                 ' The row goes straight into the bound table with GSEQ left
                                 ' empty. It gets GSEQ 1 on save, and the typed row gets 2.
                                 t.Rows.Add(Nothing, "0002", "二銀", "", "005", "駅前", "", "二銀 駅前")
                                 ' typed into the new row: 名称 follows 銀行名 and 支店名
                                 For Each c In {"1 0003", "2 三銀", "4 007", "5 東"}
                                     ' Grid row 1 is the new row after the added one. 名称 is never
                                     ' typed, yet "三銀 東" is saved for it.
                                     k.DDgvEx1.CurrentCell = k.DDgvEx1(CInt(c.Split(" "c)(0)), 1)
                                     k.DDgvEx1.BeginEdit(True)
                                     k.DDgvEx1.EditingControl.Text = c.Split(" "c)(1)
                                 Next
                                 k.Button5.PerformClick()
                                 k.Button4.PerformClick()
                             ElseIf TypeOf d Is frmMstUser Then
                                 Dim u As frmMstUser = d
                                 DirectCast(u.DDgvEx1.DataSource, DataTable).Rows.Add("suzuki", "pw9")
                                 u.Button5.PerformClick()
                                 u.Button4.PerformClick()
                             Else
                                 d.Close()
                             End If
                         End Sub)
        Using f As New frmETC
            f.Show() : Pump(100)
            ' under Mono a screen stays disabled after a dialog it opened disposes itself
            f.Button1.PerformClick() : f.Enabled = True
            f.Button2.PerformClick() : f.Enabled = True
            ' Button8 opens frmDataMainte, and the callback closes it straight away.
            f.Button8.PerformClick()
        End Using
        Assert.Equal({"1 0002 二銀 駅前", "2 0003 三銀 東"}, Rows(Query(mdb, "select GSEQ,銀行NO,名称 from 金融機関 order by GSEQ")))
        Using f As New ログイン
            f.Show() : Pump(100)
            f.txtUser.Text = "suzuki" : f.txtPass.Text = "pw9"
            ' Logging in with the user added above opens frmMainMenu, which comes last in the
            ' order asserted below, and sets mdl_User.
            f.Button1.PerformClick()
        End Using
        Assert.Equal({"frmMstKinyuu", "frmMstUser", "frmDataMainte", "frmMainMenu"}, opened)
        Assert.Equal("suzuki", mdl_User)
    End Sub

End Class
