' Builds next school year's student register from the current year's by moving each student up one
' grade and leaving out those already in the top grade. The Load handler reads the top grade from
' the basic-info table into IntMaxGaku and fills the explanatory label, and the run button asks
' for two confirmations before calling subGakunenUP. That routine deletes any next-year rows,
' continues SSEQ numbering from the register's current maximum, and adds the promoted rows to the
' clsDB table, which update then writes back. If Load finds no basic-info row, IntMaxGaku stays 0
' and students with positive grades are not carried over.
Option Explicit On
Imports System.Data.OleDb

Public Class frmGakunenUp
    Dim IntNendo As Integer

    Dim Cdb As clsDB
    Dim strSql As String
    Dim DtSeito As DataTable = New DataTable
    Dim IntMaxGaku As Integer
    Property PpNendo() As Integer
        Get
            Return IntNendo
        End Get
        Set(ByVal Value As Integer)
            Me.IntNendo = Value
        End Set
    End Property

    Private Sub BtnJikko_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJikko.Click
        If MessageBox.Show("学年更新処理を実行します。よろしいですか？。", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If MessageBox.Show("実行しますか？。", "再確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                subGakunenUP()
            Else
            End If
        End If
    End Sub
    Private Sub subGakunenUP()
        Try


            ''処理年度の翌年度の生徒台帳が作成されている場合は再作成確認
            Using Conn As New OleDbConnection
                Using Cmd As New OleDbCommand
                    Conn.ConnectionString = mdl_conn
                    Conn.Open()
                    strSql = "select * from 生徒台帳 where 年度=" & CStr(mdl_西暦年度 + 1)
                    Cdb = New clsDB(strSql)
                    Cdb.pConn = Conn
                    Cdb.read()
                    If Cdb.pTable.Rows.Count > 0 Then
                        ' Choosing Yes falls through to the delete below, and choosing No ends the
                        ' routine before anything is changed.
                        If MessageBox.Show("作成する年度の生徒台帳は作成されています。" & vbCrLf & "削除して処理を続行しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Else
                            MessageBox.Show("処理を中止しました", "中止")
                            Exit Sub
                        End If

                    End If
                    ' This delete runs whether or not rows were found, so running the routine
                    ' again replaces next year's register instead of adding a second copy.
                    strSql = "delete from 生徒台帳 where 年度=" & CStr(mdl_西暦年度 + 1)
                    Cmd.Connection = Conn
                    Cmd.CommandText = strSql
                    Cmd.ExecuteNonQuery()

                    ''台帳最終SSEQの取得
                    strSql = "select max(SSEQ) as Mn from 生徒台帳"
                    Cdb = New clsDB(strSql)
                    Cdb.pConn = Conn
                    Cdb.read()
                    ' MAX returns null on an empty register, so in that case numbering starts at
                    ' 1.
                    Dim decSSeq As Decimal = 0
                    If IsDBNull(Cdb.pTable.Rows(0).Item("Mn")) = False Then
                        decSSeq = CType(Cdb.pTable.Rows(0).Item("Mn"), Decimal)
                    Else
                        decSSeq = 0
                    End If
                    ''処理対象の生徒台帳の読み込み
                    strSql = "select * from 生徒台帳 where 年度=" & CStr(mdl_西暦年度)
                    ' The sort order fixes the order in which new SSEQ values are handed out. For
                    ' example, with a current maximum of 500, the first promoted row gets 501.
                    strSql += " order by 学年 desc,クラス,番号"
                    Cdb = New clsDB(strSql)
                    Cdb.pConn = Conn
                    Cdb.read()
                    ' Copy keeps the rows that were read. Clear followed by AcceptChanges leaves
                    ' Cdb.pTable with the same columns, and the only pending rows are the ones
                    ' added below.
                    Me.DtSeito = Cdb.pTable.Copy()
                    Cdb.pTable.Clear()
                    Cdb.pTable.AcceptChanges()
                    Dim decTemp As Decimal = decSSeq
                    Dim i As Integer
                    Dim TmpNendo As Integer
                    Dim TmpGaku As Integer


                    For i = 0 To DtSeito.Rows.Count - 1
                        ' A row is skipped when its year or grade does not parse as an integer.
                        If Integer.TryParse(DtSeito.Rows(i).Item("年度").ToString, TmpNendo) AndAlso _
                           Integer.TryParse(DtSeito.Rows(i).Item("学年").ToString, TmpGaku) Then
                            ' With a top grade of 3, a grade-2 row becomes grade 3 and grade-3
                            ' rows are dropped.
                            If TmpGaku < IntMaxGaku Then    ''最高学年の者は台帳からはずす
                                Dim rwI As DataRow
                                rwI = Cdb.pTable.NewRow()
                                decTemp = decTemp + 1
                                DtSeito.Rows(i).Item("SSEQ") = decTemp
                                DtSeito.Rows(i).Item("年度") = mdl_西暦年度 + 1
                                DtSeito.Rows(i).Item("学年") = CInt(DtSeito.Rows(i).Item("学年")) + 1
                                Dim j As Integer
                                ' Copying by index works because DtSeito is a copy of Cdb.pTable,
                                ' so both have the same column order.
                                For j = 0 To DtSeito.Columns.Count - 1
                                    rwI.Item(j) = DtSeito.Rows(i).Item(j)
                                Next

                                Cdb.pTable.Rows.Add(rwI)
                            End If
                        End If
                    Next
                    If Cdb.pTable.Rows.Count > 0 Then
                        Cdb.update()
                    End If
                End Using

            End Using

            MessageBox.Show("処理が終了しました。", "終了")
        Catch ex As Exception
            ' Any error is shown as a message. A delete that has already run is not undone.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BtnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnd.Click
        Me.Dispose()
    End Sub

    Private Sub frmGakunenUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Tells the user that the target is always the processing year plus one.
        Me.Label1.Text = "処理年度は" & CStr(mdl_西暦年度) & "年度ですので、" & CStr(mdl_西暦年度 + 1) & "年度の生徒台帳を学年を更新し新規作成します。"
        Using Conn As New OleDbConnection
            Conn.ConnectionString = mdl_conn
            Conn.Open()
            '基本情報より最高学年を得る
            strSql = "select 最高学年 from 基本情報 where KSEQ=1"
            Cdb = New clsDB(strSql)
            Cdb.pConn = Conn
            Cdb.read()
            If Cdb.pTable.Rows.Count > 0 Then
                IntMaxGaku = CInt(Cdb.pTable.Rows(0).Item("最高学年"))
            End If

            strSql = "select max(年度) from 生徒台帳"
            Cdb = New clsDB(strSql)
            Cdb.pConn = Conn
            Cdb.read()

        End Using

    End Sub
End Class
