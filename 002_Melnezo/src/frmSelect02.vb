' Shows a pick-list dialog: the caller sets prCon (an OLE DB connection string) and prSql, and on
' load the query result fills the grid. OK, a double-click or Enter sets the selection flag and
' closes the form, while cancel clears it. On closing, the current row's first cell becomes the
' code and its second cell the name, so the caller checks prSentaku and then reads prCodeS,
' prCodeI and prName.
Imports System.Data.OleDb
Public Class frmSelect02
    '選択されたコード
    '-----------------------------------------------------------------------------------

    Private sqlstr As String
    ''' <summary>
    ''' Query result bound to the grid; its columns are matched to grid columns by position, not by
    ''' name.
    ''' </summary>
    Private wTable As DataTable
    Private wdb As clsDB
    Private wCodeInt As Integer
    Private wCodeStr As String
    Private wName As String
    ''' <summary>
    ''' True only when the form closes through the OK path with a current row; FormClosing clears it
    ''' otherwise.
    ''' </summary>
    Private wFlg選択 As Boolean = False
    Private wStrSql As String
    Private wStrCon As String

    '選択された値を取得
    '-----------------------------------------------------------------------------------

    Public Property prCodeI() As Integer
        Get
            Return wCodeInt
        End Get
        Set(ByVal Value As Integer)
            wCodeInt = Value
        End Set
    End Property

    Public Property prCodeS() As String
        Get
            Return wCodeStr
        End Get
        Set(ByVal Value As String)
            wCodeStr = Value
        End Set
    End Property

    Public ReadOnly Property prName() As String
        Get
            Return wName
        End Get
    End Property

    Public Property prSentaku() As Boolean
        '選択フラグ
        Get
            Return wFlg選択
        End Get
        Set(ByVal Value As Boolean)
            wFlg選択 = Value
        End Set
    End Property


    Public Property prSql() As String
        Get
            Return wStrSql
        End Get
        Set(ByVal Value As String)
            wStrSql = Value
        End Set
    End Property

    Public Property prCon() As String
        Get
            Return wStrCon
        End Get
        Set(ByVal Value As String)
            wStrCon = Value
        End Set
    End Property

    '======================================================================================

    '終了前
    Private Sub frmSelect_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With no current row there is nothing to copy, so the flag is dropped and the caller sees
        ' no selection.
        If wFlg選択 AndAlso DgvEx1.CurrentRow Is Nothing Then wFlg選択 = False

        If wFlg選択 Then
            wName = DgvEx1.CurrentRow.Cells(1).Value.ToString.Trim
            ' The code cell feeds both the string and the integer code through implicit
            ' conversion.
            wCodeStr = DgvEx1.CurrentRow.Cells(0).Value
            wCodeInt = DgvEx1.CurrentRow.Cells(0).Value
        End If


    End Sub

    Private Sub frmSelect_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' With no SQL the form shows an empty grid and no image.
        If String.IsNullOrEmpty(wStrSql) Then Exit Sub
        picGazo.ImageLocation = Application.StartupPath & "\nt07.png"
        subデータ表示()
    End Sub


    Private Sub subデータ表示()
        Using cn As New OleDbConnection(wStrCon)
            ' The query runs on a connection that is disposed at End Using, so the table is taken
            ' before then.
            wdb = New clsDB(wStrSql)
            wdb.pConn = cn
            wdb.read()
            wTable = wdb.pTable
            ' Grid column i is bound to table column i, so a two-column grid shows table columns 0
            ' and 1 and the query needs at least as many columns as the grid.
            For i As Integer = 0 To DgvEx1.Columns.Count - 1
                DgvEx1.Columns(i).DataPropertyName = wTable.Columns(i).ColumnName
                DgvEx1.Columns(i).DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11)
            Next
            DgvEx1.DataSource = wTable
        End Using
    End Sub


    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        wFlg選択 = False
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        wFlg選択 = True
        Me.Close()
    End Sub

    Private Sub DgvEx1_DoubleClick(sender As Object, e As System.EventArgs) Handles DgvEx1.DoubleClick
        'データがない
        If DgvEx1.Rows.Count = 0 Then Exit Sub
        'まだ選択してない
        If DgvEx1.CurrentCell Is Nothing Then Exit Sub
        ' Reuses the OK path; the event argument is unused there.
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub DgvEx1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DgvEx1.KeyDown
        ' Enter is ignored when the grid is empty or no row is current.
        If e.KeyCode = Keys.Enter AndAlso DgvEx1.Rows.Count > 0 AndAlso DgvEx1.CurrentRow IsNot Nothing Then Button1_Click(Me, Nothing)
    End Sub
End Class
