' Switches the era and fiscal year kept in shared module values. On load it shows the current pair
' and fills the era list from the era master, newest first. On confirmation it checks the entered
' year, turns era plus year into a Western year, and carries the account-name master forward by
' the years gained before storing the new values.
Imports System.Data.OleDb

Public Class frmNendoChange
    Dim wTable和 As New DataTable

    Private Sub frmNendoChange_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PictureBox1.ImageLocation = Application.StartupPath & "\arrow258.png"
        lbl和暦.Text = mdl_gengo
        lbl年度.Text = mdl_nendo

        Using wOleDbCon As New OleDbConnection
            Dim wDB As clsDB
            wOleDbCon.ConnectionString = mdl_conn
            wDB = New clsDB("select * from 元号マスタ order by NO desc")
            wDB.pConn = wOleDbCon
            wDB.read()
            ' The copy outlives the connection, so Button1 can look up an era's start year later.
            wTable和 = wDB.pTable.Copy
            For i As Integer = 0 To wDB.pTable.Rows.Count - 1
                cmb和暦.Items.Add(wDB.pTable.Rows(i).Item(1))
                If i = 0 Then
                    cmb和暦.SelectedIndex = 0
                End If
            Next
        End Using
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim wGENGO_START As Long
        ' OrElse stops at the first failed test, so CLng never sees non-numeric text.
        If IsNumeric(txt年度.Text) = False OrElse CLng(txt年度.Text) < 1 OrElse CLng(txt年度.Text) > 99 Then
            MessageBox.Show("１～９９までです。", "年度入力エラー")
            Exit Sub
        End If

        Dim wGASSAN_START As Long
        wGASSAN_START = mdl_西暦開始年

        ' With no matching row, wGENGO_START stays 0.
        For i As Integer = 0 To wTable和.Rows.Count - 1
            If wTable和.Rows(i)("元号") = cmb和暦.Text Then
                wGENGO_START = wTable和.Rows(i)("開始西暦年")
            End If
        Next
        Dim wNENDO As Integer
        wNENDO = 3
        Dim wSYS_MON As Long
        If mdl_startMonth = 1 Then
            wNENDO = 12
        Else
            wNENDO = mdl_startMonth - 1
        End If
        ' wNENDO is the fiscal year's last month (start month 4 gives 3). Up to that month, the
        ' current fiscal year began last calendar year, so March 2024 gives 2023; a year that
        ' starts in January is the calendar year.
        If mdl_startMonth <> 1 AndAlso Today.Month <= wNENDO Then
            wSYS_MON = Today.Year - 1
        Else
            wSYS_MON = Today.Year
        End If

        ' With start 2018 and year 7, the result is 2025; if wSYS_MON is 2023, the limit is 2024
        ' and the change is refused.
        If wGENGO_START + CDbl(txt年度.Text) > wSYS_MON + 1 Then
            MessageBox.Show("年度変更は、１年先までです。")
            Exit Sub
        End If

        If MessageBox.Show(cmb和暦.Text & " " & txt年度.Text & "年度に切り替えますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Current 2019 + 5 = 2024 and new 2025 give 1 year to carry forward; moving back
            ' carries nothing.
            If wGENGO_START + CDbl(txt年度.Text) - (wGASSAN_START + CDbl(lbl年度.Text)) > CDbl(0) Then
                Call sub会計名マスタ繰越(wGENGO_START + CDbl(txt年度.Text) - (wGASSAN_START + CDbl(lbl年度.Text)))
            End If
            mdl_gengo = cmb和暦.Text
            mdl_nendo = txt年度.Text
            mdl_西暦開始年 = wGENGO_START
            Me.Close()
        End If

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
