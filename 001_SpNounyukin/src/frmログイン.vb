Imports System.Data.OleDb

Public Class frmログイン

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim dt As New DataTable
        Using cnn As OleDbConnection = New OleDbConnection
            cnn.ConnectionString = mdl_conn
            cnn.Open()

            ' The user name goes in as a positional ? parameter, so quotes in it are not part of
            ' the SQL.
            Using cmd As New OleDbCommand("select * from ユーザー where ユーザー名=?", cnn)
                cmd.Parameters.AddWithValue("?", txtUser.Text)
                Using da As New OleDbDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
        End Using

        ' An unknown name clears mdl_User, so no earlier login survives a failed attempt.
        If dt.Rows.Count = 0 Then
            mdl_User = ""
            MessageBox.Show("ユーザー名が間違っています", "ログイン失敗")
            Me.txtUser.Select()
            Exit Sub
        End If
        ' Only the first row found for the name is checked, comparing its stored password text
        ' with the entry.
        If txtPass.Text <> dt.Rows(0)("パスワード").ToString Then
            mdl_User = ""
            MessageBox.Show("パスワードが間違っています", "ログイン失敗")
            Me.txtUser.Select()
            Exit Sub
        End If

        ' mdl_User is set only after both checks pass.
        mdl_User = txtUser.Text
        Dim f As New frmMainMenu
        Me.Visible = False
        ' The login form stays hidden while the menu is open and closes itself when the menu
        ' returns.
        f.ShowDialog()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmログイン_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' AccdbPath and mdl_conn must be set here before sub初期設定, which opens its connection with
        ' mdl_conn.
        AccdbPath = Application.StartupPath & "\DATA"
        mdl_conn = "Provider=""Microsoft.Jet.OLEDB.4.0"";"
        mdl_conn &= "Data Source=""" & AccdbPath & "\納入金管理DATA2.mdb"";"

        Try
            ' A setup failure is only reported; the login form still opens.
            sub初期設定()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub

    ''' <summary>
    ''' AccdbPath と mdl_conn の設定後に、テーブル更新と年度・生徒表示の設定を行う。
    ''' </summary>
    Public Shared Sub sub初期設定()

        'ユーザーテーブル作成、基本情報の項目追加
        Dim tc As New clsTblChg
        tc.CreateTable()
        tc.TblChg()

        '処理年度は今日の年度
        mdl_西暦年度 = fncNendoGet(Today)

        '生徒名表示（frmMstKihon と同じ）
        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()

            Dim Cdb As New clsDB("select 生徒表示 from 基本情報 where KSEQ=" & 1)
            Cdb.pConn = cn
            Cdb.read()
            ' A missing KSEQ=1 row or any value other than "1" falls back to 児童名.
            If Cdb.pTable.Rows.Count > 0 AndAlso Cdb.pTable.Rows(0).Item("生徒表示").ToString = "1" Then
                mdl_SeitoKoumoku = "生徒名"
            Else
                mdl_SeitoKoumoku = "児童名"
            End If
        End Using

    End Sub

End Class
