''' <summary>
''' Edits the approver names held in 書式決裁者マスタ, one row per 区分 from 1 to 6. On load the table is read
''' in 区分 order and each row's 決裁者 columns are copied into a matching group of text boxes: seven
''' boxes for 区分 1–4 and three for 5 and 6. F12 or Button12 writes every box back by deleting all
''' rows and inserting six new ones, then records a history entry and closes; F1 or Button1 closes
''' without saving. While chkKinto is checked, leaving any box reformats its name into a fixed
''' padded layout, so the padded text is what gets stored. The shared sqlstr field keeps the last
''' SQL text so the save error box can show it.
''' </summary>
Public Class frmKessaisha

    ''' <summary>
    ''' Holds the most recent SQL text set by any method here; the save handler's error box appends
    ''' it, so after a failed insert it shows the insert statement that was running.
    ''' </summary>
    Dim sqlstr As String

    ''' <summary>
    ''' Routes function keys to the button handlers; those handlers never read their arguments, so
    ''' passing Nothing as the event args is harmless.
    ''' </summary>
    Private Sub frmKessaisha_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F1

                '----- F1（終了）

                Button1_Click(Me, Nothing)
            Case Keys.F12

                '----- F12

                Button12_Click(Me, Nothing)

        End Select
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Checked by default, so padding in the Validated handler is on unless the user clears it;
        ' setting the box here does not raise Validated, so loaded values appear exactly as
        ' stored.
        chkKinto.Checked = True

        ' Any failure while reading or copying ends in a message box and leaves the form open,
        ' with whatever boxes were already filled.
        Try

            '----- 決裁者データ表示

            Call sub決裁者表示()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    ''' <summary>
    ''' Reads every master row and copies it into the box group chosen by 区分; rows with any other 区分
    ''' are skipped, and if two rows share a 区分, the later row's names win because each overwrites
    ''' the same boxes.
    ''' </summary>
    Private Sub sub決裁者表示()

        Dim dtb As New DataTable

        Using con As New System.Data.OleDb.OleDbConnection

            '書式決裁者マスタ情報取得

            sqlstr = "select * from 書式決裁者マスタ order by 区分"
            Dim db As New clsDB(sqlstr)

            con.ConnectionString = mdl_conn
            db.pConn = con
            db.read()
            dtb = db.pTable         'データセットをコピー

            For i = 0 To dtb.Rows.Count - 1

                ' The comparison is made on the column's boxed value, so 区分 must convert to a
                ' number equal to one of 1 to 6 to be picked up.
                If dtb.Rows(i).Item("区分") = 1 Then
                    txt収入1.Text = dtb.Rows(i).Item("決裁者１")
                    txt収入2.Text = dtb.Rows(i).Item("決裁者２")
                    txt収入3.Text = dtb.Rows(i).Item("決裁者３")
                    txt収入4.Text = dtb.Rows(i).Item("決裁者４")
                    txt収入5.Text = dtb.Rows(i).Item("決裁者５")
                    txt収入6.Text = dtb.Rows(i).Item("決裁者６")
                    txt収入7.Text = dtb.Rows(i).Item("決裁者７")
                End If
                If dtb.Rows(i).Item("区分") = 2 Then
                    txt支出1.Text = dtb.Rows(i).Item("決裁者１")
                    txt支出2.Text = dtb.Rows(i).Item("決裁者２")
                    txt支出3.Text = dtb.Rows(i).Item("決裁者３")
                    txt支出4.Text = dtb.Rows(i).Item("決裁者４")
                    txt支出5.Text = dtb.Rows(i).Item("決裁者５")
                    txt支出6.Text = dtb.Rows(i).Item("決裁者６")
                    txt支出7.Text = dtb.Rows(i).Item("決裁者７")
                End If
                If dtb.Rows(i).Item("区分") = 3 Then
                    txt戻出1.Text = dtb.Rows(i).Item("決裁者１")
                    txt戻出2.Text = dtb.Rows(i).Item("決裁者２")
                    txt戻出3.Text = dtb.Rows(i).Item("決裁者３")
                    txt戻出4.Text = dtb.Rows(i).Item("決裁者４")
                    txt戻出5.Text = dtb.Rows(i).Item("決裁者５")
                    txt戻出6.Text = dtb.Rows(i).Item("決裁者６")
                    txt戻出7.Text = dtb.Rows(i).Item("決裁者７")
                End If
                If dtb.Rows(i).Item("区分") = 4 Then
                    txt戻入1.Text = dtb.Rows(i).Item("決裁者１")
                    txt戻入2.Text = dtb.Rows(i).Item("決裁者２")
                    txt戻入3.Text = dtb.Rows(i).Item("決裁者３")
                    txt戻入4.Text = dtb.Rows(i).Item("決裁者４")
                    txt戻入5.Text = dtb.Rows(i).Item("決裁者５")
                    txt戻入6.Text = dtb.Rows(i).Item("決裁者６")
                    txt戻入7.Text = dtb.Rows(i).Item("決裁者７")
                End If
                ' 区分 5 and 6 use only 決裁者１ to ３; the save writes empty strings into their columns
                ' ４ to ７, which this load ignores.
                If dtb.Rows(i).Item("区分") = 5 Then
                    txt収入裁決1.Text = dtb.Rows(i).Item("決裁者１")
                    txt収入裁決2.Text = dtb.Rows(i).Item("決裁者２")
                    txt収入裁決3.Text = dtb.Rows(i).Item("決裁者３")
                End If
                If dtb.Rows(i).Item("区分") = 6 Then
                    txt支出裁決1.Text = dtb.Rows(i).Item("決裁者１")
                    txt支出裁決2.Text = dtb.Rows(i).Item("決裁者２")
                    txt支出裁決3.Text = dtb.Rows(i).Item("決裁者３")
                End If
            Next
        End Using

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

        '************ ↓↓↓　とりあえず、デリート・インサートで　↓↓↓ ************

        Try

            Using con As New System.Data.OleDb.OleDbConnection

                Using cmd As New System.Data.OleDb.OleDbCommand

                    con.ConnectionString = mdl_conn
                    con.Open()
                    Dim tran As System.Data.OleDb.OleDbTransaction = con.BeginTransaction()

                    ' Save replaces the whole table: one delete, then six inserts. They run in one
                    ' transaction, so if an insert fails, nothing is committed and the old rows remain.
                    sqlstr = "delete from 書式決裁者マスタ"

                    ' The same command runs the delete and all six inserts, so it must carry this
                    ' transaction; OleDb rejects a command on a connection with a pending
                    ' transaction unless it is enlisted in it.
                    cmd.Connection = con
                    cmd.Transaction = tran
                    cmd.CommandText = sqlstr
                    cmd.ExecuteNonQuery()
                    '----- 書式決裁者マスタ　←　収入
                    Call sub決裁者追加(cmd, 1, txt収入1.Text, txt収入2.Text, txt収入3.Text, txt収入4.Text, txt収入5.Text, txt収入6.Text, txt収入7.Text)
                    Call sub決裁者追加(cmd, 2, txt支出1.Text, txt支出2.Text, txt支出3.Text, txt支出4.Text, txt支出5.Text, txt支出6.Text, txt支出7.Text)
                    Call sub決裁者追加(cmd, 3, txt戻出1.Text, txt戻出2.Text, txt戻出3.Text, txt戻出4.Text, txt戻出5.Text, txt戻出6.Text, txt戻出7.Text)
                    Call sub決裁者追加(cmd, 4, txt戻入1.Text, txt戻入2.Text, txt戻入3.Text, txt戻入4.Text, txt戻入5.Text, txt戻入6.Text, txt戻入7.Text)
                    ' Only three boxes exist for 区分 5 and 6, so four empty strings fill the
                    ' remaining placeholders and keep the count at seven.
                    Call sub決裁者追加(cmd, 5, txt収入裁決1.Text, txt収入裁決2.Text, txt収入裁決3.Text, "", "", "", "")
                    Call sub決裁者追加(cmd, 6, txt支出裁決1.Text, txt支出裁決2.Text, txt支出裁決3.Text, "", "", "", "")
                    ' The commit comes before the history entry, so if logging fails the new rows
                    ' are already saved even though the error box appears.
                    tran.Commit()

                    '履歴ファイル登録

                    Dim mes As String = ""
                    mes = "更新しました"
                    Call sub履歴登録(mes, Me.Text)

                    ' Closing happens only after a successful commit and log; on any error the
                    ' catch leaves the form open with the edited values.
                    Me.Close()

                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "(" & sqlstr & ")", "F12登録でエラー")
        End Try

    End Sub

    ''' <summary>
    ''' Inserts one master row: kubun is concatenated into the SQL as a number, and each name is
    ''' bound to a ? placeholder. OleDb binds ? by position, not by name, so the i-th name fills 決裁者
    ''' column i. Parameters are cleared first because the command is shared across calls and would
    ''' otherwise keep the previous row's values.
    ''' </summary>
    Private Sub sub決裁者追加(ByVal cmd As System.Data.OleDb.OleDbCommand, ByVal kubun As Integer, ByVal ParamArray names() As String)

        sqlstr = "insert into 書式決裁者マスタ values(" & kubun & ",?,?,?,?,?,?,?)"
        cmd.CommandText = sqlstr
        cmd.Parameters.Clear()
        For Each nm As String In names
            cmd.Parameters.AddWithValue("?", nm)
        Next
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Pads a name to a five-character layout when chkKinto is checked. Example: 山田 has length 2
    ''' and becomes a half-width space, 山, two full-width spaces, 田 and a half-width space; a single
    ''' character gets two full-width spaces on each side. Lengths 0 or above 5 match no case and
    ''' leave the text unchanged.
    ''' </summary>
    Private Sub txt収入1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt収入5.Validated, txt収入4.Validated, txt収入3.Validated, txt収入2.Validated, txt収入1.Validated, txt収入7.Validated, txt収入6.Validated, txt戻入7.Validated, txt戻入6.Validated, txt戻入5.Validated, txt戻入4.Validated, txt戻入3.Validated, txt戻入2.Validated, txt戻入1.Validated, txt戻出7.Validated, txt戻出6.Validated, txt戻出5.Validated, txt戻出4.Validated, txt戻出3.Validated, txt戻出2.Validated, txt戻出1.Validated, txt支出7.Validated, txt支出6.Validated, txt支出5.Validated, txt支出4.Validated, txt支出3.Validated, txt支出2.Validated, txt支出1.Validated, txt支出裁決3.Validated, txt支出裁決2.Validated, txt支出裁決1.Validated, txt収入裁決3.Validated, txt収入裁決2.Validated, txt収入裁決1.Validated

        ' Every box wired to this handler must be a TextBoxEx, or this cast throws.
        Dim txt As TextBoxEx = CType(sender, TextBoxEx)

        If chkKinto.Checked = True Then

            ' Trimming, widening, dropping full-width spaces and trimming again strips any earlier
            ' padding, so revalidating gives the same layout. Example: " 山 田 太 " trims to "山 田 太",
            ' widens its spaces to full width, and drops them to leave 山田太.
            Dim nm As String = StrConv(txt.Text.Trim, VbStrConv.Wide).Replace("　", "").Trim
            Select Case nm.Length
                Case 1 : txt.Text = "　　" & nm & "　　"
                Case 2 : txt.Text = " " & nm.Substring(0, 1) & "　　" & nm.Substring(1, 1) & " "
                Case 3 : txt.Text = " " & nm.Substring(0, 1) & " " & nm.Substring(1, 1) & " " & nm.Substring(2, 1) & " "
                Case 4 : txt.Text = " " & nm & " "
                Case 5 : txt.Text = nm
            End Select
        End If

    End Sub
End Class
