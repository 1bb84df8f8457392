' Builds payment-plan rows for one school year in memory and exposes them through PpKekkaTbl;
' nothing in this class writes them back to the database. Callers set PpNendo and optionally
' PpJidoSSeq, then call MakeKeikaki or MakeKeikakiP. Each opens its own OleDb connection from
' mdl_conn, runs its queries through clsDB, and replaces DtNou with an empty copy of the target
' table's schema before filling it. MakeKeikaki expands each student's grade fee items into 区分 1
' and 区分 2 rows shaped for 納入計画. MakeKeikakiP reads stored 区分 2 rows of 納入計画, the kind MakeKeikaki
' produces, and regroups their monthly amounts into the instalments of each student's 納入パターン,
' shaped for 納入計画パ.
Imports SpNounyukin.clsDB
Imports SpNounyukin.Module1

Public Class clsKeikaku_Hoz
    Private Cdb As clsDB
    Private Strsql As String
    Private DtSeito As New DataTable
    ''' <summary>
    ''' Result table. Each Make call assigns a new table here, so a table obtained earlier from
    ''' PpKekkaTbl is not refilled by a later call.
    ''' </summary>
    Private DtNou As New DataTable
    Private IntNendo As Integer
    ''' <summary>
    ''' An empty string means all students of the year. Otherwise the value is passed through Val
    ''' before going into the SQL, so a non-numeric value becomes SSEQ=0.
    ''' </summary>
    Private StrJidoSSeq As String

    Public Property PpNendo() As Integer
        Get
            Return IntNendo
        End Get

        Set(ByVal value As Integer)
            IntNendo = value
        End Set
    End Property

    Public Property PpJidoSSeq() As String
        Get
            Return StrJidoSSeq
        End Get

        Set(ByVal value As String)
            StrJidoSSeq = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the table most recently built by MakeKeikaki or MakeKeikakiP, whichever ran last.
    ''' </summary>
    Public ReadOnly Property PpKekkaTbl() As DataTable
        Get
            Return DtNou
        End Get
    End Property
    'パターン無し
    Public Sub MakeKeikaki()
        ' Builds 納入計画-shaped rows for the year in PpNendo: one row per student, fee item and 区分.
        ' The 区分 1 rows come first, then the 区分 2 rows. NSEQ values continue on from the current
        ' maximum in 納入計画.
        Dim Cmd As New OleDb.OleDbCommand
        Dim DtSeito As New DataTable
        Dim DtHimoku As New DataTable
        Dim DvHimoku As New DataView
        Dim DR As DataRow
        Dim Cnt As Integer
        Dim Hcd As Integer
        Dim ChoKbn As Integer
        Dim Dc8 As Decimal
        Dim Dc9 As Decimal
        Dim Dc0 As Integer
        Dim DbCon As New OleDb.OleDbConnection

        Try
            ' The connection is disposed in the Finally block even if a query or a row assignment
            ' throws, and any rows already added to DtNou stay there.
            DbCon.ConnectionString = mdl_conn
            DbCon.Open()

            '集金PTAフラグ読み込み
            Strsql = "select * from 基本情報 where KSEQ=1"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            ' A missing 基本情報 row, or a null flag, falls back to 1. A value of 1 is what switches
            ' on the PTA sibling rule further down.
            If Cdb.pTable.Rows.Count = 0 OrElse IsDBNull(Cdb.pTable(0).Item("集金PTA")) Then
                ChoKbn = 1
            Else
                ChoKbn = Cdb.pTable(0).Item("集金PTA")
            End If

            'MaxNo
            Strsql = "select max(NSEQ) as MaxNo from 納入計画"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            ' MAX over an empty table returns one row holding null, so numbering then starts from
            ' 0.
            If IsDBNull(Cdb.pTable.Rows(0)("MaxNo")) Then
                Dc8 = 0
            Else
                Dc8 = Cdb.pTable.Rows(0)("MaxNo")
            End If

            '生徒台帳と取り込み(1:4月-3月)
            Strsql = "select 年度,学年,クラス,番号,児童名,長子区分,免除01,免除02,免除03,免除04"
            Strsql &= ",免除05,免除06,免除07,免除08,免除09,免除10,免除11,免除12"
            Strsql &= ",免除13,免除14,免除15,免除16,免除17,免除18,免除19,免除20,SSEQ,長子SSEQ,よび1"
            Strsql &= " from 生徒台帳 where 年度=" & IntNendo.ToString
            ' Limits generation to a single student when PpJidoSSeq is set.
            If StrJidoSSeq <> "" Then
                Strsql &= " and SSEQ=" & Val(StrJidoSSeq).ToString
            End If
            Strsql &= " order by 学年,クラス,番号"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            ' Copied so the student rows stay independent of the clsDB instance, which is replaced
            ' by the next query.
            DtSeito = Cdb.pTable.Copy
            '費目と取り込み
            Strsql = "select 年度,学年,費目CD,費目名,金額04,金額05,金額06,金額07,金額08,金額09"
            Strsql &= ",金額10,金額11,金額12,金額01,金額02,金額03,金額計"
            Strsql &= " from 費目 where 年度=" & IntNendo.ToString
            Strsql &= " order by 学年,費目CD"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            DtHimoku = Cdb.pTable.Copy
            DvHimoku = New DataView(DtHimoku)
            '集金PTA番号
            For Cnt = 0 To DtHimoku.Rows.Count - 1
                If StrConv(StrConv(DtHimoku.Rows(Cnt).Item("費目名").ToString, VbStrConv.Narrow), VbStrConv.Uppercase).IndexOf("PTA") > -1 Then
                    Hcd = DtHimoku.Rows(Cnt).Item("費目CD")
                End If
            Next
            '納入計画
            Strsql = "select * from 納入計画 where 年度=9900"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            DtNou = Cdb.pTable.Copy
            DtNou.Rows.Clear()
            Dc9 = Dc8   ' MaxNo
            '区分毎にデータを作成する　1:4月-3月　2:の夏　3:冬　4:の一括
            For Dc0 = 1 To 2
                For StCnt = 0 To DtSeito.Rows.Count - 1
                    '費目CDのフィルター
                    '　よび1がセットされている場合には　よび1を学年とする
                    If DtSeito.Rows(StCnt).Item("よび1").ToString <> "" Then
                        DvHimoku.RowFilter = "学年=" & DtSeito.Rows(StCnt).Item("よび1").ToString
                        If DvHimoku.Count = 0 Then
                            DvHimoku.RowFilter = "学年=" & DtSeito.Rows(StCnt).Item("学年").ToString
                        End If
                    Else
                        DvHimoku.RowFilter = "学年=" & DtSeito.Rows(StCnt).Item("学年").ToString
                    End If
                    '（請求)
                    For ReCnt = 0 To DvHimoku.Count - 1
                        '納入計画へ書き込み
                        DR = DtNou.NewRow
                        DR.Item("年度") = DtSeito.Rows(StCnt).Item("年度")
                        DR.Item("区分") = Dc0
                        DR.Item("学年") = DtSeito.Rows(StCnt).Item("学年")
                        DR.Item("クラス") = DtSeito.Rows(StCnt).Item("クラス")
                        DR.Item("番号") = DtSeito.Rows(StCnt).Item("番号")
                        DR.Item("SSEQ") = DtSeito.Rows(StCnt).Item("SSEQ")
                        DR.Item("長子SSEQ") = DtSeito.Rows(StCnt).Item("長子SSEQ")
                        ' Numbering runs across both passes. For example, with MaxNo 120 and two
                        ' students whose grade has three items each, the 区分 1 rows get NSEQ 121 to
                        ' 126 and the 区分 2 rows get 127 to 132.
                        Dc9 = Dc9 + 1
                        DR.Item("NSEQ") = Dc9
                        DR.Item("児童名") = DtSeito.Rows(StCnt).Item("児童名")

                        DR.Item("費目CD") = DvHimoku.Item(ReCnt).Item("費目CD")
                        DR.Item("費目名") = DvHimoku.Item(ReCnt).Item("費目名")

                        '長子区分が2で集金区分がPTA（区分が１の時）の場合、0とする
                        If Hcd = DvHimoku.Item(ReCnt).Item("費目CD") AndAlso _
                        DtSeito.Rows(StCnt).Item("長子区分") = 2 AndAlso _
                        ChoKbn = 1 Then
                            ' Reached when the item is the PTA fee found above, the student's 長子区分
                            ' is 2 and the 集金PTA flag is 1. This applies in both 区分 passes, and it
                            ' takes precedence over any exemption.
                            DR.Item("金額04") = 0
                            DR.Item("金額05") = 0
                            DR.Item("金額06") = 0
                            DR.Item("金額07") = 0
                            DR.Item("金額08") = 0
                            DR.Item("金額09") = 0
                            DR.Item("金額10") = 0
                            DR.Item("金額11") = 0
                            DR.Item("金額12") = 0
                            DR.Item("金額01") = 0
                            DR.Item("金額02") = 0
                            DR.Item("金額03") = 0
                            DR.Item("金額計") = 0
                            DR.Item("備考") = "長子以外"
                        Else
                            '区分が２で免除がある場合
                            Dim Mflag As Boolean = False
                            ' The exemption flag is picked by the item's position within the
                            ' filtered view, not by its 費目CD. The first item of the grade (lowest
                            ' 費目CD) uses 免除01, the second uses 免除02, and so on. Only 免除01 to 免除20
                            ' are selected, so a grade is expected to have at most 20 items.
                            Dim Mstr As String = "免除" & (ReCnt + 1).ToString("00")
                            If DtSeito.Rows(StCnt).Item(Mstr) = 1 Then
                                Mflag = True
                            End If
                            ' Exemptions zero the amounts only in the 区分 2 pass. The 区分 1 row for
                            ' the same item keeps the full fee amounts.
                            If Dc0 = 2 AndAlso Mflag = True Then
                                DR.Item("金額04") = 0
                                DR.Item("金額05") = 0
                                DR.Item("金額06") = 0
                                DR.Item("金額07") = 0
                                DR.Item("金額08") = 0
                                DR.Item("金額09") = 0
                                DR.Item("金額10") = 0
                                DR.Item("金額11") = 0
                                DR.Item("金額12") = 0
                                DR.Item("金額01") = 0
                                DR.Item("金額02") = 0
                                DR.Item("金額03") = 0
                                DR.Item("金額計") = 0
                                DR.Item("備考") = "免除"
                            Else
                                ' Monthly amounts and the total are taken unchanged from the
                                ' grade's fee row.
                                DR.Item("金額04") = DvHimoku.Item(ReCnt).Item("金額04")
                                DR.Item("金額05") = DvHimoku.Item(ReCnt).Item("金額05")
                                DR.Item("金額06") = DvHimoku.Item(ReCnt).Item("金額06")
                                DR.Item("金額07") = DvHimoku.Item(ReCnt).Item("金額07")
                                DR.Item("金額08") = DvHimoku.Item(ReCnt).Item("金額08")
                                DR.Item("金額09") = DvHimoku.Item(ReCnt).Item("金額09")
                                DR.Item("金額10") = DvHimoku.Item(ReCnt).Item("金額10")
                                DR.Item("金額11") = DvHimoku.Item(ReCnt).Item("金額11")
                                DR.Item("金額12") = DvHimoku.Item(ReCnt).Item("金額12")
                                DR.Item("金額01") = DvHimoku.Item(ReCnt).Item("金額01")
                                DR.Item("金額02") = DvHimoku.Item(ReCnt).Item("金額02")
                                DR.Item("金額03") = DvHimoku.Item(ReCnt).Item("金額03")
                                DR.Item("金額計") = DvHimoku.Item(ReCnt).Item("金額計")
                                DR.Item("備考") = ""
                            End If
                        End If
                        DtNou.Rows.Add(DR)
                    Next
                    ' Clears the filter so the next student's filter starts from the full fee
                    ' table.
                    DvHimoku.RowFilter = ""
                Next
            Next
        Finally
            If DbCon IsNot Nothing Then DbCon.Dispose()
        End Try
    End Sub
    'パターン有り
    Public Sub MakeKeikakiP()
        ' Builds 納入計画パ-shaped rows from the stored 区分 2 rows of 納入計画. Each row's monthly amounts
        ' are folded into the instalment months of the student's 納入パターン. Every output row is
        ' tagged 区分 1, and its NSEQ continues from the maximum already in 納入計画パ.
        Dim Cmd As New OleDb.OleDbCommand
        Dim DtSeito As New DataTable
        Dim DvSeito As New DataView
        Dim DtPturn As New DataTable
        Dim DvPturn As New DataView
        Dim DtKeikaku As New DataTable
        Dim DR As DataRow
        Dim Dc8 As Decimal
        Dim Dc9 As Decimal
        Dim DbCon As New OleDb.OleDbConnection

        Try
            DbCon.ConnectionString = mdl_conn
            DbCon.Open()

            'MaxNo
            Strsql = "select max(NSEQ) as MaxNo from 納入計画パ"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            If IsDBNull(Cdb.pTable.Rows(0)("MaxNo")) Then
                Dc8 = 0
            Else
                Dc8 = Cdb.pTable.Rows(0)("MaxNo")
            End If

            '納入計画より取り込み(請求)パターンより３月ずれる為　一旦FEBと同じ月に移す処理を行う
            Strsql = "select * from 納入計画"
            ' Only 区分 2 rows are used as the source. The year and the optional SSEQ filter work as
            ' in MakeKeikaki.
            Strsql &= " where 年度=" & IntNendo.ToString
            Strsql &= " and 区分=2"
            If StrJidoSSeq <> "" Then
                Strsql &= " and SSEQ=" & Val(StrJidoSSeq).ToString
            End If
            Strsql &= " order by 学年,クラス,番号,区分,費目CD"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            DtKeikaku = Cdb.pTable.Copy
            '生徒台帳（長子SSEQ接続の為に必要）
            Strsql = "select * from 生徒台帳"
            ' All years are read, because the student is later looked up by SSEQ alone and only
            ' the first match is used.
            Strsql &= " order by SSEQ"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            DtSeito = Cdb.pTable.Copy
            DvSeito = New DataView(DtSeito)
            '納入パターン
            Strsql = "select * from 納入パターン"
            ' Each plan row's pattern is looked up from this table through the student's 納入パターン
            ' code.
            Strsql &= " order by パターンCD"
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            DtPturn = Cdb.pTable.Copy
            DvPturn = New DataView(DtPturn)
            '納入計画作成
            Strsql = "select * from 納入計画パ where 年度=9900"
            ' Year 9900 selects no rows; the query only supplies 納入計画パ's column layout.
            Cdb = New clsDB(Strsql)
            Cdb.pConn = DbCon
            Cdb.read()
            DtNou = Cdb.pTable.Copy
            DtNou.Rows.Clear()
            Dc9 = Dc8   ' MaxNo
            For Inx = 0 To DtKeikaku.Rows.Count - 1
                DvSeito.RowFilter = "SSEQ=" & DtKeikaku.Rows(Inx).Item("SSEQ").ToString
                ' DvSeito(0) and DvPturn(0) assume that the row's SSEQ exists in 生徒台帳 and that the
                ' student's pattern code exists in 納入パターン. Without a match, the index lookup fails
                ' and the method stops.
                DvPturn.RowFilter = "パターンCD=" & DvSeito(0).Item("納入パターン").ToString
                '納入計画へ書き込み
                DR = DtNou.NewRow
                DR.Item("年度") = DtKeikaku.Rows(Inx).Item("年度")
                ' Output rows are always tagged 区分 1, whatever 区分 their source rows had.
                DR.Item("区分") = 1
                DR.Item("学年") = DtKeikaku.Rows(Inx).Item("学年")
                DR.Item("クラス") = DtKeikaku.Rows(Inx).Item("クラス")
                DR.Item("番号") = DtKeikaku.Rows(Inx).Item("番号")
                DR.Item("児童名") = DtKeikaku.Rows(Inx).Item("児童名")
                DR.Item("費目CD") = DtKeikaku.Rows(Inx).Item("費目CD")
                DR.Item("費目名") = DtKeikaku.Rows(Inx).Item("費目名")
                DR.Item("SSEQ") = DtKeikaku.Rows(Inx).Item("SSEQ")
                DR.Item("長子SSEQ") = DtKeikaku.Rows(Inx).Item("長子SSEQ")

                Dc9 = Dc9 + 1
                DR.Item("NSEQ") = Dc9
                ' The pattern's instalment count selects one of the Select Case branches below.
                ' Counts other than 1 to 4 copy the months through unchanged.
                Dim Kaisu As Integer = CInt(DvPturn(0).Item("納入回数"))
                Dim Ti1 As Integer = 0
                Dim Kingaku(11) As Decimal
                Dim Jg As Integer = 0
                '調整月設定 2008 3.25
                If mdl_ChoseiMonth = 3 Then
                    ' Jg is the last month column folded into instalments. Columns after it keep
                    ' their own amounts. subTIX puts February at 18 and March at 19, so
                    ' mdl_ChoseiMonth 3 gives 18, which keeps March separate. Any value other than
                    ' 1 to 3 gives 19, which folds every month.
                    Jg = 17 + 1
                ElseIf mdl_ChoseiMonth = 2 Then
                    Jg = 16 + 1
                ElseIf mdl_ChoseiMonth = 1 Then
                    Jg = 15 + 1
                Else
                    Jg = 18 + 1
                End If
                Select Case Kaisu
                    Case 1  '4月請求
                        ' Ordinals 8 to 19 are treated as April to March, matching subTIX, and
                        ' each is zeroed first. With Jg 19 and 1000 in every month, Kingaku(0)
                        ' becomes 12000. With Jg 18, Kingaku(0) becomes 11000 and March keeps its
                        ' own 1000.
                        For Ko = 8 To 19
                            DR.Item(Ko) = 0
                            If Ko <= Jg Then
                                Kingaku(0) += DtKeikaku.Rows(Inx).Item(Ko)
                            Else
                                DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                            End If
                        Next
                        ' Each instalment sum is assigned to its payment month column. Apart from the
                        ' fourth quarterly instalment, it replaces whatever that column held rather
                        ' than adding to it.
                        Ti1 = subTIX(DvPturn(0).Item("納入月1"))
                        DR.Item(Ti1) = Kingaku(0)
                        DR.Item(20) = Kingaku(0)
                        DR.Item("備考") = DvPturn(0).Item("パターン名")
                    Case 2  '4月・8月
                        For Ko = 8 To 19
                            DR.Item(Ko) = 0
                            ' Two instalments split the year at ordinal 14: April to September go
                            ' to Kingaku(0) and October to March go to Kingaku(1). With 1000 a
                            ' month and Jg 19, each instalment is 6000.
                            If Ko < 14 Then
                                If Ko <= Jg Then
                                    Kingaku(0) += DtKeikaku.Rows(Inx).Item(Ko)
                                Else
                                    DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                                End If
                            Else
                                If Ko <= Jg Then
                                    Kingaku(1) += DtKeikaku.Rows(Inx).Item(Ko)
                                Else
                                    DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                                End If
                            End If
                        Next
                        Ti1 = subTIX(DvPturn(0).Item("納入月1"))
                        DR.Item(Ti1) = Kingaku(0)
                        Ti1 = subTIX(DvPturn(0).Item("納入月2"))
                        DR.Item(Ti1) = Kingaku(1)
                        DR.Item(20) = Kingaku(0) + Kingaku(1)
                        DR.Item("備考") = DvPturn(0).Item("パターン名")
                    Case 3  '4月・8月・12月
                        For Ko = 8 To 19
                            DR.Item(Ko) = 0
                            ' Three instalments: April to July go to Kingaku(0), August to
                            ' November to Kingaku(1), and December to March to Kingaku(2). Months
                            ' after Jg stay in their own columns.
                            If Ko < 12 Then
                                If Ko <= Jg Then
                                    Kingaku(0) += DtKeikaku.Rows(Inx).Item(Ko)
                                Else
                                    DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                                End If
                            ElseIf Ko < 16 Then
                                If Ko <= Jg Then
                                    Kingaku(1) += DtKeikaku.Rows(Inx).Item(Ko)
                                Else
                                    DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                                End If
                            Else
                                If Ko <= Jg Then
                                    Kingaku(2) += DtKeikaku.Rows(Inx).Item(Ko)
                                Else
                                    DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                                End If
                            End If
                        Next
                        Ti1 = subTIX(DvPturn(0).Item("納入月1"))
                        DR.Item(Ti1) = Kingaku(0)
                        Ti1 = subTIX(DvPturn(0).Item("納入月2"))
                        DR.Item(Ti1) = Kingaku(1)
                        Ti1 = subTIX(DvPturn(0).Item("納入月3"))
                        DR.Item(Ti1) = Kingaku(2)
                        DR.Item(20) = Kingaku(0) + Kingaku(1) + Kingaku(2)
                        DR.Item("備考") = DvPturn(0).Item("パターン名")
                    Case 4  '4月・7月・10月・月12
                        For Ko = 8 To 19
                            DR.Item(Ko) = 0
                            ' Four instalments, one per quarter: April to June, July to September,
                            ' October to December, and January to March.
                            If Ko < 11 Then
                                If Ko <= Jg Then
                                    Kingaku(0) += DtKeikaku.Rows(Inx).Item(Ko)
                                Else
                                    DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                                End If
                            ElseIf Ko < 14 Then
                                If Ko <= Jg Then
                                    Kingaku(1) += DtKeikaku.Rows(Inx).Item(Ko)
                                Else
                                    DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                                End If
                            ElseIf Ko < 17 Then
                                If Ko <= Jg Then
                                    Kingaku(2) += DtKeikaku.Rows(Inx).Item(Ko)
                                Else
                                    DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                                End If
                            Else
                                If Ko <= Jg Then
                                    Kingaku(3) += DtKeikaku.Rows(Inx).Item(Ko)
                                Else
                                    DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                                End If
                            End If
                        Next
                        Ti1 = subTIX(DvPturn(0).Item("納入月1"))
                        DR.Item(Ti1) = Kingaku(0)
                        Ti1 = subTIX(DvPturn(0).Item("納入月2"))
                        DR.Item(Ti1) = Kingaku(1)
                        Ti1 = subTIX(DvPturn(0).Item("納入月3"))
                        DR.Item(Ti1) = Kingaku(2)
                        Ti1 = subTIX(DvPturn(0).Item("納入月4"))
                        DR.Item(Ti1) = CDec(DR.Item(Ti1)) + Kingaku(3)
                        DR.Item(20) = Kingaku(0) + Kingaku(1) + Kingaku(2) + Kingaku(3)
                        DR.Item("備考") = DvPturn(0).Item("パターン名")
                    Case Else
                        ' Branch for patterns whose count is not 1 to 4. The monthly amounts are
                        ' copied as they are and 備考 is left unset.
                        For Ko = 8 To 19
                            DR.Item(Ko) = DtKeikaku.Rows(Inx).Item(Ko)
                        Next
                        DR.Item(20) = DtKeikaku.Rows(Inx).Item(20)
                End Select
                ' The total in ordinal 20 is always recomputed from the twelve month columns,
                ' replacing any total set by a branch above. This keeps it consistent when an
                ' instalment overwrote a month that held an amount of its own.
                Dim DcZ As Decimal = 0
                For Ko = 8 To 19
                    DcZ += DR.Item(Ko)
                Next
                DR.Item(20) = DcZ
                DtNou.Rows.Add(DR)
                ' Both filters are cleared before the next plan row sets its own.
                DvSeito.RowFilter = ""
                DvPturn.RowFilter = ""
            Next
        Finally
            If DbCon IsNot Nothing Then DbCon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Converts a month number from 1 to 12 into the column ordinal used above. Months 4 to 12
    ''' become 8 to 16, and months 1 to 3 are first moved to 13 to 15, giving 17 to 19. For example,
    ''' 8 gives 12 and 2 gives 18.
    ''' </summary>
    Private Function subTIX(ByVal Pa As Integer) As Integer
        Dim Da As Integer
        Da = Pa
        If Da < 4 Then
            Da = Da + 12
        End If
        Return Da + 4
    End Function

End Class
