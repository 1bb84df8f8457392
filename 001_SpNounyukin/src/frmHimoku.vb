' Lets the user view and edit the fee-item table 費目: one row per year, grade and item code,
' holding twelve monthly amounts from April to March and their total. sub納入金Ｄパス runs a query
' through clsDB, copies the result into DtSeito and binds it to DDgvEx1. Edits made in the grid,
' by paste, by fill buttons or by the grade-copy routines all land in DtSeito. The save paths open
' a clsDB on a fixed select, replace its pTable with DtSeito or another table, and call update.
' Strsql, Cdb and DtSeito are form fields shared and overwritten by every handler, so each handler
' rebuilds them before use. Grade 99 acts as a template grade: only when it is loaded can rows be
' added and copied to other grades.
Imports System.Data.OleDb

Public Class frmHimoku

    ''' <summary>
    ''' Replaced with a new instance on every load and save, so it holds no state between handlers.
    ''' </summary>
    Dim Cdb As clsDB
    '
    Dim Strsql As String
    ''' <summary>
    ''' The grid's data source; Button5, Button7 and sub更新 write it back, so its row states (Added,
    ''' Modified) decide what update sends.
    ''' </summary>
    Private DtSeito As New DataTable
#Region "フォーム"

    ''' <summary>
    ''' Only fills the year box; the grid stays empty until Button1 runs a search.
    ''' </summary>
    Private Sub frmSeito_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        TxtNendo.Text = mdl_西暦年度

        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")

        End Try

    End Sub
    ''' <summary>
    ''' An empty para loads every row ordered by year, grade and item code; otherwise para is run
    ''' verbatim as SQL. The layout set here is relied on by index elsewhere: 0 year (hidden), 1
    ''' grade, 2 item code, 3 item name, 4–15 April to March, 16 total.
    ''' </summary>
    Private Sub sub納入金Ｄパス(para As String)
        Using con As New OleDbConnection
            con.ConnectionString = mdl_conn
            con.Open()
            If String.IsNullOrEmpty(para) Then
                Strsql = "select 年度,学年,費目CD,費目名,金額04,金額05,金額06,金額07,金額08,金額09"
                Strsql += ",金額10,金額11,金額12,金額01,金額02,金額03,金額計 from 費目"
                Strsql += " order by 年度,学年,費目CD"
            Else
                Strsql = para
            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = con
            Cdb.read()


            ' A copy, so DtSeito stays valid after Cdb is replaced by the next query.
            DtSeito = Cdb.pTable.Copy

            DDgvEx1.DataSource = DtSeito
            DDgvEx1.Columns(1).Frozen = True

            Lbl人数.Text = DtSeito.Rows.Count.ToString & " 件"

            For i As Integer = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)

            Next
            DDgvEx1.Columns(0).Visible = False
            DDgvEx1.Columns(1).Width = 40
            DDgvEx1.Columns(2).Width = 55
            DDgvEx1.Columns(3).Width = 120
            ' Columns 4–16 are amounts, shown right-aligned with thousands separators, for example
            ' 12000 as 12,000.
            For i As Integer = 4 To 16
                DDgvEx1.Columns(i).Width = 80
                DDgvEx1.Columns(i).DefaultCellStyle.Alignment =
                    DataGridViewContentAlignment.MiddleRight
                DDgvEx1.Columns(i).DefaultCellStyle.Format = "#,##0"
            Next


            DDgvEx1.Columns(1).DefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(2).DefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleRight

            ' Header clicks cannot reorder rows, so the displayed order stays the query's order
            ' by.
            For i As Integer = 0 To DDgvEx1.ColumnCount - 1

                DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            DDgvEx1.Columns(3).Frozen = True
        End Using
    End Sub
#End Region

#Region "フォームコントロール"

    ''' <summary>
    ''' Non-numeric year or grade boxes are left out of the filter. For example, year 2024 with a
    ''' blank grade gives "... from 費目 where 年度=2024 order by 年度,学年,費目CD".
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '抽出
        Strsql = "select 年度,学年,費目CD,費目名,金額04,金額05,金額06,金額07,金額08,金額09"
        Strsql += ",金額10,金額11,金額12,金額01,金額02,金額03,金額計 from 費目"


        Dim Str条件 As String = ""
        If IsNumeric(TxtNendo.Text) Then
            Str条件 = "年度=" & TxtNendo.Text.Trim
        End If

        If IsNumeric(TxtGakunen.Text) Then
            If Not String.IsNullOrEmpty(Str条件) Then
                Str条件 += " and 学年=" & TxtGakunen.Text.Trim
            Else
                Str条件 = "学年=" & TxtGakunen.Text.Trim
            End If
        End If

        If Not String.IsNullOrEmpty(Str条件) Then
            Strsql += " where " & Str条件
        End If

        ' A fixed string, so the order by clause is always appended.
        Str条件 = "年度,学年,費目CD"
        If Not String.IsNullOrEmpty(Str条件) Then
            Strsql += " order by " & Str条件
        End If

        Call sub納入金Ｄパス(Strsql)    '表示
        ' Grade 99 unlocks adding rows and editing columns 0–3; other grades lock them. LblGakunen
        ' copies the grade box last, and its TextChanged handler enables or disables Button7 and
        ' Button9.
        If TxtGakunen.Text.Trim = "99" Then
            DDgvEx1.AllowUserToAddRows = True
            For i As Integer = 0 To 3
                DDgvEx1.Columns(i).ReadOnly = False
            Next
        Else
            DDgvEx1.AllowUserToAddRows = False
            For i As Integer = 0 To 3
                DDgvEx1.Columns(i).ReadOnly = True
            Next
        End If
        LblGakunen.Text = TxtGakunen.Text

    End Sub


    ''' <summary>
    ''' Clears only the grade; the year filter stays and the grid is reloaded.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '条件クリア
        TxtGakunen.Text = ""
        Call Button1_Click(Me, Nothing)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        '終了
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        '更新
        Dim RET As String
        RET = MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo)
        If RET = MsgBoxResult.No Then Exit Sub

        '行更新
        Dim Cur As System.Windows.Forms.DataGridViewCell
        ' Clearing and restoring the current cell ends any edit in progress, so the value being
        ' typed reaches DtSeito before it is saved.
        Cur = DDgvEx1.CurrentCell

        DDgvEx1.CurrentCell = Nothing
        DDgvEx1.CurrentCell = Cur

        Try
            Using con As New OleDbConnection
                con.ConnectionString = mdl_conn
                con.Open()


                ' Its rows are cleared at once; only the column list matters before pTable is
                ' swapped to DtSeito.
                Strsql = "select 年度,学年,費目CD,費目名,金額04,金額05,金額06,金額07,金額08,金額09"
                Strsql += ",金額10,金額11,金額12,金額01,金額02,金額03,金額計"
                Strsql += " from 費目 where 年度=9900"

                Cdb = New clsDB(Strsql)
                Cdb.pConn = con
                Cdb.read()

                Cdb.pTable.Rows.Clear()
                Cdb.pTable = DtSeito

                ' New rows typed into the grade-99 view get year and grade from the text boxes, so
                ' the hidden year column need not be filled by hand.
                If TxtGakunen.Text.Trim = "99" Then
                    For i As Integer = 0 To DtSeito.Rows.Count - 1
                        If DtSeito.Rows(i).RowState = DataRowState.Added Then
                            DtSeito.Rows(i).Item("年度") = TxtNendo.Text.Trim
                            DtSeito.Rows(i).Item("学年") = TxtGakunen.Text.Trim
                        End If
                    Next
                End If
                Cdb.update()

            End Using

            MessageBox.Show("データ更新が終了しました。")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' IME is on only for the item-name column 3, where text is entered directly; numeric columns
    ''' disable it and start editing on a keystroke or F2.
    ''' </summary>
    Private Sub DDgvEx1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        If e.ColumnIndex = 3 Then
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.[On]
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnEnter
        Else
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub

    Private Sub Btn文字更新_Click(sender As Object, e As EventArgs) Handles Btn文字更新.Click
        '文字入力
        Dim FoundCell As System.Windows.Forms.DataGridViewCell
        If DDgvEx1.CurrentCell Is Nothing Then
            MessageBox.Show("セルが選択されていません")
            Exit Sub
        End If

        Dim Index As Integer = DDgvEx1.CurrentCell.RowIndex
        If Index > 3 Then
            TxtMoji.Text = StrConv(TxtMoji.Text.Trim, VbStrConv.Narrow)
            If Not IsNumeric(TxtMoji.Text.Trim) Then
                MessageBox.Show("数値を入力してください")
                Exit Sub
            End If
        End If

        Try
            ' Each assignment fires CellValueChanged, so an amount column written here also
            ' refreshes that row's total.
            For Each FoundCell In DDgvEx1.SelectedCells
                FoundCell.Value = TxtMoji.Text.Trim
            Next
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Sets TxtMoji's IME mode from the grid column it will be written to.
    ''' </summary>
    Private Sub TxtMoji_Enter(sender As Object, e As EventArgs) Handles TxtMoji.Enter

        If DDgvEx1.CurrentCell.ColumnIndex = 1 Or DDgvEx1.CurrentCell.ColumnIndex = 2 Or
            DDgvEx1.CurrentCell.ColumnIndex = 3 Then
            TxtMoji.ImeMode = Windows.Forms.ImeMode.Disable

        ElseIf DDgvEx1.CurrentCell.ColumnIndex > 5 Then
            TxtMoji.ImeMode = Windows.Forms.ImeMode.Disable
            Exit Sub
        Else
            TxtMoji.ImeMode = Windows.Forms.ImeMode.[On]
        End If

    End Sub

#End Region


#Region "作業日2017.2.3"

    ''' <summary>
    ''' Copies the April amount in column 4 into columns 5–15. Because each write recomputes the
    ''' total, April 1000 gives a total of 12000.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        '4月の金額を、3月まで複写
        If DDgvEx1.CurrentCell Is Nothing Then Exit Sub


        For i As Integer = 5 To 15
            DDgvEx1.CurrentRow.Cells(i).Value = DDgvEx1.CurrentRow.Cells(4).Value

        Next

    End Sub

    ''' <summary>
    ''' Zeros all twelve months; the total recomputes to 0.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        '4月～3月まで金額０
        If DDgvEx1.CurrentCell Is Nothing Then Exit Sub

        For i As Integer = 4 To 15
            DDgvEx1.CurrentRow.Cells(i).Value = 0

        Next
    End Sub

    ''' <summary>
    ''' Needs the grade-99 view loaded and editable. It saves that view first through Button5, which
    ''' asks its own confirmation. Then, for each template row and each grade from 1 to N, it
    ''' appends a copy only when that year, grade and item code does not already exist. Finally it
    ''' saves through sub更新 and reloads with the grade cleared.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        '学年複写
        If LblGakunen.Text <> "99" Then
            MessageBox.Show("学年が99の場合に、複写できます。")
            Exit Sub
        End If
        If Not IsNumeric(TxtGaFr.Text.Trim) Then
            MessageBox.Show("1～98を指定してください。")
            Exit Sub
        End If
        If DDgvEx1.AllowUserToAddRows = False Then
            MessageBox.Show("学年９９以外が含まれますので、複写できません。")
            Exit Sub
        End If
        Dim RET As String
        RET = MessageBox.Show("表示の内容を1～" & TxtGaFr.Text.Trim & "まて上書複写します。", "確認", MessageBoxButtons.YesNo)
        If RET = MsgBoxResult.No Then Exit Sub

        Call Button5_Click(Me, Nothing)     '現在の表示内容を更新
        Dim Gakunen As Integer

        Dim Dr As DataRow  'ソースの行を取得

        '複写先へ追加
        Dim cntSE As Integer = DtSeito.Rows.Count
        With DtSeito
            Using con As New OleDbConnection()
                con.ConnectionString = mdl_conn
                con.Open()
                For i As Integer = 0 To cntSE - 1
                    ' With N = 3 and two template rows, up to six rows are added for grades 1, 2
                    ' and 3.
                    Gakunen = CInt(TxtGaFr.Text)
                    For ii As Integer = 1 To Gakunen

                        Strsql = "select * from 費目"
                        Strsql += " where 年度=" & .Rows(i).Item("年度").ToString.Trim
                        Strsql += " and 学年=" & ii.ToString.Trim
                        Strsql += " and 費目CD=" & .Rows(i).Item("費目CD").ToString.Trim


                        Cdb = New clsDB(Strsql)
                        Cdb.pConn = con
                        Cdb.read()

                        ' Existing rows for a grade are left unchanged; only missing combinations
                        ' are added.
                        If Cdb.pTable.Rows.Count = 0 Then

                            Dr = DtSeito.NewRow
                            For ix As Integer = 0 To DtSeito.Columns.Count - 1
                                Dr(ix) = .Rows(i).Item(ix)
                            Next
                            Dr.Item("学年") = ii
                            DtSeito.Rows.Add(Dr)
                        End If
                    Next ii
                Next i

            End Using
            Call sub更新()
            Call Button2_Click(Me, Nothing)
        End With
    End Sub
    ''' <summary>
    ''' Saves DtSeito, including the rows Button7 appended, using the same pTable swap as Button5;
    ''' the message quotes the upper grade from TxtGaFr.
    ''' </summary>
    Private Sub sub更新()
        Dim Command1 As New OleDbCommand()
        Using Conp As New OleDbConnection
            Conp.ConnectionString = mdl_conn
            Conp.Open()
            Strsql = "delete from 費目 where 学年>0 and 学年<99"
            Strsql += " and 年度=" & TxtNendo.Text.Trim

            Command1 = Conp.CreateCommand()
            Command1.CommandText = Strsql


            Strsql = "select 年度,学年,費目CD,費目名,金額04,金額05,金額06,金額07,金額08,金額09"
            Strsql += ",金額10,金額11,金額12,金額01,金額02,金額03,金額計"
            Strsql += " from 費目 where 年度=9900"

            Cdb = New clsDB(Strsql)
            Cdb.pConn = Conp
            Cdb.read()

            Cdb.pTable.Rows.Clear()
            Cdb.pTable = DtSeito
            Cdb.update()

            MessageBox.Show(TxtGaFr.Text & "年まで、登録が終了しました。")
        End Using

    End Sub
    ''' <summary>
    ''' Saves the supplied table pDT instead of DtSeito, using the same swap pattern.
    ''' </summary>
    Private Sub sub更新ADD(pDT As DataTable)
        Dim Command1 As New OleDbCommand()
        Using Conp As New OleDbConnection
            Conp.ConnectionString = mdl_conn
            Conp.Open()


            Strsql = "select 年度,学年,費目CD,費目名,金額04,金額05,金額06,金額07,金額08,金額09"
            Strsql += ",金額10,金額11,金額12,金額01,金額02,金額03,金額計"
            Strsql += " from 費目 where 年度=9900"

            Cdb = New clsDB(Strsql)
            Cdb.pConn = Conp
            Cdb.read()

            Cdb.pTable.Rows.Clear()
            Cdb.pTable = pDT
            Cdb.update()

            MessageBox.Show("登録が終了しました。")
        End Using

    End Sub

