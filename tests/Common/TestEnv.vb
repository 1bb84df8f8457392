' Test helpers shared by both test projects: databases made from the shipped schemas in a
' temporary folder, direct reads of them, and answers to the dialogs the screens open.
Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestEnv

    ''' <summary>The checkout's root (the folder holding stubs/).</summary>
    Public ReadOnly Property RepoRoot As String
        Get
            Dim d As String = Path.GetDirectoryName(New Uri(GetType(TestEnv).Assembly.CodeBase).LocalPath)
            Do Until Directory.Exists(Path.Combine(d, "stubs"))
                d = Path.GetDirectoryName(d)
            Loop
            Return d
        End Get
    End Property

    ''' <summary>A new empty folder under the system's temporary folder.</summary>
    Public Function NewFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "sptest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Creates the database file pFile from the schema file (a path below RepoRoot).</summary>
    Public Function CreateDb(ByVal pSchema As String, ByVal pFile As String) As String
        Directory.CreateDirectory(Path.GetDirectoryName(pFile))
        If File.Exists(pFile) Then File.Delete(pFile)
        Exec(pFile, File.ReadAllText(Path.Combine(RepoRoot, pSchema)))
        Return pFile
    End Function

    ''' <summary>The Jet connection string the programs build for a database file.</summary>
    Public Function Jet(ByVal pFile As String) As String
        Return "Provider=""Microsoft.Jet.OLEDB.4.0"";Data Source=""" & pFile & """;"
    End Function

    Public Sub Exec(ByVal pFile As String, ByVal pSql As String, ParamArray pValues() As Object)
        Using cn As New SqliteConnection("Data Source=" & pFile), cmd As SqliteCommand = cn.CreateCommand()
            cn.Open()
            cmd.CommandText = pSql
            For Each v In pValues
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Query(ByVal pFile As String, ByVal pSql As String, ParamArray pValues() As Object) As DataTable
        Using cn As New SqliteConnection("Data Source=" & pFile), cmd As SqliteCommand = cn.CreateCommand()
            cn.Open()
            cmd.CommandText = pSql
            For Each v In pValues
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Dim t As New DataTable
            Using r = cmd.ExecuteReader()
                t.Load(r)
            End Using
            Return t
        End Using
    End Function

    Public Function Scalar(ByVal pFile As String, ByVal pSql As String, ParamArray pValues() As Object) As Object
        Dim t As DataTable = Query(pFile, pSql, pValues)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

#Region "dialogs"
    ''' <summary>Texts of the message boxes answered so far (caption and message).</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next message boxes; OK (or Yes) when empty.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>Called with each other modal form that opens (print previews, pickers); it may fill and close it.</summary>
    Public OnDialog As Action(Of Form)
    ''' <summary>The pages each print preview closed so far had drawn (see PreviewPages).</summary>
    Public ReadOnly Previews As New List(Of Integer)
    Private WithEvents mTimer As Timer
    Private ReadOnly mSeen As New HashSet(Of Form)

    ''' <summary>Starts answering dialogs; clears what earlier tests left.</summary>
    Public Sub WatchDialogs(Optional ByVal pOnDialog As Action(Of Form) = Nothing)
        Messages.Clear()
        Answers.Clear()
        Previews.Clear()
        mSeen.Clear()
        OnDialog = pOnDialog
        ' as the menus do: Mono's idle-time clean-up after closed dialogs
        RemoveHandler Application.Idle, AddressOf Module1.subアイドル時画面処理
        AddHandler Application.Idle, AddressOf Module1.subアイドル時画面処理
        ' a WinForms timer ticks only on the thread that made it, and xunit may run each test on another
        If mTimer IsNot Nothing Then mTimer.Dispose()
        mTimer = New Timer With {.Interval = 100}
        mTimer.Start()
    End Sub

    ''' <summary>The text of a form and of all its controls.</summary>
    Public Function FormText(ByVal f As Control) As String
        Dim s As String = f.Text
        For Each fi In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi.FieldType Is GetType(String) AndAlso f.GetType().Name = "MessageBoxForm" Then s &= " " & CStr(fi.GetValue(f))
        Next
        For Each c As Control In f.Controls
            s &= " " & FormText(c)
        Next
        Return s
    End Function

    Private Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick

        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()

            If Not f.Modal OrElse mSeen.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                mSeen.Add(f)
                Messages.Add(FormText(f))
                Dim r As DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
                If r = DialogResult.OK AndAlso f.Controls.OfType(Of Button).Any(Function(b) b.DialogResult = DialogResult.Yes OrElse b.Text = "Yes") Then r = DialogResult.Yes
                f.DialogResult = r
            ElseIf OnDialog IsNot Nothing Then
                mSeen.Add(f)
                ' a user answers only after the program's idle-time work has seen the dialog
                Application.RaiseIdle(EventArgs.Empty)
                OnDialog(f)
            ElseIf TypeOf f Is PrintPreviewDialog Then
                mSeen.Add(f)
                Pump(300)
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>The pages the preview has drawn (Mono's PrintPreviewControl keeps them in page_infos); noted in Previews.</summary>
    Public Function PreviewPages(ByVal f As Form) As Integer
        Dim c As PrintPreviewControl = DirectCast(f, PrintPreviewDialog).PrintPreviewControl
        Dim p As Array = c.GetType().GetField("page_infos", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(c)
        Previews.Add(If(p Is Nothing, 0, p.Length))
        Return Previews.Last()
    End Function

    ''' <summary>Lets the message loop run for the given time.</summary>
    Public Sub Pump(ByVal pMs As Integer)
        Dim t As Date = Now.AddMilliseconds(pMs)
        Do While Now < t
            Application.DoEvents()
            Application.RaiseIdle(EventArgs.Empty)
            Threading.Thread.Sleep(10)
        Loop
    End Sub
#End Region

End Module
