' Shows the payment plan (納入計画) for a school year in a grid and lets the user narrow it by grade,
' class and number. Button1_Click builds an aggregate SQL query over 納入計画 joined to 生徒台帳 and
' passes it to sub納入金Ｄパス, which runs it through clsDB, rewrites rows whose 区分 is "2" and binds the
' result. subDrvFormat then styles the grid; it must run after binding because it addresses
' columns by name and index. The shared Strsql field carries the query between these steps, and
' cell event handlers switch the IME per column and keep a row total up to date.
Imports System.Data.OleDb

Public Class frmKeikaku2
    ''' <summary>
    ''' Recreated on every load; only its pTable result is kept, as a copy.
    ''' </summary>
    Dim Cdb As clsDB
    Dim Strsql As String
    ''' <summary>
    ''' Data source of the grid; subDrvFormat uses its column count to style each grid column.
    ''' </summary>
    Dim DtSeito As New DataTable
    Dim DtNou As New DataTable
    Dim DtNou0 As New DataTable

    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 年度をセット
        TxtNendo.Text = mdl_西暦年度

        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    ''' <summary>
    ''' Runs para as the query, or falls back to every plan row of the year in TxtNendo when para is
    ''' empty or Nothing.
    ''' </summary>
    Private Sub sub納入金Ｄパス(ByVal para As String)
        '==================================================
        ' 納入計画データを表示する
        Using Con As New OleDbConnection
            Con.ConnectionString = mdl_conn
            Con.Open()
            If String.IsNullOrEmpty(para) Then
                Strsql = "select * from 納入計画 where 年度=" & TxtNendo.Text.Trim
            Else
                Strsql = para
            End If
            Cdb = New clsDB(Strsql)
            Cdb.pConn = Con
            Cdb.read()
            ' A copy is taken so the rows can be rewritten below without touching the clsDB table.
            DtSeito = Cdb.pTable.Copy
            '備考欄予約
            For i As Integer = 0 To DtSeito.Rows.Count - 1
                ' For 区分 "2" rows, grade, class and number are set to 0 so the "#" format in
                ' subDrvFormat shows them blank. Every other row gets an empty 備考, so any 備考 value
                ' from the query is replaced.
                If DtSeito.Rows(i).Item("区分").ToString.Trim = "2" Then
                    DtSeito.Rows(i).Item("備考") = "保護者負担分"
                    DtSeito.Rows(i).Item("学年") = 0
                    DtSeito.Rows(i).Item("クラス") = 0
                    DtSeito.Rows(i).Item("番号") = 0
                    DtSeito.Rows(i).Item("児童名") = ""
                Else
                    DtSeito.Rows(i).Item("備考") = ""
                End If
            Next
            DDgvEx1.DataSource = DtSeito
            ' The count shown includes the 区分 "2" rows.
            Lbl人数.Text = DtSeito.Rows.Count.ToString & " 件"
            subDrvFormat()
        End Using
    End Sub

    Private Sub subDrvFormat()
        '======================================================================================
        For i As Integer = 0 To DtSeito.Columns.Count - 1
            ' Loops over DtSeito's columns, which assumes the grid shows exactly the bound table's
            ' columns.
            DDgvEx1.Columns(i).DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 10)
            DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DDgvEx1.Columns("年度").Visible = False
        DDgvEx1.Columns("区分").Visible = False
        DDgvEx1.Columns("学年").Width = 40
        DDgvEx1.Columns("学年").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DDgvEx1.Columns("クラス").Width = 40
        DDgvEx1.Columns("クラス").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DDgvEx1.Columns("番号").Width = 40
        DDgvEx1.Columns("番号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' With format "#", a value of 0 displays as an empty cell.
        DDgvEx1.Columns("学年").DefaultCellStyle.Format = "#"
        DDgvEx1.Columns("クラス").DefaultCellStyle.Format = "#"
        DDgvEx1.Columns("番号").DefaultCellStyle.Format = "#"
        ' In the aggregate query from Button1_Click, indexes 6 to 18 are the twelve monthly sums
        ' and 計.
        For i As Integer = 6 To 18
            DDgvEx1.Columns(i).Width = 60
            DDgvEx1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DDgvEx1.Columns(i).DefaultCellStyle.Format = "#,##0"
        Next
        For j As Integer = 0 To DDgvEx1.RowCount - 1
            ' Rows with 区分 = 1 are shaded so they stand apart from the rest.
            If DDgvEx1.Rows(j).Cells("区分").Value = 1 Then
                DDgvEx1.Rows(j).DefaultCellStyle.BackColor = Color.LightCyan
            End If
        Next
        ' DataGridView編集の禁止
        DDgvEx1.ReadOnly = True
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '==================================================
        ' 年級組指定抽出
        Strsql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.児童名"
        Strsql &= ",sum(金額04) as 4月,sum(金額05) as 5月,sum(金額06) as 6月,sum(金額07) as 7月,sum(金額08) as 8月"
        Strsql &= ",sum(金額09) as 9月,sum(金額10) as 10月,sum(金額11) as 11月,sum(金額12) as 12月,sum(金額01) as 1月"
        Strsql &= ",sum(金額02) as 2月,sum(金額03) as 3月,sum(金額計) as 計,max(備考) as 備考,N.SSEQ"
        Strsql &= " from 納入計画 N"
        Strsql &= " left outer join 生徒台帳 S on S.SSEQ = N.SSEQ"

        ' 学年・組・番号は数値のみ受け付ける
        Dim wGakunen As Integer
        Dim wKumi As Integer
        Dim wBango As Integer
        ' Blank boxes pass, and a box holding only spaces fails, because the value is trimmed
        ' before parsing. The parsed values are used in the SQL instead of the raw text.
        If (String.IsNullOrEmpty(TxtGakunen.Text) = False AndAlso Integer.TryParse(TxtGakunen.Text.Trim, wGakunen) = False) _
            OrElse (String.IsNullOrEmpty(TxtKumi.Text) = False AndAlso Integer.TryParse(TxtKumi.Text.Trim, wKumi) = False) _
            OrElse (String.IsNullOrEmpty(TxtBango.Text) = False AndAlso Integer.TryParse(TxtBango.Text.Trim, wBango) = False) Then
            MessageBox.Show("学年・組・番号は数値で入力してください。")
            Exit Sub
        End If

        Dim whr As String = ""
        ' The year filter is applied only when the year box is numeric.
        If IsNumeric(TxtNendo.Text) Then
            whr = "N.年度=" & TxtNendo.Text.Trim
        End If
        ' Each filter is joined with " and ". For example, grade 3 and class 2 with a non-numeric
        ' year give "S.学年=3 and S.クラス=2".
        If String.IsNullOrEmpty(TxtGakunen.Text) = False Then
            If String.IsNullOrEmpty(whr) = False Then
                whr = whr & " and S.学年=" & wGakunen.ToString
            Else
                whr = "S.学年=" & wGakunen.ToString
            End If
        End If
        If String.IsNullOrEmpty(TxtKumi.Text) = False Then
            If String.IsNullOrEmpty(whr) = False Then
                whr = whr & " and S.クラス=" & wKumi.ToString
            Else
                whr = "S.クラス=" & wKumi.ToString
            End If
        End If
        If String.IsNullOrEmpty(TxtBango.Text) = False Then
            If String.IsNullOrEmpty(whr) = False Then
                whr = whr & " and S.番号=" & wBango.ToString
            Else
                whr = "S.番号=" & wBango.ToString
            End If
        End If
        If String.IsNullOrEmpty(whr) = False Then
            Strsql &= " where " & whr
        End If
        Dim flds = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
        Strsql &= " group by " & flds
        ' Grades are listed highest first within each year.
        flds = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.児童名,N.SSEQ"
        Strsql &= " order by " & flds
        Try
            sub納入金Ｄパス(Strsql)
            ' This runs after sub納入金Ｄパス, because subDrvFormat makes the whole grid read-only.
            If TxtGakunen.Text.Trim = "99" Then     ' 学年が全期間の場合編集可能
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
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '  学年クリア
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtBango.Text = ""
        ' Re-running the search with the boxes cleared lists every student for the year.
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub DDgvEx1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        ' Only the column at index 3 turns the IME on and opens the editor as soon as a cell is
        ' entered.
        If e.ColumnIndex = 3 Then
            With DDgvEx1
                .ImeMode = ImeMode.[On]
                .EditMode = DataGridViewEditMode.EditOnEnter
            End With
        Else
            With DDgvEx1
                .ImeMode = ImeMode.Disable
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            End With
        End If
    End Sub

    Private Sub DDgvEx1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        ' 合計の自動設定
        If e.ColumnIndex > 3 AndAlso e.ColumnIndex < 16 Then
            Dim w As Decimal = 0
            Dim wk As Decimal = 0
            For i As Integer = 4 To 15
                ' Non-numeric or empty cells count as 0. For example, 100, "abc" and 200 add up to
                ' 300.
                If IsNumeric(DDgvEx1.Rows(e.RowIndex).Cells(i).Value) Then
                    w = DDgvEx1.Rows(e.RowIndex).Cells(i).Value
                Else
                    w = 0
                End If
                wk = wk + w
            Next
            DDgvEx1.Rows(e.RowIndex).Cells(16).Value = wk
        End If
    End Sub

End Class
