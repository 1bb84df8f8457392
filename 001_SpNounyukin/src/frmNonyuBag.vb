' Lets the user pick students and expense items for a school year and print their monthly payment
' totals. On load, the district, item and student lists are read into tables bound to two grids,
' and the 対象 checkbox column is the only editable one in each grid. The search button re-reads
' students with optional year, grade, class, number and district filters. Printing writes the
' checked students into the W生徒抽出 work table, sums the checked items' monthly amounts from 納入計画パ
' per student or per eldest sibling, and hands the joined rows to frmPrnNouBag11. Strsql and Cdb
' are reused by every query in turn.
Imports System.Data.OleDb

Public Class frmNonyuBag
    Dim Cdb As clsDB

    Dim Strsql As String

    Dim DtSeito As New DataTable    ' 生徒(児童)のマスタ読込み用
    Dim DtNou As New DataTable      ' 納入計画の読込み用
    Dim DtWk As New DataTable    'ワークテーブル用

    ''' <summary>
    ''' Bound to DDgvEx2; rows whose 対象 is 1 become the item-name list used by the print query.
    ''' </summary>
    Dim DtHimokuSel As New DataTable    '費目の表示
    ''' <summary>
    ''' Bound to DDgvEx1; 対象 (0 or 1) marks which students go into the work table, and the search
    ''' refills this same table object.
    ''' </summary>
    Dim DtSeitSel As New DataTable      '生徒の表示

    Dim DtTiku As New DataTable         '地区の表示
    ''' <summary>
    ''' View over DtTiku that the district-code validation filters to look up a district name.
    ''' </summary>
    Dim DvTiku As New DataView
    Dim DecTtlChoushuu As Decimal       ' 当月徴収額合計
    Dim DecTtlNyukin As Decimal         ' 納入額合計

    Private Sub frmSeito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The year must be set before loading, because each query below concatenates TxtNendo into
        ' its SQL.
        TxtNendo.Text = mdl_西暦年度
        Try
            subDisp費目生徒()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub

    Private Sub subDisp費目生徒()
        Using dcon = New OleDbConnection
            dcon.ConnectionString = mdl_conn
            dcon.Open()
            '地区の読込み
            Strsql = "select 地区CD,地区名 from 地区"
            Strsql &= " order by 地区CD"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = dcon
            Cdb.read()
            DtTiku = Cdb.pTable.Copy
            DvTiku = New DataView(DtTiku)
            '費目の読込み
            Strsql = "select 0 as 対象,費目名 from 費目 where 学年=99 and 年度=" & TxtNendo.Text.Trim
            Strsql &= " order by 費目CD"

            Cdb = New clsDB(Strsql)
            Cdb.pConn = dcon
            Cdb.read()
            DtHimokuSel = Cdb.pTable.Copy
            DDgvEx2.DataSource = DtHimokuSel

            '生徒台帳読込み
            Strsql = "select 0 as 対象,学年,クラス,番号,地区CD,児童名,保護者名,SSEQ,長子SSEQ from 生徒台帳"
            Strsql &= " where 年度=" & TxtNendo.Text.Trim
            Strsql &= " order by 学年 desc,クラス,番号"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = dcon
            Cdb.read()
            DtSeitSel = Cdb.pTable.Copy
            DDgvEx1.DataSource = DtSeitSel

        End Using
        For i = 0 To DDgvEx1.ColumnCount - 1
            DDgvEx1.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            DDgvEx1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DDgvEx1.Columns(i).ReadOnly = True
        Next
        ' Leaves only the 対象 checkbox editable, so the user can tick rows but not change the data.
        DDgvEx1.Columns(0).ReadOnly = False

        For i = 0 To DDgvEx2.ColumnCount - 1
            DDgvEx2.Columns(i).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
            DDgvEx2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DDgvEx2.Columns(i).ReadOnly = True
        Next

        DDgvEx2.Columns(0).ReadOnly = False

        DDgvEx1.Columns("対象").Width = 40
        DDgvEx1.Columns("学年").Width = 40
        DDgvEx1.Columns("学年").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DDgvEx1.Columns("クラス").Width = 40
        DDgvEx1.Columns("クラス").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DDgvEx1.Columns("番号").Width = 40
        DDgvEx1.Columns("番号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' The "#" format shows a zero value as an empty cell, e.g. 0 becomes "" while 3 stays "3".
        DDgvEx1.Columns("学年").DefaultCellStyle.Format = "#"
        DDgvEx1.Columns("クラス").DefaultCellStyle.Format = "#"
        DDgvEx1.Columns("番号").DefaultCellStyle.Format = "#"

    End Sub

    ' 納入金Ｄパス
    Private Sub sub納入金Ｄパス(ByVal para As String)
        Using dcon = New OleDbConnection
            dcon.ConnectionString = mdl_conn
            dcon.Open()
            Dim strWk As String
            Using cmd As New OleDbCommand()
            Strsql = "select 0 as 対象,学年,クラス,番号,地区CD,児童名,保護者名,SSEQ,長子SSEQ from 生徒台帳"
            ' 抽出条件
            strWk = ""
            ' OleDb binds "?" placeholders by position, so each AddWithValue must follow the same
            ' order as its "?" in strWk; the parameterless 長子区分 condition does not shift that
            ' order.
            If IsNumeric(TxtNendo.Text) Then
                strWk = "年度=?"
                cmd.Parameters.AddWithValue("?", CDec(TxtNendo.Text.Trim))
            End If
            If Not String.IsNullOrEmpty(TxtGakunen.Text) Then
                If Not String.IsNullOrEmpty(strWk) Then
                    strWk &= " and 学年=?"
                Else
                    strWk = "学年=?"
                End If
                cmd.Parameters.AddWithValue("?", CDec(TxtGakunen.Text.Trim))
            End If
            If Not String.IsNullOrEmpty(TxtKumi.Text) Then
                If Not String.IsNullOrEmpty(strWk) Then
                    strWk &= " and クラス=?"
                Else
                    strWk = "クラス=?"
                End If
                cmd.Parameters.AddWithValue("?", CDec(TxtKumi.Text.Trim))
            End If
            If Not String.IsNullOrEmpty(TxtBango.Text) Then
                If Not String.IsNullOrEmpty(strWk) Then
                    strWk &= " and 番号=?"
                Else
                    strWk = "番号=?"
                End If
                cmd.Parameters.AddWithValue("?", CDec(TxtBango.Text.Trim))
            End If
            If ChkHogo.Checked Then
                ' 保護者で集計する場合は長子のみ
                strWk &= " and 長子区分=1"
            End If
            If Not String.IsNullOrEmpty(TxtChikuCd.Text.Trim) Then
                strWk &= " and 地区CD=?"
                cmd.Parameters.AddWithValue("?", CDec(TxtChikuCd.Text.Trim))
            End If

            If Not String.IsNullOrEmpty(strWk) Then
                Strsql &= " where " & strWk
            End If
            ' 並び順
            strWk = "年度,学年 desc,クラス,番号"
            Strsql &= " order by " & strWk

            cmd.Connection = dcon
            cmd.CommandText = Strsql
            Using da As New OleDbDataAdapter(cmd)
                ' Clearing and refilling the same table keeps DDgvEx1's binding, and the constant
                ' 0 resets every listed student to unchecked.
                DtSeitSel.Clear()
                da.Fill(DtSeitSel)
            End Using
            End Using
            DDgvEx1.DataSource = DtSeitSel
            Lbl人数.Text = DtSeitSel.Rows.Count.ToString & " 件"
            LblTtlCho.Text = DecTtlChoushuu.ToString("#,##0")

        End Using
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            sub納入金Ｄパス(Strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        TxtGakunen.Text = ""
        TxtKumi.Text = ""
        TxtBango.Text = ""
        ' Only grade, class and number are cleared, so the year and district filters still apply
        ' to the rerun search.
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dispose()
    End Sub

    Private Sub DDgvEx1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellEnter
        ' Column index 3 turns the IME on and starts editing as soon as the cell is entered; every
        ' other column disables the IME and waits for a keystroke or F2.
        If e.ColumnIndex = 3 Then
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.On
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnEnter
        Else
            DDgvEx1.ImeMode = Windows.Forms.ImeMode.Disable
            DDgvEx1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
    End Sub

    Private Sub DDgvEx1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DDgvEx1.CellValueChanged
        ' Columns 4 to 15 of the changed row are summed into column 16, with non-numeric cells
        ' counted as 0, e.g. 1000, blank and 500 give 1500. Writing column 16 raises this event
        ' again, but 16 is outside the range, so it does not loop.
        If e.ColumnIndex > 3 AndAlso e.ColumnIndex < 16 Then
            Dim decData As Decimal = 0
            Dim decGokei As Decimal = 0

            For us1 As Integer = 4 To 15
                If IsNumeric(DDgvEx1.Rows(e.RowIndex).Cells(us1).Value) Then
                    decData = DDgvEx1.Rows(e.RowIndex).Cells(us1).Value
                Else
                    decData = 0
                End If
                decGokei += decData
            Next

            DDgvEx1.Rows(e.RowIndex).Cells(16).Value = decGokei
        End If
    End Sub

    Private Sub Btn印刷_Click(sender As Object, e As EventArgs) Handles Btn印刷.Click
        Dim strSel As String = ""
        Dim intCnt As Integer = 0
        ' Clearing the current cells ends any pending edit, so a just-clicked 対象 checkbox reaches
        ' the bound table before the 対象=1 filters read it.
        DDgvEx1.CurrentCell = Nothing
        DDgvEx2.CurrentCell = Nothing
        Using dcon = New OleDbConnection
            dcon.ConnectionString = mdl_conn
            dcon.Open()
            ' ワークテーブル初期化
            Strsql = "select * from W生徒抽出"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = dcon
            Cdb.read()
            ' ワークテーブル クリア 
            For i = 0 To Cdb.pTable.Rows.Count - 1
                Cdb.pTable.Rows(i).Delete()
            Next
            Cdb.update()

            ' ワークテーブル登録
            Cdb = New clsDB(Strsql)
            Cdb.pConn = dcon
            Cdb.read()
            DtWk = Cdb.pTable.Copy
            Dim drwk As DataRow
            '  ここではSSEQ,学年クラス、番号、生徒名を登録
            Dim dvSeito = New DataView(DtSeitSel)
            dvSeito.RowFilter = "対象=1"
            For i2 As Integer = 0 To dvSeito.Count - 1
                drwk = DtWk.NewRow
                drwk("SSEQ") = CDec(dvSeito.Item(i2).Item("SSEQ").ToString())
                drwk("学年") = CInt(dvSeito.Item(i2).Item("学年").ToString())
                drwk("クラス") = CInt(dvSeito.Item(i2).Item("クラス").ToString())
                drwk("番号") = CInt(dvSeito.Item(i2).Item("番号").ToString())
                drwk("児童名") = dvSeito.Item(i2).Item("児童名").ToString()
                drwk("保護者名") = dvSeito.Item(i2).Item("保護者名").ToString()
                DtWk.Rows.Add(drwk)
            Next
            ' The rows in DtWk are in the Added state, so this update inserts one work row per
            ' checked student.
            Cdb.pTable = DtWk
            Cdb.update()
            strSel = ""
            Dim dvHimoku = New DataView(DtHimokuSel)
            dvHimoku.RowFilter = "対象=1"
            For i2 As Integer = 0 To dvHimoku.Count - 1
                If Not String.IsNullOrEmpty(strSel) Then
                    strSel &= ","
                End If
                ' Each name is quoted and inner quotes are doubled for the IN list, e.g. A and B's
                ' give 'A','B''s'.
                strSel &= "'" & dvHimoku.Item(i2).Item("費目名").ToString().Replace("'", "''") & "'"
            Next
            intCnt = dvHimoku.Count
            If intCnt = 0 Then
                MessageBox.Show("費目が選択されていません")
                Return
            End If

            If DtWk.Rows.Count = 0 Then
                MessageBox.Show("児童が選択されていません")
                Return
            End If

            '納入額の明細作成（保護者集計の場合は長子SSEQを対象とする）
            ' 計，K4月 ～ K3月 は選択費目の月毎の合計金額
            Strsql = "select S.SSEQ,S.学年,S.クラス,S.番号,S.児童名,S.保護者名"
            Strsql &= ",N.K4月,N.K5月,N.K6月,N.K7月,N.K8月,N.K9月,N.K10月"
            Strsql &= ",N.K11月,N.K12月,N.K1月,N.K2月,N.K3月,N.計"
            Strsql &= " from W生徒抽出 S"
            Strsql &= " left outer join"
            ' The left outer join keeps every work-table student, with null amounts when no plan
            ' rows match. When ChkHogo is checked, the plan rows of all students sharing one
            ' 長子SSEQ are summed into a single row, and that row joins to the student whose SSEQ
            ' equals that 長子SSEQ.
            If ChkHogo.Checked Then
                Strsql &= " (select 長子SSEQ as SSEQ"
            Else
                Strsql &= " (select SSEQ"
            End If
            Strsql &= ",sum(金額04) as K4月,sum(金額05) as K5月,sum(金額06) as K6月,sum(金額07) as K7月,sum(金額08) as K8月"
            Strsql &= ",sum(金額09) as K9月,sum(金額10) as K10月,sum(金額11) as K11月,sum(金額12) as K12月,sum(金額01) as K1月"
            Strsql &= ",sum(金額02) as K2月,sum(金額03) as K3月,sum(金額計) as 計"
            Strsql &= " from 納入計画パ"

            Dim strWk As String = ""
            If IsNumeric(TxtNendo.Text) Then
                strWk = "年度=" & TxtNendo.Text.Trim
            End If
            ' strSel is not empty here, because the intCnt check above has already returned when
            ' no item was checked.
            strWk &= " and 費目名 in(" & strSel & ")"
            If Not String.IsNullOrEmpty(strWk) Then
                Strsql &= " where " & strWk
            End If

            If ChkHogo.Checked Then
                ' 保護者で集計する場合は長子SSEQを集計キー
                Strsql &= " group by 長子SSEQ) N on N.SSEQ=S.SSEQ"
            Else
                Strsql &= " group by SSEQ) N on N.SSEQ=S.SSEQ"
            End If
            Cdb = New clsDB(Strsql)
            Cdb.pConn = dcon
            Cdb.read()
            DtNou = Cdb.pTable.Copy
            ' ここでメッセージ
            Lbl人数.Text = DtNou.Rows.Count.ToString & " 件"
            LblTtlCho.Text = DecTtlChoushuu.ToString("#,##0")

        End Using

        Dim objChild As frmPrnNouBag11  'クラスフォーム変数宣言 Childというインスタンスを作成 
        objChild = New frmPrnNouBag11    '新しいインスタンスを生成
        ' The print form receives the joined rows, the guardian flag, the number of checked items
        ' and the quoted item-name list.
        objChild.pTable = DtNou                 '子フォームの変数へ値を代入    
        objChild.pHogo = ChkHogo.Checked
        objChild.pHimokuCnt = intCnt
        objChild.pHimokuName = strSel

        objChild.ShowDialog()                  '子フォームを開く 
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        objChild.Dispose()

    End Sub
    Private Sub ChkOnOffHi_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOnOffHi.CheckedChanged

        If ChkOnOffHi.Checked Then
            For us As Integer = 0 To DtHimokuSel.Rows.Count - 1
                DtHimokuSel.Rows(us).Item("対象") = 1
            Next
        Else
            For us As Integer = 0 To DtHimokuSel.Rows.Count - 1
                DtHimokuSel.Rows(us).Item("対象") = 0
            Next
        End If
        ' Accepting the changes leaves the rows unchanged in state, while the 対象=1 filters still
        ' see the new values.
        DtHimokuSel.AcceptChanges()
    End Sub

    Private Sub ChkOnOffJi_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOnOffJi.CheckedChanged
        If ChkOnOffJi.Checked Then
            For us As Integer = 0 To DtSeitSel.Rows.Count - 1
                DtSeitSel.Rows(us).Item("対象") = 1
            Next
        Else
            For us As Integer = 0 To DtSeitSel.Rows.Count - 1
                DtSeitSel.Rows(us).Item("対象") = 0
            Next
        End If
        DtSeitSel.AcceptChanges()
    End Sub

    Private Sub ChkHogo_CheckedChanged(sender As Object, e As EventArgs) Handles ChkHogo.CheckedChanged
        ' Re-runs the search so the student list matches the new guardian setting.
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub TxtTiku_DoubleClick(sender As Object, e As EventArgs) Handles TxtChikuCd.DoubleClick

        Dim frm As New frmSelectvb          '子SELECTｖｂ画面用フォーム
        frm.PPsql = "select 地区CD,地区名 from 地区 order by 地区CD"
        frm.ShowDialog()                       '子フォームを開く 
        ' Copies whatever code and name the selection form left in PPKakka and PPKakkaName.
        TxtChikuCd.Text = frm.PPKakka
        LblChikuMei.Text = frm.PPKakkaName
        frm.Dispose()

    End Sub

    Private Sub TxtTiku_Validated(sender As Object, e As EventArgs) Handles TxtChikuCd.Validated
        ' The filter is reset first. A non-numeric entry clears both the code and the name, while
        ' a numeric one such as 5 filters to 地区CD=5 and shows the first match's name, or blank if
        ' none.
        DvTiku.RowFilter = ""
        If Not IsNumeric(TxtChikuCd.Text.Trim) Then
            LblChikuMei.Text = ""
            TxtChikuCd.Text = ""
        Else
            DvTiku.RowFilter = "地区CD=" & TxtChikuCd.Text
            If DvTiku.Count > 0 Then
                LblChikuMei.Text = DvTiku.Item(0).Item("地区名").ToString
            Else
                LblChikuMei.Text = ""
            End If
        End If
    End Sub
End Class