#End Region

    ''' <summary>
    ''' Any change in a month column 4–15 recomputes column 16 as the sum of the twelve months. A
    ''' non-numeric month is counted and written back as 0; that write re-enters this handler, which
    ''' sums again to the same result. Writing column 16 does not re-enter, because it is outside
    ''' the range. Example: 1000 in April and May with the rest 0 gives 2000.
    ''' </summary>
    Private Sub DDgvEx1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        '金額変更---" 金額04,金額05,金額06,金額07,金額08,金額09" & _
        '"金額10,金額11,金額12,金額01,金額02,金額03""  
        Dim Kingaku As Decimal
        Dim Kingaku計 As Decimal
        If e.ColumnIndex > 3 AndAlso e.ColumnIndex < 16 Then

            Kingaku = 0
            Kingaku計 = 0
            For i As Integer = 4 To 15
                If IsNumeric(DDgvEx1.Rows(e.RowIndex).Cells(i).Value) Then
                    Kingaku = DDgvEx1.Rows(e.RowIndex).Cells(i).Value
                Else
                    Kingaku = 0
                    DDgvEx1.Rows(e.RowIndex).Cells(i).Value = 0
                End If
                Kingaku計 += Kingaku
            Next
            DDgvEx1.Rows(e.RowIndex).Cells(16).Value = Kingaku計

        End If
    End Sub


    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        '印刷
        Dim frm As New frmPrnHimokuM
        frm.ShowDialog()
    End Sub

    Private Sub DDgvEx1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError

        MessageBox.Show("数値を入力してください。")
        e.Cancel = False
    End Sub


    ''' <summary>
    ''' Button7 and Button9 are usable only while the loaded grade is exactly "99".
    ''' </summary>
    Private Sub LblGakunen_TextChanged(sender As Object, e As EventArgs) Handles LblGakunen.TextChanged
        'Button7,Button9
        If LblGakunen.Text = "99" Then
            Button7.Enabled = True
            Button9.Enabled = True
        Else
            Button7.Enabled = False
            Button9.Enabled = False
        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        '学年99の追加費目を全学年へ追加
        Dim dt As New DataTable
        dt = DtSeito.GetChanges.Copy
        Dim dtb As New DataTable
        dtb = dt.Copy
        dtb.Rows.Clear()
        dtb.AcceptChanges()
        Dim Dr As DataRow  'ソースの行を取得
        Using con As New OleDbConnection
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i).RowState = DataRowState.Added Then
                    Dr = dtb.NewRow
                    For j As Integer = 0 To dtb.Columns.Count - 1
                        Dr(j) = dt.Rows(i).Item(j)
                    Next
                    dtb.Rows.Add()
                    For c As Integer = 1 To 3
                        Dr = dtb.NewRow
                        For j As Integer = 0 To dtb.Columns.Count - 1
                            Dr(j) = dt.Rows(i).Item(j)
                        Next
                        dtb.Rows.Add()
                    Next c
                End If
            Next i
        End Using


    End Sub

    ''' <summary>
    ''' Copies the previous year's rows (mdl_西暦年度 − 1) into the current year. It refuses if the
    ''' previous year has no rows or the current year already has some.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        '前年度から費目タスタ複写
        Dim Cdb As clsDB
        Dim dtZ As New DataTable
        Dim dtT As New DataTable

        Using con As New OleDbConnection
            con.ConnectionString = mdl_conn
            con.Open()

            '前年度データの有無
            Strsql = "select * from 費目 where 年度=" & (mdl_西暦年度 - 1).ToString
            Cdb = New clsDB(Strsql)
            Cdb.pConn = con
            Cdb.read()
            dtZ = Cdb.pTable.Copy

            '当年度データの有無
            Strsql = "select * from 費目 where 年度=" & mdl_西暦年度.ToString
            Cdb = New clsDB(Strsql)
            Cdb.pConn = con
            Cdb.read()
            dtT = Cdb.pTable.Copy

            If dtZ.Rows.Count = 0 Then
                MessageBox.Show("前年度の費目マスタがありませんので、作成できません。")
                Exit Sub
            End If
            If dtT.Rows.Count > 0 Then
                MessageBox.Show("今年度の費目マスタがあります。作成する場合は、削除後に実行してください。")
                Exit Sub
            End If
            ' Reached only when the previous year has rows and the current year has none.
            If dtZ.Rows.Count > 0 And dtT.Rows.Count = 0 Then
                Dim RET As String
                RET = MessageBox.Show("費目マスタを作成しますか？", "確認", MessageBoxButtons.YesNo)
                If RET = MsgBoxResult.No Then Exit Sub

                Dim DrT As DataRow
                For i As Integer = 0 To dtZ.Rows.Count - 1
                    ' Column 0 of "select *" is taken as the year and replaced; every other column
                    ' is copied as is.
                    DrT = dtT.NewRow
                    For ii As Integer = 0 To dtZ.Columns.Count - 1
                        If ii = 0 Then
                            DrT(ii) = mdl_西暦年度
                        Else
                            DrT(ii) = dtZ(i)(ii)
                        End If
                    Next
                    dtT.Rows.Add(DrT)
                Next
                If dtT.Rows.Count > 0 Then
                    ' Cdb still holds the current-year query, so update writes the new rows
                    ' against 費目, after which the grid reloads.
                    Cdb.pTable = dtT.Copy
                    Cdb.update()
                    Call Button1_Click(Me, Nothing)
                End If
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Ctrl+V pastes tab- and newline-separated text into the month columns 4–15. A parse failure,
    ''' such as non-numeric text, is caught and shown as a message.
    ''' </summary>
    Private Sub pasteExl(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DDgvEx1.KeyDown

        Dim i As Integer = 0
        Const c開始列 As Integer = 4
        Const c終了列 As Integer = 15
        If e.Control And e.KeyCode = Keys.V Then
            Try
                Dim 行数 As Integer
                Dim 列数 As Integer
                Dim Str As String
                '選択されているセルかどうかをチェック
                If DDgvEx1.CurrentCell Is Nothing Then
                    MessageBox.Show("セルが選択されていません")
                    Exit Sub
                End If


                Str = Clipboard.GetText
                ' 改行で分割します。
                Dim arr As String() = Split(Str, vbCrLf)

                ' 行数をカウントします
                行数 = UBound(Split(Str, vbCrLf)) + 1
                ' クリップボードの末尾に改行があれば行数から-1します
                If Strings.Right(Str, Len(vbCrLf)) = vbCrLf Then
                    行数 = 行数 - 1
                End If

                Dim clipboardList As New List(Of String)

                'Clipboard内容を改行で分割したものをリストへ追加
                For Each clip As String In System.Windows.Forms.Clipboard.GetText().Split(vbCr)
                    clipboardList.Add(clip.ToString)
                Next
                Dim colIndex開始 As Integer = DDgvEx1.CurrentCell.ColumnIndex
                Dim i開始 As Integer = DDgvEx1.CurrentCell.RowIndex
                Dim colIndex終点 As Integer = DDgvEx1.CurrentCell.ColumnIndex
                Dim i終点行 As Integer = DDgvEx1.CurrentCell.RowIndex
                '2014.02.17　追加　複数選択対応 開始
                'カレントセルから現在選択されているセルを左上から最大の範囲を検索する。
                Dim i終端行 As Integer

                ' 開始 ends as the smallest column and row in the selection and 終点 as the largest,
                ' which gives the box the paste may fill.
                For Each c As System.Windows.Forms.DataGridViewCell In DDgvEx1.SelectedCells
                    ' Grows the paste box from the current cell to the full selection.
                    If colIndex開始 > c.ColumnIndex Then colIndex開始 = c.ColumnIndex
                    If i開始 > c.RowIndex Then i開始 = c.RowIndex
                    If colIndex終点 < c.ColumnIndex Then colIndex終点 = c.ColumnIndex
                    If i終点行 < c.RowIndex Then i終点行 = c.RowIndex
                Next c
                i終端行 = DDgvEx1.RowCount

                ' A single selected cell widens the box to column 15 and to the grid's last row,
                ' so a block can be pasted from one cell.
                If colIndex開始 = colIndex終点 Then
                    If i開始 = i終点行 Then
                        '単独セルの場合は、コンボボックス内で貼付可能なので、
                        'フォーカス行より下に貼付可能とする。
                        colIndex終点 = c終了列
                        i終点行 = i終端行

                    End If
                End If

                ' The paste starts only when the box's left edge is a month column.
                If colIndex開始 < c開始列 OrElse colIndex開始 > c終了列 Then
                    Exit Sub
                End If

                Dim k As Integer = 0

                Dim strk As Integer = 0
                ' k advances with i, so the loop stops after 行数 rows. For example,
                ' "1\t2\r\n3\t4\r\n" gives 行数 = 2 and fills two rows. An empty clipboard gives 行数
                ' = 0, and the first cell is set to 0.
                For i = 0 To 行数
                    If i開始 + i >= i終端行 Then
                        Exit For
                    End If
                    If i開始 + i > i終点行 Then
                        Exit For
                    End If

                    Dim jkk As Integer = 0
                    ' Lines split on vbCr leave a leading vbLf on every line after the first. A
                    ' bare vbLf field becomes 0, and Integer.Parse accepts a leading vbLf as white
                    ' space, so "\n1,500" becomes 1500.
                    For Each str2 As String In clipboardList(i).ToString.Split(vbTab)
                        If colIndex開始 + jkk > c終了列 Then Exit For
                        If colIndex開始 + jkk > colIndex終点 Then Exit For


                        If String.IsNullOrEmpty(str2.ToString) Then
                            DDgvEx1(colIndex開始 + jkk, i開始 + i).Value = 0
                        ElseIf str2.ToString = vbLf Then
                            DDgvEx1(colIndex開始 + jkk, i開始 + i).Value = 0
                        Else
                            Dim K額 As Integer = Integer.Parse(Replace(str2.ToString, ",", ""))
                            DDgvEx1(colIndex開始 + jkk, i開始 + i).Value = K額
                        End If

                        strk = strk + 1
                        jkk = jkk + 1
                    Next

                    If k >= 行数 - 1 Then
                        Exit For
                    Else
                        k = k + 1
                    End If

                Next


            Catch ex As Exception

                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

End Class
