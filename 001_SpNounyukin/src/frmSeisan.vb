Imports System.Data.OleDb
Public Class frmSeisan
    ''' <summary>
    ''' Cdb is replaced by a new clsDB for each query, and each instance is given the open
    ''' connection through pConn before read or update.
    ''' </summary>
    Dim Cdb As clsDB
    Dim Strsql As String
    ''' <summary>
    ''' DtKihon holds a copy of the message row for code 11; the save handler uses its row count to
    ''' choose between editing a row and adding one.
    ''' </summary>
    Dim DtKihon As New DataTable
    ''' <summary>
    ''' DtNyukin is the grid's data source and also the table handed to the print form; SubGoukei
    ''' sums its 精算額 column.
    ''' </summary>
    Dim DtNyukin As New DataTable
    Dim StrGakko As String = ""
    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            sub納入金Ｄパス()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub


    Private Sub sub納入金Ｄパス()
        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()
            '---学校名設定
            Strsql = "select * from 基本情報"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = cn
            Cdb.read()
            If Cdb.pTable.Rows.Count > 0 Then
                ' With an empty 基本情報 table, StrGakko keeps its initial empty value.
                StrGakko = Cdb.pTable.Rows.Item(0).Item("学校名称").ToString
            End If
            '---メッセージから抽出
            Strsql = "select * from メッセージ where MCD=11 order by MCD"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = cn
            Cdb.read()
            ' A copy keeps the rows after Cdb is replaced by later queries.
            DtKihon = Cdb.pTable.Copy
            If DtKihon.Rows.Count > 0 Then
                Txt01Hyodai.Text = DtKihon.Rows(0).Item("Txt表題").ToString
                Txt02Msg.Text = DtKihon.Rows(0).Item("TableMsg").ToString
                Txt03Renraku.Text = DtKihon.Rows(0).Item("Txt連絡先").ToString
            Else
                ' With no code 11 row, fixed texts fill the boxes and DtKihon stays empty, so the
                ' first save adds the row.
                Txt01Hyodai.Text = "学校納入金の精算について（お知らせ）"
                Txt02Msg.Text = "このことについて、下記の通り精算します。"
                Txt03Renraku.Text = "担当：○○　五郎"
            End If
        End Using
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Disposing closes the form without asking about unsaved text.
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        '---更新
        Try
            Using cn As New OleDbConnection
                cn.ConnectionString = mdl_conn
                cn.Open()
                ' Row 0 is the MCD 11 row only while the order stays ascending and no code between
                ' 10 and 11 exists. DtKihon has rows once the load found that row or a save wrote it.
                Strsql = "select * from メッセージ where MCD>10 order by MCD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn
                Cdb.read()
                If DtKihon.Rows.Count > 0 Then
                    Cdb.pTable(0).Item("Txt表題") = Txt01Hyodai.Text
                    Cdb.pTable(0).Item("TableMsg") = Txt02Msg.Text
                    ' TableBiko is cleared on every save, whatever it held before.
                    Cdb.pTable(0).Item("TableBiko") = ""
                    Cdb.pTable(0).Item("Txt連絡先") = Txt03Renraku.Text
                Else
                    Dim tr As DataRow
                    tr = Cdb.pTable.NewRow
                    tr("MCD") = 11
                    tr("Txt表題") = Txt01Hyodai.Text
                    tr("TableMsg") = Txt02Msg.Text
                    tr("TableBiko") = ""
                    tr("Txt連絡先") = Txt03Renraku.Text
                    Cdb.pTable.Rows.Add(tr)
                End If
                ' Rows edited or added in pTable are written back through Cdb.update on the same
                ' connection that read them.
                Cdb.update()
                ' Refreshing DtKihon from the saved table makes the next save edit row 0 instead
                ' of adding a second code 11 row.
                DtKihon = Cdb.pTable.Copy
            End Using
            MessageBox.Show("データ更新が終了しました。")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '---新規入力
        Dim f As New frmPrnSeisan
        ' The print form gets the current texts, the total label and the school name; pTable
        ' receives DtNyukin itself, so before a pupil is chosen it is the empty table created with
        ' the field.
        f.pJidoMei = Txt04JIdo.Text.Trim
        f.pMessage1 = Txt01Hyodai.Text
        f.pMessage2 = Txt02Msg.Text
        f.pRenraku = Txt03Renraku.Text.Trim
        f.pRiyu = Txt05Riyu.Text
        f.pKingaku = Lbl金額.Text.Trim
        f.pGakko = StrGakko.Trim.ToString
        f.pTable = DtNyukin
        f.ShowDialog()
    End Sub

    Private Sub Txt04JIdo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt04JIdo.DoubleClick
        '---グリッド設定
        Dim f As New frmSelectJido
        ' After the selection dialog closes, the grid is rebuilt for the chosen pupil: one row per
        ' 費目 item with 学年 99 for the current year, then the paid sums filled in.
        f.PPNendo = CInt(mdl_西暦年度.ToString)
        f.ShowDialog()
        ' The name is read back after the dialog closes, whether or not a pupil was picked.
        Txt04JIdo.Text = f.PPKakkaName
        Try
            Using cn As New OleDbConnection
                cn.ConnectionString = mdl_conn
                cn.Open()
                ' The constant zero columns give every item a grid row even when nothing was paid
                ' for it; later steps overwrite them.
                Strsql = "select 費目CD,費目名,0 as 納入済み,0 as 必要額,0 as 精算額 from 費目"
                Strsql &= " where 学年=99 and 年度=" & mdl_西暦年度.ToString
                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn
                Cdb.read()
                DtNyukin = Cdb.pTable.Copy
                Dim dvm As New DataView(DtNyukin)
                '---入金情報を検索
                Strsql = "select Ny.費目CD,max(Hi.費目名) as 費目名,sum(Ny.金額) as 金額 from 入金 Ny"
                Strsql &= " left outer join (select * from 費目 where 学年=99 and 年度=" & mdl_西暦年度.ToString
                Strsql &= ") Hi on Hi.費目CD=Ny.費目CD"
                Strsql &= " where Ny.SSEQ=" & f.PPKakka
                Strsql &= " group by Ny.費目CD"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = cn
                Cdb.read()
                '---入金済み
                For i = 0 To Cdb.pTable.Rows.Count - 1
                    ' The filter finds the grid row for this item code, and edits through the
                    ' DataView write into DtNyukin. Example: 5,000 paid gives 納入済み 5,000 and 精算額
                    ' -5,000, since 必要額 starts at 0.
                    dvm.RowFilter = "費目CD=" & Cdb.pTable.Rows(i).Item("費目CD").ToString
                    If dvm.Count > 0 Then
                        dvm(0).Item("納入済み") = Cdb.pTable.Rows(i).Item("金額")
                        dvm(0).Item("精算額") = 0 - Cdb.pTable.Rows(i).Item("金額")
                    End If
                Next
                ' Columns are addressed by position in the select order: 0 code, 1 name, 2 paid, 3
                ' needed, 4 settlement.
                DDgvEx1.DataSource = DtNyukin
                DDgvEx1.Columns(0).Width = 60
                DDgvEx1.Columns(1).Width = 120
                DDgvEx1.Columns(2).Width = 90
                DDgvEx1.Columns(3).Width = 90
                DDgvEx1.Columns(4).Width = 90
                For j = 0 To DDgvEx1.ColumnCount - 1
                    DDgvEx1.Columns(j).DefaultCellStyle.Font = New Font("MS UI Gothic", 10)
                    DDgvEx1.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
                    ' Only columns 2 to 4, the amounts, are right-aligned and shown with thousands
                    ' separators.
                    If j > 1 AndAlso j < 5 Then
                        DDgvEx1.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DDgvEx1.Columns(j).DefaultCellStyle.Format = "#,##0"
                    End If
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DDgvEx1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDgvEx1.CellValidated
        ' Settlement is recalculated only after the paid or needed column is edited, and a
        ' non-numeric value in either is reset to 0 first. Example: needed 12,000 and paid 5,000
        ' give 7,000.
        If e.ColumnIndex = 2 OrElse e.ColumnIndex = 3 Then
            If Not IsNumeric(DDgvEx1.CurrentRow.Cells("必要額").Value) Then
                DDgvEx1.CurrentRow.Cells("必要額").Value = 0
            End If
            If Not IsNumeric(DDgvEx1.CurrentRow.Cells("納入済み").Value) Then
                DDgvEx1.CurrentRow.Cells("納入済み").Value = 0
            End If
            DDgvEx1.CurrentRow.Cells("精算額").Value = DDgvEx1.CurrentRow.Cells("必要額").Value - DDgvEx1.CurrentRow.Cells("納入済み").Value
        End If
        ' The total is refreshed after a validated cell in any column.
        SubGoukei()
    End Sub
    ''' <summary>
    ''' Adds the 精算額 of every row in DtNyukin, skipping values that do not parse as Decimal, and
    ''' shows the sum with thousands separators.
    ''' </summary>
    Private Sub SubGoukei()
        Dim sum金額 As Decimal = 0
        Dim Dec精算額 As Decimal
        For i = 0 To DtNyukin.Rows.Count - 1
            If Decimal.TryParse(DtNyukin.Rows(i).Item("精算額").ToString, Dec精算額) Then
                sum金額 += Dec精算額
            End If
        Next
        Lbl金額.Text = sum金額.ToString("#,##0")
    End Sub

    Private Sub DDgvEx1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DDgvEx1.DataError
        ' A non-numeric entry in an amount column raises this event; the handler's message takes
        ' the place of the grid's default error dialog.
        MessageBox.Show("数値を入力してください。")
        e.Cancel = False
    End Sub

End Class
