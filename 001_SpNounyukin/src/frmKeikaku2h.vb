''' <summary>
''' Shows the payment plan of one school year in a grid, row by row, with parent-paid rows told
''' apart from student rows. Button1 builds an aggregate SQL query from the year, grade, class and
''' number boxes and passes it to sub納入金Ｄパス, which runs it, rewrites rows by 区分 and formats the
''' grid. Button2 clears the filters and reruns the same query. Strsql, Cdb and DtSeito are form
''' fields that each run overwrites. Grid events switch IME and edit mode by column and keep a row
''' total in step with twelve amount cells.
''' </summary>
Public Class frmKeikaku2h

    Private Cdb As clsDB
    Private Strsql As String
    Private DtSeito As New DataTable
    Private DtNou As New DataTable
    Private DtNou0 As New DataTable

    Private Sub frmSeito_Load(sender As Object,
                                 e As EventArgs) Handles MyBase.Load


        ' Presets the year box from the module value, since both queries read TxtNendo.
        Me.TxtNendo.Text = CStr(mdl_西暦年度)

        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub
    ''' <summary>
    ''' An empty para loads every 納入計画 row of the year in TxtNendo; any other para is run as a full
    ''' SQL statement. The year text goes into the SQL without quotes, so it must be numeric.
    ''' </summary>
    Private Sub sub納入金Ｄパス(para As String)

        Using Conn As New System.Data.OleDb.OleDbConnection
            Conn.ConnectionString = mdl_conn
            Conn.Open()

            If String.IsNullOrEmpty(para) Then
                Strsql = "select * from 納入計画 where 年度=" &
                                     Me.TxtNendo.Text.Trim
            Else
                Strsql = para
            End If

            Cdb = New clsDB(Strsql)
            Cdb.pConn = Conn
            Cdb.read()
            ' The copy keeps the grid's table apart from the one held by clsDB.
            DtSeito = Cdb.pTable.Copy
            For ix As Integer = 0 To DtSeito.Rows.Count - 1
                ' 区分 "2" rows are parent-paid rows: they get a note and zeroed student columns,
                ' and the "#" format set below shows those zeros as blank cells.
                If DtSeito.Rows(ix).Item("区分").ToString.Trim = "2" Then
                    DtSeito.Rows(ix).Item("備考") = "保護者負担分"
                    DtSeito.Rows(ix).Item("学年") = 0
                    DtSeito.Rows(ix).Item("クラス") = 0
                    DtSeito.Rows(ix).Item("番号") = 0
                    DtSeito.Rows(ix).Item("保護者名") = ""
                Else
                    DtSeito.Rows(ix).Item("備考") = ""
                End If
            Next
            Me.DDgvEx1.DataSource = DtSeito
            Me.Lbl人数.Text = DtSeito.Rows.Count.ToString + " 件"

            ' The grid has generated one column per DtSeito column, so both share the same indices
            ' here.
            For c = 0 To DtSeito.Columns.Count - 1
                DDgvEx1.Columns(c).DefaultCellStyle.Font = New Font("MS UI Gothic", 10.0!)
                DDgvEx1.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
            Next c
            DDgvEx1.Columns("年度").Visible = False
            DDgvEx1.Columns("区分").Visible = False

            DDgvEx1.Columns("学年").Width = 40
            DDgvEx1.Columns("学年").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DDgvEx1.Columns("クラス").Width = 40
            DDgvEx1.Columns("クラス").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DDgvEx1.Columns("番号").Width = 40
            DDgvEx1.Columns("番号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            DDgvEx1.Columns("学年").DefaultCellStyle.Format = "#"
            DDgvEx1.Columns("クラス").DefaultCellStyle.Format = "#"
            DDgvEx1.Columns("番号").DefaultCellStyle.Format = "#"


            ' Matches Button1's column order: 0–5 are key columns, 6–17 the twelve months from
            ' April and 18 the total.
            For ix As Integer = 6 To 18
                DDgvEx1.Columns(ix).Width = 60
                DDgvEx1.Columns(ix).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DDgvEx1.Columns(ix).DefaultCellStyle.Format = "#,##0"
            Next

            For ix As Integer = 0 To Me.DDgvEx1.RowCount - 1
                ' 区分 1 rows get a light cyan background.
                If Me.DDgvEx1.Rows(ix).Cells("区分").Value = 1 Then
                    Me.DDgvEx1.Rows(ix).DefaultCellStyle.BackColor = Color.LightCyan
                End If
            Next
            Me.DDgvEx1.ReadOnly = True
        End Using
    End Sub

    Private Sub Button1_Click(sender As Object,
                               e As EventArgs) Handles Button1.Click
        ' The right outer join keeps every student of the year whose 長子区分 is not 2; amounts are
        ' summed for each group below.
        Strsql = "select N.年度,N.区分,S.学年,S.クラス,S.番号,S.保護者名"
        Strsql += ",sum(金額04) as 4月,sum(金額05) as 5月,sum(金額06) as 6月,sum(金額07) as 7月,sum(金額08) as 8月"
        Strsql += ",sum(金額09) as 9月,sum(金額10) as 10月,sum(金額11) as 11月,sum(金額12) as 12月,sum(金額01) as 1月"
        Strsql += ",sum(金額02) as 2月,sum(金額03) as 3月,sum(金額計) as 計,max(備考) as 備考,N.長子SSEQ"

        Strsql += " from 納入計画 N"
        Strsql += " right outer join (select * from 生徒台帳 where 長子区分<>2 and 年度=" & Me.TxtNendo.Text.Trim
        Strsql += ") S on S.SSEQ = N.長子SSEQ"

        Dim Str抽出条件 As String = ""

        ' Each set filter is joined with "and". Val keeps the leading number, so "3組" gives 3 and
        ' text with no leading number gives 0.
        If IsNumeric(Me.TxtNendo.Text) Then
            Str抽出条件 = "N.年度=" & Me.TxtNendo.Text.Trim
        End If

        If Not String.IsNullOrEmpty(Me.TxtGakunen.Text) Then
            If Not String.IsNullOrEmpty(Str抽出条件) Then
                Str抽出条件 += " and S.学年=" & Val(Me.TxtGakunen.Text.Trim).ToString
            Else
                Str抽出条件 = "S.学年=" & Val(Me.TxtGakunen.Text.Trim).ToString
            End If
        End If

        If Not String.IsNullOrEmpty(Me.TxtKumi.Text) Then
            If Not String.IsNullOrEmpty(Str抽出条件) Then
                Str抽出条件 += " and S.クラス=" & Val(Me.TxtKumi.Text.Trim).ToString
            Else
                Str抽出条件 = "S.クラス=" & Val(Me.TxtKumi.Text.Trim).ToString
            End If
        End If

        If Not String.IsNullOrEmpty(Me.TxtBango.Text) Then
            If Not String.IsNullOrEmpty(Str抽出条件) Then
                Str抽出条件 += " and S.番号=" & Val(Me.TxtBango.Text.Trim).ToString
            Else
                Str抽出条件 = "S.番号=" & Val(Me.TxtBango.Text.Trim).ToString
            End If
        End If

        If Not String.IsNullOrEmpty(Str抽出条件) Then
            Strsql += " where " & Str抽出条件
        End If

        ' The group by lists every column that is not aggregated, as SQL needs; grades are then
        ' sorted in descending order.
        Str抽出条件 = "N.年度,S.学年,S.クラス,S.番号,N.区分,S.保護者名,N.長子SSEQ"
        Strsql += " group by " & Str抽出条件

        Str抽出条件 = "N.年度,S.学年 desc,S.クラス,S.番号,N.区分,S.保護者名"
        Strsql += " order by " & Str抽出条件

        Try
            Me.sub納入金Ｄパス(Me.Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object,
                               e As EventArgs) Handles Button2.Click
        Me.TxtGakunen.Text = ""
        Me.TxtKumi.Text = ""
        Me.TxtBango.Text = ""

        ' The click handler is reused directly; it reads neither argument, so Nothing is passed.
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub Button4_Click(sender As Object,
                               e As EventArgs) Handles Button4.Click
        ' Disposing the form also closes it.
        Me.Dispose()
    End Sub

    Private Sub DDgvEx1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter

        ' Column 3 turns the IME on and starts editing on entry; every other column turns the IME
        ' off and waits for a key or F2.
        If e.ColumnIndex = 3 Then
            Me.DDgvEx1.ImeMode = Windows.Forms.ImeMode.On
            Me.DDgvEx1.EditMode = DataGridViewEditMode.EditOnEnter
        Else
            Me.DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
            Me.DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub

    Private Sub DDgvEx1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        ' A change in cells 4–15 adds those twelve cells again and writes the sum to cell 16,
        ' counting empty or non-numeric cells as 0; for example 1000 and 2000 with the rest empty
        ' gives 3000. Writing cell 16 raises this event again, but 16 is outside the range, so it
        ' does not repeat.
        If e.ColumnIndex > 3 AndAlso e.ColumnIndex < 16 Then
            Dim iTotal, iTuki As Decimal
            iTotal = 0 : iTuki = 0
            For ix As Integer = 4 To 15
                If IsNumeric(Me.DDgvEx1.Rows(e.RowIndex).Cells(ix).Value) Then
                    iTuki = CDec(Me.DDgvEx1.Rows(e.RowIndex).Cells(ix).Value)
                Else
                    iTuki = 0
                End If
                iTotal += iTuki
            Next
            Me.DDgvEx1.Rows(e.RowIndex).Cells(16).Value = iTotal
        End If
    End Sub

End Class
