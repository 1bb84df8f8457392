' Runs a caller-supplied query, shows its rows in a grid and returns two values from the chosen
' row. PPsql must be set before Load. The query must yield at least four columns, because Load
' sizes columns 0 to 3 and the selection copies columns 2 and 3, by position, into PPKakka and
' PPKakka2.
Imports System.Data.OleDb

Public Class frmSelectKinyu
    Inherits System.Windows.Forms.Form


    Private Cdb As clsDB
    Private Strsql As String
    Private StrKekka As String
    Private StrKekka2 As String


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

    Public Property PPKakka2() As String
        Get
            Return StrKekka2
        End Get
        Set(ByVal value As String)
            StrKekka2 = value
        End Set
    End Property

    Private Sub frmSelectvb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Using Cn As New OleDbConnection
            Cn.ConnectionString = mdl_conn
            Cn.Open()
            ' The SQL is used exactly as it was set through PPsql.
            Cdb = New clsDB(Strsql)

            Cdb.pConn = Cn

            Cdb.read()

            Me.DgSele.DataSource = Cdb.pTable
            Me.DgSele.Columns(0).Width = 50
            Me.DgSele.Columns(1).Width = 150
            Me.DgSele.Columns(2).Width = 70
            Me.DgSele.Columns(3).Width = 70

        End Using

    End Sub
    Private Sub DgSele_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgSele.DoubleClick

        StrKekka = ""
        ' Without a current row StrKekka is emptied, but StrKekka2 keeps its earlier value and the
        ' form stays open.
        If DgSele.CurrentRow Is Nothing Then
            Exit Sub
        End If

        If DgSele.CurrentRow.Index > -1 Then

            ' Positions, not names, pick the results, so reordering the query's columns changes
            ' what is returned.
            StrKekka = DgSele.CurrentRow.Cells(2).Value.ToString
            StrKekka2 = DgSele.CurrentRow.Cells(3).Value.ToString

        Else
            StrKekka = ""
            StrKekka2 = ""
        End If

        Me.Dispose()


    End Sub

    Private Sub BtnSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSel.Click
        ' BtnSel runs the same selection as a double-click on the grid.
        Call DgSele_DoubleClick(Me, Nothing)
        Me.Dispose()
    End Sub

    Private Sub BtnEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEnd.Click
        Me.Dispose()
    End Sub
End Class
