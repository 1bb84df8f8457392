' Shows one grid row per item in 同一通帳管理 for the current fiscal year and lets the user tick four
' report flags for each. On load, the items are read first, then the flags saved in 出力調書マスタ are
' laid over rows whose first cell matches the stored code. F12 or Button12 writes every grid row
' back by deleting and reinserting its master row, logs the update and closes, while F1 or Button1
' closes without saving. The form-level sqlstr holds the statement built last, so error messages
' can show it.
Option Explicit On
Imports System.Data.OleDb

Public Class frmChoshoSeetei

    ''' <summary>
    ''' Shared by the load and save routines, so after a failed save it still holds the statement
    ''' that was running.
    ''' </summary>
    Dim sqlstr As String
    Private Sub frmChoshoSeetei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                Button1_Click(Me, Nothing)
            Case Keys.F12
                ' Commits the cell being edited, so a checkbox that was just toggled is included
                ' in what Button12_Click reads.
                Me.DgvEx1.EndEdit()
                Button12_Click(Me, Nothing)
        End Select
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A new connection object goes into the shared module connection on each load, and
            ' sub会計名表示 hands it to clsDB for both queries.
            mdl_connection = New OleDbConnection
            mdl_connection.ConnectionString = mdl_conn
            Call sub会計名表示()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Load" & "でエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid in two passes: item codes and names first, then checkboxes from the master
    ''' table. Any exception here is reported by Form1_Load.
    ''' </summary>
    Private Sub sub会計名表示()

        sqlstr = "select 項１,項 from 同一通帳管理"
        ' The year filter is the sum of the two module values, e.g. 5 and 2018 give 2023.
        sqlstr += " where 年度=" & (mdl_nendo + mdl_西暦開始年)

        sqlstr += " order by 項１"


        Dim db As New clsDB(sqlstr)
        Dim dt As New DataTable

        db.pConn = mdl_connection

        db.read()

        dt = db.pTable

        ' Rows are added in one call, so grid row i lines up with result row i in the loop below.
        Me.DgvEx1.Rows.Add(dt.Rows.Count)

        ' Only as many grid columns as the query returned, here the code and name columns, get the
        ' fixed-width font.
        For i As Integer = 0 To dt.Columns.Count - 1

            Me.DgvEx1.Columns(i).DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 11)

        Next
        For i As Integer = 0 To dt.Rows.Count - 1

            Me.DgvEx1.Rows(i).Cells(0).Value = dt.Rows(i)("項１")
            Me.DgvEx1.Rows(i).Cells(1).Value = dt.Rows(i)("項")

        Next

        sqlstr = "select * from 出力調書マスタ order by 項１"

        db = New clsDB(sqlstr)

        dt = New DataTable

        db.pConn = mdl_connection

        db.read()

        dt = db.pTable


        ' Each master row is compared with every grid row's code. Grid rows with no master row
        ' keep empty checkbox cells, and master rows with no grid row are ignored.
        For i As Integer = 0 To dt.Rows.Count - 1

            For j As Integer = 0 To Me.DgvEx1.Rows.Count - 1

                If Me.DgvEx1.Rows(j).Cells(0).Value = dt.Rows(i)("項1") Then

                    ' Any nonzero stored flag shows as checked and only 0 shows as unchecked.
                    ' Columns 2 to 5 map to 支出調書, 戻入調書, 収入調書 and 戻出調書 in that order.
                    If dt.Rows(i)("支出調書") = 0 Then
                        Me.DgvEx1.Rows(j).Cells(2).Value = False
                    Else
                        Me.DgvEx1.Rows(j).Cells(2).Value = True
                    End If


                    If dt.Rows(i)("戻入調書") = 0 Then
                        Me.DgvEx1.Rows(j).Cells(3).Value = False
                    Else
                        Me.DgvEx1.Rows(j).Cells(3).Value = True
                    End If

                    If dt.Rows(i)("収入調書") = 0 Then
                        Me.DgvEx1.Rows(j).Cells(4).Value = False
                    Else
                        Me.DgvEx1.Rows(j).Cells(4).Value = True
                    End If


                    If dt.Rows(i)("戻出調書") = 0 Then
                        Me.DgvEx1.Rows(j).Cells(5).Value = False
                    Else
                        Me.DgvEx1.Rows(j).Cells(5).Value = True
                    End If
                End If

            Next

        Next

        Me.DgvEx1.RowHeadersWidth = 30

    End Sub

    Private Sub DgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellEnter

        Dim columnIndex As Integer = e.ColumnIndex

        ' IME is switched on only when entering column 2 and is disabled in every other column.
        Select Case columnIndex
            Case 2

                DgvEx1.ImeMode = Windows.Forms.ImeMode.[On]


            Case Else '上記以外の列のとき

                DgvEx1.ImeMode = Windows.Forms.ImeMode.Disable

        End Select

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

    End Sub


    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try
            ' Saving uses its own connection, opened here and disposed by Using, apart from the
            ' shared connection used for loading.
            Using conn2 As New OleDbConnection
                conn2.ConnectionString = mdl_conn
                conn2.Open()
                Using c As New OleDbCommand
                    c.Connection = conn2

                    For j As Integer = 0 To Me.DgvEx1.Rows.Count - 1

                        ' Deleting by code first makes the insert below replace any existing row
                        ' for that code instead of adding a second one.
                        sqlstr = "delete from 出力調書マスタ where 項１=?"

                        c.CommandText = sqlstr
                        c.Parameters.Clear()
                        c.Parameters.AddWithValue("?", Convert.ToString(Me.DgvEx1.Rows(j).Cells(0).Value))
                        c.ExecuteNonQuery()

                        ' Values are positional, so the table's columns must be the code, the name
                        ' and the four flags in grid order. For example, checks in columns 2 and 5
                        ' only build values(?,?,1,0,0,1).
                        sqlstr = "insert into 出力調書マスタ values(?"

                        sqlstr += ",?"

                        If Me.DgvEx1.Rows(j).Cells(2).Value = True Then
                            sqlstr += ",1"
                        Else
                            sqlstr += ",0"
                        End If

                        If Me.DgvEx1.Rows(j).Cells(3).Value = True Then
                            sqlstr += ",1"
                        Else
                            sqlstr += ",0"
                        End If

                        If Me.DgvEx1.Rows(j).Cells(4).Value = True Then
                            sqlstr += ",1"
                        Else
                            sqlstr += ",0"
                        End If

                        If Me.DgvEx1.Rows(j).Cells(5).Value = True Then
                            sqlstr += ",1"
                        Else
                            sqlstr += ",0"
                        End If
                        sqlstr += ")"
                        c.CommandText = sqlstr
                        c.Parameters.Clear()
                        ' OleDb binds ? placeholders by position, so the code must be added before
                        ' the name.
                        c.Parameters.AddWithValue("?", Convert.ToString(Me.DgvEx1.Rows(j).Cells(0).Value))
                        c.Parameters.AddWithValue("?", Convert.ToString(Me.DgvEx1.Rows(j).Cells(1).Value))
                        c.ExecuteNonQuery()

                    Next
                    Dim rireki As String = ""

                    rireki = "更新しました"
                    ' History is written once, after all rows are saved, with the form caption as
                    ' its source.
                    sub履歴登録(rireki, Me.Text)
                End Using
            End Using

            ' The form closes only if every row and the history entry succeeded; on an exception
            ' it stays open.
            Me.Close()
        Catch ex As Exception
            ' Appending sqlstr shows which statement was being built or run when the error
            ' occurred.
            MessageBox.Show(ex.Message & vbCrLf & "(" & sqlstr & ")", "F12登録でエラー")


        End Try

    End Sub
End Class
