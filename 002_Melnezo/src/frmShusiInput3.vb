' Enters a new row into 会計管理 or edits and deletes the row whose SEQ is passed in through prSeq.
' Load reads the era table into wTable和暦 and, when prSeq is above zero, fills the boxes from that
' row into wTable. While the user types, txt_Validating checks each box, looks up 項/目/節/収支 for the
' code and formats the amounts. Button12 (F12) turns the era year into a calendar date, checks it,
' inserts or updates the row and records a history line by comparing against wTable. prSeq must be
' set before the form is shown, because Load is where edit mode is chosen.
Imports System.Data.OleDb
Public Class frmShusiInput3

    ''' <summary>
    ''' Shared SQL buffer; each method overwrites it before use, so its value never carries meaning
    ''' between methods.
    ''' </summary>
    Dim sqlstr As String
    ''' <summary>
    ''' SEQ of the row being edited; 0 means new entry. Load, Button3, Button12 and the post-save
    ''' close all branch on it being above zero.
    ''' </summary>
    Dim wSeq As Decimal
    ''' <summary>
    ''' Only handed on to the selection dialog when picking a code with F5.
    ''' </summary>
    Dim wKaikeiKbn As String

    ''' <summary>
    ''' Holds the row read for editing; after an update Button12 diffs the boxes against Rows(0) to
    ''' build the history text. For new entries it stays empty and is not read.
    ''' </summary>
    Dim wTable As DataTable = New DataTable
    ''' <summary>
    ''' Detached copy of the era master, scanned by Button12 for the 開始西暦年 that matches lbl和暦.
    ''' </summary>
    Dim wTable和暦 As DataTable = New DataTable

    ''' <summary>
    ''' Setting this above zero before the form loads puts it in edit mode: Load fills the boxes
    ''' from that SEQ and enables delete.
    ''' </summary>
    Public Property prSeq As Decimal
        Get
            Return wSeq
        End Get
        Set(value As Decimal)
            wSeq = value
        End Set
    End Property

    Public Property prKaikeiKbn As String
        Get
            Return wKaikeiKbn
        End Get
        Set(value As String)
            wKaikeiKbn = value
        End Set
    End Property

    ''' <summary>
    ''' Each function key runs its button's handler only while that button is enabled, so disabled
    ''' actions stay unreachable by keyboard. Event args are passed as Nothing; the handlers do not
    ''' read them.
    ''' </summary>
    Private Sub frmShusiInput3_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 AndAlso Button1.Enabled Then Button1_Click(Me, Nothing)
        If e.KeyCode = Keys.F2 AndAlso Button2.Enabled Then Button2_Click(Me, Nothing)
        If e.KeyCode = Keys.F3 AndAlso Button3.Enabled Then Button3_Click(Me, Nothing)
        If e.KeyCode = Keys.F5 AndAlso Button5.Enabled Then Button5_Click(Me, Nothing)
        If e.KeyCode = Keys.F9 AndAlso Button9.Enabled Then Button9_Click(Me, Nothing)
        If e.KeyCode = Keys.F12 AndAlso Button12.Enabled Then Button12_Click(Me, Nothing)
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            picGazo.ImageLocation = Application.StartupPath & "\nt02.png"
            ' A new, unopened connection is kept in the shared field for sub修正データ表示 to hand to
            ' clsDB.
            mdl_connection = New OleDbConnection
            mdl_connection.ConnectionString = mdl_conn

            ' Clearing skips the four date boxes, so they are given their defaults just below.
            Call sub画面ｸﾘｱ()

            '元号取得
            Using conn As New OleDbConnection

                conn.ConnectionString = mdl_conn

                sqlstr = "select * from 元号マスタ"
                Dim read = New clsDB(sqlstr)
                read.pConn = conn
                read.read()
                ' Copy keeps the rows usable after the Using block disposes the connection.
                wTable和暦 = read.pTable.Copy
            End Using

            txt年度.Text = mdl_nendo
            txt年度.ReadOnly = True
            ' Year box shows the current year offset by mdl_西暦開始年, e.g. 2025 − 2018 = 7.
            txt年.Text = Today.Year - mdl_西暦開始年
            txt月.Text = ""
            txt日.Text = ""
            lbl和暦.Text = mdl_gengo

            ' Edit mode runs after the defaults so the stored values replace them.
            If wSeq > 0 Then Call sub修正データ表示()

            ' On a new entry 月, 日 and コード are empty, so save starts disabled; txt_Validating
            ' re-enables it once all five boxes hold numbers.
            If IsNumeric(txt年度.Text) AndAlso IsNumeric(txt年.Text) AndAlso IsNumeric(txt月.Text) _
               AndAlso IsNumeric(txt日.Text) AndAlso IsNumeric(txtコード.Text) Then
                Button12.Enabled = True
            Else
                Button12.Enabled = False
            End If
            ' Delete is offered only when an existing row was loaded.
            If prSeq > 0 Then
                Button3.Enabled = True
            Else
                Button3.Enabled = False
            End If

            Me.Label16.Text = "入力可能期間 ： " & mdl_dateStart.ToString("yyyy/MM/dd") & "～" & mdl_dateEnd.ToString("yyyy/MM/dd")


        Catch ex As System.Exception
            ' 例外が発生した時の処理
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    ''' <summary>
    ''' Only controls directly on the form are visited, and `GetType Is` matches TextBoxEx exactly,
    ''' so boxes inside containers or of derived types keep their text.
    ''' </summary>
    Private Sub sub画面ｸﾘｱ()

        For Each con As Control In Me.Controls
            If con.Name <> "txt年度" _
            AndAlso con.Name <> "txt年" _
            AndAlso con.Name <> "txt月" _
            AndAlso con.Name <> "txt日" Then
                If con.GetType Is GetType(TextBoxEx) Then
                    con.Text = ""
                End If
            End If
        Next

        lbl項.Text = ""
        lbl目.Text = ""
        lbl節.Text = ""


        ' Amounts reset to "0" rather than empty so the zero-amount check in Button12 and the
        ' numeric formatting still work.
        txt収入額.Text = "0"
        txt支出額.Text = "0"

    End Sub

    Private Sub sub会計名表示()

    End Sub

    ''' <summary>
    ''' Reads the row with SEQ = wSeq and replays the validation logic so the labels, income/expense
    ''' side and amount formatting match what typing would produce.
    ''' </summary>
    Private Sub sub修正データ表示()

        sqlstr = "select * from 会計管理 where SEQ=" & wSeq
        Dim read = New clsDB(sqlstr)
        read.pConn = mdl_connection
        read.read()

        ' Kept for the update history comparison in Button12.
        wTable = read.pTable

        If wTable.Rows.Count > 0 Then
            ' The era stored with the row decides which 開始西暦年 Button12 uses.
            lbl和暦.Text = wTable.Rows(0).Item("元号")
            txt年度.Text = wTable.Rows(0).Item("年度")
            txt年.Text = wTable.Rows(0).Item("年")
            txt月.Text = wTable.Rows(0).Item("月")
            txt日.Text = wTable.Rows(0).Item("日")
            txtコード.Text = wTable.Rows(0).Item("会計名コード")
            ' The calls are made for the lookup of 項/目/節/収支 and for the amount formatting. The
            ' code's checks set Cancel, so it gets an argument; a code they refuse keeps focus in the
            ' code box, as when typed. e is Nothing for the amounts.
            Dim eコード As New System.ComponentModel.CancelEventArgs
            Call txt_Validating(txtコード, eコード)
            If eコード.Cancel Then Me.ActiveControl = txtコード
            txt摘要.Text = wTable.Rows(0).Item("摘要")
            txt支払先.Text = wTable.Rows(0).Item("支払先")
            ' Amounts are filled after the code lookup, because that lookup zeroes whichever
            ' amount box it disables; loading afterwards shows the stored values.
            txt収入額.Text = wTable.Rows(0).Item("収入額")
            ' Formats with "#,##0", e.g. 12345 becomes "12,345".
            Call txt_Validating(txt収入額, Nothing)
            txt支出額.Text = wTable.Rows(0).Item("支出額")
            Call txt_Validating(txt支出額, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' If any row has 支出調書=1 this form hides while frmPrnChosho runs modally; either way this form
    ''' closes afterwards.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If fnc調書ﾌﾗｸﾞﾁｪｯｸ() Then
            Me.Visible = False

            Dim prn画面 As New frmPrnChosho
            prn画面.ShowDialog()

            Me.Visible = True
        End If

        ' Moving focus to Button1 makes the open box validate, and txt_Validating returns early
        ' when Button1 is active, so an invalid value never blocks closing.
        Button1.Select()
        Me.Close()
    End Sub

    ''' <summary>
    ''' True when at least one row carries 支出調書=1; the update path in Button12 always sets that
    ''' flag.
    ''' </summary>
    Private Function fnc調書ﾌﾗｸﾞﾁｪｯｸ() As Boolean
        Using conn As New OleDbConnection

            conn.ConnectionString = mdl_conn

            sqlstr = "select * from 会計管理 where 支出調書=1"
            Dim read = New clsDB(sqlstr)
            read.pConn = conn
            read.read()

            If read.pTable.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        End Using
    End Function

    ''' <summary>
    ''' Only 年度 and 年 get their defaults back; 月 and 日 are skipped by the clear and keep their
    ''' values. Validation is skipped while Button2 is active, so this works from an invalid box.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call sub画面ｸﾘｱ()

        txt年度.Text = mdl_nendo

        txt年.Text = Today.Year - mdl_西暦開始年
        txt年.Select()
    End Sub

    ''' <summary>
    ''' Deletes the loaded row after confirmation and closes the form; on a database error the
    ''' message is shown and the form stays open.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If prSeq > 0 Then
            If MessageBox.Show("本当に削除しますか？", "確認", MessageBoxButtons.YesNo) =
                Windows.Forms.DialogResult.Yes Then
                Try
                    'データベースに接続する
                    Using conn As New OleDbConnection

                        conn.ConnectionString = mdl_conn
                        conn.Open()

                        'SQL作成
                        Using cmd As New OleDbCommand
                            cmd.Connection = conn
                            sqlstr = "delete from 会計管理 where SEQ=" & prSeq
                            cmd.CommandText = sqlstr
                            cmd.ExecuteNonQuery()
                        End Using
                    End Using
                    Me.Close()

                Catch ex As System.Exception
                    ' 例外が発生した時の処理
                    MessageBox.Show(ex.Message, "削除エラー")
                End Try

            End If
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' lbl位置 holds the name of the last box entered (set in txt_Enter), so F5 opens the picker
        ' for that box. txt_Validating returns early when Button5 is active and the code box was
        ' last entered, so an empty code does not block opening its picker.
        Select Case lbl位置.Text

            Case "txt摘要"
                Dim frmSel As New frmSelect
                frmSel.prType = 2
                frmSel.ShowDialog()
                If frmSel.prSentaku = True Then
                    txt摘要.Text = frmSel.prName
                End If
                txt摘要.Select()
                txt摘要.SelectAll()

            Case "txt支払先"
                Dim frmSel As New frmSelect
                frmSel.prType = 1
                frmSel.ShowDialog()
                If frmSel.prSentaku = True Then
                    txt支払先.Text = frmSel.prName
                End If
                txt支払先.Select()
                txt支払先.SelectAll()
                If frmSel.prSentaku = True Then
                    ' After a pick, TAB moves focus on so the box's validation (for the code, the
                    ' master lookup) runs at once.
                    System.Windows.Forms.SendKeys.Send("{TAB}")
                End If

            Case "txtコード"
                Dim frmSel As New frmSelect
                frmSel.prType = 3
                frmSel.prKaikeiKbn = wKaikeiKbn
                frmSel.ShowDialog()
                If frmSel.prSentaku = True Then
                    txtコード.Text = frmSel.prCodeS
                End If
                txtコード.Select()
                txtコード.SelectAll()
                If frmSel.prSentaku = True Then
                    System.Windows.Forms.SendKeys.Send("{TAB}")
                End If

            Case Else

        End Select
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Shows a placeholder message and puts focus back on the year box.
        MessageBox.Show("伝票検索画面")
        txt年.Select()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        Try
            ' F12 pressed inside a box runs that box's checks first, as focus leaves it; a value they
            ' refuse keeps focus there and stops the save.
            Button12.Select()
            If Me.ActiveControl.Name <> "Button12" Then Exit Sub

            Dim dt As DateTime

            Dim nseireki As Integer

            ' The last matching era row wins; if none matches, nseireki stays 0 and the year is
            ' used unchanged. E.g. start year 2018 with 年 7 gives 2025.
            For iiindex As Integer = 0 To wTable和暦.Rows.Count - 1
                If wTable和暦.Rows(iiindex).Item("元号") = lbl和暦.Text Then
                    nseireki = wTable和暦.Rows(iiindex).Item("開始西暦年")
                End If
            Next

            ' Builds text like "2025/4/1"; an impossible date makes CDate throw, which the outer
            ' Catch reports as "F12登録でエラー" without saving.
            dt = CDate(CDbl(txt年.Text.Trim) + nseireki & "/" _
                           & txt月.Text.Trim & "/" & txt日.Text.Trim)

            ' A False result shows the allowed period, returns focus to the year box and saves
            ' nothing.
            If Not fnc年度内日付chk(dt) Then
                MessageBox.Show("日付入力が範囲外です。" & vbCrLf & _
                        mdl_dateStart.ToString("yyyy/MM/dd") & "～" &
                        mdl_dateEnd.ToString("yyyy/MM/dd") & "が有効です。", _
                        "日付範囲エラー")
                txt年.Select()
                Exit Sub
            End If

            ' And binds tighter than Or, so this reads: income with 収入額 0, or expense with 支出額 0,
            ' or empty 摘要; any one of them stops the save.
            If txt収支.Text = "収入" And txt収入額.Text = 0 _
           Or txt収支.Text = "支出" And txt支出額.Text = 0 _
           Or txt摘要.Text = "" Then
                MessageBox.Show("収入額または支出額、摘要は入力してください。", "確認")
                Exit Sub
            End If

            txt年.Select()

            Dim conn As New OleDbConnection
            Dim cmd As OleDbCommand

            Dim dbread As clsDB

            Dim 自動SEQ As Decimal
            Dim 伝票番号 As Decimal
            Dim 日付 As String

            '追加登録（登録SEQ型L, 伝票番号は伝票内No)
            Try

                cmd = New OleDbCommand()
                conn.ConnectionString = mdl_conn
                conn.Open()


                cmd.Connection = conn

                'SEQの最大値を求め、プラス１
                sqlstr = "select max(SEQ) as maxNo from 会計管理"
                dbread = New clsDB(sqlstr)
                dbread.pConn = conn
                dbread.read()
                If IsDBNull(dbread.pTable.Rows(0).Item("maxNo")) Then
                    自動SEQ = 1
                Else
                    自動SEQ = CLng(dbread.pTable.Rows(0).Item("maxNo")) + 1
                End If

                伝票番号 = 0
                ' 伝番 is numbered per 項/目/節/収支 combination within the input period and calendar
                ' fiscal year. It is computed on update too but written only by the insert.
                sqlstr = "select max(伝番) as max伝番 from 会計管理"
                sqlstr &= " where 項=?"
                sqlstr &= " and 目=?"
                sqlstr &= " and 節=?"
                sqlstr &= " and 収支=?"
                sqlstr &= " and (年月日 between #" & mdl_dateStart & "# and #" & mdl_dateEnd & "#)"
                sqlstr &= " and 西暦年度=" & CInt(txt年度.Text.Trim) + mdl_西暦開始年
                Dim max伝番 As Object
                ' OLE DB binds ? markers by position, not by name, so these four must be added in
                ' the same order as in the WHERE clause.
                Using cmd伝番 As New OleDbCommand(sqlstr, conn)
                    cmd伝番.Parameters.AddWithValue("@項", lbl項.Text)
                    cmd伝番.Parameters.AddWithValue("@目", lbl目.Text)
                    cmd伝番.Parameters.AddWithValue("@節", lbl節.Text)
                    cmd伝番.Parameters.AddWithValue("@収支", txt収支.Text)
                    max伝番 = cmd伝番.ExecuteScalar()
                End Using
                ' ExecuteScalar gives Nothing with no result row and DBNull when MAX finds no
                ' rows; both start numbering at 1.
                If max伝番 Is Nothing OrElse IsDBNull(max伝番) Then
                    伝票番号 = 1
                Else
                    伝票番号 = CLng(max伝番) + 1
                End If

                '年月日作成
                Dim 西暦 As Integer

                西暦 = CInt(txt年.Text.Trim) + nseireki

                日付 = 西暦.ToString("0000") & "/" & CInt(txt月.Text.Trim).ToString("00") _
                           & "/" & CInt(txt日.Text.Trim).ToString("00")

                'txt収支！
                If txt収支.Text = "収入" Then
                    txt支出額.Text = "0"
                ElseIf txt収支.Text = "支出" Then
                    txt収入額.Text = "0"
                End If

                ' The update rewrites every editable column from the boxes and sets 支出調書=1, the
                ' flag that Button1 checks.
                If prSeq > 0 Then

                    sqlstr = "update 会計管理 set 年度=" & CInt(txt年度.Text)
                    sqlstr &= ",年月日=#" & 日付 & "#"
                    sqlstr &= ",会計名コード=?"
                    sqlstr &= ",摘要=?,支払先=?"
                    sqlstr &= ",収入額=" & CDec(txt収入額.Text.Trim) & ",支出額=" & CDec(txt支出額.Text.Trim)
                    sqlstr &= ",収支=?,項=?"
                    sqlstr &= ",目=?,節=?"
                    sqlstr &= ",年='" & CInt(txt年.Text.Trim) & "',月='" & CInt(txt月.Text.Trim) & "',日='" & CInt(txt日.Text.Trim) & "'"
                    sqlstr &= ",支出調書=1"

                    sqlstr &= " where SEQ=" & prSeq

                    ' The seven parameters follow the order of the ? markers above: code, 摘要, 支払先,
                    ' 収支, 項, 目, 節.
                    cmd.Parameters.AddWithValue("@会計名コード", txtコード.Text.Trim)
                    cmd.Parameters.AddWithValue("@摘要", txt摘要.Text.Trim)
                    cmd.Parameters.AddWithValue("@支払先", txt支払先.Text.Trim)
                    cmd.Parameters.AddWithValue("@収支", txt収支.Text.Trim)
                    cmd.Parameters.AddWithValue("@項", lbl項.Text.Trim)
                    cmd.Parameters.AddWithValue("@目", lbl目.Text.Trim)
                    cmd.Parameters.AddWithValue("@節", lbl節.Text.Trim)
                Else
                    ' No column list is given, so every value must line up with the table's column
                    ' order; the eight ? markers are matched by the eight parameters below, ending
                    ' with 元号.
                    sqlstr = "insert into 会計管理 values (" & CInt(txt年度.Text)
                    sqlstr &= ",#" & 日付
                    sqlstr &= "#,?"
                    sqlstr &= ",1,?"
                    sqlstr &= ",?"

                    sqlstr &= ",0," & CDec(txt収入額.Text.Trim) & "," & CDec(txt支出額.Text.Trim)
                    sqlstr &= ",0,0,0,0,'',0,0"
                    sqlstr &= "," & 自動SEQ & ",0,?"
                    sqlstr &= ",?,?,?"
                    sqlstr &= ",'" & CInt(txt年.Text.Trim) & "','" & CInt(txt月.Text.Trim) & "','" & CInt(txt日.Text.Trim)
                    sqlstr &= "',?," & 伝票番号 & "," & CInt(txt年度.Text.Trim) + mdl_西暦開始年 & ")"

                    cmd.Parameters.AddWithValue("@会計名コード", txtコード.Text.Trim)
                    cmd.Parameters.AddWithValue("@摘要", txt摘要.Text.Trim)
                    cmd.Parameters.AddWithValue("@支払先", txt支払先.Text)
                    cmd.Parameters.AddWithValue("@収支", txt収支.Text.Trim)
                    cmd.Parameters.AddWithValue("@項", lbl項.Text.Trim)
                    cmd.Parameters.AddWithValue("@目", lbl目.Text.Trim)
                    cmd.Parameters.AddWithValue("@節", lbl節.Text.Trim)
                    cmd.Parameters.AddWithValue("@元号", mdl_gengo)

                End If

                cmd.CommandText = sqlstr
                cmd.ExecuteNonQuery()
                conn.Close()

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If
                If Not conn Is Nothing Then
                    conn.Dispose()
                End If
            End Try

            ' A new entry always writes a history line listing its non-empty fields. An update
            ' writes one only if at least one field differs from the row loaded at open.
            Dim 履歴内容 As String = ""
            Dim 修正あり As Boolean = False

            If prSeq = 0 Then
                履歴内容 = "No: " & 自動SEQ.ToString & "を登録"
                修正あり = True
                If 日付 <> "" Then
                    履歴内容 &= "(年月日:" & CDate(日付).ToString("yyyy/MM/dd") & ")"
                End If
                If txtコード.Text <> "" Then
                    履歴内容 &= "(会計名コード:" & txtコード.Text & ")"
                End If
                If txt摘要.Text <> "" Then
                    履歴内容 &= "(摘要:" & txt摘要.Text & ")"
                End If
                If txt支払先.Text <> "" Then
                    履歴内容 &= "(支払先:" & txt支払先.Text & ")"
                End If
                If txt収入額.Text <> "" Then
                    履歴内容 &= "(収入額:" & txt収入額.Text & ")"
                End If
                If txt支出額.Text <> "" Then
                    履歴内容 &= "(支出額:" & txt支出額.Text & ")"
                End If

            Else
                履歴内容 = "No: " & prSeq.ToString & "を更新"

                ' Compares the saved date with the one loaded into wTable; a change is logged as
                ' "old → new" in yyyy/MM/dd.
                If CDate(日付) <> CDate(wTable.Rows(0).Item("年月日")) Then
                    履歴内容 = 履歴内容 & "(年月日:" & CDate(wTable.Rows(0).Item("年月日")).ToString("yyyy/MM/dd") _
                     & " → " & CDate(日付).ToString("yyyy/MM/dd") & ")"
                    修正あり = True
                End If

                If txtコード.Text <> wTable.Rows(0).Item("会計名コード") Then
                    履歴内容 = 履歴内容 & "(会計名コード:" & wTable.Rows(0).Item("会計名コード") _
                               & " → " & txtコード.Text & ")"
                    修正あり = True
                End If
                If txt摘要.Text <> wTable.Rows(0).Item("摘要") Then
                    履歴内容 = 履歴内容 & "(摘要:" & wTable.Rows(0).Item("摘要") _
                               & " → " & txt摘要.Text & ")"
                    修正あり = True
                End If
                If txt支払先.Text <> wTable.Rows(0).Item("支払先") Then
                    履歴内容 = 履歴内容 & "(支払先:" & wTable.Rows(0).Item("支払先") _
                               & " → " & txt支払先.Text & ")"
                    修正あり = True
                End If

                If txt収入額.Text <> wTable.Rows(0).Item("収入額") Then
                    履歴内容 = 履歴内容 & "(収入額:" & wTable.Rows(0).Item("収入額") _
                               & " → " & txt収入額.Text & ")"
                    修正あり = True
                End If
                If txt支出額.Text <> wTable.Rows(0).Item("支出額") Then
                    履歴内容 = 履歴内容 & "(支出額:" & wTable.Rows(0).Item("支出額") _
                               & " → " & txt支出額.Text & ")"
                    修正あり = True
                End If
            End If

            ' The history line is passed along with the form caption.
            If 修正あり Then
                sub履歴登録(履歴内容, Me.Text)
            End If

            ' After a save the form is ready for the next entry. In edit mode Button1_Click
            ' follows, which closes the form, through the print dialog if any flagged row exists.
            Call sub画面ｸﾘｱ()
            txt年.Select()
            If wSeq > 0 Then
                Button1_Click(Me, Nothing)
            End If

        Catch ex As System.Exception
            ' 例外が発生した時の処理
            MessageBox.Show(ex.Message, "F12登録でエラー")
        End Try
    End Sub

    ''' <summary>
    ''' Records which box has focus for F5, enables F5 only for the three boxes that have a picker,
    ''' and strips the amount formatting for editing, e.g. "12,345" becomes "12345".
    ''' </summary>
    Private Sub txt_Enter(sender As Object, e As EventArgs) Handles txt年度.Enter, _
        txt年.Enter, txt月.Enter, txt日.Enter, txtコード.Enter, txt摘要.Enter, txt支払先.Enter _
        , txt収入額.Enter, txt支出額.Enter, txt収支.Enter

        Dim cntrl As TextBoxEx = CType(sender, TextBoxEx)
        lbl位置.Text = cntrl.Name

        If lbl位置.Text = "txtコード" _
        Or lbl位置.Text = "txt摘要" _
        Or lbl位置.Text = "txt支払先" Then
            Button5.Enabled = True
        Else
            Button5.Enabled = False
        End If
        If cntrl.Name = "txt収入額" Or cntrl.Name = "txt支出額" Then
            If IsNumeric(cntrl.Text) Then
                cntrl.Text = CDbl(cntrl.Text).ToString
            End If

        End If

        cntrl.SelectAll()

    End Sub

    Private Sub txt年度_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt年度.KeyPress

    End Sub

    ''' <summary>
    ''' Validates one box at a time as focus leaves it. Setting e.Cancel keeps focus in the box, and
    ''' the handler ends by recomputing whether F12 may save.
    ''' </summary>
    Private Sub txt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt年度.Validating, _
        txt年.Validating, txt月.Validating, txt日.Validating, txtコード.Validating, _
        txt収入額.Validating, txt支出額.Validating

        Try

            If Me.ActiveControl IsNot Nothing Then

                ' Picking a code, closing and clearing must work even when the current box holds
                ' an invalid value, so these cases skip all checks.
                If Me.ActiveControl.Name = "Button5" AndAlso lbl位置.Text = "txtコード" Then Exit Sub
                If Me.ActiveControl.Name = "Button1" Then Exit Sub
                If Me.ActiveControl.Name = "Button2" Then Exit Sub
            End If

            Dim Cntrl As TextBoxEx = CType(sender, TextBoxEx)


            If Cntrl.Name = "txt年度" Or Cntrl.Name = "txt年" Or Cntrl.Name = "txt月" _
                 Or Cntrl.Name = "txt日" Or Cntrl.Name = "txtコード" Or Cntrl.Name = "txt金額" Then

                If Not IsNumeric(Cntrl.Text) Then
                    ' Substring(3) drops the "txt" prefix for the caption, e.g. "txt月" becomes
                    ' "月".
                    MessageBox.Show("入力が正しくありません(数値外)", Cntrl.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If Cntrl.Name = "txt年度" Or Cntrl.Name = "txt年" Then

                ' 年度 and 年 must be within 1 to 99.
                If Not (CDbl(Cntrl.Text) >= 1 And CDbl(Cntrl.Text) <= 99) Then
                    MessageBox.Show("入力が正しくありません(範囲外)", Cntrl.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            If Cntrl.Name = "txt月" Then

                If Not (CDbl(Cntrl.Text) >= 1 And CDbl(Cntrl.Text) <= 12) Then
                    MessageBox.Show("入力が正しくありません(範囲外)", Cntrl.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If Cntrl.Name = "txt日" Then

                Dim endDay As DateTime
                Dim wDate As DateTime
                ' The last day of the month is the first of the next month minus one day, e.g.
                ' year 7 with start 2018, month 2: 2025/02/01 → 2025/03/01 → 2025/02/28, so 28 is
                ' the limit (29 in 2024). Non-numeric 年 or 月 throws here and reaches the Catch
                ' without setting Cancel.
                wDate = CDate(mdl_西暦開始年 + CDbl(txt年.Text) & "/" & txt月.Text & "/01")
                wDate = wDate.AddMonths(1)
                endDay = wDate.AddDays(-1)

                If Not (CDbl(Cntrl.Text) >= 1 And CDbl(Cntrl.Text) <= endDay.Day) Then
                    MessageBox.Show("入力が正しくありません(範囲外)", Cntrl.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub

                End If


            End If

            If Cntrl.Name = "txtコード" Then

                ' The code must lie between 1 and 999999 before it is looked up.
                If Not (CDbl(Cntrl.Text) >= 1 And CDbl(Cntrl.Text) <= 999999) Then

                    MessageBox.Show("入力が正しくありません(範囲外)", Cntrl.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub
                End If

                sqlstr = "select 項,目,節,収支 from 会計科目マスタ"
                sqlstr &= " where 会計名コード=?"
                ' Looks the code up in the master for the current fiscal year, shifted to the
                ' calendar year the same way as 西暦年度.
                sqlstr &= " and 年度=" & mdl_nendo + mdl_西暦開始年

                Using conn As New OleDbConnection
                    conn.ConnectionString = mdl_conn
                    Dim tbl科目 As New DataTable
                    Using cmd科目 As New OleDbCommand(sqlstr, conn)
                        cmd科目.Parameters.AddWithValue("@会計名コード", txtコード.Text.Trim)
                        Using da As New OleDbDataAdapter(cmd科目)
                            da.Fill(tbl科目)
                        End Using
                    End Using
                    If tbl科目.Rows.Count > 0 Then
                        lbl項.Text = tbl科目.Rows(0).Item("項")
                        lbl目.Text = tbl科目.Rows(0).Item("目")
                        lbl節.Text = tbl科目.Rows(0).Item("節")
                        txt収支.Text = tbl科目.Rows(0).Item("収支")
                        ' Any 収支 other than "収入" is treated as expense: only its matching amount
                        ' box is enabled, and the other is zeroed.
                        If txt収支.Text = "収入" Then
                            txt収入額.Enabled = True
                            txt支出額.Enabled = False
                            txt支出額.Text = "0"
                        Else
                            txt収入額.Enabled = False
                            txt収入額.Text = "0"
                            txt支出額.Enabled = True
                        End If
                    Else
                        ' A code missing from the master keeps focus in the code box and leaves
                        ' the previous labels unchanged.
                        MessageBox.Show("コードが会計科目マスタに設定されていません", Cntrl.Name.Substring(3) & " 入力")
                        e.Cancel = True
                    End If
                End Using


            End If

            ' These branches never touch e, which is why sub修正データ表示 may pass Nothing for the
            ' amounts; non-numeric input becomes "0".
            If Cntrl.Name = "txt収入額" Or Cntrl.Name = "txt支出額" Then
                If IsNumeric(Cntrl.Text) Then
                    Cntrl.Text = CDbl(Cntrl.Text).ToString("#,##0")
                Else
                    Cntrl.Text = "0"
                End If

            End If

            If IsNumeric(txt年度.Text) AndAlso IsNumeric(txt年.Text) AndAlso IsNumeric(txt月.Text) _
               AndAlso IsNumeric(txt日.Text) AndAlso IsNumeric(txtコード.Text) Then
                Button12.Enabled = True
            Else
                Button12.Enabled = False
            End If

        Catch ex As System.Exception
            ' 例外が発生した時の処理
            MessageBox.Show(ex.Message, "txt_Validatingでエラー")
        End Try
    End Sub

End Class
