''' <summary>
''' Shows a DataTable handed in through pDt in a read-only style grid. pDt must be set before the
''' form loads, because the load handler binds the grid to it and closing the form is the only other
''' action.
''' </summary>
Public Class frmKaikeiM2
    Private wTableDo As DataTable

    Public Property pDt As DataTable
        Get
            Return wTableDo
        End Get
        Set(value As DataTable)
            wTableDo = value
        End Set
    End Property

    Private Sub frmKaikeiM2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Grid columns are matched to table columns by position, so the grid must already have at
        ' least as many columns as the table has.
        For i = 0 To wTableDo.Columns.Count - 1
            Me.DgvEx1.Columns(i).DataPropertyName = wTableDo.Columns(i).ColumnName
            Me.DgvEx1.Columns(i).DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11)
        Next i

        Me.DgvEx1.RowHeadersWidth = 30
        Me.DgvEx1.DataSource = wTableDo
        Me.DgvEx1.Columns(0).Visible = False

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
