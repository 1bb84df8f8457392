''' <summary>
''' Lets the user enter, edit or delete one 会計管理 row that carries a 予算額, chosen by SEQ. Callers set
''' prSeq and prKaikeiKbn before the form loads, because Form1_Load reads wSeq and Button5 passes
''' wKaikeiKbn on. If prSeq is above zero, Form1_Load reads that row into wTable and the boxes;
''' otherwise it starts blank. txt_Validating checks each box as focus leaves it, fills 項, 目, 節 and
''' 収支 from 会計科目マスタ for the code, and turns the F12 button on or off. Button12 converts the era year
''' through the 元号マスタ rows read at load, runs an update or insert, and logs the change through
''' sub履歴登録.
''' </summary>
Public Class frmYosanZogenInput
    ''' <summary>
    ''' Every query in the form overwrites this shared text, so it holds only the most recent
    ''' statement.
    ''' </summary>
    Private sqlstr As String
    ''' <summary>
    ''' SEQ of the row being edited. Zero means a new entry. It decides load, delete,
    ''' update-versus-insert and whether the form closes after a save.
    ''' </summary>
    Private wSeq As Decimal
    Private wKaikeiKbn As String
    ''' <summary>
    ''' Holds the row that sub修正データ表示 loaded. In edit mode, Button12 compares the new values with
    ''' Rows(0) to build the history text, so this table must still hold that row when F12 is
    ''' pressed.
    ''' </summary>
    Private wTable As DataTable = New DataTable
    ''' <summary>
    ''' Filled once at load as a copy, so the rows outlive the Using block that read them. Button12
    ''' searches it for the 元号 shown in lbl和暦 to get 開始西暦年.
    ''' </summary>
    Private wTable和暦 As DataTable = New DataTable

    Public Property prSeq() As Decimal
        Get
            Return wSeq
        End Get
        Set(ByVal value As Decimal)
            wSeq = value
        End Set
    End Property
    Public Property prKaikeiKbn() As String
        Get
            Return wKaikeiKbn
        End Get
        Set(ByVal value As String)
            wKaikeiKbn = value
        End Set
    End Property
    ''' <summary>
    ''' Each function key runs the matching button's click handler only while that button is
    ''' enabled, so the keys can never do more than the buttons allow. The handlers never read e, so
    ''' Nothing is passed.
    ''' </summary>
    Private Sub frmShusiInput3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'ファンクションキー処理 2012.03.17
        Select Case e.KeyCode
            Case Keys.F1
                If Button1.Enabled Then
                    Button1_Click(Me, Nothing)
                End If
            Case Keys.F2
                If Button2.Enabled Then
                    Button2_Click(Me, Nothing)
                End If
            Case Keys.F3
                If Button3.Enabled Then
                    Button3_Click(Me, Nothing)
                End If
            Case Keys.F5
                If Button5.Enabled Then
                    Button5_Click(Me, Nothing)
                End If
            Case Keys.F9
                If Button9.Enabled Then
                    Button9_Click(Me, Nothing)
                End If
            Case Keys.F12
                If Button12.Enabled Then
                    Button12_Click(Me, Nothing)
                End If
        End Select
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            picGazo.ImageLocation = Application.StartupPath & "\nt02.png"

            ' sub修正データ表示 reads through this module-level connection. The Using block below
            ' declares its own local connection with the same name, which hides this one only
            ' inside that block.
            mdl_connection = New Data.OleDb.OleDbConnection
            mdl_connection.ConnectionString = mdl_conn

            ' Clearing comes first so that the defaults and any loaded row written below are not
            ' blanked afterwards.
            Call sub画面ｸﾘｱ()

            Using mdl_connection As New Data.OleDb.OleDbConnection
                mdl_connection.ConnectionString = mdl_conn
                '元号の読込
                sqlstr = "select * from 元号マスタ"
                ' このDBを参照する
                Dim cls As New clsDB(sqlstr)
                cls.pConn = mdl_connection
                cls.read()
                wTable和暦 = cls.pTable.Copy
            End Using

            txt年度.Text = mdl_nendo
            txt年度.ReadOnly = True
            ' The year box holds an era year: the current Western year minus mdl_西暦開始年. Month and
            ' day start empty.
            txt年.Text = Today.Year - mdl_西暦開始年
            txt月.Text = ""
            txt日.Text = ""
            lbl和暦.Text = mdl_gengo
            ' In edit mode, the stored row overwrites these defaults, including the 元号 label.
            If wSeq > 0 Then
                Call sub修正データ表示()
            End If
            ' For a new entry, the month and day are still blank, so F12 starts disabled.
            ' txt_Validating turns it on once all five boxes are numeric.
            If IsNumeric(txt年度.Text) AndAlso IsNumeric(txt年.Text) AndAlso IsNumeric(txt月.Text) AndAlso IsNumeric(txt日.Text) AndAlso IsNumeric(txtコード.Text) Then
                Button12.Enabled = True
            Else
                Button12.Enabled = False
            End If
            ' Delete is only offered when an existing row was loaded.
            If prSeq > 0 Then
                Button3.Enabled = True
            Else
                Button3.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Walks only the form's direct child controls and blanks those whose type is exactly
    ''' TextBoxEx. It leaves 年度 and 年 untouched. The amount is reset to "0" rather than empty,
    ''' because Button12 and txt_Enter convert it with CDbl.
    ''' </summary>
    Private Sub sub画面ｸﾘｱ()
        For Each ctrl As Control In Me.Controls
            If ctrl.Name = "txt年度" Or ctrl.Name = "txt年" Then
                '年度、年は、クリアしない
            Else
                If ctrl.GetType Is GetType(TextBoxEx) Then
                    ctrl.Text = "" '新規入力
                End If
            End If
        Next
        lbl項.Text = ""
        lbl目.Text = ""
        lbl節.Text = ""
        txt予算額.Text = "0"
    End Sub
    Private Sub sub会計名表示()
        '高い処理だし、科目マスタを使うことはないのでやめよう。
    End Sub
    ''' <summary>
    ''' Reads the row by SEQ into wTable and copies its fields into the boxes. If no row matches,
    ''' the load defaults stay on screen.
    ''' </summary>
    Private Sub sub修正データ表示()
        '会計データを展開する
        sqlstr = "select * from 会計管理 where SEQ=" & wSeq
        Dim clsdb As New clsDB(sqlstr)
        clsdb.pConn = mdl_connection
        clsdb.read()
        wTable = clsdb.pTable
        If wTable.Rows.Count > 0 Then
            lbl和暦.Text = wTable.Rows(0).Item("元号")
            txt年度.Text = wTable.Rows(0).Item("年度")
            txt年.Text = wTable.Rows(0).Item("年")
            txt月.Text = wTable.Rows(0).Item("月")
            txt日.Text = wTable.Rows(0).Item("日")
            txtコード.Text = wTable.Rows(0).Item("会計名コード")
            ' This call fills 項, 目, 節 and 収支 from the master. The code's checks set Cancel, so it
            ' gets an argument; a code they refuse keeps focus in the code box, as when typed.
            Dim eコード As New System.ComponentModel.CancelEventArgs
            txt_Validating(txtコード, eコード)
            If eコード.Cancel Then Me.ActiveControl = txtコード
            txt摘要.Text = wTable.Rows(0).Item("摘要")
            txt予算額.Text = wTable.Rows(0).Item("予算額")
            ' Only the 予算額 branch of the check runs for this box, and that branch never touches e,
            ' so Nothing is enough. It reformats the amount with thousands separators, for example
            ' 1234567 becomes 1,234,567.
            txt_Validating(txt予算額, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Selecting the button first moves focus onto it. txt_Validating exits early when Button1 is
    ''' the active control, so a half-filled box does not stop the form from closing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Select()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns True as soon as any 会計管理 row has 支出調書 set to 1, across the whole table and not just
    ''' this SEQ.
    ''' </summary>
    Private Function fnc調書ﾌﾗｸﾞﾁｪｯｸ() As Boolean
        Using OleConnA As New Data.OleDb.OleDbConnection
            OleConnA.ConnectionString = mdl_conn
            sqlstr = "select * from 会計管理 where 支出調書=1"
            ' このDBを参照する
            Dim clsdb As New clsDB(sqlstr)
            clsdb.pConn = OleConnA
            clsdb.read()
            If clsdb.pTable.Rows.Count > 0 Then
                Return True
            End If
            Return False
        End Using
    End Function
    ''' <summary>
    ''' sub画面ｸﾘｱ skips 年度 and 年, so they are reset to their load defaults here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call sub画面ｸﾘｱ()
        txt年度.Text = mdl_nendo
        txt年.Text = Today.Year - mdl_西暦開始年
        txt年.Select()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Deletes by SEQ only after a Yes answer. The form closes only if the delete succeeds; on an
    ''' error the message is shown and the form stays open.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        '削除
        If prSeq > 0 Then
            If MessageBox.Show("本当に削除しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Try
                    Using OleConnA As New Data.OleDb.OleDbConnection
                        Using OleComm As New Data.OleDb.OleDbCommand
                            OleConnA.ConnectionString = mdl_conn
                            OleConnA.Open()
                            OleComm.Connection = OleConnA

                            sqlstr = "delete from 会計管理 where SEQ=" & prSeq
                            OleComm.CommandText = sqlstr
                            OleComm.ExecuteNonQuery()
                        End Using
                    End Using

                    Me.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "削除エラー")
                End Try
            End If
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
    End Sub
    ''' <summary>
    ''' lbl位置 holds the name of the last box entered, set by txt_Enter, so F5 opens the picker that
    ''' belongs to that box. Any other box does nothing.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Select Case lbl位置.Text
            Case "txt摘要"
                Dim freg As New frmSelect
                freg.prType = 5
                freg.ShowDialog()

                If freg.prSentaku Then
                    txt摘要.Text = freg.prName
                End If
                txt摘要.Select()
                txt摘要.SelectAll()
            ' The code picker is filtered with wKaikeiKbn. After a pick, the TAB moves focus out
            ' of the code box, so txt_Validating runs the master lookup for the new code.
            ' txt_Validating also skips its checks while Button5 is active and lbl位置 is the code
            ' box, so pressing the button does not first reject a half-typed code.
            Case "txtコード"
                Dim freg As New frmSelect
                freg.prType = 3
                freg.prKaikeiKbn = wKaikeiKbn
                freg.ShowDialog()

                If freg.prSentaku Then
                    txtコード.Text = freg.prCodeS
                End If
                txtコード.Select()
                txtコード.SelectAll()
                If freg.prSentaku Then
                    SendKeys.Send("{TAB}")
                End If
        End Select
    End Sub
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
    End Sub
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
    End Sub
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
    End Sub
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        'ボタン作ったから、クリックイベントは作ります。
        MessageBox.Show("伝票検索画面")
        txt年.Select()
    End Sub
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
    End Sub
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
    End Sub
    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim wTest As DateTime 'テスト用のDate変数
        Dim i As Integer
        Dim 開始西暦年 As Integer
        Try
            ' F12 pressed inside a box runs that box's checks first, as focus leaves it; a value they
            ' refuse keeps focus there and stops the save.
            Button12.Select()
            If Me.ActiveControl.Name <> "Button12" Then Exit Sub

            ' When several rows match, the last one wins. If none match, 開始西暦年 stays 0 and the era
            ' year is used as a Western year.
            For i = 0 To wTable和暦.Rows.Count - 1
                If wTable和暦.Rows(i).Item("元号") = lbl和暦.Text Then
                    開始西暦年 = wTable和暦.Rows(i).Item("開始西暦年")
                End If
            Next
            'プロパティから一旦ローカル変数にすると速くなるらしいが、、
            wTest = CDate(CStr(CDbl(txt年.Text.Trim) + 開始西暦年) & "/" & txt月.Text.Trim & "/" & txt日.Text.Trim) '一旦テスト用変数へ
            ' The check date is 開始西暦年 plus the era year, followed by the month and day. An
            ' impossible date makes CDate throw, which is caught below, before this range check
            ' against mdl_dateStart..mdl_dateEnd.
            If fnc年度内日付chk(wTest) = False Then
                MessageBox.Show("日付入力が範囲外です。" & vbCrLf & mdl_dateStart.ToString("yyyy/MM/dd") & "～" & mdl_dateEnd.ToString("yyyy/MM/dd") & "が有効です。", "日付範囲エラー")
                txt年.Select()
                Exit Sub
            End If
            ' CDbl accepts the comma-formatted text that validation leaves in the box, for example
            ' "1,234". Or evaluates both sides.
            If CDbl(txt予算額.Text) = 0 Or txt摘要.Text = "" Then
                MessageBox.Show("予算額、摘要は入力してください。", "確認")
                Exit Sub
            End If
            txt年.Select()
            Dim newSeq As Decimal
            Dim str年月日 As String
            Dim str会計名 As String

            Using OleConnA As New Data.OleDb.OleDbConnection
                Using OleComm As New Data.OleDb.OleDbCommand
                    OleConnA.ConnectionString = mdl_conn
                    OleConnA.Open()
                    OleComm.Connection = OleConnA

                    ' The new SEQ is MAX(SEQ) + 1, and 1 when the table is empty, because MAX then
                    ' returns DBNull. It is computed in edit mode too, but only the insert and the
                    ' new-entry history text use it.
                    sqlstr = "select max(SEQ) as maxNo from 会計管理"
                    ' このDBを参照する
                    Dim cls As New clsDB(sqlstr)
                    cls.pConn = OleConnA
                    cls.read()
                    If IsDBNull(cls.pTable.Rows(0).Item("maxNo")) Then
                        newSeq = 1
                    Else
                        newSeq = CLng(cls.pTable.Rows(0).Item("maxNo")) + 1
                    End If

                    ' Zero-padded year/month/day text, placed between # as a date literal. For
                    ' example, month 4 and day 1 become "04" and "01".
                    str年月日 = (CInt(txt年.Text.Trim) + 開始西暦年).ToString("0000") & "/" & CInt(txt月.Text.Trim).ToString("00") & "/" & CInt(txt日.Text.Trim).ToString("00")

                    ' OleDb fills ? markers by position, so the AddWithValue calls must follow the
                    ' markers' order: code, 摘要, 収支, 項, 目, 節. 収支 is stored with 予算 appended to the
                    ' box text. The update also blanks 支払先 and resets 支出調書 to 0.
                    If prSeq > 0 Then
                        'データ修正
                        sqlstr = "update 会計管理 set 年度=" & CInt(txt年度.Text)
                        sqlstr += ",年月日=#" & str年月日 & "#"
                        sqlstr += ",会計名コード=?"
                        sqlstr += ",摘要=?,支払先=''"
                        sqlstr += ",予算額=" & CDec(txt予算額.Text.Trim)
                        sqlstr += ",収支=?,項=?"
                        sqlstr += ",目=?,節=?"
                        ' 年, 月 and 日 are stored as integer text, so "04" is written as '4'.
                        sqlstr += ",年='" & CInt(txt年.Text.Trim) & "',月='" & CInt(txt月.Text.Trim) & "',日='" & CInt(txt日.Text.Trim) & "'"
                        sqlstr += ",支出調書=0"
                        sqlstr += " where SEQ=" & prSeq
                        OleComm.Parameters.AddWithValue("?", txtコード.Text.Trim)
                        OleComm.Parameters.AddWithValue("?", txt摘要.Text.Trim)
                        OleComm.Parameters.AddWithValue("?", txt収支.Text.Trim & "予算")
                        OleComm.Parameters.AddWithValue("?", lbl項.Text.Trim)
                        OleComm.Parameters.AddWithValue("?", lbl目.Text.Trim)
                        OleComm.Parameters.AddWithValue("?", lbl節.Text.Trim)
                    Else
                        'データ作成
                        sqlstr = "insert into 会計管理 values (" & CInt(txt年度.Text)
                        sqlstr += ",#" & str年月日
                        sqlstr += "#,?,0,?,'"
                        sqlstr += "'," & CDec(txt予算額.Text.Trim) & ",0,0"
                        sqlstr += ",0,0,0,0,'',0,0"
                        sqlstr += "," & newSeq & ",0,?"
                        sqlstr += ",?,?,?"
                        sqlstr += ",'" & CInt(txt年.Text.Trim) & "','" & CInt(txt月.Text.Trim) & "','" & CInt(txt日.Text.Trim)
                        sqlstr += "',?"
                        sqlstr += ",0"
                        ' + binds tighter than &, so 年度 + mdl_西暦開始年 is added as numbers before
                        ' being joined. This is the same sum txt_Validating uses as 年度 in 会計科目マスタ.
                        sqlstr += "," & CInt(txt年度.Text.Trim) + mdl_西暦開始年 & ")"
                        OleComm.Parameters.AddWithValue("?", txtコード.Text.Trim)
                        OleComm.Parameters.AddWithValue("?", txt摘要.Text.Trim)
                        OleComm.Parameters.AddWithValue("?", txt収支.Text.Trim & "予算")
                        OleComm.Parameters.AddWithValue("?", lbl項.Text.Trim)
                        OleComm.Parameters.AddWithValue("?", lbl目.Text.Trim)
                        OleComm.Parameters.AddWithValue("?", lbl節.Text.Trim)
                        OleComm.Parameters.AddWithValue("?", mdl_gengo)
                    End If
                    OleComm.CommandText = sqlstr
                    OleComm.ExecuteNonQuery()
                    OleConnA.Close()

                End Using
            End Using
            ' Builds the history text. A new entry lists each non-empty field after "<SEQ>を登録". An
            ' update lists only the fields that differ from the wTable row, as old → new.
            str会計名 = ""
            If prSeq = 0 Then
                str会計名 = newSeq.ToString & "を登録"
                If str年月日 <> "" Then
                    str会計名 = str会計名 & "(年月日 " & CDate(str年月日).ToString("yyyy/MM/dd") & ")"
                End If
                If txtコード.Text <> "" Then
                    str会計名 = str会計名 & "(会計名コード " & txtコード.Text & ")"
                End If
                If txt摘要.Text <> "" Then
                    str会計名 = str会計名 & "(摘要 " & txt摘要.Text & ")"
                End If
                If txt予算額.Text <> "" Then
                    str会計名 = str会計名 & "(予算額 " & txt予算額.Text & ")"
                End If
            Else
                str会計名 = prSeq.ToString & "を更新"
                If CDate(str年月日) <> CDate(wTable.Rows(0).Item("年月日")) Then str会計名 = str会計名 & "(年月日 " & CDate(wTable.Rows(0).Item("年月日")).ToString("yyyy/MM/dd") & " → " & CDate(str年月日).ToString("yyyy/MM/dd") & ")"
                If txtコード.Text <> wTable.Rows(0).Item("会計名コード") Then str会計名 = str会計名 & "(会計名コード " & wTable.Rows(0).Item("会計名コード") & " → " & txtコード.Text & ")"
                If txt摘要.Text <> wTable.Rows(0).Item("摘要") Then str会計名 = str会計名 & "(摘要 " & wTable.Rows(0).Item("摘要") & " → " & txt摘要.Text & ")"
                If txt予算額.Text <> wTable.Rows(0).Item("予算額") Then str会計名 = str会計名 & "(予算額 " & wTable.Rows(0).Item("予算額") & " → " & txt予算額.Text & ")"
            End If

            ' Passes the form title along with the change text.
            Call sub履歴登録(str会計名, Me.Text)

            Call sub画面ｸﾘｱ()
            txt年.Select()

            ' An edit session ends after one save. New entries stay open on a cleared screen for
            ' the next row.
            If wSeq > 0 Then
                Button1_Click(Me, Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "F12登録でエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Records which box has focus for Button5, and enables F5 only for the code and 摘要 boxes. The
    ''' amount's separators are removed for editing, for example "1,234" becomes "1234", and
    ''' txt_Validating puts them back when focus leaves.
    ''' </summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt年度.Enter, txt年.Enter, txt月.Enter, txt日.Enter, txtコード.Enter, txt収支.Enter, txt摘要.Enter, txt予算額.Enter, txt予算額.Enter
        Dim txt As TextBoxEx = DirectCast(sender, TextBoxEx)
        lbl位置.Text = txt.Name
        If lbl位置.Text = "txtコード" Or lbl位置.Text = "txt摘要" Then
            Button5.Enabled = True
        Else
            Button5.Enabled = False
        End If
        If txt.Name = "txt予算額" Then
            If IsNumeric(txt.Text) Then
                txt.Text = CDbl(txt.Text).ToString
            End If
        End If
        txt.SelectAll()
    End Sub
    Private Sub txt年度_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt年度.KeyPress
    End Sub
    ''' <summary>
    ''' Sets e.Cancel to keep focus in a box whose value is refused. Every refusal exits before the
    ''' F12 enable check at the end, so the button keeps its previous state.
    ''' </summary>
    Private Sub txt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt年度.Validating, txt年.Validating, txt月.Validating, txt日.Validating, txtコード.Validating, txt予算額.Validating
        Dim 本月 As DateTime '月末の日付

        Try
            'キャンセルボタンの場合のフォーカスコントロールは、Nothingになる
            If Me.ActiveControl IsNot Nothing Then
                'Button5場合、全ての実行を抜ける。Button1の場合、最低限の実行を抜ける。
                If Me.ActiveControl.Name = "Button5" AndAlso lbl位置.Text = "txtコード" Then
                    Exit Sub
                ElseIf Me.ActiveControl.Name = "Button1" Then
                    Exit Sub
                ElseIf Me.ActiveControl.Name = "Button2" Then
                    'クリアボタン押下時
                    Exit Sub
                End If
            End If
            ' The handler is wired only to TextBoxEx boxes, so the cast holds for real events and
            ' for the direct calls elsewhere in the form.
            Dim txt As TextBoxEx = DirectCast(sender, TextBoxEx)
            If txt.Name = "txt年度" Or txt.Name = "txt年" Or txt.Name = "txt月" Or txt.Name = "txt日" Or txt.Name = "txtコード" Or txt.Name = "txt金額" Then
                If Not IsNumeric(txt.Text) Then
                    ' Substring(3) drops the "txt" prefix for the caption, so txt月 shows as 月.
                    MessageBox.Show("入力が正しくありません(数値外)", txt.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If txt.Name = "txt年度" Or txt.Name = "txt年" Then
                If CDbl(txt.Text) < 1 Or CDbl(txt.Text) > 99 Then
                    MessageBox.Show("入力が正しくありません(範囲外)", txt.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If txt.Name = "txt月" Then
                If CDbl(txt.Text) < 1 Or CDbl(txt.Text) > 12 Then
                    MessageBox.Show("入力が正しくありません(範囲外)", txt.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            ' The last day of the month is found by taking the 1st, adding one month and
            ' subtracting one day. Month 4 gives 30, and month 2 gives 29 in a leap year. If the
            ' year or month box holds text CDate cannot read, the error goes to the catch instead.
            If txt.Name = "txt日" Then
                本月 = CDate(CStr(mdl_西暦開始年 + CDbl(txt年.Text)) & "/" & txt月.Text & "/01")
                本月 = 本月.AddMonths(1)
                本月 = 本月.AddDays(-1)
                If CDbl(txt.Text) < 1 Or CDbl(txt.Text) > 本月.Day Then
                    MessageBox.Show("入力が正しくありません(範囲外)", txt.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            ' Accepts codes from 1 to 999999. The lookup then uses the module's 年度 plus mdl_西暦開始年,
            ' not the year box, and takes the first matching row. A code with no master row is
            ' refused.
            If txt.Name = "txtコード" Then
                If CDbl(txt.Text) < 1 Or CDbl(txt.Text) > 999999 Then
                    MessageBox.Show("入力が正しくありません(範囲外)", txt.Name.Substring(3) & " 入力")
                    e.Cancel = True
                    Exit Sub
                End If
                Dim clsdb As clsDB
                sqlstr = "select 項,目,節,収支 from 会計科目マスタ"
                sqlstr += " where 会計名コード='" & txtコード.Text.Trim
                sqlstr += "' and 年度=" & mdl_nendo + mdl_西暦開始年
                clsdb = New clsDB(sqlstr)
                Using OleConnN As New Data.OleDb.OleDbConnection
                    OleConnN.ConnectionString = mdl_conn
                    clsdb.pConn = OleConnN
                    clsdb.read()
                    If clsdb.pTable.Rows.Count > 0 Then
                        lbl項.Text = clsdb.pTable.Rows(0).Item("項")
                        lbl目.Text = clsdb.pTable.Rows(0).Item("目")
                        lbl節.Text = clsdb.pTable.Rows(0).Item("節")
                        txt収支.Text = clsdb.pTable.Rows(0).Item("収支")
                    Else
                        MessageBox.Show("コードが会計科目マスタに設定されていません", txt.Name.Substring(3) & " 入力")
                        e.Cancel = True
                    End If
                End Using
            End If
            ' Text that is not a number becomes 0 instead of being refused, so the amount box
            ' never blocks leaving.
            If txt.Name = "txt予算額" Then
                If IsNumeric(txt.Text) Then
                    txt.Text = CDbl(txt.Text).ToString("#,##0")
                Else
                    txt.Text = "0"
                End If
            End If

            ' Checked after every accepted box, so F12 becomes available once year, month, day and
            ' code are all numeric.
            If IsNumeric(txt年度.Text) AndAlso IsNumeric(txt年.Text) AndAlso IsNumeric(txt月.Text) AndAlso IsNumeric(txt日.Text) AndAlso IsNumeric(txtコード.Text) Then
                Button12.Enabled = True
            Else
                Button12.Enabled = False
            End If

        Catch ex As Exception
            ' An exception shows the message but leaves Cancel unset, so focus still moves on.
            MessageBox.Show(ex.Message, "txt_Validatingでエラー")
        End Try
    End Sub
End Class
