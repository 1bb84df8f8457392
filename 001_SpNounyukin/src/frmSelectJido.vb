' Shows the pupil register for one school year in a grid and returns the picked pupil through
' properties. The caller sets PPNendo before the form loads, then reads PPKakka (the SSEQ key),
' PPKakkaName and PPKakka年ク番 after it closes. A double-click or BtnSel fills those results, while
' BtnEnd closes the form and leaves them as they were.
Imports System.Data.OleDb

Public Class frmSelectJido
    Inherits System.Windows.Forms.Form


    Private Cdb As clsDB
    Private Strsql As String
    Private StrKekka As String
    Private StrKekka年ク番 As String
    Private StrKekkaName As String
    Private IntNendo As Int32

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

    Public Property PPKakka年ク番() As String
        Get
            Return StrKekka年ク番
        End Get
        Set(ByVal value As String)
            StrKekka年ク番 = value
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

    Public Property PPNendo() As Int32
        Get
            Return IntNendo
        End Get
        Set(ByVal value As Int32)
            IntNendo = value
        End Set
    End Property

    Private Sub frmSelectvb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Using Cn As New OleDbConnection
            Cn.ConnectionString = mdl_conn
            Cn.Open()
            ' The year is concatenated into the SQL, so PPNendo must be set before Load runs; rows
            ' come back sorted by grade, class and number.
            Cdb = New clsDB("select 学年,クラス,番号,児童名,SSEQ from 生徒台帳 where 年度=" + IntNendo.ToString + " order by 学年,クラス,番号")

            Cdb.pConn = Cn

            Cdb.read()

            Me.DgSele.DataSource = Cdb.pTable
            Me.DgSele.Columns(0).Width = 50
            Me.DgSele.Columns(1).Width = 50
            Me.DgSele.Columns(2).Width = 50
            Me.DgSele.Columns(3).Width = 150
            ' SSEQ stays in the bound table so DoubleClick can read it by column name, but it is
            ' hidden from the user.
            Me.DgSele.Columns(4).Visible = False


        End Using

    End Sub
    Private Sub DgSele_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgSele.DoubleClick

        StrKekka = ""
        ' With no current row only StrKekka is cleared; the name and grade-class-number keep their
        ' earlier values and the form stays open.
        If DgSele.CurrentRow Is Nothing Then
            Exit Sub
        End If

        If DgSele.CurrentRow.Index > -1 Then
            StrKekka = DgSele.CurrentRow.Cells("SSEQ").Value.ToString
            StrKekkaName = DgSele.CurrentRow.Cells("児童名").Value.ToString
            ' Joins the three cells with hyphens, so grade 3, class 2, number 15 gives "3-2-15".
            StrKekka年ク番 = DgSele.CurrentRow.Cells("学年").Value.ToString + "-" + DgSele.CurrentRow.Cells("クラス").Value.ToString + "-" + DgSele.CurrentRow.Cells("番号").Value.ToString
        Else
            StrKekka = ""
            StrKekkaName = ""
            StrKekka年ク番 = ""
        End If

        ' Disposing the form here ends the selection; the results stay in the fields for the
        ' caller to read.
        Me.Dispose()


    End Sub

    Private Sub BtnSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSel.Click
        Call DgSele_DoubleClick(Me, Nothing)
        Me.Dispose()
    End Sub

    Private Sub BtnEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEnd.Click
        Me.Dispose()
    End Sub
End Class
