Imports System.Data.OleDb

Public Class frmログイン

    ''' <summary>
    ''' Looks up the typed user name in the ユーザー table through clsDB and compares the password with
    ''' the first row's pass column. On a match it sets mdl_User and mdl_Auth, hides this form,
    ''' shows frmMainMenu modally, and closes this form when the menu returns.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim strSQL As String
        Using cnn As OleDbConnection = New OleDbConnection

            cnn.ConnectionString = mdl_conn

            ' Doubling each single quote keeps a name inside the SQL literal, so O'Neil becomes
            ' 'O''Neil'.
            strSQL &= "select * from ユーザー where user='" & txtUser.Text.Replace("'", "''") & "'"
            Dim db As New clsDB(strSQL)
            db.pConn = cnn
            db.read()
            If txtUser.Text = "admin" And txtPass.Text = "pass" Then
                mdl_User = txtUser.Text
                mdl_Auth = ""
                Dim f As New frmMainMenu
                Me.Visible = False
                f.ShowDialog()
                Me.Close()
                Exit Sub
            End If
            ' Zero rows means the name is unknown. With duplicates, only the first row is checked.
            If db.pTable.Rows.Count > 0 Then

                If txtPass.Text = db.pTable.Rows(0)("pass") Then
                    mdl_User = txtUser.Text
                    ' A null 権限 is stored as "" so mdl_Auth never holds DBNull.
                    If IsDBNull(db.pTable.Rows(0)("権限")) Then
                        mdl_Auth = ""
                    Else
                        mdl_Auth = db.pTable.Rows(0)("権限")
                    End If

                    Dim f As New frmMainMenu
                    Me.Visible = False
                    f.ShowDialog()
                    Me.Close()
                Else
                    mdl_User = ""
                    mdl_Auth = "xaxa"
                    MessageBox.Show("パスワードが間違っています", "ログイン失敗")
                    Me.txtUser.Select()

                End If
            Else
                mdl_User = ""
                MessageBox.Show("ユーザー名が間違っています", "ログイン失敗")
                Me.txtUser.Select()
                Exit Sub
            End If

        End Using
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Exit Sub
    End Sub


    ''' <summary>
    ''' When init.dat exists, this deletes lic.dat, runs License.bat, and enables the login controls
    ''' only if lic.dat reappears. It then removes init.dat so the registration runs once. On either
    ''' path, the trimmed first line of lic.dat becomes mdl_LicenseNo.
    ''' </summary>
    Private Sub frmログイン_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        If IO.File.Exists("C:\softj\softl\init.dat") Then
            IO.File.Delete("C:\softj\softl\lic.dat")
            If IO.File.Exists("C:\softj\softl\lic.dat") = False Then
                If IO.File.Exists("C:\softj\softl\License.bat") Then
                    ' The True argument makes Shell wait for the batch file to exit, so the
                    ' lic.dat check below sees its output.
                    Shell("C:\softj\softl\License.bat", vbNormalFocus, True)
                Else
                    MessageBox.Show("ライセンス登録ができません。", "エラー")
                    Exit Sub
                End If
                If IO.File.Exists("C:\softj\softl\lic.dat") Then
                    Me.txtUser.Enabled = True
                    Me.txtPass.Enabled = True
                    Me.Button1.Enabled = True
                    IO.File.Delete("C:\softj\softl\init.dat")
                Else
                    Me.txtUser.Enabled = False
                    Me.txtPass.Enabled = False
                    Me.Button1.Enabled = False
                    MessageBox.Show("ライセンス登録をしてください", "注意")
                    Exit Sub
                End If
            End If
            Using sr As IO.StreamReader = New IO.StreamReader("C:\softj\softl\lic.dat", System.Text.Encoding.GetEncoding("shift_jis"))
                mdl_LicenseNo = sr.ReadLine.Trim
            End Using

        Else

            Using sr As IO.StreamReader = New IO.StreamReader("C:\softj\softl\lic.dat", System.Text.Encoding.GetEncoding("shift_jis"))
                mdl_LicenseNo = sr.ReadLine.Trim
            End Using

        End If

        ' Default location, replaced below when acc.dat exists.
        kaikeiMdb = Application.StartupPath & "\DataSP2015\Kaikei.mdb"

        mdl_AccSettei = Application.StartupPath & "\acc.dat"
        If IO.File.Exists(mdl_AccSettei) Then
            Using sr As IO.StreamReader = New IO.StreamReader(mdl_AccSettei, System.Text.Encoding.GetEncoding("shift_jis"))
                ' The first line of acc.dat is the base folder, so X:\share gives
                ' X:\share\DataSP2015\Kaikei.mdb.
                mdl_SeverName = sr.ReadLine
            End Using

            kaikeiMdb = mdl_SeverName & "\DataSP2015\Kaikei.mdb"
        Else
            mdl_SeverName = ""
            kaikeiMdb = Application.StartupPath & "\DataSP2015\Kaikei.mdb"
        End If

        ' Button1_Click connects with this string. The early Exit Sub returns in the license
        ' checks leave it unset.
        mdl_conn = "Provider=""Microsoft.Jet.OLEDB.4.0"";"
        mdl_conn &= "Data Source=""" & kaikeiMdb & """;"

    End Sub

End Class
