' Drives the system screens as a user would: each test sets module globals or a Jet database,
' opens a form, fills its boxes and clicks its buttons. It then checks the globals (mdl_conn,
' mdl_User, mdl_Auth, mdl_nendo), the database rows and the captured message texts in the order
' they appeared. Forms a click opens are handled by the callback given to WatchDialogs, and queued
' Answers reply to yes/no prompts, so both must be in place before the click that raises them.
Imports System.IO
Imports Melnezo

' 002's system screens behind the login: login, year, start month, backup, CSV in and out, old-system import.
Public Class SystemTests

    ''' <summary>
    ''' Used to write the settings file in the backup test, so the folder path is stored as
    ''' Shift_JIS text.
    ''' </summary>
    Private Shared ReadOnly SJis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    <Fact>
    Public Sub Login_StopsAtTheMissingLicenceBeforeAnyUserIsChecked()
        ' Both globals are emptied first so the final asserts can tell that the failed login wrote
        ' neither.
        mdl_conn = ""
        mdl_User = ""
        ' Load stops at the missing C:\softj\softl\lic.dat before it sets mdl_conn, so no name or password is
        ' checked and nobody gets in, not even admin.
        WatchDialogs()
        Using f As New frmログイン
            f.Show() : Pump(100)
            f.txtUser.Text = "admin"
            f.txtPass.Text = "pass"
            ' ThrowsAny accepts any exception type, so the test holds whatever the click fails
            ' with while the connection is empty.
            Assert.ThrowsAny(Of Exception)(Sub() f.Button1.PerformClick())
        End Using
        Assert.Equal("", mdl_conn)
        Assert.Equal("", mdl_User)
    End Sub

    <Fact>
    Public Sub Login_BehindTheLicenceCheck_GivesTheUsersAuthAndRefusesWrongPasswordOrName()
        Dim mdb As String = MenuTests.Login()
        ' Adds a user with password pw1 and auth 1, the only pair that should get through.
        Exec(mdb, "insert into ユーザー values('suzuki','pw1','1')")
        Dim got As String = ""
        ' The menu is closed as soon as it opens, and "menu " is recorded, so only a successful
        ' login adds that word.
        WatchDialogs(Sub(d)
                         If TypeOf d Is frmMainMenu Then got &= "menu " : d.Close()
                     End Sub)
        ' Three tries in order: right name and password, right name with wrong password, unknown
        ' name.
        For Each up In {"suzuki pw1", "suzuki pw2", "sato pw1"}
            ' The "-" sentinels show which globals each try overwrites and which it leaves alone.
            mdl_User = "-" : mdl_Auth = "-"
            Using f As New frmログイン
                f.Show() : Pump(100)
                ' Load stops at the missing licence file; the test begins behind it, where Load sets the connection.
                mdl_conn = Jet(mdb)
                f.txtUser.Text = up.Split(" "c)(0)
                f.txtPass.Text = up.Split(" "c)(1)
                f.Button1.PerformClick()
            End Using
            got &= mdl_User & "/" & mdl_Auth & " "
        Next
        ' Traced: the first try gives suzuki/1 and the menu; the wrong password leaves the name
        ' empty and the auth xaxa; the unknown name empties the user but leaves the auth at "-".
        Assert.Equal("menu suzuki/1 /xaxa /- ", got)
        ' One message for each refused try, in the order tried.
        Assert.Equal(2, Messages.Count)
        Assert.Contains("パスワードが間違っています", Messages(0))
        Assert.Contains("ユーザー名が間違っています", Messages(1))
    End Sub

    <Fact>
    Public Sub StartMonth_SavesMonthAndRefusesOutOfRange()
        Dim mdb As String = MasterTests.Start()
        ' With 管理 empty, the count of 0 after the refused month shows that nothing was saved.
        Exec(mdb, "delete from 管理")
        WatchDialogs()
        Using f As New frmStartMonth
            f.Show() : Pump(100)
            ' The box starts at 4 while 管理 has no row.
            Assert.Equal("4", f.txt年.Text)
            f.txt年.Text = "13"
            f.Button1.PerformClick()
            Assert.Equal(0L, Scalar(mdb, "select count(*) from 管理"))
            f.txt年.Text = "1"
            f.Button1.PerformClick()
        End Using
        ' The whole single row is compared, so a change to any column shows here.
        Assert.Equal("2 1 0 0", String.Join(" ", Query(mdb, "select * from 管理").Rows(0).ItemArray))
        Assert.Contains("１～１２", Messages(0))
        Assert.Contains("更新しました", Messages(1))
    End Sub

    <Fact>
    Public Sub NendoChange_MovesForwardCopyingMastersAndRefusesTwoAhead()
        Dim mdb As String = MasterTests.Start()
        ' y is the current year as the sum of the two globals; the seeded rows belong to it.
        Dim y As Integer = mdl_nendo + mdl_西暦開始年
        Exec(mdb, "insert into 同一通帳管理 values('01','一般会計','しない',?)", y)
        Exec(mdb, "insert into 会計科目マスタ values(4,'010001','一般会計','一般会計','入学金','','収入','','','01',?,1,'0001',0,0)", y)
        WatchDialogs()
        Using n As New frmNendoChange
            n.Show() : Pump(100)
            ' "x" is refused with the 1 to 99 range message, two years ahead is refused, and one
            ' ahead is accepted, in that order.
            For Each t In {"x", CStr(mdl_nendo + 2), CStr(mdl_nendo + 1)}
                n.txt年度.Text = t
                n.Button1.PerformClick()
            Next
        End Using
        ' Only the third entry moved the year, by exactly one.
        Assert.Equal(y + 1, mdl_nendo + mdl_西暦開始年)
        Assert.Contains("１～９９", Messages(0))
        Assert.Contains("１年先まで", Messages(1))
        ' Each seeded master row must appear once under the new year.
        Assert.Equal(1L, Scalar(mdb, "select count(*) from 会計科目マスタ where 会計名コード='010001' and 年度=?", y + 1))
        Assert.Equal(1L, Scalar(mdb, "select count(*) from 同一通帳管理 where 項1='01' and 年度=?", y + 1))
    End Sub

    <Fact>
    Public Sub NendoChange_YearStartingInJanuaryMayMoveOneAhead()
        ' With the year starting in January, moving one ahead lands on next calendar year.
        MasterTests.Start(1)
        WatchDialogs()
        Using n As New frmNendoChange
            n.Show() : Pump(100)
            n.txt年度.Text = CStr(mdl_nendo + 1)
            n.Button1.PerformClick()
        End Using
        Assert.Equal(Today.Year + 1, mdl_nendo + mdl_西暦開始年)
    End Sub

    <Fact>
    Public Sub DbBackUp_BacksUpToAFolderAndRestoresKeepingTheLiveFileUnderBk()
        Dim mdb As String = MasterTests.Start()
        ' the settings file names the folder holding DataSP2015\Kaikei.mdb, as the login reads it
        mdl_AccSettei = Path.Combine(NewFolder(), "acc.dat")
        File.WriteAllText(mdl_AccSettei, Path.GetDirectoryName(Path.GetDirectoryName(mdb)), SJis)
        Exec(mdb, "insert into 摘要マスタ values(1,'会議費')")
        Dim dir As String = NewFolder()
        ' Each folder picker is answered with the empty folder dir.
        WatchDialogs(Sub(f) MasterTests.ChooseFolder(f, dir))
        Using f As New frmDbBackUp2
            f.Show() : Pump(100)
            ' The first click comes before any folder is chosen, which gives the folder message;
            ' the third click makes the backup.
            f.Button12.PerformClick()
            f.btnFoLder.PerformClick()
            f.Button12.PerformClick()
        End Using
        Dim bak As String = Directory.GetFiles(dir).Single()
        ' The backup name is a 14-digit stamp followed by _Kaikei.mdb.
        Assert.Matches("\d{14}_Kaikei\.mdb$", bak)
        Assert.Contains("フォルダを指定してください", Messages(0))
        Assert.Contains("バックアップが終了しました", Messages(1))
        ' The row is deleted so that its return proves the restore: the backup holds one row.
        Exec(mdb, "delete from 摘要マスタ")
        Dim kept As New List(Of String)
        Dim bk As String = Path.Combine(Application.StartupPath, "bk")
        ' Files already in bk are noted so that only this test's copies are deleted afterwards.
        Dim before As String() = If(Directory.Exists(bk), Directory.GetFiles(bk), {})
        Try
            ' The first restore click is answered No and restores nothing, as the count of 0
            ' checks; the second click goes ahead.
            Answers.Enqueue(DialogResult.No)
            Using f As New frmDbBackUp2
                f.Show() : Pump(100)
                f.RadioButton2.Checked = True
                f.lbl保存先fo.Text = bak
                f.Button12.PerformClick()
                Assert.Equal(0L, Scalar(mdb, "select count(*) from 摘要マスタ"))
                f.Button12.PerformClick()
            End Using
            kept.AddRange(Directory.GetFiles(bk).Except(before))
            Assert.Contains("リストアが終了しました", Messages.Last())
            Assert.Equal(1L, Scalar(mdb, "select count(*) from 摘要マスタ"))
            ' The copy kept under bk is the live file from before the restore, which still had no
            ' row.
            Assert.Equal(0L, Scalar(kept.Single(), "select count(*) from 摘要マスタ"))
            ' the live file itself chosen: the restore fails and the live file stays where it was
            Using f As New frmDbBackUp2
                f.Show() : Pump(100)
                f.RadioButton2.Checked = True
                f.lbl保存先fo.Text = mdb
                f.Button12.PerformClick()
            End Using
            Assert.Contains("リストアが異常終了しました", Messages.Last())
            Assert.Equal(1L, Scalar(mdb, "select count(*) from 摘要マスタ"))
        Finally
            kept.ForEach(Sub(x) File.Delete(x))
        End Try
    End Sub

    <Fact>
    Public Sub 会計名_GoesOnToTheMainMenuAndBack()
        MasterTests.Start()
        Dim kihon As String = MenuTests.Kihon()
        Try
            Exec(kihon, "insert into 会計名 values('01','一般会計')")
            Dim shown As Boolean = True
            WatchDialogs(Sub(f) f.BeginInvoke(Sub()
                                                  ' BeginInvoke delays this until the menu has been
                                                  ' shown, so the 会計名 form's visibility is read while
                                                  ' the menu is open, before Button26 leads back.
                                                  shown = Application.OpenForms.OfType(Of __frm会計名).Single().Visible
                                                  DirectCast(f, frmMainMenu).Button26.PerformClick()
                                              End Sub))
            Using f As New __frm会計名
                f.Show() : Pump(100)
                f.Button3.PerformClick()
                ' The form was hidden while the menu was open and is visible again after.
                Assert.False(shown)
                Assert.True(f.Visible)
            End Using
            Assert.Equal(0, Messages.Count)
        Finally
            ' The extra database from Kihon is removed even if an assert fails.
            File.Delete(kihon)
        End Try
    End Sub

End Class
