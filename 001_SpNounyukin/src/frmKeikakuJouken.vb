' A dialog that collects search conditions (grade, class and an expense item code) and hands them
' back through its properties. On load, it reads the 費目 rows for mdl_西暦年度 with 学年=99 into a
' DataView and lists their names in CmbHimoku. Picking a name filters that view to show the
' matching code in LblCode. Button1 validates the text boxes, copies the values into the fields
' and sets FlgExe. Callers should read PpJikko before using the other properties.
Imports System.Data.OleDb
Public Class frmKeikakuJouken
    Private IntGakunen As Integer = 0
    Private IntKumi As Integer = 0
    Private IntHimokuCD As Integer = 0
    Private DvHim As DataView
    Private FlgExe As Boolean = False

    Property PpJikko() As Boolean
        Get
            Return FlgExe
        End Get
        Set(ByVal value As Boolean)
            FlgExe = value
        End Set
    End Property

    Property PpHimokuCD() As Integer
        Get
            Return IntHimokuCD
        End Get
        Set(ByVal value As Integer)
            IntHimokuCD = value
        End Set
    End Property

    Property PpGakunen() As Integer
        Get
            Return IntGakunen
        End Get
        Set(ByVal value As Integer)
            IntGakunen = value
        End Set
    End Property

    Property PpKumi() As Integer
        Get
            Return IntKumi
        End Get
        Set(ByVal value As Integer)
            IntKumi = value
        End Set
    End Property

    Private Sub frmKeikakuJouken_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset first, so closing the form any way other than Button1 leaves PpJikko False.
        FlgExe = False
        ''費目名をセット
        Using cn As OleDbConnection = New OleDbConnection
            Dim cDB As clsDB
            Dim sSql As String

            cn.ConnectionString = mdl_conn
            cn.Open()
            sSql = "select 年度,学年,費目CD,費目名"
            sSql &= " from 費目 where 年度=" & mdl_西暦年度.ToString
            sSql &= " and 学年=99"
            sSql &= " order by 学年,費目CD"
            cDB = New clsDB(sSql)
            cDB.pConn = cn
            cDB.read()
            DvHim = New DataView(cDB.pTable)

            ' The blank first entry shifts positions, so combo item i+1 corresponds to table row
            ' i.
            CmbHimoku.Items.Add("")
            For i As Integer = 0 To cDB.pTable.Rows.Count - 1
                CmbHimoku.Items.Add(cDB.pTable(i).Item("費目名").ToString)
            Next
        End Using

    End Sub

    Private Sub CmbHimoku_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbHimoku.SelectedIndexChanged
        ' Doubling quotes keeps the filter literal valid; a name A'B gives 費目名='A''B'.
        DvHim.RowFilter = "費目名='" & CmbHimoku.Text.Replace("'", "''") & "'"
        ' The view has no Sort, so if names repeat, the code comes from the first row in query
        ' order (学年,費目CD).
        If DvHim.Count > 0 Then
            LblCode.Text = DvHim(0).Item("費目CD").ToString
        Else
            LblCode.Text = "0"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Checking IsNumeric before CInt shows a message instead of throwing; a blank box means 0.
        If TxtGakunen.Text.Trim <> "" AndAlso Not IsNumeric(TxtGakunen.Text) Then
            MessageBox.Show("学年は数値を入力してください")
            Exit Sub
        End If
        If TxtGakunen.Text.Trim = "" Then
            IntGakunen = 0
        Else
            IntGakunen = CInt(TxtGakunen.Text)
        End If

        If TxtKumi.Text.Trim <> "" AndAlso Not IsNumeric(TxtKumi.Text) Then
            MessageBox.Show("クラスは数値を入力してください")
            Exit Sub
        End If
        If TxtKumi.Text.Trim = "" Then
            IntKumi = 0
        Else
            IntKumi = CInt(TxtKumi.Text)
        End If

        ' The code is taken from the label the combo handler set, not from the combo text.
        IntHimokuCD = CInt(LblCode.Text)

        ' Set only after every check passes.
        FlgExe = True

        Me.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Cancel leaves the flag False so the caller ignores the other properties.
        FlgExe = False
        Me.Dispose()
    End Sub
End Class
