' Maintains the account subject master rows for one fiscal year, where the year is mdl_nendo plus
' mdl_西暦開始年. On load it fills a combo of 項 groups from 同一通帳管理 and binds all of that year's 会計科目マスタ
' rows to DgvEx1 through DvKaikei. Picking a group filters the view by KCD and enables the grid
' and buttons. Edits, row removals and derived values stay in wKaikeiTbl until F12 writes the
' table back through clsDB, carries 項/目/節 and 会計名コード into 会計管理, logs history and closes the form.
' The fields sqlstr and wdb are reused by each query, so an error message shows the last statement
' built.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text

Public Class frmKaikeiM
    Dim sqlstr As String
    Dim wdb As clsDB
    Dim StrKaikeiCode As String = ""
    ''' <summary>
    ''' Source rows of CmbKaikei, added in the same order as the combo items, so a combo index is a
    ''' row index here.
    ''' </summary>
    Dim wKouTbl As New DataTable
    ''' <summary>
    ''' Backing table of the grid; edits in DgvEx1 land here through DvKaikei, and Button12_Click
    ''' saves from it.
    ''' </summary>
    Dim wKaikeiTbl As New DataTable
    ''' <summary>
    ''' View that the grid binds to; its RowFilter limits rows to the selected KCD, and sub会計名表示
    ''' replaces it with a fresh, unfiltered view each time it runs.
    ''' </summary>
    Dim DvKaikei As DataView

    ''' <summary>
    ''' Function keys call the button handlers directly, so each handler's own Enabled check is what
    ''' blocks a key while no group is selected.
    ''' </summary>
    Private Sub frmKaikeiM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.F1
                Me.Button1.Select()
                Call Button1_Click(Me, Nothing)
            Case Windows.Forms.Keys.F3
                Me.Button3.Select()
                Call Button3_Click(Me, Nothing)
            Case Windows.Forms.Keys.F7
                Me.Button7.Select()
                Call Button7_Click(Me, Nothing)
            Case Windows.Forms.Keys.F9
                ' Commits the cell being edited so the value or checkbox just changed is in the
                ' grid before the handler reads it.
                Me.DgvEx1.EndEdit()
                Me.Button9.Select()
                Call Button9_Click(Me, Nothing)
            Case Windows.Forms.Keys.F12
                Me.DgvEx1.EndEdit()
                ' Selecting Button12 moves focus out of the grid first; Button12_Click checks that
                ' focus really arrived there.
                Me.Button12.Select()
                Call Button12_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The shared connection is created here, not opened; sub会計名表示 hands it to clsDB.
            mdl_connection = New OleDb.OleDbConnection
            mdl_connection.ConnectionString = mdl_conn

            ' Starts with no group selected; LblKCD_TextChanged bases the enabled state of the
            ' grid and buttons on this label.
            LblKCD.Text = ""
            LblKName.Text = ""
            Call SubKaikeiName()

            '表示
            Call sub会計名表示()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "会計名表示エラー")
        End Try
    End Sub
    Private Sub sub会計名表示()
        '会計名表示
        DgvEx1.Columns(0).Visible = True

        ' Twelve columns, indexes 0 to 11; the first six are shown, and the rest hold values that
        ' CellValidated fills in.
        sqlstr = "select CODE,項,目,節,収支,会計名コード"
        sqlstr &= ",会計名,同一通帳管理,備考,項１,年度,KCD"
        sqlstr &= " from 会計科目マスタ"
        ' In VB, + binds tighter than &, so the two year parts are added before the result is
        ' appended to the SQL text.
        sqlstr &= " where 年度=" & mdl_nendo + mdl_西暦開始年
        sqlstr &= " order by 会計名コード"

        wdb = New clsDB(sqlstr)
        wKaikeiTbl = New DataTable

        Try
            wdb.pConn = mdl_connection
            wdb.read()
            wKaikeiTbl = wdb.pTable
            'グリッドにバインドする
            DvKaikei = New DataView(wKaikeiTbl)
            DgvEx1.DataSource = DvKaikei

            'フォント設定等のパラメータセット
            For i As Integer = 0 To DgvEx1.Columns.Count - 1
                DgvEx1.Columns(i).DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 11)

                '必要な6列のみ表示とする
                If i > 5 Then
                    DgvEx1.Columns(i).Visible = False
                End If
            Next
            DgvEx1.AutoGenerateColumns = False
            DgvEx1.RowHeadersWidth = 30
            DgvEx1.Columns(0).Width = 60
            '項目追加設定
            '削除
            Dim delCol As New DataGridViewCheckBoxColumn
            delCol.HeaderText = "削除"
            ' Appended after the bound columns; Button9_Click reads the check through the same
            ' index 12 used for its width here.
            DgvEx1.Columns.Add(delCol)
            DgvEx1.Columns(12).Width = 50

        Catch ex As Exception
            MessageBox.Show(ex.Message, "会計名・取得エラー")
        End Try
    End Sub

    ''' <summary>
    ''' ReadOnly is set on the whole grid each time a cell is entered, so what can be edited follows
    ''' the cell under the cursor.
    ''' </summary>
    Private Sub DgvEx1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellEnter
        Try
            Select Case e.ColumnIndex

                Case 0
                    DgvEx1.ImeMode = System.Windows.Forms.ImeMode.Disable

                    DgvEx1.ReadOnly = False
                    Dim drv As DataRowView = DvKaikei(e.RowIndex)

                    If DgvEx1.Rows.Count > 0 Then
                        ' An existing row's code is locked; only a row not yet stored (Detached or
                        ' Added) can take a code, since 会計名コード is built from it.
                        If drv.Row.RowState = DataRowState.Detached OrElse drv.Row.RowState = DataRowState.Added Then
                            DgvEx1.ReadOnly = False
                        Else
                            DgvEx1.ReadOnly = True
                        End If
                    End If

                Case 1
                    DgvEx1.ImeMode = System.Windows.Forms.ImeMode.On
                    ' 項 is never typed; CellValidated copies it from LblKName.
                    DgvEx1.ReadOnly = True

                Case 2, 3
                    DgvEx1.ImeMode = System.Windows.Forms.ImeMode.On
                    ' Until the row has a code, its other cells stay locked.
                    If DgvEx1.CurrentRow.Cells("gコード").Value.ToString <> "" Then
                        DgvEx1.ReadOnly = False
                    Else
                        DgvEx1.ReadOnly = True
                    End If

                Case 5
                    ' 会計名コード is built from KCD and the code in CellValidated, so it is not edited
                    ' by hand.
                    DgvEx1.ReadOnly = True
                Case Else
                    DgvEx1.ImeMode = System.Windows.Forms.ImeMode.Disable
                    If DgvEx1.CurrentRow.Cells("gコード").Value.ToString <> "" Then
                        DgvEx1.ReadOnly = False
                    Else
                        DgvEx1.ReadOnly = True
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "グリッド・セルエンターでエラー")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Button3.Enabled = False Then Exit Sub

        Try
            'メニュー項目
            If DgvEx1.CurrentRow Is Nothing = True Then
                'gridを選択する
                DgvEx1.Select()
                Exit Sub
            End If
            ' The new-row placeholder holds no data to remove.
            If DgvEx1.CurrentRow.IsNewRow = True Then
                'gridを選択する
                DgvEx1.Select()
                Exit Sub
            End If
            '削除確認
            If MessageBox.Show("削除しますか？", "確認", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Removal goes through the bound view, so the deletion stays in wKaikeiTbl until
                ' F12 saves it.
                DgvEx1.Rows.Remove(DgvEx1.CurrentRow)
            End If
            'gridを選択する
            DgvEx1.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "F3削除でエラー")
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If Button7.Enabled = False Then Exit Sub
        Try

            ' Reads every row of the year, whatever group is selected; 開始月 at item 0 is fetched
            ' but not written.
            sqlstr = "select 開始月,会計名コード,項,目,節,収支 from 会計科目マスタ"
            sqlstr += " where 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr += " order by 会計名コード"
            wdb = New clsDB(sqlstr)
            wdb.pConn = mdl_connection
            wdb.read()

            'csv出力
            Dim dlg As New System.Windows.Forms.FolderBrowserDialog()
            Dim NewFilePath As String = ""

            'ダイアログのタイトルを指定する
            dlg.Description = "フォルダを指定してください。"
            'ルートフォルダを指定する
            dlg.RootFolder = System.Environment.SpecialFolder.Desktop
            dlg.ShowNewFolderButton = True
            If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                'OKボタンがクリックされたとき、選択されたパスを取得できる
                NewFilePath = dlg.SelectedPath

                If wdb.pTable.Rows.Count > 0 Then

                    ' Overwrites any file of this name already in the chosen folder.
                    Using sWriter As New StreamWriter(NewFilePath & "\会計マスタデータ.csv", False, System.Text.Encoding.GetEncoding("shift_jis"))
                        For i As Integer = 0 To wdb.pTable.Rows.Count - 1
                            Dim sData As String
                            ' The header is written once, just before the first data row; with no
                            ' rows this block is skipped and no file is created.
                            If i = 0 Then
                                sData = "会計コード,会計名(項),科目名(目),費目名(節),収支区分"
                                sWriter.WriteLine(sData)
                            End If
                            ' Items 1 to 5 follow the header order: code, 項, 目, 節, 収支.
                            sData = wdb.pTable.Rows(i).Item(1) & "," & wdb.pTable.Rows(i).Item(2) & "," & wdb.pTable.Rows(i).Item(3) & "," & wdb.pTable.Rows(i).Item(4) & "," & wdb.pTable.Rows(i).Item(5)

                            '1行書き込み
                            sWriter.WriteLine(sData)
                        Next

                        '閉じる
                        sWriter.Close()
                    End Using
                    MessageBox.Show("出力しました。(会計マスタデータ.csv)。エクセルで開けます。")
                Else
                    MessageBox.Show("出力するデータはありません")
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If Button9.Enabled = False Then Exit Sub

        If MessageBox.Show("チェックしたデータ行を全て削除します。" + vbCrLf + "登録(F12)で完全に削除します。", "削除確認", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                mdl_connection = New OleDb.OleDbConnection
                mdl_connection.ConnectionString = mdl_conn
                mdl_connection.Open()
                'ローカル変数
                Dim iCnt As Integer

                '後ろから処理
                iCnt = DgvEx1.Rows.Count - 1
                ' Walks backwards so that removing row i does not shift rows still to be visited;
                ' for example, removing row 2 of 5 leaves rows 0 and 1 where they were.
                For i As Integer = iCnt To 0 Step -1
                    If DgvEx1.Rows(i).IsNewRow = False Then
                        ' Index 12 is the 削除 checkbox column added in sub会計名表示.
                        If DgvEx1.Rows(i).Cells(12).Value = True Then
                            DgvEx1.Rows.RemoveAt(i)
                        End If
                    End If
                Next


            Catch ex As Exception
                MessageBox.Show(ex.Message & vbCrLf & "(" & sqlstr & ")", "F9一括削除でエラー")
            Finally
                mdl_connection.Close()
            End Try

        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If Button12.Enabled = False Then Exit Sub
        ' F12 selects Button12 before calling here; if grid validation cancels and focus stays in
        ' the grid, the save is abandoned.
        If Me.ActiveControl.Name <> "Button12" Then Exit Sub
        Try

            mdl_connection = New OleDb.OleDbConnection
            mdl_connection.ConnectionString = mdl_conn
            mdl_connection.Open()

            '処理する西暦年度を求める
            Dim nen As Integer = mdl_西暦開始年 + mdl_nendo

            'データテーブルのイメージ作成
            sqlstr = "select CODE,項,目,節,収支,会計名コード"
            sqlstr += ",会計名,同一通帳管理,備考,項１,年度,KCD"
            sqlstr += " from 会計科目マスタ"
            sqlstr += " where 年度=" & nen
            sqlstr += " order by 会計名コード"

            ' This local wdb shadows the field for the save.
            Dim wdb As New clsDB(sqlstr)
            wdb.pConn = mdl_connection
            ' DataTable.Copy keeps the row states (Added, Modified, Deleted) for clsDB, and
            ' wKaikeiTbl keeps its own states for the loops below, which skip Deleted rows.
            wdb.pTable = wKaikeiTbl.Copy

            wdb.update()

            Dim cmd As New OleDbCommand
            cmd.Connection = mdl_connection

            '一旦、更新
            For i As Integer = 0 To wKaikeiTbl.Rows.Count - 1
                ' The current values of a Deleted row cannot be read, so such rows are skipped.
                If wKaikeiTbl.Rows(i).RowState <> DataRowState.Deleted Then
                    ' First pass: for each code, the row's 項/目/節 are written into the 会計管理 rows of
                    ' the same year that carry that code.
                    sqlstr = "update 会計管理 " & _
                        "set 項=?," & _
                        "目=?," & _
                        "節=?" & _
                        " where 会計名コード=?" & _
                        " and 西暦年度=" & mdl_nendo + mdl_西暦開始年
                    cmd.CommandText = sqlstr
                    cmd.Parameters.Clear()
                    ' OleDb binds ? markers by position, so the AddWithValue order must match the
                    ' order in the SQL; the parameter names are not used for matching.
                    cmd.Parameters.AddWithValue("@項", wKaikeiTbl.Rows(i)("項").ToString.Trim)
                    cmd.Parameters.AddWithValue("@目", wKaikeiTbl.Rows(i)("目").ToString.Trim)
                    cmd.Parameters.AddWithValue("@節", wKaikeiTbl.Rows(i)("節").ToString.Trim)
                    cmd.Parameters.AddWithValue("@会計名コード", wKaikeiTbl.Rows(i)("会計名コード").ToString.Trim)
                    cmd.ExecuteNonQuery()
                End If
            Next

            For i As Integer = 0 To wKaikeiTbl.Rows.Count - 1
                If wKaikeiTbl.Rows(i).RowState <> DataRowState.Deleted Then
                    ' Second pass, after the names are aligned: 会計管理 rows whose 項/目/節 triple
                    ' matches get this row's code.
                    sqlstr = "update 会計管理 " & _
                        "set 会計名コード=?" & _
                        " where 項=? and " & _
                        "目=? and " & _
                        "節=?" & _
                        " and 西暦年度=" & mdl_nendo + mdl_西暦開始年
                    cmd.CommandText = sqlstr
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@会計名コード", wKaikeiTbl.Rows(i)("会計名コード").ToString.Trim)
                    cmd.Parameters.AddWithValue("@項", wKaikeiTbl.Rows(i)("項").ToString.Trim)
                    cmd.Parameters.AddWithValue("@目", wKaikeiTbl.Rows(i)("目").ToString.Trim)
                    cmd.Parameters.AddWithValue("@節", wKaikeiTbl.Rows(i)("節").ToString.Trim)
                    cmd.ExecuteNonQuery()
                End If
            Next

            Dim skousin As String = ""

            skousin = "更新しました"
            '履歴登録
            Call sub履歴登録(skousin, Me.Text)

            mdl_connection.Close()
            'クローズ
            Me.Close()

        Catch ex As Exception
            ' sqlstr holds the last statement built, which points to the step that failed.
            MessageBox.Show(ex.Message & vbCrLf & "(" & sqlstr & ")", "F12登録でエラー")
        Finally
            mdl_connection.Close()
        End Try

    End Sub

    Private Sub DgvEx1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellValidated
        'データ確定後にロジック
        Try
            ' With no group selected there is no KCD or name to fill the row with.
            If LblKCD.Text = "" Then Exit Sub

            Select Case e.ColumnIndex

                Case 0
                    ' Runs only once a code is present; each value is compared first and written
                    ' only when it differs.
                    If DgvEx1.Rows(e.RowIndex).Cells("gコード").Value.ToString <> "" Then
                        If DgvEx1.Rows(e.RowIndex).Cells("g項").Value.ToString <> LblKName.Text Then
                            DgvEx1.Rows(e.RowIndex).Cells("g項").Value = LblKName.Text
                        End If
                        If DgvEx1.Rows(e.RowIndex).Cells("会計名").Value.ToString <> LblKName.Text Then
                            DgvEx1.Rows(e.RowIndex).Cells("会計名").Value = LblKName.Text
                        End If
                        ' Example: KCD 12 and code 0301 give 会計名コード 120301.
                        If DgvEx1.Rows(e.RowIndex).Cells("g会計名コード").Value.ToString <> LblKCD.Text & DgvEx1.Rows(e.RowIndex).Cells("gコード").Value.ToString Then
                            DgvEx1.Rows(e.RowIndex).Cells("g会計名コード").Value = LblKCD.Text & DgvEx1.Rows(e.RowIndex).Cells("gコード").Value.ToString
                        End If
                        ' A new row has no year yet.
                        If IsDBNull(DgvEx1.Rows(e.RowIndex).Cells("年度").Value) = True Then
                            DgvEx1.Rows(e.RowIndex).Cells("年度").Value = mdl_西暦開始年 + mdl_nendo
                        End If
                        If DgvEx1.Rows(e.RowIndex).Cells("年度").Value.ToString <> mdl_西暦開始年 + mdl_nendo Then
                            DgvEx1.Rows(e.RowIndex).Cells("年度").Value = mdl_西暦開始年 + mdl_nendo
                        End If
                        If DgvEx1.Rows(e.RowIndex).Cells("KCD").Value.ToString <> LblKCD.Text Then
                            DgvEx1.Rows(e.RowIndex).Cells("KCD").Value = LblKCD.Text
                        End If
                        If DgvEx1.Rows(e.RowIndex).Cells("項１").Value.ToString <> LblKCD.Text Then
                            DgvEx1.Rows(e.RowIndex).Cells("項１").Value = LblKCD.Text
                        End If
                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DgvEx1_CellValidatedでエラー")
        End Try
    End Sub

    Private Sub DgvEx1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvEx1.CellValidating
        'ラインのチェックはセルチェックでおこなう
        'セル単位の妥当チェックロジック
        Try
            If Me.ActiveControl Is Nothing Then Exit Sub
            ' The new-row placeholder is not checked.
            If DgvEx1.CurrentRow.IsNewRow = True Then Exit Sub

            ' Moving to close or delete skips validation, so an invalid cell cannot block those
            ' actions.
            If Me.ActiveControl.Name = "Button1" Then Exit Sub
            If Me.ActiveControl.Name = "Button3" Then Exit Sub

            ' Commits the edit so that CurrentCell.Value holds what was typed.
            DgvEx1.EndEdit()

            Select Case e.ColumnIndex
                Case 0
                    '４ケタ数値チェック
                    If DgvEx1.CurrentCell.Value Is Nothing OrElse IsNumeric(DgvEx1.CurrentCell.Value) = False Then
                        e.Cancel = True
                        MessageBox.Show("４ケタの数字を指定してください(0)", "エラー")
                        Exit Sub
                    End If

                    If IsNumeric(DgvEx1.CurrentCell.Value) = False Then
                        e.Cancel = True
                        MessageBox.Show("４ケタの数字を指定してください(4)", "エラー")
                        Exit Sub
                    Else
                        ' The length is checked on the text, so leading zeros count: 0012 passes
                        ' and 12 fails.
                        If DgvEx1.CurrentCell.Value.ToString.Length <> 4 Then
                            e.Cancel = True
                            MessageBox.Show("４ケタの数字を指定してください(4)", "エラー")
                            Exit Sub
                        End If
                    End If

                    '科目コード重複チェック
                    Dim swkマッチ As Boolean = False
                    Dim staff As String = ""
                    ' Scans the rows the grid shows, which are those passing the current KCD
                    ' filter, and skips the row being edited.
                    For i As Integer = 0 To DgvEx1.Rows.Count - 1
                        If DgvEx1.CurrentRow.Index <> i And DgvEx1.Rows(i).Cells("gコード").Value Is Nothing = False Then
                            If DgvEx1.Rows(i).Cells("gコード").Value.ToString.Trim = DgvEx1.CurrentCell.Value.ToString.Trim Then
                                MessageBox.Show("登録済のコードです。別のコードを入力してください。", "コードエラー")
                                swkマッチ = True
                                ' Cancelling keeps focus in the cell until a code not already used
                                ' is entered.
                                e.Cancel = True
                                Exit For
                            End If
                        End If
                    Next
                    If swkマッチ = True Then Exit Sub
                Case 1
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, "DgvEx1_CellValidatingでエラー")
        End Try
    End Sub

    'グリッドメニュー開く
    Private Sub subFormOpn(ByVal pf As Form)
        ' The menu form stays hidden while pf is shown modally and reappears after it closes.
        Me.Visible = False
        pf.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim wfrm As New frmKaikeiMeiM
        wfrm.ShowDialog()
        wfrm.Dispose()
        DgvEx1.Select()
        ' Rebuilding the grid gives an unfiltered DataView, so the current KCD filter is set again
        ' below.
        Call sub会計名表示()
        If LblKCD.Text <> "" Then
            DvKaikei.RowFilter = "KCD=" & LblKCD.Text
        End If
        ' Moves the cursor to the first row's 項 column.
        DgvEx1.CurrentCell = DgvEx1(1, 0)
    End Sub

    Private Sub DgvEx1_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvEx1.RowValidating
        'ラインのチェックはセルチェックでおこなう
        If Me.ActiveControl Is Nothing Then Exit Sub

        If DgvEx1.CurrentRow Is Nothing = True Then Exit Sub

        If DgvEx1.CurrentRow.IsNewRow = True Then Exit Sub

        If Me.ActiveControl.Name = "Button1" Then Exit Sub

        If Me.ActiveControl.Name = "Button3" Then Exit Sub

    End Sub

    Private Sub SubKaikeiName()
        ' Uses its own connection, which the Using block disposes.
        Using dbOffice As OleDbConnection = New OleDbConnection()
            dbOffice.ConnectionString = mdl_conn

            sqlstr = "select 項１,項 from 同一通帳管理"
            sqlstr += " where 年度=" & mdl_nendo + mdl_西暦開始年
            sqlstr += " order by 項１"
            wdb = New clsDB(sqlstr)
            wdb.pConn = dbOffice
            wdb.read()
            wKouTbl = wdb.pTable

            'コンボセット
            For i As Integer = 0 To wKouTbl.Rows.Count - 1
                ' Each item reads as 項１ : 項.
                CmbKaikei.Items.Add(wKouTbl.Rows(i).Item("項１") & " : " & wKouTbl.Rows(i).Item("項"))
            Next

        End Using

    End Sub

    Private Sub CmbKaikei_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbKaikei.SelectedIndexChanged
        If CmbKaikei.SelectedIndex > -1 Then
            ' Setting LblKCD fires LblKCD_TextChanged, which enables the grid and buttons.
            LblKCD.Text = wKouTbl.Rows(CmbKaikei.SelectedIndex).Item("項１")
            LblKName.Text = wKouTbl.Rows(CmbKaikei.SelectedIndex).Item("項")
            ' The KCD value is not quoted in the filter, so it is compared as a number; for
            ' example 項１ 3 gives KCD=3.
            DvKaikei.RowFilter = "KCD=" & LblKCD.Text
        End If
    End Sub

    Private Sub DgvEx1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' The disabled buttons also stop the F-key shortcuts, because each handler exits when its
    ''' button is disabled.
    ''' </summary>
    Private Sub LblKCD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblKCD.TextChanged
        If LblKCD.Text = "" Then
            DgvEx1.Enabled = False
            Button3.Enabled = False
            Button7.Enabled = False
            Button9.Enabled = False
            Button12.Enabled = False
        Else
            DgvEx1.Enabled = True
            Button3.Enabled = True
            Button7.Enabled = True
            Button9.Enabled = True
            Button12.Enabled = True
        End If
    End Sub
End Class
