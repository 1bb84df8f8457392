Imports System.IO
Imports Melnezo

' 002's system screens behind the login: login, year, start month, backup, CSV in and out, old-system import.
Public Class SystemTests

    Private Shared ReadOnly SJis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    <Fact>
    Public Sub Login_StopsAtTheMissingLicenceBeforeAnyUserIsChecked()
        mdl_conn = ""
        mdl_User = ""
        ' Load stops at the missing C:\softj\softl\lic.dat before it sets mdl_conn, so no name or password is
        ' checked and nobody gets in, not even admin.
        WatchDialogs()
        Using f As New frmログイン
            f.Show()
            f.txtUser.Text = "admin"
            f.txtPass.Text = "pass"
            Assert.ThrowsAny(Of Exception)(Sub() f.Button1.PerformClick())
        End Using
        Assert.Equal("", mdl_conn)
        Assert.Equal("", mdl_User)
    End Sub

    <Fact>
    Public Sub StartMonth_SavesMonthAndRefusesOutOfRange()
        Dim mdb As String = MasterTests.Start()
        Exec(mdb, "delete from 管理")
        WatchDialogs()
        Using f As New frmStartMonth
            f.Show()
            Assert.Equal("4", f.txt年.Text)
            f.txt年.Text = "13"
            f.Button1.PerformClick()
            Assert.Equal(0L, Scalar(mdb, "select count(*) from 管理"))
            f.txt年.Text = "1"
            f.Button1.PerformClick()
        End Using
        Assert.Equal("2 1 0 0", String.Join(" ", Query(mdb, "select * from 管理").Rows(0).ItemArray))
        Assert.Contains("１～１２", Messages(0))
        Assert.Contains("更新しました", Messages(1))
    End Sub

    <Fact>
    Public Sub NendoChange_MovesForwardCopyingMastersAndRefusesTwoAhead()
        Dim mdb As String = MasterTests.Start()
        Dim y As Integer = mdl_nendo + mdl_西暦開始年
        Exec(mdb, "insert into 同一通帳管理 values('01','一般会計','しない',?)", y)
        Exec(mdb, "insert into 会計科目マスタ values(4,'010001','一般会計','一般会計','入学金','','収入','','','01',?,1,'0001',0,0)", y)
        WatchDialogs()
        Using n As New frmNendoChange
            n.Show()
            For Each t In {"x", CStr(mdl_nendo + 2), CStr(mdl_nendo + 1)}
                n.txt年度.Text = t
                n.Button1.PerformClick()
            Next
        End Using
        Assert.Equal(y + 1, mdl_nendo + mdl_西暦開始年)
        Assert.Contains("１～９９", Messages(0))
        Assert.Contains("１年先まで", Messages(1))
        Assert.Equal(1L, Scalar(mdb, "select count(*) from 会計科目マスタ where 会計名コード='010001' and 年度=?", y + 1))
        Assert.Equal(1L, Scalar(mdb, "select count(*) from 同一通帳管理 where 項1='01' and 年度=?", y + 1))
    End Sub

    <Fact>
    Public Sub NendoChange_YearStartingInJanuaryMayMoveOneAhead()
        MasterTests.Start(1)
        WatchDialogs()
        Using n As New frmNendoChange
            n.Show()
            n.txt年度.Text = CStr(mdl_nendo + 1)
            n.Button1.PerformClick()
        End Using
        Assert.Equal(Today.Year + 1, mdl_nendo + mdl_西暦開始年)
    End Sub

End Class
