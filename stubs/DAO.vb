' DAO (Data Access Objects, a COM library of the Access database engine) の代替.
' Holds the members clsTblChg and clsSaiteki call, on the same SQLite files as the OleDb stand-in
' (stubs/OleDb.vb): the same path mapping and the same SQL rewriting.
Imports System.Data.OleDb

Namespace DAO

    Public Class DBEngine
        Public ReadOnly Workspaces As Workspace() = {New Workspace}

        ''' <summary>Writes a compacted copy of src to dst (VACUUM INTO); dst must not exist, as with Jet.</summary>
        Public Sub CompactDatabase(ByVal src As String, ByVal dst As String)
            Using db = New Workspace().OpenDatabase(src)
                db.Execute("vacuum into " & JetSql.Quote(JetSql.MapPath(dst)))
            End Using
        End Sub
    End Class

    Public Class Workspace
        Public Function OpenDatabase(ByVal path As String) As Database
            Return New Database(path)
        End Function
    End Class

    Public Class Database
        Implements IDisposable
        Private ReadOnly mConn As New OleDbConnection

        Friend Sub New(ByVal path As String)
            mConn.ConnectionString = "Data Source=""" & path & """;"
            mConn.Open()
        End Sub

        Public Sub Execute(ByVal sql As String)
            Using c As New OleDbCommand(sql, mConn)
                c.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>SQLite reads the schema afresh on each statement, so Fields.Refresh has nothing to do.</summary>
        Public ReadOnly Property TableDefs(ByVal name As String) As TableDef
            Get
                Return New TableDef
            End Get
        End Property

        Public Sub Close() Implements IDisposable.Dispose
            mConn.Close()
        End Sub
    End Class

    Public Class TableDef
        Public ReadOnly Fields As New Fields
    End Class

    Public Class Fields
        Public Sub Refresh()
        End Sub
    End Class

End Namespace
