' A form for registering a new student in 生徒台帳 for the year shown on the form. Button5 checks the
' grade and name, then opens an OLE DB connection and reads the highest SSEQ through clsDB. It
' then loads that year's rows and rejects the entry if grade, class and number are already taken.
' After the user confirms, it appends the new row and passes the table back to clsDB.update.
' Button4 closes the form without saving.
Option Explicit On

Imports System.Data.OleDb


Public Class frmSeitoAdd
    Private Cdb As clsDB
    Private Strsql As String
    Private DtSeito As New DataTable
    Private DvSeito As New DataView
    Private IntNendo As Integer


    ''' <summary>
    ''' プロパティ(年度)
    ''' </summary>
    Public Property PpNendo() As Integer
        Get
            Return IntNendo
        End Get
        Set(ByVal value As Integer)
            IntNendo = value
        End Set
    End Property


    Private Sub frmSeito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This label supplies both the year filter for the duplicate check and the 年度 value
        ' written into the new row.
        LblNendo.Text = mdl_西暦年度.ToString
        Try
            sub生徒Ｄパス()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try
    End Sub
    Private Sub sub生徒Ｄパス()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Disposing the form discards any unsaved input.
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try

            ' Grade and name must be present, but class and number are optional: a non-numeric
            ' class such as "A" is rewritten as "0" and stored as 0.
            If Not IsNumeric(Txt学年.Text.Trim) Then
                MessageBox.Show("学年が正しくありません。", "エラー")
                Exit Sub
            End If
            If String.IsNullOrEmpty(Txt児童名.Text.Trim) Then
                MessageBox.Show("児童名が正しくありません。", "エラー")
                Exit Sub
            End If
            If Not IsNumeric(Txtクラス.Text.Trim) Then Txtクラス.Text = "0"
            If Not IsNumeric(Txt番号.Text.Trim) Then Txt番号.Text = "0"
            Dim Dec学年 As Decimal = CDec(Txt学年.Text.Trim)
            Dim Decクラス As Decimal = CDec(Txtクラス.Text.Trim)
            Dim Dec番号 As Decimal = CDec(Txt番号.Text.Trim)

            Using Oledconn As New OleDbConnection
                Oledconn.ConnectionString = mdl_conn
                Oledconn.Open()
                ' The new key is the table-wide maximum plus one. For example, if the maximum SSEQ
                ' is 41 the new row gets 42, and an empty table yields 1.
                Strsql = "select max(SSEQ) as MaxS from 生徒台帳"
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Oledconn
                Cdb.read()
                Dim mySSEQ As Decimal
                If IsDBNull(Cdb.pTable.Rows(0).Item("MaxS")) Then
                    mySSEQ = 1   '空の場合
                Else
                    mySSEQ = Cdb.pTable.Rows(0).Item("MaxS") + 1
                End If
                ' Only the current year's rows are loaded, so the same grade, class and number may
                ' still exist in other years.
                Strsql = "select SSEQ,年度,学年,クラス,番号,児童名,長子区分,長子SSEQ from 生徒台帳 where 年度=" + LblNendo.Text.Trim
                Cdb = New clsDB(Strsql)
                Cdb.pConn = Oledconn
                Cdb.read()
                DtSeito = Cdb.pTable.Copy
                DvSeito = New DataView(DtSeito)
                Dim StrF As String = "学年=" + Dec学年.ToString(System.Globalization.CultureInfo.InvariantCulture) + " and クラス=" + Decクラス.ToString(System.Globalization.CultureInfo.InvariantCulture) + "and 番号=" + Dec番号.ToString(System.Globalization.CultureInfo.InvariantCulture)
                DvSeito.RowFilter = StrF
                If DvSeito.Count > 0 Then
                    MessageBox.Show("同じ年・クラス・番号の児童がいますので登録できません。")
                    Exit Sub
                End If
                '更新するか確認メッセージを表示する
                If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                'フィルターを解除して
                '新しい行を追加する
                DvSeito.RowFilter = ""
                'Max番号取得
                DvSeito.Sort = "SSEQ desc"

                Dim DR As DataRow = DtSeito.NewRow
                DR.Item("SSEQ") = mySSEQ
                DR.Item("年度") = LblNendo.Text.Trim
                DR.Item("学年") = Dec学年
                DR.Item("クラス") = Decクラス
                DR.Item("番号") = Dec番号
                DR.Item("児童名") = Txt児童名.Text.Trim
                ' A new student is recorded as eldest child, with 長子SSEQ pointing to its own SSEQ.
                DR.Item("長子区分") = 1
                DR.Item("長子SSEQ") = mySSEQ
                DtSeito.Rows.Add(DR)
                ' DataTable.Copy keeps row states, so clsDB receives the loaded rows unchanged
                ' plus the new row marked as Added.
                Cdb.pTable = DtSeito.Copy
                Cdb.update()
                MessageBox.Show("データ更新が終了しました。")

            End Using


        Catch ex As Exception
            MessageBox.Show(ex.Message, "更新エラー")
        End Try
    End Sub

    Private Sub DDgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
End Class
