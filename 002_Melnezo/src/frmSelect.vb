' A pick-list dialog: the caller sets prType, and for type 3 optionally prKaikeiKbn, before
' showing it, and on load the form runs a two-column query chosen by prType and copies the rows
' into DgvEx1. Button1, a double-click or Enter sets the selection flag and closes the form.
' Button2 clears the flag and closes. While the form closes, a set flag with a current row copies
' column 0 into prCodeS and column 1 into prName for the caller to read.
Imports System.Data.OleDb
Public Class frmSelect

    Private sqlstr As String
    Private wTable As DataTable
    Private wdb As clsDB
    Private wCodeInt As Integer
    Private wCodeStr As String
    Private wName As String
    ''' <summary>
    ''' When empty, case 3 lists every account row for the year; otherwise it lists only rows whose
    ''' 項１ matches this value.
    ''' </summary>
    Private wKaikeiKbn As String = ""   '会計区分
    ''' <summary>
    ''' A value of 0 skips loading entirely; 1 to 5 each select one query in subデータ表示.
    ''' </summary>
    Private wType As Integer = 0
    ''' <summary>
    ''' Read in FormClosing to decide whether the current row is copied out; it starts False, so
    ''' closing by other means copies nothing unless the caller set prSentaku.
    ''' </summary>
    Private wFlg選択 As Boolean = False

    Property prKaikeiKbn() As String
        Get
            prKaikeiKbn = wKaikeiKbn
        End Get
        Set(ByVal Value As String)
            wKaikeiKbn = Value
        End Set
    End Property


    Property prCodeI() As Integer
        Get
            prCodeI = wCodeInt
        End Get
        Set(ByVal Value As Integer)
            wCodeInt = Value
        End Set
    End Property
    Property prCodeS() As String
        Get
            prCodeS = wCodeStr
        End Get
        Set(ByVal Value As String)
            wCodeStr = Value
        End Set
    End Property
    ReadOnly Property prName() As String
        Get
            prName = wName
        End Get
    End Property
    Property prType() As Integer
        Get
            prType = wType
        End Get
        Set(ByVal Value As Integer)
            wType = Value
        End Set
    End Property

    Property prSentaku() As Boolean
        Get
            prSentaku = wFlg選択
        End Get
        Set(ByVal Value As Boolean)
            wFlg選択 = Value
        End Set
    End Property

    Private Sub frmSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If wFlg選択 = True AndAlso DgvEx1.CurrentRow IsNot Nothing Then
            ' Column 1 is the name and column 0 the code, matching the column order of every query
            ' below.
            wName = DgvEx1.CurrentRow.Cells(1).Value.ToString.Trim
            wCodeStr = DgvEx1.CurrentRow.Cells(0).Value
        End If
    End Sub

    Private Sub frmSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If wType <> 0 Then
            ' The picture is loaded by path from the application's startup folder.
            picGazo.ImageLocation = Application.StartupPath & "\nt07.png"
            Call subデータ表示()
        End If
    End Sub

    Private Sub subデータ表示()
        Select Case wType
            Case 1   '支払い先
                sqlstr = "select 支払先コード,支払先 from 支払先マスタ order by 支払先コード"
            Case 2   '摘要 
                sqlstr = "select 摘要コード,摘要 from 摘要マスタ order by 摘要コード"
            Case 3   '科目マスタ
                If wKaikeiKbn = "" Then
                    sqlstr = "select 会計名コード,節 from 会計科目マスタ"
                    ' The year is mdl_nendo + mdl_西暦開始年, appended without quotes.
                    sqlstr += " where 年度=" & mdl_nendo + mdl_西暦開始年
                    sqlstr += " order by 会計名コード"
                Else
                    sqlstr = "select 会計名コード,節 from 会計科目マスタ"
                    ' Single quotes are doubled so the value stays inside the SQL literal, e.g.
                    ' ab'c becomes 'ab''c'.
                    sqlstr += " where 項１='" & wKaikeiKbn.Trim.Replace("'", "''")
                    sqlstr += "' and 年度=" & mdl_nendo + mdl_西暦開始年
                    sqlstr += " order by 会計名コード"
                End If
            Case 4  '通帳科目
                sqlstr = "select 項１,項 from 同一通帳管理"
                sqlstr += " where 年度=" & mdl_nendo + mdl_西暦開始年
                sqlstr += " order by 項１"

            Case 5  '摘要
                sqlstr = "select 摘要コード,摘要 from 摘要マスタ予算 order by 摘要コード"
        End Select

        ' The connection is handed to clsDB through pConn before read and is disposed when the
        ' Using block ends, after the table has been copied.
        Using cn As New OleDbConnection(mdl_conn)
            wdb = New clsDB(sqlstr)
            wdb.pConn = cn
            wdb.read()
            wTable = wdb.pTable
            ' Grid columns are bound to query columns by position, so the grid must not have more
            ' columns than the two the query returns.
            For i As Integer = 0 To DgvEx1.Columns.Count - 1
                DgvEx1.Columns(i).DataPropertyName = wTable.Columns(i).ColumnName
                DgvEx1.Columns(i).DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11)
            Next
            Me.DgvEx1.RowHeadersWidth = 30
            ' One empty row is added per result row, then the cells are filled by row and column
            ' index.
            For i As Integer = 0 To wTable.Rows.Count - 1
                Me.DgvEx1.Rows.Add(1)
            Next
            For i As Integer = 0 To wTable.Rows.Count - 1
                For ii As Integer = 0 To wTable.Columns.Count - 1
                    Me.DgvEx1.Rows(i).Cells(ii).Value = wTable.Rows(i).Item(ii)
                Next
            Next
            ' With no rows the confirm button is disabled; double-click and Enter make their own
            ' checks.
            If wTable.Rows.Count > 0 Then
                Button1.Enabled = True
            Else
                Button1.Enabled = False
            End If
        End Using
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        wFlg選択 = False
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        wFlg選択 = True
        Me.Close()
    End Sub

    Private Sub DgvEx1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvEx1.DoubleClick
        ' Without a row or a current cell there is nothing to pick, so the double-click is
        ' ignored.
        If DgvEx1.Rows.Count = 0 Then
            Exit Sub
        End If
        If DgvEx1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        ' Shares Button1's path so the flag is set and FormClosing reads the current row.
        Button1_Click(Me, Nothing)
    End Sub


    Private Sub DgvEx1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvEx1.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Enter is ignored when the grid is empty or no row is current.
            If DgvEx1.Rows.Count = 0 OrElse DgvEx1.CurrentRow Is Nothing Then
                Exit Sub
            End If
            Call Button1_Click(Me, Nothing)
        End If
    End Sub

End Class
