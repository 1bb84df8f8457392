' Lists every payment pattern with its six payment-month columns and returns the chosen pattern
' code as an integer. After the form closes the caller checks PPCancel, which BtnEnd sets to true,
' and otherwise reads PPKakka. A double-click or BtnSel sets PPKakka.
Imports System.Data.OleDb

Public Class frmSelectPatn
    Inherits System.Windows.Forms.Form


    Private Cdb As clsDB
    Private Strsql As String
    Private IntKekka As Int32
    ''' <summary>
    ''' Starts False and is set to True within this form only by BtnEnd, so it tells a cancel apart
    ''' from a selection.
    ''' </summary>
    Private FlgCancel As Boolean = False

    Public Property PPsql() As String
        Get
            Return Strsql
        End Get
        Set(ByVal value As String)
            Strsql = value
        End Set
    End Property

    Public Property PPKakka() As Int32
        Get
            Return IntKekka
        End Get
        Set(ByVal value As Int32)
            IntKekka = value
        End Set
    End Property

    Public Property PPCancel() As Boolean
        Get
            Return FlgCancel
        End Get
        Set(ByVal value As Boolean)
            FlgCancel = value
        End Set
    End Property

    Private Sub frmSelectvb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Using Cn As New OleDbConnection
            Cn.ConnectionString = mdl_conn
            Cn.Open()
            Cdb = New clsDB("select パターンCD,パターン名,納入月1,納入月2,納入月3,納入月4,納入月5,納入月6 from 納入パターン order by パターンCD")

            Cdb.pConn = Cn

            Cdb.read()

            ' Column 0 holds the code, column 1 the name and columns 2 to 7 the six payment
            ' months, sized in that order.
            Me.DgSele.DataSource = Cdb.pTable
            Me.DgSele.Columns(0).Width = 70
            Me.DgSele.Columns(1).Width = 150
            Me.DgSele.Columns(2).Width = 80
            Me.DgSele.Columns(3).Width = 80
            Me.DgSele.Columns(4).Width = 80
            Me.DgSele.Columns(5).Width = 80
            Me.DgSele.Columns(6).Width = 80
            Me.DgSele.Columns(7).Width = 80

        End Using

    End Sub
    Private Sub DgSele_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgSele.DoubleClick
        ' 0 is the result whenever no row yields a code, so a caller can treat 0 as nothing
        ' chosen.
        IntKekka = 0
        If DgSele.CurrentRow Is Nothing Then
            Exit Sub
        End If

        If DgSele.CurrentRow.Index > -1 Then
            ' The cell value is assigned straight to an Int32, relying on implicit conversion of
            ' the パターンCD column.
            IntKekka = DgSele.CurrentRow.Cells("パターンCD").Value
        Else
            IntKekka = 0
        End If

        Me.Dispose()


    End Sub

    Private Sub BtnSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSel.Click
        Call DgSele_DoubleClick(Me, Nothing)
        Me.Dispose()
    End Sub

    Private Sub BtnEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEnd.Click
        FlgCancel = True
        Me.Dispose()
    End Sub

End Class
