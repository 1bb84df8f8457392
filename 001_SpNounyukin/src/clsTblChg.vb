' Upgrades the 納入金管理DATA2.mdb file in the AccdbPath folder. It reads tables through an OleDb
' connection built from mdl_conn and clsDB, and changes the schema with DAO. TblChg adds any of
' four INTEGER columns that the 基本情報 table lacks. CreateTable builds the ユーザー table with one
' starting row when reading it throws.
Imports System.Data.OleDb


Public Class clsTblChg


    Public Sub TblChg()
        Dim db_Eng As New DAO.DBEngine
        Dim db_Wsp As DAO.Workspace = db_Eng.Workspaces(0)
        Dim db As DAO.Database
        Dim sql As String = ""
        Dim db2 As clsDB

        Dim flgKojuen As Boolean = False
        Dim flgPTA As Boolean = False
        Dim flgChosei As Boolean = False
        Dim flgSeitoHyoji As Boolean = False

        ' The DAO database stays open through the OleDb read below and is used only after the
        ' Using block has closed that connection.
        db = db_Wsp.OpenDatabase(AccdbPath & "\納入金管理DATA2.mdb")

        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()

            sql = "select * from 基本情報"
            db2 = New clsDB(sql)
            db2.pConn = cn
            db2.read()

            ' Names are compared exactly, column by column. Each flag is set independently, so any
            ' mix of the four columns may already be present.
            For i As Integer = 0 To db2.pTable.Columns.Count - 1
                If db2.pTable.Columns.Item(i).ColumnName = "口座集計" Then
                    flgKojuen = True
                End If

                If db2.pTable.Columns.Item(i).ColumnName = "集金PTA" Then
                    flgPTA = True
                End If

                If db2.pTable.Columns.Item(i).ColumnName = "調整月" Then
                    flgChosei = True
                End If

                If db2.pTable.Columns.Item(i).ColumnName = "生徒表示" Then
                    flgSeitoHyoji = True
                End If
            Next

        End Using

        ' Each missing column is added in its own ALTER TABLE. Fields.Refresh then updates DAO's
        ' cached field list for 基本情報 after the change.
        If flgKojuen = False Then
            sql = "Alter Table 基本情報 Add Column 口座集計 INTEGER"
            db.Execute(sql)
            db.TableDefs("基本情報").Fields.Refresh()
        End If

        If flgPTA = False Then
            sql = "Alter Table 基本情報 Add Column 集金PTA INTEGER"
            db.Execute(sql)
            db.TableDefs("基本情報").Fields.Refresh()
        End If

        If flgChosei = False Then
            sql = "Alter Table 基本情報 Add Column 調整月 INTEGER"
            db.Execute(sql)
            db.TableDefs("基本情報").Fields.Refresh()
        End If

        If flgSeitoHyoji = False Then
            sql = "Alter Table 基本情報 Add Column 生徒表示 INTEGER"
            db.Execute(sql)
            db.TableDefs("基本情報").Fields.Refresh()
        End If

        db.Close()

    End Sub

    Public Sub CreateTable()
        Dim db_Eng As New DAO.DBEngine
        Dim db_Wsp As DAO.Workspace = db_Eng.Workspaces(0)
        Dim db As DAO.Database
        Dim sql As String = ""

        db = db_Wsp.OpenDatabase(AccdbPath & "\納入金管理DATA2.mdb")

        Using cn As New OleDbConnection
            cn.ConnectionString = mdl_conn
            cn.Open()

            Try
                sql = "select * from ユーザー"
                Dim db2 As New clsDB(sql)
                db2.pConn = cn
                db2.read()

            Catch ex As Exception
                db.Execute("CREATE TABLE ユーザー (ユーザー名 VARCHAR PRIMARY KEY, パスワード VARCHAR);")
                db.Execute("insert into ユーザー values ('admin','pass');")
            End Try
            cn.Close()
        End Using

        db.Close()

    End Sub


End Class
