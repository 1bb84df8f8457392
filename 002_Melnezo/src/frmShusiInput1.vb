' Lets the user pick one row from the 同一通帳管理 table and hands the choice back to the caller through
' properties. The caller sets prType before showing the form, and a nonzero type makes Load run
' subデータ表示. That method queries the rows for the current fiscal year and copies them cell by cell
' into DgvEx1. The select button, a double-click or Enter set wFlg and close the form, and
' FormClosed then copies the current row's first two cells into wCodeStr and wName. Closing any
' other way leaves wFlg False, so prName comes back empty.
Imports System.Data.OleDb

Public Class frmShusiInput1
    Private sqlstr As String                    'SQL文字列
    Private wTable As DataTable                 'データテーブル
    Private wdb As clsDB                        'データベースクラス
    Private wCodeInt As Integer

    ''' <summary>
    ''' Holds the code as a number even though prCodeS exposes it as text; it is filled by the
    ''' prCodeS setter or from column 0 of the chosen row.
    ''' </summary>
    Private wCodeStr As Integer
    Private wName As String
    Private wType As Integer = 0
    Private wFlg As Boolean = False

    '----------------------------------------------------------------------
    'コード(int型)
    '----------------------------------------------------------------------
    Public Property prCodeI() As Integer
        Get
            Return wCodeInt
        End Get
        Set(ByVal value As Integer)
            wCodeInt = value
        End Set
    End Property

    '----------------------------------------------------------------------
    'コード(string型)
    '----------------------------------------------------------------------
    Public Property prCodeS() As String
        Get
            ' Formats the code to at least two digits, so 5 becomes "05" and 123 stays "123".
            Return wCodeStr.ToString("00")
        End Get
        Set(ByVal value As String)
            ' A string that is not numeric makes this conversion throw.
            wCodeStr = CType(value, Integer)
        End Set
    End Property
    '----------------------------------------------------------------------
    '取得した会計名称
    '----------------------------------------------------------------------
    Public ReadOnly Property prName() As String
        Get
            Return wName
        End Get
    End Property
    '----------------------------------------------------------------------
    '種類
    '----------------------------------------------------------------------
    Public Property prType() As Integer
        Get
            Return wType
        End Get
        Set(ByVal value As Integer)
            wType = value
        End Set
    End Property

    '----------------------------------------------------------------------
    'フォーム破棄時
    '----------------------------------------------------------------------
    Private Sub frmSelectKaikei_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' With no current row the method returns before touching wName, so prName keeps whatever
        ' it already held.
        If Me.DgvEx1.CurrentRow Is Nothing Then
            Exit Sub
        End If
        If wFlg = True Then
            ' Column 1 holds 項 and column 0 holds 項１, following the column order of the select
            ' statement.
            wName = DgvEx1.CurrentRow.Cells(1).Value
            wCodeStr = DgvEx1.CurrentRow.Cells(0).Value
        Else
            wName = ""
        End If
    End Sub

    '----------------------------------------------------------------------
    'フォームロード時
    '----------------------------------------------------------------------
    Private Sub frmSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Type 0 skips the query and leaves the grid empty.
        If wType <> 0 Then
            Call subデータ表示()
        End If
    End Sub

    '----------------------------------------------------------------------
    'データ表示
    '----------------------------------------------------------------------
    Private Sub subデータ表示()

        ' Type 1 is the only case that builds a query.
        Select Case wType

            Case 1
                sqlstr = "select 項１,項 from 同一通帳管理"
                ' Because + binds tighter than &, the two module values are combined first and the
                ' result is then appended to the SQL text.
                sqlstr += " where 年度=" & mdl_nendo + mdl_西暦開始年

                If mdl_Auth <> "" Then
                    ' Doubling each single quote keeps the value inside the SQL literal.
                    sqlstr += " and 項='" & mdl_Auth.Replace("'", "''") & "'"

                End If
                sqlstr += " order by 項１"

        End Select
        'データベース接続文字列
        Using objConn As New OleDbConnection(mdl_conn)
            '   SELECT文で取得
            wdb = New clsDB(sqlstr)
            ' The connection must be assigned before read() is called.
            wdb.pConn = objConn
            wdb.read()
            wTable = wdb.pTable
            'ヘッダーコード設定
            For i As Integer = 0 To DgvEx1.Columns.Count - 1
                ' Grid columns are matched to result columns by position, so the grid must not
                ' have more columns than the query returns.
                DgvEx1.Columns(i).DataPropertyName = wTable.Columns(i).ColumnName
                DgvEx1.Columns(i).DefaultCellStyle.Font = New _
                    Font("ＭＳ ゴシック", 11)
            Next

            DgvEx1.RowHeadersWidth = 30

            'まず行数を追加
            For i As Integer = 0 To wTable.Rows.Count - 1
                ' Rows are created first so that Rows(i) exists when the next loop fills it.
                DgvEx1.Rows.Add(1)
            Next


            For i As Integer = 0 To wTable.Rows.Count - 1
                For j As Integer = 0 To wTable.Columns.Count - 1
                    DgvEx1.Rows(i).Cells(j).Value = wTable.Rows(i)(j)
                Next
            Next

        End Using

        If wTable.Rows.Count = 0 Then
            ' An empty result disables the select button, so Button1 cannot be used to confirm a
            ' choice.
            Button1.Enabled = False
        End If

    End Sub

    '----------------------------------------------------------------------
    '選択ボタンクリック
    '----------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' This flag is what tells FormClosed to copy the current row into the result properties.
        wFlg = True
        Close()
    End Sub

    '----------------------------------------------------------------------
    'キャンセルボタンクリック
    '----------------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Close()
    End Sub

    Private Sub DgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellEnter

    End Sub

    Private Sub DgvEx1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvEx1.Click
        ' Clicking anywhere in a row moves the current cell back to column 0.
        If Me.DgvEx1.Rows.Count = 0 Then
            Exit Sub
        End If
        If Me.DgvEx1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        '最初の列に強制的に移動
        Me.DgvEx1.CurrentCell = Me.DgvEx1(0, Me.DgvEx1.CurrentRow.Index)

    End Sub

    Private Sub DgvEx1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvEx1.DoubleClick
        If Me.DgvEx1.Rows.Count = 0 Then
            Exit Sub
        End If
        If Me.DgvEx1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        ' A double-click on a row acts like pressing the select button.
        Call Button1_Click(Me, Nothing)
    End Sub

    Private Sub DgvEx1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvEx1.KeyDown
        ' Enter is marked handled so the grid does not move to the next row before the selection
        ' is read.
        If e.KeyCode = Keys.Enter Then
            'DataGridViewの選択を解除
            e.Handled = True
            ' Focus moves to the select button before the form closes.
            Button1.Select()
            Call Button1_Click(Me, Nothing)

        End If
    End Sub

    Private Sub DgvEx1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvEx1.SelectionChanged
        If Me.DgvEx1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Exiting when the current cell is already in column 0 stops the reassignment below from
        ' raising SelectionChanged over and over.
        If Me.DgvEx1.CurrentCell Is Nothing OrElse Me.DgvEx1.CurrentCell.ColumnIndex = 0 Then
            Exit Sub
        End If
        '最初の列に強制的に移動
        Me.DgvEx1.CurrentCell = Me.DgvEx1(0, Me.DgvEx1.CurrentRow.Index)
    End Sub

   
End Class
