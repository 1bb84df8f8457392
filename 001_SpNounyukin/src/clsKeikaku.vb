' Builds rows for the 納入計画 and 納入計画パ tables in memory and leaves them in DtNou for the caller.
' Callers set the year and the optional student, grade, class and fee-item filters through the Pp
' properties, call one of the two builders, and then read the result from PpKekkaTbl. MakeKeikaki
' combines 生徒台帳 students with the year's 費目 items and writes one row per student, item and 区分
' value 1 and 2, zeroing amounts for the PTA and exemption cases. MakeKeikakiP takes existing 納入計画
' rows with 区分=2 and folds their twelve monthly amounts into the payment months of each student's
' 納入パターン. Both builders share Cdb, Strsql and DtNou, and both number new rows with NSEQ values
' that continue past the current maximum of their target table.
Imports System.Data.OleDb
Public Class clsKeikaku
    ''' <summary>
    ''' Replaced by a new clsDB for every query, and bound to the method's open connection through
    ''' pConn before read is called.
    ''' </summary>
    Dim Cdb As clsDB
    Dim Strsql As String
    Dim DtSeito As New DataTable
    ''' <summary>
    ''' Output of the last build. Each builder assigns a new table here, so callers must read
    ''' PpKekkaTbl after the build call, not before it.
    ''' </summary>
    Dim DtNou As New DataTable

    Dim IntNendo As Integer
    ''' <summary>
    ''' An empty string means no student filter. Otherwise the value goes through Val, so
    ''' non-numeric text filters on SSEQ=0.
    ''' </summary>
    Dim StrJidoSSeq As String
    ''' <summary>
    ''' Zero means no grade filter. IntKumi and IntHimoku follow the same rule.
    ''' </summary>
    Dim IntGakunen As Integer
    Dim IntKumi As Integer
    ''' <summary>
    ''' In MakeKeikaki this is checked per fee item inside the loop. In MakeKeikakiP it is added to
    ''' the SQL as a 費目CD condition.
    ''' </summary>
    Dim IntHimoku As Integer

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
    Public Property PpGakunen() As Integer
        Get
            Return IntGakunen
        End Get
        Set(ByVal value As Integer)
            IntGakunen = value
        End Set
    End Property
    Public Property PpKumi() As Integer
        Get
            Return IntKumi
        End Get
        Set(ByVal value As Integer)
            IntKumi = value
        End Set
    End Property
    Public Property PpHimoku() As Integer
        Get
            Return IntHimoku
        End Get
        Set(ByVal value As Integer)
            IntHimoku = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the DtNou instance that exists at the time of the call, with no copy and no rebuild.
    ''' </summary>
    Public ReadOnly Property PpKekkaTbl() As DataTable
        Get
            Return DtNou
        End Get
    End Property
    ''' <summary>
    ''' Generates plan rows without writing them back. Students come in grade/class/number order,
    ''' and each one is matched to the fee items of its grade. The rows for 区分 1 and then for 区分 2
    ''' are appended to DtNou, so NSEQ grows in that order.
    ''' </summary>
    Sub MakeKeikaki()
        Dim Cmd As New OleDb.OleDbCommand
        Dim DtDai As New DataTable
        Dim DtHimoku As New DataTable
        Dim DvTemp As New DataView
        Dim DrNewtemp As DataRow
        Dim IntPTACD As Integer
        Dim IntPTA As Integer
        Dim DecMaxNSEQ As Decimal
        Dim DecNewNSEQ As Decimal
        Using ConnNou As New OleDbConnection
            With ConnNou
                .ConnectionString = mdl_conn
                .Open()
                'ＰＴＡ集金フラグ
                Strsql = "select * from 基本情報 where KSEQ=1"
                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                ' When there is no KSEQ=1 row or the flag is null, the flag defaults to 1. That
                ' default turns on the PTA zeroing rule further down.
                If Cdb.pTable.Rows.Count = 0 OrElse IsDBNull(Cdb.pTable(0).Item("集金PTA")) = True Then
                    IntPTA = 1
                Else
                    IntPTA = Cdb.pTable(0).Item("集金PTA")
                End If
                'MaxNSEQ取得
                Strsql = "select max(NSEQ) as MaxNo from 納入計画"
                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                ' MAX over an empty table returns null, so numbering then starts from 0 and the
                ' first new row gets NSEQ 1.
                If IsDBNull(Cdb.pTable.Rows(0).Item("MaxNo")) = False Then
                    DecMaxNSEQ = Cdb.pTable.Rows(0).Item("MaxNo")
                Else
                    DecMaxNSEQ = 0
                End If
                '生徒：対象者抽出
                Strsql = "select 年度,学年,クラス,番号,児童名,長子区分,免除01,免除02,免除03,免除04"
                Strsql += ",免除05,免除06,免除07,免除08,免除09,免除10,免除11,免除12"
                Strsql += ",免除13,免除14,免除15,免除16,免除17,免除18,免除19,免除20,SSEQ,長子SSEQ,よび1"
                Strsql += ",地区CD" '2020/12/02 追加
                Strsql += " from 生徒台帳 where 年度=" & IntNendo.ToString
                If StrJidoSSeq <> "" Then
                    Strsql += " and SSEQ=" & Val(StrJidoSSeq).ToString
                End If
                If IntGakunen <> 0 Then
                    Strsql += " and 学年=" & IntGakunen.ToString
                End If
                If IntKumi <> 0 Then
                    Strsql += " and クラス=" & IntKumi.ToString
                End If
                ' Drops students whose district code is 999 or higher. Students with no district
                ' code are kept.
                Strsql += " and (地区CD<999 or 地区CD Is Null)" '2021/02/16
                Strsql += " order by 学年,クラス,番号"
                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                ' The copy keeps the student rows after Cdb is replaced by the next query.
                DtDai = Cdb.pTable.Copy
                '費目：費目マスタの抽出
                Strsql = "select 年度,学年,費目CD,費目名,金額04,金額05,金額06,金額07,金額08,金額09"
                Strsql += ",金額10,金額11,金額12,金額01,金額02,金額03,金額計"
                Strsql += " from 費目 where 年度=" & IntNendo.ToString
                Strsql += " order by 学年,費目CD"
                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                DtHimoku = Cdb.pTable.Copy
                ' This single view over the fee items is re-filtered by grade for each student and
                ' then cleared again after that student.
                DvTemp = New DataView(DtHimoku)
                'ＰＴＡ費目CDを抽出
                For c = 0 To DtHimoku.Rows.Count - 1
                    ' The name is converted to narrow, upper-case text before the search, so both
                    ' full-width "ＰＴＡ" and "pta" match. When several items match, the last one
                    ' wins. When none matches, IntPTACD stays 0.
                    If (StrConv(StrConv(DtHimoku.Rows(c).Item("費目名").ToString, vbNarrow), vbUpperCase).IndexOf("PTA") > -1) Then
                        IntPTACD = DtHimoku.Rows(c).Item("費目CD")
                    End If
                Next
                '計画Table:レイアウトをコピー
                Strsql = "select * from 納入計画 where 年度=9900"
                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                DtNou = Cdb.pTable.Copy
                DtNou.Rows.Clear()

                ' Example: if the current maximum is 100 and two students each have three items,
                ' 区分 1 gets NSEQ 101–106 and 区分 2 gets 107–112.
                DecNewNSEQ = DecMaxNSEQ
                ' The outer value becomes 区分. Every student therefore gets a full set of rows for
                ' 1 and for 2, and only 区分 2 applies exemptions.
                For a = 1 To 2  '２を長子にすると長子データも作成する
                    For b = 0 To DtDai.Rows.Count - 1
                        ' A non-empty よび1 value replaces the student's grade when choosing fee
                        ' items. If that grade has no items, the student's own 学年 is used instead.
                        If DtDai.Rows(b).Item("よび1").ToString <> "" Then  '2020/01/08 Add
                            DvTemp.RowFilter = "学年=" & DtDai.Rows(b).Item("よび1").ToString   '2020/01/08 Add
                            If DvTemp.Count = 0 Then  '2020/04/09
                                DvTemp.RowFilter = "学年=" & DtDai.Rows(b).Item("学年").ToString  '2020/04/09
                            End If  '2020/04/09
                        Else
                            DvTemp.RowFilter = "学年=" & DtDai.Rows(b).Item("学年").ToString
                        End If

                        ' c is the item's position within the grade's items. The view has no Sort,
                        ' so this follows the 費目CD order of the query.
                        For c = 0 To DvTemp.Count - 1
                            ' The fee-item filter is applied here and not in the RowFilter, so c
                            ' still counts every item of the grade. That count is what the 免除
                            ' column choice below depends on.
                            If IntHimoku = 0 OrElse DvTemp(c).Item("費目CD").ToString = IntHimoku.ToString Then '2021/02/16 Mod
                                DrNewtemp = DtNou.NewRow
                                DrNewtemp.Item("年度") = DtDai.Rows(b).Item("年度")
                                DrNewtemp.Item("区分") = a
                                DrNewtemp.Item("学年") = DtDai.Rows(b).Item("学年")
                                DrNewtemp.Item("クラス") = DtDai.Rows(b).Item("クラス")
                                DrNewtemp.Item("番号") = DtDai.Rows(b).Item("番号")
                                DrNewtemp.Item("SSEQ") = DtDai.Rows(b).Item("SSEQ")
                                DrNewtemp.Item("長子SSEQ") = DtDai.Rows(b).Item("長子SSEQ")
                                DecNewNSEQ += 1
                                DrNewtemp.Item("NSEQ") = DecNewNSEQ
                                DrNewtemp.Item("児童名") = DtDai.Rows(b).Item("児童名")
                                DrNewtemp.Item("費目CD") = DvTemp(c).Item("費目CD")
                                DrNewtemp.Item("費目名") = DvTemp(c).Item("費目名")
                                '長子＝2、ＰＴＡ集金なしの場合は、「長子以外：０」を設定
                                If IntPTACD = DvTemp(c).Item("費目CD") AndAlso DtDai.Rows(b).Item("長子区分") = 2 AndAlso IntPTA = 1 Then
                                    DrNewtemp.Item("金額04") = 0 : DrNewtemp.Item("金額05") = 0
                                    DrNewtemp.Item("金額06") = 0 : DrNewtemp.Item("金額07") = 0
                                    DrNewtemp.Item("金額08") = 0 : DrNewtemp.Item("金額09") = 0
                                    DrNewtemp.Item("金額10") = 0 : DrNewtemp.Item("金額11") = 0
                                    DrNewtemp.Item("金額12") = 0 : DrNewtemp.Item("金額01") = 0
                                    DrNewtemp.Item("金額02") = 0 : DrNewtemp.Item("金額03") = 0
                                    DrNewtemp.Item("金額計") = 0
                                    DrNewtemp.Item("備考") = "長子以外"
                                Else    '子供個別　NEW_START
                                    '外部から子供個別の対象者を指定されれば、
                                    '今までの情報より引き継ぐ。
                                    Dim WF_INTKO As Boolean = False
                                    ' The exemption column is chosen by position, not by fee code.
                                    ' The third item of the grade, for example, reads 免除03. Only
                                    ' 免除01–免除20 are selected, so a grade may have at most 20
                                    ' items.
                                    Dim WF_FIELD As String = "免除" & (c + 1).ToString("00")

                                    If DtDai.Rows(b).Item(WF_FIELD) = 1 Then
                                        WF_INTKO = True
                                    End If

                                    ' An exemption flag of 1 zeroes the amounts only in the 区分 2
                                    ' rows. The 区分 1 row for the same item keeps the full master
                                    ' amounts.
                                    If a = 2 AndAlso WF_INTKO = True Then
                                        DrNewtemp.Item("金額04") = 0 : DrNewtemp.Item("金額05") = 0
                                        DrNewtemp.Item("金額06") = 0 : DrNewtemp.Item("金額07") = 0
                                        DrNewtemp.Item("金額08") = 0 : DrNewtemp.Item("金額09") = 0
                                        DrNewtemp.Item("金額10") = 0 : DrNewtemp.Item("金額11") = 0
                                        DrNewtemp.Item("金額12") = 0 : DrNewtemp.Item("金額01") = 0
                                        DrNewtemp.Item("金額02") = 0 : DrNewtemp.Item("金額03") = 0
                                        DrNewtemp.Item("金額計") = 0
                                        DrNewtemp.Item("備考") = "免除"
                                    Else    '子供個別　NEW_END

                                        ' Copies the twelve monthly amounts and the total
                                        ' unchanged from the fee master.
                                        DrNewtemp.Item("金額04") = DvTemp(c).Item("金額04")
                                        DrNewtemp.Item("金額05") = DvTemp(c).Item("金額05")
                                        DrNewtemp.Item("金額06") = DvTemp(c).Item("金額06")
                                        DrNewtemp.Item("金額07") = DvTemp(c).Item("金額07")
                                        DrNewtemp.Item("金額08") = DvTemp(c).Item("金額08")
                                        DrNewtemp.Item("金額09") = DvTemp(c).Item("金額09")
                                        DrNewtemp.Item("金額10") = DvTemp(c).Item("金額10")
                                        DrNewtemp.Item("金額11") = DvTemp(c).Item("金額11")
                                        DrNewtemp.Item("金額12") = DvTemp(c).Item("金額12")
                                        DrNewtemp.Item("金額01") = DvTemp(c).Item("金額01")
                                        DrNewtemp.Item("金額02") = DvTemp(c).Item("金額02")
                                        DrNewtemp.Item("金額03") = DvTemp(c).Item("金額03")
                                        DrNewtemp.Item("金額計") = DvTemp(c).Item("金額計")
                                        DrNewtemp.Item("備考") = ""
                                    End If  '子供個別　KOJIN_SERV 2020/12/11
                                End If
                                DtNou.Rows.Add(DrNewtemp)
                            End If
                        Next
                        DvTemp.RowFilter = ""
                    Next
                Next
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Builds 納入計画パ rows from the 区分=2 rows of 納入計画, one output row per source row. So MakeKeikaki
    ''' must have produced and stored those rows first. Each output row holds the source's monthly
    ''' amounts, regrouped into the payment months of the student's pattern.
    ''' </summary>
    Sub MakeKeikakiP()
        Dim Cmd As New OleDb.OleDbCommand
        Dim DtSeito As New DataTable
        Dim DvSeito As New DataView
        Dim DtPA As New DataTable
        Dim DvPA As New DataView
        Dim DtDaichouF As New DataTable

        Dim DrNewtemp As DataRow

        Dim DecMaxNSEQ As Decimal
        Dim DecNewNSEQ As Decimal

        Using ConnNou As New OleDbConnection
            With ConnNou
                .ConnectionString = mdl_conn
                .Open()
                'MaxNSEQ取得
                Strsql = "select max(NSEQ) as MaxNo from 納入計画パ"
                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                If IsDBNull(Cdb.pTable.Rows(0).Item("MaxNo")) = False Then
                    DecMaxNSEQ = Cdb.pTable.Rows(0).Item("MaxNo")
                Else
                    DecMaxNSEQ = 0
                End If
                '台帳一回分Table取得
                Strsql = "select * from 納入計画"
                Strsql += " where 年度=" & IntNendo.ToString
                ' Only the 区分 2 rows are read, which are the ones carrying exemptions. The new
                ' rows are written with 区分 1.
                Strsql += " and 区分=2"
                If StrJidoSSeq <> "" Then
                    Strsql += " and SSEQ=" & Val(StrJidoSSeq).ToString
                End If
                If IntGakunen <> 0 Then
                    Strsql += " and 学年=" & IntGakunen.ToString
                End If
                If IntKumi <> 0 Then
                    Strsql += " and クラス=" & IntKumi.ToString
                End If
                If IntHimoku <> 0 Then
                    Strsql += " and 費目CD=" & IntHimoku.ToString
                End If
                Strsql += " order by 学年,クラス,番号,区分,費目CD"

                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                DtDaichouF = Cdb.pTable.Copy

                '計画データ（生徒台帳）生徒台帳BASE取得
                Strsql = "select * from 生徒台帳"
                Strsql += " order by SSEQ"
                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                DtSeito = Cdb.pTable.Copy
                DvSeito = New DataView(DtSeito)

                'パターンマスタ取得
                Strsql = "select * from 納入パターン"
                Strsql += " order by パターンCD"
                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                DtPA = Cdb.pTable.Copy

                '初期処理納入月
                For c As Integer = 0 To DtPA.Rows.Count - 1
                    If DtPA.Rows(c).Item("納入月1") Is System.DBNull.Value Then
                        DtPA.Rows(c).Item("納入月1") = 0
                    End If
                    If DtPA.Rows(c).Item("納入月2") Is System.DBNull.Value Then
                        DtPA.Rows(c).Item("納入月2") = 0
                    End If
                    If DtPA.Rows(c).Item("納入月3") Is System.DBNull.Value Then
                        DtPA.Rows(c).Item("納入月3") = 0
                    End If
                    If DtPA.Rows(c).Item("納入月4") Is System.DBNull.Value Then
                        DtPA.Rows(c).Item("納入月4") = 0
                    End If
                    If DtPA.Rows(c).Item("納入月5") Is System.DBNull.Value Then
                        DtPA.Rows(c).Item("納入月5") = 0
                    End If
                    If DtPA.Rows(c).Item("納入月6") Is System.DBNull.Value Then
                        DtPA.Rows(c).Item("納入月6") = 0
                    End If

                    ' Zeroes pattern columns by ordinal position 4–8, so the effect depends on the
                    ' column order of 納入パターン. Each zero month clears a tail of later positions:
                    ' month 1 clears 4–8, month 2 clears 5–8, and so on.
                    If DtPA.Rows(c).Item("納入月1") = 0 Then
                        For d As Integer = 4 To 8
                            DtPA.Rows(c).Item(d) = 0
                        Next
                    End If
                    If DtPA.Rows(c).Item("納入月2") = 0 Then
                        For d As Integer = 5 To 8
                            DtPA.Rows(c).Item(d) = 0
                        Next
                    End If
                    If DtPA.Rows(c).Item("納入月3") = 0 Then
                        For d As Integer = 6 To 8
                            DtPA.Rows(c).Item(d) = 0
                        Next
                    End If
                    If DtPA.Rows(c).Item("納入月4") = 0 Then
                        For d As Integer = 7 To 8
                            DtPA.Rows(c).Item(d) = 0
                        Next
                    End If
                    If DtPA.Rows(c).Item("納入月5") = 0 Then
                        For d As Integer = 8 To 8
                            DtPA.Rows(c).Item(d) = 0
                        Next
                    End If
                Next
                DvPA = New DataView(DtPA)

                '納入パターン：台帳レイアウト作成
                Strsql = "select * from 納入計画パ where 年度=9900"
                Cdb = New clsDB(Strsql) : Cdb.pConn = ConnNou : Cdb.read()
                DtNou = Cdb.pTable.Copy
                DtNou.Rows.Clear()

                DecNewNSEQ = DecMaxNSEQ

                For a = 0 To DtDaichouF.Rows.Count - 1
                    DvSeito.RowFilter = "SSEQ=" & DtDaichouF.Rows(a).Item("SSEQ").ToString
                    If DvSeito.Count > 0 Then '2020/12/02 IF-ADD
                        ' An empty pattern code and an unknown pattern code both fall back to
                        ' pattern 0. That pattern must exist, because DvPA(0) is read without a
                        ' check.
                        If DvSeito(0).Item("納入パターン").ToString = "" Then
                            DvPA.RowFilter = "パターンCD=0"
                        Else
                            DvPA.RowFilter = "パターンCD=" & DvSeito(0).Item("納入パターン").ToString
                        End If
                        If DvPA.Count = 0 Then '2018/06/30
                            DvPA.RowFilter = "パターンCD=0" '2018/06/30
                        End If


                        DrNewtemp = DtNou.NewRow
                        DrNewtemp.Item("年度") = DtDaichouF.Rows(a).Item("年度")
                        DrNewtemp.Item("区分") = 1
                        DrNewtemp.Item("学年") = DtDaichouF.Rows(a).Item("学年")
                        DrNewtemp.Item("クラス") = DtDaichouF.Rows(a).Item("クラス")
                        DrNewtemp.Item("番号") = DtDaichouF.Rows(a).Item("番号")
                        DrNewtemp.Item("児童名") = DtDaichouF.Rows(a).Item("児童名")
                        DrNewtemp.Item("費目CD") = DtDaichouF.Rows(a).Item("費目CD")
                        DrNewtemp.Item("費目名") = DtDaichouF.Rows(a).Item("費目名")

                        DrNewtemp.Item("SSEQ") = DtDaichouF.Rows(a).Item("SSEQ")
                        DrNewtemp.Item("長子SSEQ") = DtDaichouF.Rows(a).Item("長子SSEQ")

                        DecNewNSEQ += 1
                        DrNewtemp.Item("NSEQ") = DecNewNSEQ
                        '金額クリア
                        Dim TotalGaku(11) As Decimal
                        ' Ordinals 8–19 are the monthly amounts in April-to-March order, and 20 is
                        ' the total. The same ordinals are read from the source row, so both
                        ' tables need this column order.
                        For g As Integer = 8 To 19
                            DrNewtemp.Item(g) = 0
                        Next
                        '納入パターンよりそのまま
                        If DvPA(0).Item("納入月1") = 0 Then
                            For g As Integer = 8 To 19
                                DrNewtemp.Item(g) = DtDaichouF.Rows(a).Item(g)
                            Next
                            DrNewtemp.Item(20) = DtDaichouF.Rows(a).Item(20)
                        End If


                        '納入月１
                        Dim IntTixS As Integer
                        Dim IntTixE As Integer
                        Dim IntTixXX As Integer
                        Dim DecTotal As Decimal = 0
                        ' Month m maps to ordinal m+4, and months below 4 wrap by 12. So April→8,
                        ' December→16, January→17, March→19. The first segment always starts at
                        ' April, which puts any earlier amounts into the first payment month. It
                        ' ends one column before the next payment month, or at March.
                        If DvPA(0).Item("納入月1") > 0 Then
                            IntTixS = 8
                            If DvPA(0).Item("納入月2") > 0 Then
                                ' Example with months 4, 9 and 1: this segment sums ordinals 8–12
                                ' (April–August) into 8. The next sums 13–16 into 13, and the last
                                ' sums 17–19 into 17.
                                IntTixE = DvPA(0).Item("納入月2") + 3
                            Else
                                IntTixE = 19
                            End If
                            IntTixXX = DvPA(0).Item("納入月1") + 4
                            DecTotal = 0
                            If IntTixS < 8 Then IntTixS += 12
                            ' The wrap turns an end of next month +3 for January (4) into 16,
                            ' which is December. Payment months must be in April-to-March order,
                            ' because a start past the end sums nothing.
                            If IntTixE < 8 Then IntTixE += 12
                            If IntTixXX < 8 Then IntTixXX += 12
                            ' Values are added without a DBNull check, so source amounts must be
                            ' present.
                            For flm As Integer = IntTixS To IntTixE
                                DecTotal += DtDaichouF.Rows(a).Item(flm)
                            Next
                            DrNewtemp.Item(IntTixXX) = DecTotal
                            ' Every segment writes the same pattern name, so this note ends up as
                            ' the pattern name whenever at least one month is set.
                            DrNewtemp.Item("備考") = DvPA(0).Item("パターン名")
                        End If
                        '納入月２
                        If DvPA(0).Item("納入月2") > 0 Then
                            IntTixS = DvPA(0).Item("納入月2") + 4
                            If DvPA(0).Item("納入月3") > 0 Then
                                IntTixE = DvPA(0).Item("納入月3") + 3
                            Else
                                IntTixE = 19
                            End If
                            IntTixXX = DvPA(0).Item("納入月2") + 4
                            DecTotal = 0
                            If IntTixS < 8 Then IntTixS += 12
                            If IntTixE < 8 Then IntTixE += 12
                            If IntTixXX < 8 Then IntTixXX += 12
                            For flm As Integer = IntTixS To IntTixE
                                DecTotal += DtDaichouF.Rows(a).Item(flm)
                            Next
                            DrNewtemp.Item(IntTixXX) = DecTotal
                            DrNewtemp.Item("備考") = DvPA(0).Item("パターン名")
                        End If
                        '納入月３
                        If DvPA(0).Item("納入月3") > 0 Then
                            IntTixS = DvPA(0).Item("納入月3") + 4
                            If DvPA(0).Item("納入月4") > 0 Then
                                IntTixE = DvPA(0).Item("納入月4") + 3
                            Else
                                IntTixE = 19
                            End If
                            IntTixXX = DvPA(0).Item("納入月3") + 4
                            DecTotal = 0
                            If IntTixS < 8 Then IntTixS += 12
                            If IntTixE < 8 Then IntTixE += 12
                            If IntTixXX < 8 Then IntTixXX += 12
                            For flm As Integer = IntTixS To IntTixE
                                DecTotal += DtDaichouF.Rows(a).Item(flm)
                            Next
                            DrNewtemp.Item(IntTixXX) = DecTotal
                            DrNewtemp.Item("備考") = DvPA(0).Item("パターン名")
                        End If
                        '納入月４
                        If DvPA(0).Item("納入月4") > 0 Then
                            IntTixS = DvPA(0).Item("納入月4") + 4
                            If DvPA(0).Item("納入月5") > 0 Then
                                IntTixE = DvPA(0).Item("納入月5") + 3
                            Else
                                IntTixE = 19
                            End If
                            IntTixXX = DvPA(0).Item("納入月4") + 4
                            DecTotal = 0
                            If IntTixS < 8 Then IntTixS += 12
                            If IntTixE < 8 Then IntTixE += 12
                            If IntTixXX < 8 Then IntTixXX += 12
                            For flm As Integer = IntTixS To IntTixE
                                DecTotal += DtDaichouF.Rows(a).Item(flm)
                            Next
                            DrNewtemp.Item(IntTixXX) = DecTotal
                            DrNewtemp.Item("備考") = DvPA(0).Item("パターン名")
                        End If
                        If DvPA(0).Item("納入月5") > 0 Then
                            IntTixS = DvPA(0).Item("納入月5") + 4
                            If DvPA(0).Item("納入月6") > 0 Then
                                IntTixE = DvPA(0).Item("納入月6") + 3
                            Else
                                IntTixE = 19
                            End If
                            IntTixXX = DvPA(0).Item("納入月5") + 4
                            DecTotal = 0
                            If IntTixS < 8 Then IntTixS += 12
                            If IntTixE < 8 Then IntTixE += 12
                            If IntTixXX < 8 Then IntTixXX += 12
                            For flm As Integer = IntTixS To IntTixE
                                DecTotal += DtDaichouF.Rows(a).Item(flm)
                            Next
                            DrNewtemp.Item(IntTixXX) = DecTotal
                            DrNewtemp.Item("備考") = DvPA(0).Item("パターン名")
                        End If
                        ' The sixth payment month has no later month, so its segment always runs
                        ' to March.
                        If DvPA(0).Item("納入月6") > 0 Then
                            IntTixS = DvPA(0).Item("納入月6") + 4
                            IntTixE = 19
                            IntTixXX = DvPA(0).Item("納入月6") + 4
                            DecTotal = 0
                            If IntTixS < 8 Then IntTixS += 12
                            If IntTixE < 8 Then IntTixE += 12
                            If IntTixXX < 8 Then IntTixXX += 12
                            For flm As Integer = IntTixS To IntTixE
                                DecTotal += DtDaichouF.Rows(a).Item(flm)
                            Next
                            DrNewtemp.Item(IntTixXX) = DecTotal
                            DrNewtemp.Item("備考") = DvPA(0).Item("パターン名")
                        End If

                        ' The total is rebuilt from the twelve months, including in the copy case,
                        ' and overwrites the copied total.
                        Dim WkTotal As Decimal = 0
                        For flm As Integer = 8 To 19
                            WkTotal += DrNewtemp.Item(flm)
                        Next
                        DrNewtemp.Item(20) = WkTotal

                        DtNou.Rows.Add(DrNewtemp)
                        DvSeito.RowFilter = ""
                        DvPA.RowFilter = ""
                    Else '2020/12/02 IF-ADD

                        ' A source row whose SSEQ is not in 生徒台帳 produces no output row. The user
                        ' is shown its key fields, and the loop moves on to the next row.
                        MsgBox("計画データ(台帳)より計画データ(パターン)を作成しようとしましたが、" & Chr(10) & _
                               "　生徒データが生徒台帳に存在しない為、計画データ(パターン)の" & Chr(10) & _
                               "　作成を中止しました。" & Chr(10) & Chr(10) & _
                               "　生徒台帳の登録、もしくは計画データ(台帳)からの削除をしてください。" & Chr(10) & Chr(10) & _
                               "**↓** 計画データ(台帳)データ **↓**" & Chr(10) & _
                               "SSEQ/NSEQ/長子SSEQ:" & Chr(9) & DtDaichouF.Rows(a).Item("SSEQ") & " / " & DtDaichouF.Rows(a).Item("NSEQ") & " / " & DtDaichouF.Rows(a).Item("長子SSEQ") & Chr(10) & Chr(9) & _
                               "学年クラス:" & Chr(9) & DtDaichouF.Rows(a).Item("学年") & "年" & DtDaichouF.Rows(a).Item("クラス") & "組" & DtDaichouF.Rows(a).Item("番号") & "番" & Chr(10) & Chr(9) & _
                               "生徒　氏名:" & Chr(9) & DtDaichouF.Rows(a).Item("児童名") & Chr(10) & Chr(9) & _
                               "区分・費目:" & Chr(9) & DtDaichouF.Rows(a).Item("区分") & "・" & DtDaichouF.Rows(a).Item("費目名") & Chr(10) & _
                               Chr(10) & Chr(10) & _
                               "(計画データ(パターン)を作成は継続します。)", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "確認")

                    End If '2020/12/02 Add

                Next
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Maps a month number to its amount ordinal, the same rule used inline above: 4→8, 12→16,
    ''' 1→17, 3→19.
    ''' </summary>
    Private Function subTIX(ByVal a As Integer) As Integer
        If a < 4 Then
            a += 12
        End If
        Return (a + 4)
    End Function
End Class
