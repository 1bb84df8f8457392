' A selection dialog that runs the SQL in PPsql when it loads and shows the rows in a grid. A
' double-click or the select button stores the current row's first two cells in PPKakka and
' PPKakkaName and disposes the form. The caller sets PPsql before showing the form and reads the
' two properties afterwards.
Option Explicit On
Imports System.Data.OleDb
Public Class frmSelectvb
    Private Cdb As clsDB
    Private Strsql As String
    Private StrKekka As String
    Private StrKekkaName As String
    Public Property PPsql() As String
        Get
            Return Strsql
        End Get
        Set(ByVal value As String)
            Strsql = value
        End Set
    End Property
    Public Property PPKakka() As String
        Get
            Return StrKekka
        End Get
        Set(ByVal value As String)
            StrKekka = value
        End Set
    End Property
    Public Property PPKakkaName() As String
        Get
            Return StrKekkaName
        End Get
        Set(ByVal value As String)
            StrKekkaName = value
        End Set
    End Property
   
    Private Sub frmSelectvb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'DBオープン
        Using dbConn1 As OleDbConnection = New OleDbConnection
            dbConn1.ConnectionString = mdl_conn
            dbConn1.Open()
            Cdb = New clsDB(Strsql)
            Cdb.pConn = dbConn1
            Cdb.read()
            DgSele.DataSource = Cdb.pTable

            ' The query must return at least two columns, or Columns(1) throws.
            DgSele.Columns(0).Width = 50
            DgSele.Columns(1).Width = 150
        End Using

    End Sub

    Private Sub DgSele_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgSele.DoubleClick
        StrKekka = ""
        If DgSele.CurrentRow Is Nothing Then Exit Sub
        If DgSele.CurrentRow.Index > -1 Then
            ' A NULL cell value in either column makes ToString throw here.
            StrKekka = DgSele.CurrentRow.Cells(0).Value.ToString
            StrKekkaName = DgSele.CurrentRow.Cells(1).Value.ToString
        Else
            StrKekka = ""
            StrKekkaName = ""
        End If
        Me.Dispose()
    End Sub

    Private Sub BtnSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSel.Click
        DgSele_DoubleClick(Me, Nothing)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Closing without selecting leaves PPKakka and PPKakkaName holding whatever they held before.
    ''' </summary>
    Private Sub BtnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnd.Click
        Me.Dispose()
    End Sub
End Class
