Imports System.IO
Imports SpNounyukin

' 001's start: start-up settings, login, main menu, table maintenance, backup on leaving,
' and frmSeitoMenjo handing the main database back.
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Backups land in a "bk" folder beside the runner; Dispose clears only the backup files this
    ''' class's tests leave there.
    ''' </summary>
    Private ReadOnly mBk As String = Path.Combine(Application.StartupPath, "bk")

    ''' <summary>The login with its Load left out, so that it keeps the test's database instead of DATA beside the runner.</summary>
    Private Class ログイン
        Inherits frmログイン
        ''' <summary>
        ''' Overriding OnLoad without calling the base method means no Load handler runs for this
        ''' login.
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
        End Sub
    End Class

    ''' <summary>A fresh 納入金管理DATA2.mdb in a temporary folder, then the login's own start-up.</summary>
    Private Function 起動(Optional ByVal pOnDialog As Action(Of Form) = Nothing) As String
        Dim d As String = NewFolder()
        Dim db As String = CreateDb("001_SpNounyukin/db/納入金管理DATA2.sql", Path.Combine(d, "納入金管理DATA2.mdb"))
        ' The fixed-path DATA database is created only when it is missing, so later tests reuse
        ' the copy the first one made.
        If Not File.Exists("/納入金管理/DATA/納入金管理DATA.mdb") Then CreateDb("001_SpNounyukin/db/納入金管理DATA.sql", "/納入金管理/DATA/納入金管理DATA.mdb")
        ' The folder and connection must point at the fresh database before sub初期設定 runs; the
        ' first test reads the admin row that start-up writes there.
        Module1.AccdbPath = d
        Module1.mdl_conn = Jet(db)
        ' The tests pass a callback that takes each screen as it opens and closes it, so the
        ' screen does not stall the test.
        WatchDialogs(pOnDialog)
        frmログイン.sub初期設定()
        Return db
    End Function

    ''' <summary>Runs pDo from the screen's own message loop once it is shown (a screen whose Load shows a message comes here while that message is open), so that pDo's own messages are answered.</summary>
    Private Sub 表示後(ByVal d As Form, ByVal pDo As Action)
        ' A message box that is open means the screen is still inside its Load, so pDo waits for
        ' Shown; otherwise BeginInvoke queues pDo for the screen's own loop instead of running it
        ' now.
        If Application.OpenForms.Cast(Of Form)().Any(Function(o) o.GetType().Name = "MessageBoxForm") Then
            AddHandler d.Shown, Sub() pDo()
        Else
            d.BeginInvoke(pDo)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The search covers subfolders, and only files named like a backup are deleted; the folder
        ' itself stays.
        If Directory.Exists(mBk) Then Array.ForEach(Directory.GetFiles(mBk, "*_納入金管理DATA2.mdb", SearchOption.AllDirectories), AddressOf File.Delete)
    End Sub

    <Fact>
    Public Sub StartUp_MakesUsersAndSetsYearAndWording()
        Dim db As String = 起動()
        Assert.Equal("pass", Scalar(db, "select パスワード from ユーザー where ユーザー名='admin'"))
        ' The expected year comes from today's date through the same fncNendoGet.
        Assert.Equal(Module1.fncNendoGet(Today.ToString("yyyy/MM/dd")), Module1.mdl_西暦年度)
        Assert.Equal("児童名", Module1.mdl_SeitoKoumoku)
        ' 生徒表示 is one of the columns the start-up adds to 基本情報
        Exec(db, "insert into 基本情報 (KSEQ, 生徒表示) values (1, 1)")
        ' Start-up runs again after 生徒表示 is set to 1, which switches the wording from 児童名 to 生徒名.
        frmログイン.sub初期設定()
        Assert.Equal("生徒名", Module1.mdl_SeitoKoumoku)
    End Sub

    <Fact>
    Public Sub Login_LetsAUserInAndRefusesWrongNameOrPassword()
        Dim menu As Form = Nothing
        ' The callback keeps the menu and closes it, so the login click returns.
        Dim db As String = 起動(Sub(d)
                                  menu = d
                                  d.Close()
                              End Sub)
        Exec(db, "insert into ユーザー values ('tanaka', 'pw1')")
        Using f As New ログイン
            f.Show() : Pump(100)
            f.txtUser.Text = "tanaka"
            f.txtPass.Text = "pw2"
            ' The name is right and the password is wrong, which gives the first message.
            f.Button1.PerformClick()
            f.txtUser.Text = "sato"
            f.txtPass.Text = "pw1"
            ' The password pw1 is right but the name sato is unknown, which gives the second
            ' message.
            f.Button1.PerformClick()
            Assert.Null(menu)
            Assert.Equal(2, Messages.Count)
            Assert.Contains("パスワードが間違っています", Messages(0))
            Assert.Contains("ユーザー名が間違っています", Messages(1))

            f.txtUser.Text = "tanaka"
            ' The password box still holds pw1 from the last attempt, so tanaka/pw1 gets in.
            f.Button1.PerformClick()
            Assert.IsType(Of frmMainMenu)(menu)
            Assert.Equal("tanaka", Module1.mdl_User)
        End Using
        ' The menu was opened by the login, not by the Using block, so it is disposed here.
        menu.Dispose()
    End Sub

    <Fact>
    Public Sub Menu_OpensEachScreenWithTheYear()
        Dim opened As New List(Of String)
        Dim years As New List(Of String)
        起動(Sub(d) 表示後(d, Sub()
                                opened.Add(d.GetType().Name)
                                Dim t As Control() = d.Controls.Find("TxtNendo", True)
                                ' frmSeitoMenjo's year box is not counted.
                                If t.Length > 0 AndAlso Not TypeOf d Is frmSeitoMenjo Then years.Add(t(0).Text)
                                If TypeOf d Is frmNendoChange Then
                                    ' the menu's caption follows a change of year
                                    CType(d, frmNendoChange).BtnDown.PerformClick()
                                    CType(d, frmNendoChange).BtnJikko.PerformClick()
                                End If
                                d.Close()
                            End Sub))
        Module1.mdl_西暦年度 = 2019
        Using m As New frmMainMenu
            m.Show() : Pump(100)
            Assert.Contains("2019年度", m.Text)
            ' Buttons 1 to 30 are clicked in order, and the list below expects one screen per
            ' button in that order.
            For i As Integer = 1 To 30
                CType(m.Controls("Button" & i), Button).PerformClick()
            Next
            Assert.Equal({"frmSeitoHg", "frmSeitoHg2", "frmSeitoHg3", "frmSeitoMenjo", "frmCsvInput", "frmHimoku",
                          "frmKeikaku", "frmKeikaku2", "frmKeikaku2h", "frmKeikaku3", "frmKeikaku4", "frmKeikaku4h",
                          "frmKeikaku4s", "frmNyukin", "frmNyukinHo", "frmNyukinHimoku", "frmNyukinShusei", "frmMinouChk",
                          "frmFurikae", "frmFurikaeKekka", "frmNonyuBag", "frmSeisan", "frmPrnShogohyo", "frmPrnShogohyoCl",
                          "frmMstKihon", "frmMstChiku", "frmMstTokusoku", "frmGakunenUp", "frmNendoChange", "frmETC"}, opened)
            ' 20 of the screens have a TxtNendo box, and each shows 2019. frmNendoChange records
            ' its box before it changes the year.
            Assert.Equal(20, years.Count)
            Assert.All(years, Sub(y) Assert.Equal("2019", y))
            Assert.Contains("2018年度", m.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DataMainte_SavesAnEditedRow()
        Dim db As String = 起動()
        Exec(db, "insert into 地区 (地区CD, 地区名) values (1, '東')")
        Using f As New frmDataMainte
            f.Show() : Pump(100)
            f.CmbTable.SelectedItem = "地区"
            f.Button1.PerformClick()
            f.DDgvEx1.CurrentCell = f.DDgvEx1.Rows(0).Cells("地区名")
            f.DDgvEx1.BeginEdit(True)
            f.DDgvEx1.EditingControl.Text = "西"
            ' The edited cell is still in edit mode when Button5 saves the grid.
            f.Button5.PerformClick()
        End Using
        Assert.Equal("西", Scalar(db, "select 地区名 from 地区 where 地区CD=1"))
        Assert.Contains("データ更新が終了しました", Messages.Last())
    End Sub

    <Fact>
    Public Sub LeavingTheMenu_BacksUpThenCompacts_OrReportsAFailedBackup()
        Dim db As String = 起動()
        ' A stale work copy must not stop the backup, and it should be gone afterwards.
        File.Copy(db, Path.Combine(Module1.AccdbPath, "wkS.mdb")) ' left by an earlier run that failed after compacting
        Using m As New frmMainMenu
            m.Show() : Pump(100)
            m.Button31.PerformClick()
        End Using
        ' The backup is named by the weekday number: on a Wednesday, DayOfWeek is 3, which gives
        ' "3_納入金管理DATA2.mdb".
        Assert.Single(Directory.GetFiles(mBk, CInt(Today.DayOfWeek) & "_納入金管理DATA2.mdb", SearchOption.AllDirectories))
        Assert.False(File.Exists(Path.Combine(Module1.AccdbPath, "wkS.mdb")))
        ' After compacting, the database still holds just its one start-up user.
        Assert.Equal(1L, Scalar(db, "select count(*) from ユーザー"))
        Assert.Empty(Messages)

        ' no database to copy: the backup fails, is reported, and nothing is compacted
        Module1.AccdbPath = NewFolder()
        Using m As New frmMainMenu
            m.Show() : Pump(100)
            ' Closing the menu takes the same leaving path as Button31. With an empty folder there
            ' is nothing to copy.
            m.Close()
        End Using
        Assert.Contains("バックアップが異常終了しました", Messages.Single())
    End Sub

    <Fact>
    Public Sub AfterSeitoMenjo_OtherScreensReadTheMainDatabase()
        Dim listed As String = ""
        Dim db As String = 起動(Sub(d) 表示後(d, Sub()
                                               If TypeOf d Is frmSeitoMenjo Then
                                                   ' Button4 finishes frmSeitoMenjo, which should hand
                                                   ' the main database back.
                                                   CType(d, frmSeitoMenjo).Button4.PerformClick()
                                               Else
                                                   ' The 地区 screen's count label shows what it read,
                                                   ' and it should see the row inserted below.
                                                   listed = CType(d, frmMstChiku).Lbl人数.Text
                                                   d.Close()
                                               End If
                                           End Sub))
        Exec(db, "insert into 地区 (地区CD, 地区名) values (1, '東')")
        Using m As New frmMainMenu
            m.Show() : Pump(100)
            m.Button4.PerformClick()
            ' The pump gives frmSeitoMenjo's handling time to finish before the next screen opens.
            Pump(200)
            m.Button26.PerformClick()
        End Using
        Assert.Equal("1 地区", listed)
        ' The shared connection ends up matching what Jet gives for the main database.
        Assert.Equal(Jet(db), Module1.mdl_conn)
    End Sub

End Class
