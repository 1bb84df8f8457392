' Access データベースエンジンの代替 (stand-in for the Jet 4.0 OLE DB provider behind System.Data.OleDb).
' Mono's own OleDb classes only throw NotImplementedException. These hold the members the programs
' call and hand the work to SQLite (Mono.Data.Sqlite): each .mdb file is an SQLite database, found
' from the connection string's Data Source (backslashes, and C:\a\b.mdb read as /a/b.mdb). The SQL is
' rewritten only where SQLite does not take it as Access does (see JetSql). Dates are stored as text
' 'yyyy-MM-dd HH:mm:ss', so parameters, #literals# and 'yyyy/MM/dd' texts compare equal.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Friend Inner As SqliteConnection
        Friend FilePath As String
        Friend Pending As OleDbTransaction
        Private mConnStr As String = ""

        Public Sub New()
        End Sub
        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return mConnStr
            End Get
            Set(ByVal value As String)
                mConnStr = If(value, "")
                ' Setting the string disposes the SQLite connection even while it is open, where
                ' OleDbConnection instead throws InvalidOperationException on an open connection.
                If Inner IsNot Nothing Then Inner.Dispose()
                Dim m = Regex.Match(mConnStr, "Data Source\s*=\s*(""[^""]*""|[^;]*)", RegexOptions.IgnoreCase)
                FilePath = JetSql.MapPath(m.Groups(1).Value.Trim(""""c, " "c))
                Inner = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = FilePath, .FailIfMissing = True}.ToString)
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        ''' <summary>Like Jet, a missing file is an error (no empty database is made).</summary>
        Public Sub Open()
            ' A missing file throws FileNotFoundException here, where the Jet provider reports it
            ' as an OleDbException.
            If Not IO.File.Exists(FilePath) Then Throw New IO.FileNotFoundException("ファイル '" & FilePath & "' が見つかりません。", FilePath)
            Inner.Open()
        End Sub

        Public Sub Close()
            Pending = Nothing
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Pending = New OleDbTransaction With {.Conn = Me, .Inner = Inner.BeginTransaction()}
            Return Pending
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Inner IsNot Nothing Then Inner.Dispose()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        ''' <summary>Columns only: restrictions(2) names the table; gives TABLE_NAME and COLUMN_NAME.</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            ' The schema Guid is ignored and only restrictions(2) is read, so every call lists
            ' columns of one table, and in just these two columns, where the real schema table
            ' also carries TABLE_CATALOG, ORDINAL_POSITION, DATA_TYPE and more.
            Dim t As New DataTable
            t.Columns.Add("TABLE_NAME")
            t.Columns.Add("COLUMN_NAME")
            Using c As New SqliteCommand("pragma table_info(" & JetSql.Quote(restrictions(2).ToString) & ")", Inner), r = c.ExecuteReader()
                While r.Read()
                    t.Rows.Add(restrictions(2), r("name"))
                End While
            End Using
            Return t
        End Function
    End Class

    ''' <summary>While it is pending, as with OLE DB, a command on its connection must name it.</summary>
    Public Class OleDbTransaction
        Implements IDisposable
        Friend Conn As OleDbConnection
        Friend Inner As SqliteTransaction

        Public Sub Commit()
            Inner.Commit()
            Conn.Pending = Nothing
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
            Conn.Pending = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Conn.Pending Is Me Then Rollback()
        End Sub
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Columns As New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbParameter
        ''' <summary>
        ''' Only a name and a value: unlike the real OleDbParameter there is no OleDbType, Size or
        ''' Direction.
        ''' </summary>
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub
        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            Me.Transaction = transaction
        End Sub

        ''' <summary>The SQLite command: rewritten text, the ? parameters bound by position as @p1, @p2...</summary>
        Friend Function ToSqlite() As SqliteCommand
            If Connection IsNot Nothing AndAlso Connection.Pending IsNot Transaction Then
                Throw New InvalidOperationException("接続が保留中のトランザクションにあるときは、コマンドにトランザクションが必要です。")
            End If
            Dim n As Integer
            Dim c As New SqliteCommand(JetSql.Rewrite(CommandText, n), If(Connection Is Nothing, Nothing, Connection.Inner))
            For i = 0 To n - 1
                c.Parameters.Add(New SqliteParameter("@p" & (i + 1), JetSql.ToDb(If(i < Parameters.Count, Parameters(i).Value, Nothing))))
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c = ToSqlite()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using c = ToSqlite()
                Return c.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Unlike the real reader, this one does not implement IDisposable, so it cannot go in a Using
    ''' block, and it offers only HasRows, Item by name, Read and Close.
    ''' </summary>
    Public Class OleDbDataReader
        Private ReadOnly mReader As SqliteDataReader
        Friend Sub New(ByVal reader As SqliteDataReader)
            mReader = reader
        End Sub
        Public ReadOnly Property HasRows As Boolean
            Get
                Return mReader.HasRows
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mReader(JetSql.Narrow(name))
            End Get
        End Property
        Public Function Read() As Boolean
            Return mReader.Read()
        End Function
        Public Sub Close()
            mReader.Close()
        End Sub
    End Class

    ''' <summary>Fill, FillSchema and Update run on a SqliteDataAdapter over the rewritten select.</summary>
    Public Class OleDbDataAdapter
        Implements IDisposable
        Friend ReadOnly Inner As New SqliteDataAdapter
        Private ReadOnly mSelect As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            mSelect = selectCommand
        End Sub

        Friend Sub PrepareSelect()
            Inner.SelectCommand = mSelect.ToSqlite()
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            PrepareSelect()
            Fill = Inner.Fill(dataTable)
            JetSql.Respell(dataTable, mSelect.CommandText)
        End Function

        Public Function FillSchema(ByVal dataTable As DataTable, ByVal schemaType As SchemaType) As DataTable
            PrepareSelect()
            FillSchema = Inner.FillSchema(dataTable, schemaType)
            JetSql.Respell(dataTable, mSelect.CommandText)
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return Inner.Update(dataTable)
        End Function

        ''' <summary>
        ''' These three take and give SqliteCommand here, not OleDbCommand as on the real adapter.
        ''' </summary>
        Public Property InsertCommand As SqliteCommand
            Get
                Return Inner.InsertCommand
            End Get
            Set(ByVal value As SqliteCommand)
                Inner.InsertCommand = value
            End Set
        End Property
        Public Property UpdateCommand As SqliteCommand
            Get
                Return Inner.UpdateCommand
            End Get
            Set(ByVal value As SqliteCommand)
                Inner.UpdateCommand = value
            End Set
        End Property
        Public Property DeleteCommand As SqliteCommand
            Get
                Return Inner.DeleteCommand
            End Get
            Set(ByVal value As SqliteCommand)
                Inner.DeleteCommand = value
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable
        Private ReadOnly mBuilder As SqliteCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            adapter.PrepareSelect()
            mBuilder = New SqliteCommandBuilder(adapter.Inner)
            ' Added after the builder's own handler, so it sees the final values: dates go in the stored form.
            ' A row marked modified with no value changed gets no command from the builder and is skipped.
            AddHandler adapter.Inner.RowUpdating, Sub(s, e)
                                                      If e.Command Is Nothing Then Exit Sub
                                                      For Each p As SqliteParameter In e.Command.Parameters
                                                          If TypeOf p.Value Is Date OrElse TypeOf p.Value Is String Then p.DbType = DbType.String : p.Value = JetSql.ToDb(p.Value)
                                                      Next
                                                  End Sub
        End Sub

        Public Function GetInsertCommand() As SqliteCommand
            Return mBuilder.GetInsertCommand()
        End Function
        Public Function GetUpdateCommand() As SqliteCommand
            Return mBuilder.GetUpdateCommand()
        End Function
        Public Function GetDeleteCommand() As SqliteCommand
            Return mBuilder.GetDeleteCommand()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            mBuilder.Dispose()
        End Sub
    End Class

    ''' <summary>Jet SQL to SQLite SQL, paths and values; shared with the DAO stand-in.</summary>
    Friend Module JetSql
        Private ReadOnly DateRe As New Regex("^\s*(\d{4})[/-](\d{1,2})[/-](\d{1,2})(\s+\d{1,2}:\d{2}(:\d{2})?)?\s*$")

        Sub New()
            For Each f In {GetType(JetYear), GetType(JetMonth), GetType(JetLeft)}
                SqliteFunction.RegisterFunction(f)
            Next
        End Sub

        ''' <summary>C:\a\b.mdb → /a/b.mdb; other backslashes → '/'; each part found regardless of case.</summary>
        Friend Function MapPath(ByVal path As String) As String
            path = Regex.Replace(path.Replace("\", "/"), "^[A-Za-z]:", "")
            Dim result = If(path.StartsWith("/"), "/", "")
            For Each part In path.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim exact = IO.Path.Combine(result, part)
                If Not IO.File.Exists(exact) AndAlso Not IO.Directory.Exists(exact) AndAlso IO.Directory.Exists(If(result = "", ".", result)) Then
                    Dim found = IO.Directory.GetFileSystemEntries(If(result = "", ".", result)).FirstOrDefault(Function(e) String.Equals(IO.Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase))
                    If found IsNot Nothing Then exact = IO.Path.Combine(result, IO.Path.GetFileName(found))
                End If
                result = exact
            Next
            Return result
        End Function

        ''' <summary>Full-width ASCII letters and digits → half-width (Jet matches names regardless of width).</summary>
        Friend Function Narrow(ByVal s As String) As String
            Dim sb As New StringBuilder(s)
            For i = 0 To sb.Length - 1
                If (sb(i) >= "０"c AndAlso sb(i) <= "９"c) OrElse (sb(i) >= "Ａ"c AndAlso sb(i) <= "Ｚ"c) OrElse (sb(i) >= "ａ"c AndAlso sb(i) <= "ｚ"c) Then sb(i) = ChrW(AscW(sb(i)) - &HFEE0)
            Next
            Return sb.ToString
        End Function

        ''' <summary>
        ''' Columns come back named as the SQL spells them (項１), not as narrowed (項1), as with Jet; a
        ''' DataTable finds either spelling, a DataGridView column only the given one.
        ''' </summary>
        Friend Sub Respell(ByVal table As DataTable, ByVal sql As String)
            For Each m As Match In Regex.Matches(sql, "\w+")
                Dim n = Narrow(m.Value)
                If n <> m.Value AndAlso table.Columns.Contains(n) Then table.Columns(n).ColumnName = m.Value
            Next
        End Sub

        Friend Function Quote(ByVal s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        ''' <summary>A date, or a text that reads as yyyy/MM/dd [HH:mm[:ss]], in the stored form; anything else unchanged.</summary>
        Friend Function ToDb(ByVal v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            If TypeOf v Is String AndAlso DateRe.IsMatch(CStr(v)) Then Return ToDb(Date.Parse(CStr(v).Replace("-", "/"), CultureInfo.InvariantCulture))
            Return v
        End Function

        ''' <summary>
        ''' Rewrites outside literals: ? → @p1..; #date# and date texts → the stored form; "text" → 'text';
        ''' full-width letters and digits in names → half-width; names that begin with a digit (4月) → [4月];
        ''' a number run into a keyword (2024and) → 2024 and; LEFT(x, n) → JET_LEFT(x, n) (SQLite has no
        ''' LEFT function and reads LEFT as the join word);
        ''' then delete * from, and delete N.* from T N join ... where ... (kept rows by rowid).
        ''' </summary>
        Friend Function Rewrite(ByVal sql As String, ByRef paramCount As Integer) As String
            Dim sb As New StringBuilder
            Dim i = 0
            paramCount = 0
            While i < sql.Length
                Dim ch = sql(i)
                Dim j = i + 1
                If ch = "'"c OrElse ch = """"c Then
                    While j < sql.Length AndAlso (sql(j) <> ch OrElse (j + 1 < sql.Length AndAlso sql(j + 1) = ch))
                        j += If(sql(j) = ch, 2, 1)
                    End While
                    sb.Append(Quote(CStr(ToDb(sql.Substring(i + 1, j - i - 1).Replace(ch & ch, ch)))))
                    j += 1
                ElseIf ch = "#"c Then
                    j = sql.IndexOf("#"c, i + 1)
                    sb.Append(Quote(CStr(ToDb(Date.Parse(sql.Substring(i + 1, j - i - 1), CultureInfo.InvariantCulture)))))
                    j += 1
                ElseIf ch = "["c Then
                    j = sql.IndexOf("]"c, i) + 1
                    sb.Append(Narrow(sql.Substring(i, j - i)))
                ElseIf ch = "?"c Then
                    paramCount += 1
                    sb.Append("@p" & paramCount)
                ElseIf Char.IsLetterOrDigit(ch) OrElse ch = "_"c Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim word = Narrow(sql.Substring(i, j - i))
                    If word.Equals("LEFT", StringComparison.OrdinalIgnoreCase) AndAlso sql.Substring(j).TrimStart().StartsWith("(") Then word = "JET_LEFT"
                    If Char.IsDigit(word(0)) AndAlso Not word.All(AddressOf Char.IsDigit) Then
                        Dim m = Regex.Match(word, "^([0-9]+)([A-Za-z]+)$")
                        word = If(m.Success, m.Groups(1).Value & " " & m.Groups(2).Value, "[" & word & "]")
                    End If
                    sb.Append(word)
                Else
                    sb.Append(ch)
                End If
                i = j
            End While
            Dim s = Regex.Replace(sb.ToString, "^\s*delete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
            Return Regex.Replace(s, "^\s*delete\s+(\w+)\.\*\s+from\s+(\S+)\s+(?:as\s+)?\1\s+(.*)$", "delete from $2 where rowid in (select $1.rowid from $2 $1 $3)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        End Function

        Private Function DatePart(ByVal v As Object, ByVal fmt As String) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Return CLng(Date.Parse(v.ToString, CultureInfo.InvariantCulture).ToString(fmt))
        End Function

        <SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class JetYear
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Return DatePart(args(0), "yyyy")
            End Function
        End Class

        <SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class JetMonth
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Return DatePart(args(0), "%M")
            End Function
        End Class

        <SqliteFunction(Name:="JET_LEFT", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Private Class JetLeft
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                If IsDBNull(args(0)) Then Return DBNull.Value
                Dim s = args(0).ToString
                Return s.Substring(0, Math.Min(s.Length, CInt(args(1))))
            End Function
        End Class
    End Module

End Namespace
