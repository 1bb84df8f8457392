' Maintains the 会計科目マスタ table from a form with a grid and two text boxes. sub担当者表示 fills the grid.
' A grid selection loads one row's code and 項 into txtCD and txt担当者名. Button12 (F12) inserts or
' updates, Button3 (F3) deletes, and Button8 (F8) toggles between new and edit mode. The mode
' lives only in the text of lbl処理 ("新規" or "修正"), and every assignment to it runs
' lbl処理_TextChanged, which sets the buttons and whether txtCD is read-only. Every query shares
' mdl_connection, which is opened on Load, and the current and return row indexes are kept as text
' in lbl顧客cur and lbl戻り位置.
Imports System.Data.OleDb
Imports System.Text

Public Class __frm会計M

    'アクセス用変数
    Private conString As String         '接続文字列
    Private sqlStr As String            'SQL文
    Private sqlCmd As OleDbCommand      'コマンド
    Private KokyakuCD As String         '顧客CD
    ''' <summary>
    ''' Rebuilt for each query; its pTable holds the result rows that the handlers read afterwards.
    ''' </summary>
    Private wDB As clsDB                'clsDB
    ''' <summary>
    ''' Bound to DgvTA as its DataSource, cleared before each reload and disposed when the form
    ''' closes.
    ''' </summary>
    Private dtTA As DataTable           '会計科目マスタ テーブル
    ''' <summary>
    ''' Result of the code lookup in txt_Validating; only its row count is used, to detect a
    ''' duplicate code.
    ''' </summary>
    Private dtﾁｪｯｸ As DataTable         '会計科目マスタ チェック用 
    ''' <summary>
    ''' Backing field for p起動; when True, Load skips the grid and Button12 closes the form after
    ''' saving.
    ''' </summary>
    Private p起動ﾁｪｯｸ As Boolean
    Private WithEvents clsTextBox1Furi As Melnezo.IMEComp.Furigana
    ''' <summary>
    ''' Hands the code currently in txtCD to whoever opened the form, for example after it closes
    ''' from Button12.
    ''' </summary>
    Public ReadOnly Property pKokyakuCD As String
        Get
            Return txtCD.Text
        End Get
    End Property
    ''' <summary>
    ''' The caller must set this before the form loads, because Load reads it only once to choose
    ''' between list mode and entry-only mode.
    ''' </summary>
    Public Property p起動 As Boolean
        Get
            Return p起動ﾁｪｯｸ
        End Get
        Set(ByVal value As Boolean)
            p起動ﾁｪｯｸ = value
        End Set
    End Property
    Private Sub frmKokyakuM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not dtTA Is Nothing Then dtTA.Dispose()
    End Sub

    ''' <summary>
    ''' Select Case Flag with Flag = True runs the first Case whose comparison is True, so this acts
    ''' as an If/ElseIf chain over the pressed function key.
    ''' </summary>
    Private Sub frmKokyakuM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Flag As Boolean = True
        Select Case Flag
            Case e.KeyCode = Keys.F1  '終了押下
                Me.Close()
            Case e.KeyCode = Keys.F3  '削除有効
                Call Button3_Click(Me, Nothing)
            Case e.KeyCode = Keys.F8  '新規(BarCodeﾘｰﾀﾞｰ)
                Call Button8_Click(Me, Nothing)
            Case e.KeyCode = Keys.F12  '登録有効
                Call Button12_Click(Me, Nothing)
        End Select
    End Sub
    Private Sub frmKokyakuM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    Private Sub frmKokyakuM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '接続の確立
        mdl_connection = New OleDbConnection()
        ' mdl_conn and mdl_connection are module-level and shared, so this form replaces the
        ' connection object for any other code that uses them.
        mdl_connection.ConnectionString = mdl_conn
        ' Clears the inputs before any mode is chosen, so the text boxes never show leftover
        ' values.
        Call sub画面clr()                             '画面クリア
        ' Row indexes are stored as label text; VB converts them back to numbers wherever they are
        ' compared or used as an index.
        lbl顧客cur.Text = 0                          '表詰めを前提に
        lbl戻り位置.Text = 0
        Try
            mdl_connection.Open()
            ' In entry-only mode the grid is never filled, so delete and the mode toggle are
            ' disabled because they have no rows to work on.
            If p起動ﾁｪｯｸ = False Then
                Call sub担当者表示()  'データグリッドビュー表示
                ' With existing rows the form opens in edit mode; with an empty table it can only
                ' start in new mode.
                If DgvTA.Rows.Count > 0 Then
                    lbl処理.Text = "修正"            '後で新規に持っていく-看板
                    lbl処理.BackColor = Color.LightBlue
                    Button8.Text = "新規"          '後で新規に持っていく
                Else
                    lbl処理.Text = "新規"            '後で新規に持っていく-看板
                    lbl処理.BackColor = Color.LightPink
                    Button8.Text = "修正"            '後で新規に持っていく-ボタン
                End If
            Else
                lbl処理.Text = "新規"            '後で新規に持っていく-看板
                lbl処理.BackColor = Color.LightPink
                Button8.Text = "修正"            '後で新規に持っていく-ボタン
                Button3.Enabled = False
                Button8.Enabled = False

            End If
            ' In edit mode the code is fixed, so focus goes straight to the name field.
            If lbl処理.Text = "修正" Then        '2010/3/16
                txt担当者名.Select()
            Else
                txtCD.Select()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form Load Err")
        End Try
    End Sub
    '2010/3/3
    '-------------------------------------------------------------------------------
    '　機能：すべてのコントロールのEnterイベントで使用します
    '　　　　ＥｎｔｅｒされたときにＴＥＸＴを全選択状態にします
    '　引数：object sender  :イベント発生コントロール
    '　　　：EventArgs e    :
    '-------------------------------------------------------------------------------
    Private Sub subｺﾝﾄﾛｰﾙ_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles txtCD.Enter, txt担当者名.Enter

        ' The check uses the exact runtime type, so a control of a class derived from TextBoxEx or
        ' ComboBoxEx is not selected.
        If sender.GetType Is GetType(TextBoxEx) Then
            Dim t1 As TextBoxEx
            t1 = CType(sender, TextBoxEx)
            t1.SelectAll()
        ElseIf sender.GetType Is GetType(ComboBoxEx) Then
            Dim cmb As ComboBoxEx
            cmb = CType(sender, ComboBoxEx)
            cmb.SelectAll()
        End If
    End Sub

    '2010/3/3
    '-------------------------------------------------------------------------------
    '　機能：すべてのコントロールのKeyDownイベントプロシージャで使用
    '        EntorキーでTabキー移動と同じ動作を行う
    '　引数：object sender  :イベント発生コントロール
    '　　　：EventArgs e    :
    '-------------------------------------------------------------------------------
    Private Sub 次項目移動(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' SelectNextControl moves forward through tab-stop controls only, enters nested containers
        ' and wraps from the last control back to the first, just as Tab does.
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub


    '2010/3/16
    Private Sub txt郵便番号_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCD.Validating, txt担当者名.Validating

        ' Leaving the field toward Button1 (close) or Button8 (mode toggle) skips validation, so
        ' e.Cancel can never trap the user in an invalid field.
        If Me.ActiveControl.Name = "Button1" Then
            Exit Sub
        End If
        If Me.ActiveControl.Name = "Button8" Then
            Exit Sub
        End If
        Try
            If sender.GetType Is GetType(TextBoxEx) Then

                Dim t As TextBoxEx
                t = CType(sender, TextBoxEx)
                If t.Name = "txtCD" Then
                    ' A numeric code is left-padded to four characters. For example, "10" becomes
                    ' "000010", and Substring(2, 4) gives "0010". A longer entry such as "12345"
                    ' becomes "000012345", and Substring(5, 4) keeps the last four, "2345".
                    If IsNumeric(t.Text) Then
                        '4ｹﾀ作成10→0010
                        t.Text = ("0000" & t.Text.Trim).Substring(t.Text.Trim.Length, 4)
                    End If

                    'ここでコード重複チェックをかける-2010/3/3
                    sqlStr = _
                    "select " & _
                    "会計名コード " & _
                    "from 会計科目マスタ " & _
                    "where 会計名コード='" & Replace(txtCD.Text, "'", "''") & "'"

                    ' The lookup uses the padded text, so "10" and "0010" count as the same code.
                    wDB = New clsDB(sqlStr)
                    wDB.pConn = mdl_connection
                    wDB.read()
                    dtﾁｪｯｸ = wDB.pTable     'Dataが入っているかどうか

                    ' A code that already exists is rejected only in new mode; in edit mode txtCD
                    ' is read-only and the lookup finds the row being edited.
                    If dtﾁｪｯｸ.Rows.Count > 0 And lbl処理.Text = "新規" Then
                        MessageBox.Show("既に登録された担当者コードです", "担当者コードエラー")
                        e.Cancel = True
                    ElseIf t.Text = Nothing OrElse (t.Text = "" And lbl処理.Text = "新規") Then    'コードは必ず入力
                        MessageBox.Show("コードは必ず入力して下さい", "得意先コード未入力")
                        e.Cancel = True
                    End If

                End If
                'ここで優良などの設定文字数のマークを作成
                If t.Name = "txtお客様1" Then
                    ' Shift_JIS counts most full-width characters as two bytes, so 25 kanji give
                    ' 50 bytes and pass the 40-byte limit. This branch applies only to a control
                    ' named txtお客様1.
                    If Encoding.GetEncoding("Shift_JIS").GetByteCount(t.Text.Trim) > 40 Then
                        txt担当者名.Text = fnc文字数で作成(t.Text.Trim, 40)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
        End Try
    End Sub
    '--------------------------------------------------------------------------
    '機能：Dataグリッドビューにてマウスがクリックされた時の処理
    '--------------------------------------------------------------------------
    Private Sub DgvTA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvTA.Click
        txt担当者名.Focus()
    End Sub
    '--------------------------------------------------------------------------
    '機能：科目Dataグリッドビューにてマウスがダブルクリックされた時の処理
    '--------------------------------------------------------------------------
    Private Sub DgvTA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvTA.DoubleClick
        txt担当者名.Focus()
    End Sub

    Private Sub DgvTA_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles DgvTA.SelectionChanged

        ' In new mode a grid selection must not overwrite the code being typed, so the handler
        ' stops here.
        If lbl処理.Text = "新規" Then Exit Sub
        If DgvTA.Rows.Count = 0 Then Exit Sub   '0件の時
        ' Records the current row index so that save and delete can return to this position after
        ' the grid reloads.
        lbl顧客cur.Text = DgvTA.CurrentRow.Index
        Try

            ' Re-reads the full row by the code in the first grid column, with single quotes
            ' doubled so they stay inside the SQL literal.
            sqlStr = "select * from 会計科目マスタ where 会計名コード='" & Replace(Convert.ToString(DgvTA.Rows(DgvTA.CurrentRow.Index).Cells(0).Value), "'", "''") & "'"
            wDB = New clsDB(sqlStr)         'DB用クラス
            wDB.pConn = mdl_connection
            wDB.read()

            If wDB.pTable.Rows.Count > 0 Then   'データがある時

                Dim I As Integer
                ' DBNull values are replaced with "" in the fetched row first, so the Text
                ' assignments below never receive DBNull.
                For I = 0 To wDB.pTable.Columns.Count - 1
                    If IsDBNull(wDB.pTable.Rows(0).Item(I)) Then            'ここでnull処理する
                        wDB.pTable.Rows(0).Item(I) = ""
                    End If
                Next
                txtCD.Text = wDB.pTable.Rows(0).Item("会計名コード")
                txt担当者名.Text = wDB.pTable.Rows(0).Item("項")
                ' Setting lbl処理 also runs lbl処理_TextChanged, which enables delete and locks txtCD.
                lbl処理.Text = "修正"            '後で新規に持っていく-看板
                lbl処理.BackColor = Color.LightBlue
                Button8.Text = "新規"          '後で新規に持っていく
                txtCD.ReadOnly = True
                txtCD.BackColor = Color.Yellow
                txt担当者名.Focus()

            Else                                '状態の設定
                ' The row is gone from the database, for example after another deletion, so the
                ' form falls back to new mode with empty fields.
                Call sub画面clr()
                lbl処理.Text = "新規"            '後で新規に持っていく-看板
                lbl処理.BackColor = Color.LightPink
                Button8.Text = "修正"            '後で新規に持っていく
                txtCD.ReadOnly = False
                txtCD.BackColor = Color.White
                txtCD.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ｸﾞﾘｯﾄﾞ ｾﾚｸｼｮﾝ")
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show("終了しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    ''' <summary>
    ''' Pressing F3 calls this handler with a Nothing EventArgs, which it never reads.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        '機能：カレントにある選択行のレコードをDBより削除する
        '　　　その後データバインドし直す
        '　引数：object sender  :
        '　　　：EventArgs e    :
        '　備考：2010/3/16

        If lbl処理.Text = "新規" Then
            txtCD.Focus()
            Exit Sub
        End If
        ' The default button is No, so pressing Enter by accident does not delete.
        If MessageBox.Show("会計名 : " & txtCD.Text & "を削除しますか？", _
                           "削除確認", MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Exclamation, _
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Saves the index of the deleted row, because the reload and the screen clear below would
        ' otherwise lose the position.
        lbl戻り位置.Text = lbl顧客cur.Text
        conString = mdl_conn
        Try
            ' OleDb binds ? placeholders by their position, so the parameter name passed below has
            ' no effect.
            sqlStr = "delete from 会計科目マスタ"
            sqlStr &= " where 会計名コード=?"
            '削除文の実行
            sqlCmd = New OleDbCommand()
            sqlCmd.Connection = mdl_connection
            sqlCmd.CommandText = sqlStr                     '文のセット
            sqlCmd.Parameters.AddWithValue("@会計名コード", txtCD.Text)
            sqlCmd.ExecuteNonQuery()                        '実行

            ' Empties the bound table before sub担当者表示 replaces dtTA with a freshly read table.
            dtTA.Rows.Clear()   'DGVをクリアして再描画する
            Call sub担当者表示()
            Call sub画面clr()

            '修正追加
            If DgvTA.Rows.Count > 0 Then
                ' If the deleted row was the last one, the saved index is now past the end, so the
                ' new last row is selected. For example, deleting index 4 of 5 rows leaves 4 rows,
                ' 4 > 3, and index 3 is chosen.
                If lbl戻り位置.Text > DgvTA.Rows.Count - 1 Then
                    DgvTA.CurrentCell = DgvTA(0, DgvTA.Rows.Count - 1)
                    DgvTA.Rows(DgvTA.CurrentRow.Index).Selected = True
                    ' Called directly to load the chosen row into the fields, whether or not the
                    ' CurrentCell change already raised the event.
                    Call DgvTA_SelectionChanged(Me, Nothing)
                Else
                    DgvTA.CurrentCell = DgvTA(0, CInt(lbl戻り位置.Text))
                    DgvTA.Rows(lbl戻り位置.Text).Selected = True
                    Call DgvTA_SelectionChanged(Me, Nothing)
                End If
            Else
                ' With the table now empty, lbl処理 is still "修正", so this call takes the
                ' edit-to-new branch and clears the form for new input.
                Call Button8_Click(Me, Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "削除処理エラー")
        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click

    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click

    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click

    End Sub
    '-------------------------------------------------------------------------------
    '　機能：新規と修正の切り替えを行う
    '　引数：object sender  :
    '　　　：EventArgs e    :
    '　備考：2010/3/16
    '-------------------------------------------------------------------------------
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' In new mode with an empty grid there is nothing to edit, so the mode stays as it is.
        If lbl処理.Text = "新規" And DgvTA.Rows.Count = 0 Then
            txtCD.Focus()
            Exit Sub
        End If
        Try
            If lbl処理.Text = "新規" Then      '新規→修正
                '看板
                Button8.Text = "新規"
                ' lbl処理 is changed before SelectionChanged is called, because that handler ignores
                ' calls made while the mode is "新規".
                lbl処理.Text = "修正"
                lbl処理.BackColor = Color.LightBlue
                DgvTA.Enabled = True
                Call DgvTA_SelectionChanged(Me, Nothing)
                txtCD.BackColor = Color.Yellow
                txtCD.ReadOnly = True
                txt担当者名.Focus()
            Else                                        '修正→新規
                Button8.Text = "修正"
                Call sub画面clr()
                lbl処理.Text = "新規"
                lbl処理.BackColor = Color.LightPink
                ' The grid is disabled in new mode so that a click cannot load a row over the new
                ' entry.
                DgvTA.Enabled = False
                txtCD.ReadOnly = False
                txtCD.BackColor = Color.White
                txtCD.Focus()   '2010/3/19
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "モード変換(登録修正)エラー")
        End Try

    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click

    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click

    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click

    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click

        ' Holds the saved code, because sub画面clr clears txtCD before the grid is searched for the
        ' new position.
        Dim wNO As String = ""
        '機能：会計科目の新規登録と修正の登録を行う

        conString = mdl_conn
        ' Defaults the return position to the current row, which stays in use if the saved code is
        ' not found after the reload.
        lbl戻り位置.Text = lbl顧客cur.Text
        Try
            ' Both statements use positional ? placeholders. The insert takes code then 項, and the
            ' update takes 項 then code, so the parameters below are added in that order.
            If lbl処理.Text = "新規" Then
                sqlStr = "insert into 会計科目マスタ (会計名コード,項) values("
                sqlStr &= "?,"
                sqlStr &= "?)"
            Else

                sqlStr = "update 会計科目マスタ set "
                sqlStr &= "項=?"
                sqlStr &= " where 会計名コード=?"
            End If

            sqlCmd = New OleDbCommand()
            sqlCmd.Connection = mdl_connection
            sqlCmd.CommandText = sqlStr                     '文のセット
            If lbl処理.Text = "新規" Then
                sqlCmd.Parameters.AddWithValue("@会計名コード", txtCD.Text)
                sqlCmd.Parameters.AddWithValue("@項", txt担当者名.Text)
            Else
                ' The name @NAME does not matter; only its first position matters, filling 項=?.
                sqlCmd.Parameters.AddWithValue("@NAME", txt担当者名.Text)
                sqlCmd.Parameters.AddWithValue("@会計名コード", txtCD.Text)
            End If
            sqlCmd.ExecuteNonQuery()                        '実行
            MessageBox.Show("登録しました")

            wNO = txtCD.Text            '戻り位置計算の為

            ' In entry-only mode the form closes right after saving, and the caller can read the
            ' code through pKokyakuCD.
            If p起動ﾁｪｯｸ = True Then
                Me.Close()
            Else
                dtTA.Rows.Clear()   'DGVをクリアして再描画する
                Call sub担当者表示()
                Call sub画面clr()

                ' Finds the grid row holding the saved code, because an insert can shift the rows
                ' of the code-ordered list.
                For i As Integer = 0 To DgvTA.Rows.Count - 1
                    If DgvTA.Rows(i).Cells(0).Value = wNO Then
                        lbl戻り位置.Text = i
                    End If
                Next
                ' Uses the found index, or the previous current index if no row matched.
                DgvTA.CurrentCell = DgvTA(0, CInt(lbl戻り位置.Text))      'カレントセル
                lbl顧客cur.Text = lbl戻り位置.Text
                Call DgvTA_SelectionChanged(Me, Nothing)
                ' After saving in new mode, SelectionChanged returned without loading the row, so
                ' the form stays ready for the next code.
                If lbl処理.Text = "新規" Then txtCD.Focus() : Exit Sub   '2010/3/16
                txt担当者名.Focus()
                txt担当者名.SelectAll()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of the form are visited, and the type checks are exact, so controls
    ''' inside containers and derived types are left unchanged.
    ''' </summary>
    Private Sub sub画面clr()
        Dim obj As Object
        For Each obj In Me.Controls
            If obj.GetType Is GetType(TextBox) Then
                CType(obj, TextBox).Text = ""
            End If
            If obj.GetType Is GetType(TextBoxEx) Then
                CType(obj, TextBoxEx).Text = ""
            End If

            If obj.GetType Is GetType(ComboBox) Then
                CType(obj, ComboBox).Text = ""
            End If
            If obj.GetType Is GetType(ComboBoxEx) Then
                CType(obj, ComboBoxEx).Text = ""
            End If
            If obj.GetType Is GetType(MaskedTextBox) Then
                CType(obj, MaskedTextBox).Text = ""
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads four columns ordered by 会計名コード and binds them to the grid; the width settings below
    ''' index the columns 0 to 3 and expect all four.
    ''' </summary>
    Private Sub sub担当者表示()
        sqlStr = _
        "select " & _
        "会計名コード,項,目,節 " & _
        "from 会計科目マスタ " & _
        "order by 会計名コード"

        wDB = New clsDB(sqlStr)
        wDB.pConn = mdl_connection
        wDB.read()
        dtTA = wDB.pTable     'Dataが入っているかどうか
        DgvTA.DataSource = dtTA
        DgvTA.Columns.Item(0).Width = 70                    '2010/3/19
        DgvTA.Columns.Item(1).Width = 150                    '2010/3/19
        DgvTA.Columns.Item(2).Width = 150                    '2010/3/19
        DgvTA.Columns.Item(3).Width = 150
        DgvTA.Font = New Font("ＭＳ ゴシック", 10)
        ' With sorting disabled, the grid rows keep the code order, so stored row indexes keep
        ' pointing at the same rows across reloads.
        For Each c As DataGridViewColumn In Me.DgvTA.Columns
            c.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub
    Private Sub cmb県名_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub clsFurigana_Converted(ByVal sender As Object, ByVal e As Melnezo.IMEComp.ConvertedEventArgs) Handles clsTextBox1Furi.Converted
    End Sub
    ''' <summary>
    ''' Returns True only if every character's Asc value lies within 0 to 255. Double-byte
    ''' characters of the system code page fall outside this range, and an empty string gives True.
    ''' </summary>
    Private Function IsNarrow(ByVal s As String) As Boolean
        Dim i As Integer
        Dim c As Integer
        Dim ret As Boolean = True
        For i = 1 To Len(s)
            c = Asc(Mid(s, i, 1))
            If c < 0 Or c > 255 Then
                ret = False
                Exit For
            End If
        Next
        Return ret
    End Function
    ''' <summary>
    ''' Runs on every assignment to lbl処理.Text, including those in Load, so each switch into new
    ''' mode also clears the screen.
    ''' </summary>
    Private Sub lbl処理_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl処理.TextChanged
        If lbl処理.Text = "新規" Then

            Call sub画面clr()                    '画面クリア
            '状態の設定
            txtCD.Text = ""         '20010414
            txtCD.Select()          '20010414

            ' A new entry has no stored row yet, so delete is disabled until the form returns to
            ' edit mode.
            Button3.Enabled = False                    '削除無い時なし

            Button8.Enabled = True
            Button8.Text = "修正"
            txtCD.ReadOnly = False
            txtCD.BackColor = Color.White
        Else
            Button3.Enabled = True
            Button8.Enabled = True
            Button8.Text = "新規"
            txtCD.ReadOnly = True
            txtCD.BackColor = Color.Yellow

        End If
    End Sub

    Private Sub Dgv顧客_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '2010/3/3
    End Sub

    Private Sub Dgv顧客_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Dgv顧客_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
