Imports System.Data.OleDb

''' <summary>
''' Kihon.mdb の会計名（CD, 会計名）１件の登録・修正。pCd が "" なら追加、それ以外はその CD を修正する。
''' </summary>
Public Class __frm会計登録

    ''' <summary>
    ''' Empty means add mode; any other value is the CD being edited.
    ''' </summary>
    Public Property pCd As String
    Public Property pName As String

    ''' <summary>
    ''' F1 closes and F12 saves, by calling the button handlers directly.
    ''' </summary>
    Private Sub frm会計登録_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1 : Button1_Click(Me, Nothing)
            Case Keys.F12 : Button12_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub frm会計登録_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCD.Text = pCd
        txt会計名.Text = pName
        ' 修正のときはコードを変えない
        txtCD.ReadOnly = (pCd <> "")
    End Sub

    ' 終了
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ' 登録
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Both fields are checked trimmed, so input of only spaces is rejected.
        If txtCD.Text.Trim = "" OrElse txt会計名.Text.Trim = "" Then
            MessageBox.Show("コードと会計名を入力してください。", "入力エラー")
            Exit Sub
        End If
        Try
            Using conn As New OleDbConnection(pubConnStr), cmd As New OleDbCommand
                conn.Open()
                cmd.Connection = conn
                If pCd = "" Then
                    ' Only new codes are checked for duplicates, because in edit mode the code box
                    ' is read-only.
                    cmd.CommandText = "select count(*) from 会計名 where CD=?"
                    cmd.Parameters.AddWithValue("@CD", txtCD.Text.Trim)
                    If CInt(cmd.ExecuteScalar()) > 0 Then
                        MessageBox.Show("このコードは登録済みです。", "入力エラー")
                        Exit Sub
                    End If
                    cmd.CommandText = "insert into 会計名(CD,会計名) values(?,?)"
                    ' The count query's parameter must go, or the insert would receive three
                    ' positional values.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@CD", txtCD.Text.Trim)
                    cmd.Parameters.AddWithValue("@会計名", txt会計名.Text.Trim)
                Else
                    ' The key is pCd rather than the box, so an edit always targets the row that
                    ' was opened; a CD that no longer exists updates nothing without error.
                    cmd.CommandText = "update 会計名 set 会計名=? where CD=?"
                    cmd.Parameters.AddWithValue("@会計名", txt会計名.Text.Trim)
                    cmd.Parameters.AddWithValue("@CD", pCd)
                End If
                cmd.ExecuteNonQuery()
            End Using
            ' Closes only after a successful save; on error the form stays open with the input
            ' kept.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "F12登録でエラー")
        End Try
    End Sub

End Class
