' Module-wide fields hold the printer settings read from an XML file, the OLE DB connection
' string, and the year values that the carry-over and history routines add together into the
' stored 年度 value. The byte helpers measure and cut text as Shift_JIS bytes, so a full-width
' character counts two and a half-width one counts one. Each database routine opens its own
' connection from mdl_conn for the length of the call, so mdl_conn and the year fields must be set
' before any of them runs. An idle-time handler tracks open forms to fix their owners, enabled
' state and print controllers. Two input controls move focus on Enter.
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports SpNounyukin.NouFnc
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Data.OleDb
Imports System.IO

Module Module1
#Region "プリンタ設定インスタンス値"
    ''' <summary>
    ''' The pub* fields are filled by getSettei, one per settings property, each trimmed and never
    ''' Nothing after that call.
    ''' </summary>
    Public pubServer As String
    Public pubUser As String
    Public pubPass As String
    Public pubDb As String
    Public pubPrnname As String
    Public pubPrnsize As String
    Public pubPrnunit As String
    Public pubPrnDlg As String
    Public pubPreview As String
    Public pubSenyo As String
    Public pubShameiS As String
    Public pubShameiZ As String
    Public pubBikouZ As String
#End Region
#Region "コネクション、コマンド宣言"
    Public mdl_connection As OleDb.OleDbConnection
    ''' <summary>
    ''' Connection string used by every routine below that opens its own OleDbConnection, and by the
    ''' selection form.
    ''' </summary>
    Public mdl_conn As String
    Public mdl_cmd As OleDb.OleDbCommand
    Public mdl_connLocal As String
#End Region
#Region "予算年度・西暦年度変換"
    ''' <summary>
    ''' mdl_nendo + mdl_西暦開始年 gives the 年度 value written to and filtered on in 処理履歴, 会計科目マスタ and
    ''' 同一通帳管理.
    ''' </summary>
    Public mdl_nendo As Integer
    Public mdl_gengo As String
    ''' <summary>
    ''' Inclusive bounds read by fnc年度内日付chk; they must be assigned before that check is used.
    ''' </summary>
    Public mdl_dateStart As Date
    Public mdl_dateEnd As Date
    Public mdl_西暦年度 As Integer
    Public mdl_西暦開始年 As Integer
    Public mdl_yIn予算収入 As Decimal
    Public mdl_yIn前年予算収入 As Decimal
    Public mdl_yIn比較収入 As Decimal
#End Region

#Region "基本情報ファイル"
    Public kihonMdb As String
    Public NouMdb As String
    Public kaikeiMdbLocal As String
    Public kaikeiMdb As String
    Public pubConnStr As String
    Public pubConnStrKaikei As String
    Public AccdbPath As String
    Public mdl_User As String
    Public mdl_Auth As String
    Public mdl_AccSettei As String
    Public mdl_SeverName As String
    Public mdl_PrnDlg As Integer
    Public mdl_LicenseNo As String
#End Region

#Region "通帳区分"
    Public mdl_NetWk As Integer     'ワークか本番かの判定
#End Region

#Region "余白"
    Public mdl_Yohaku As Integer    '納費目の詳細编集で追記
#End Region

#Region "納入金の予定月へ当日を移動するのが何月か"
    Public mdl_startMonth As Integer 'Ｈ23納費目のみ該当
    Public mdl_SishutuBessi As Integer '支出の別表作成している場合
    Public mdl_ChoseiMonth As Integer '学年地区への納入金の振り分け月がズレている場合
    Public mdl_SeitoKoumoku As String  '生徒納入項目の科目に"し"を含める場合
    '0.1月 1.2月 2.3月 3.4月 4.5月 5.6月 6.7月 7.8月 8.9月 9.10月 10.11月 11.12月
#End Region

    ''' <summary>
    ''' Returns text exactly pﾊﾞｲﾄ数 Shift_JIS bytes wide, padded with spaces or cut. A two-byte
    ''' character is not added once the text already holds pﾊﾞｲﾄ数-1 bytes or more, so it is never
    ''' split at the edge. For example, "あいう" with width 5 keeps "あ" (2 bytes) and "い" (4 bytes),
    ''' stops at "う" because 4 &gt;= 4, and pads to "あい ". Single-byte characters are always
    ''' appended, and any excess is cut by the final MidB.
    ''' </summary>
    Function fnc文字数で作成(ByVal p文字列 As String, ByVal pﾊﾞｲﾄ数 As Integer) As String
        Dim lst As String = ""
        Dim ii1 As Integer
        Dim ii2 As Integer
        ii1 = p文字列.Length
        Dim e As System.Text.Encoding
        e = System.Text.Encoding.GetEncoding("Shift_JIS")
        For ii2 = 0 To ii1 - 1
            If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(p文字列.Substring(ii2, 1)) = 2 And _
                System.Text.Encoding.GetEncoding("Shift-Jis").GetByteCount(lst) >= pﾊﾞｲﾄ数 - 1 Then
                Exit For
            End If
            lst = lst & p文字列.Substring(ii2, 1)
        Next
        ' Appending pﾊﾞｲﾄ数 spaces makes the byte array at least as long as the requested width, so
        ' MidB can take the full width without running past the end.
        lst = MidB(lst & Space(pﾊﾞｲﾄ数), 1, pﾊﾞｲﾄ数)
        Return lst
    End Function

    ''' <summary>
    ''' ByteCount関数
    ''' 文字列のバイト数を求める
    ''' </summary>
    ''' <param name="stTarget">カウントする文字列</param>
    Public Function LenB(ByVal stTarget As String) As Integer
        ' Full-width characters count two and half-width ones one, so "aあ" gives 3.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Return enc.GetByteCount(stTarget)
    End Function

    ''' <summary>
    ''' iStart is 1-based and both arguments are byte counts, not character counts. If the range
    ''' runs past the encoded bytes, GetString throws ArgumentOutOfRangeException. If the range
    ''' splits a two-byte character, the decoder's fallback decides what that byte becomes.
    ''' </summary>
    Function MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String
        Dim m_stTarget As String
        Dim m_iStart As Integer
        Dim m_iByteSize As Integer

        m_stTarget = stTarget   ' 対象文字列
        m_iStart = iStart       ' 開始バイト
        m_iByteSize = iByteSize ' バイト数

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim ret As Byte() = enc.GetBytes(m_stTarget)
        Return enc.GetString(ret, m_iStart - 1, m_iByteSize)
    End Function

    ''' <summary>
    ''' Takes the last iByteSize bytes. A size larger than the encoded length gives a negative
    ''' index, and GetString throws.
    ''' </summary>
    Function RightB(ByVal stTarget As String, _
                     ByVal iByteSize As Integer) As String
        ' 日本語（全角）を２バイトとして処理する
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim ret As Byte() = enc.GetBytes(stTarget)
        Return enc.GetString(ret, ret.Length - iByteSize, iByteSize)
    End Function

    ''' <summary>
    ''' 設定ファイル読み込み
    ''' </summary>
    ''' <param name="pFile">ファイルパス</param>
    Public Sub getSettei(ByVal pFile As String)
        ' This instance is replaced by the deserialized one; it only keeps the variable
        ' non-Nothing before that.
        Dim set1 As New clsSettings
        Dim csz As New System.Xml.Serialization.XmlSerializer(GetType(clsSettings))
        ' FileMode.Open throws if the file is missing, and the exception goes to the caller with
        ' no field changed.
        Using fs As New System.IO.FileStream(pFile, System.IO.FileMode.Open)

        set1 = DirectCast(csz.Deserialize(fs), clsSettings)
        pubServer = fncNulRep(set1.pServer)
        pubUser = fncNulRep(set1.pUser)
        pubPass = fncNulRep(set1.pPass)
        pubDb = fncNulRep(set1.pDb)
        pubPrnname = fncNulRep(set1.pPrnname)
        pubPrnsize = fncNulRep(set1.pPrnsize)
        pubPrnunit = fncNulRep(set1.pPrnunit)
        pubPrnDlg = fncNulRep(set1.pPrnDlg)
        pubPreview = fncNulRep(set1.pChkPreview)
        pubSenyo = fncNulRep(set1.pSenyo)
        pubShameiS = fncNulRep(set1.pShameiS)
        pubShameiZ = fncNulRep(set1.pShameiZ)
        pubBikouZ = fncNulRep(set1.pBikouZ)
        End Using
    End Sub

    ''' <summary>
    ''' DBから取った値のnullを""に変換
    ''' </summary>
    ''' <param name="pMoji">文字列</param>
    Public Function fncNulRep(ByVal pMoji As String) As String
        ' A Nothing argument returns ""; any other value comes back with its leading and trailing
        ' spaces removed.
        If IsDBNull(pMoji) Then
            Return ""
        ElseIf pMoji Is Nothing Then
            Return ""
        Else
            Return pMoji.Trim()
        End If
    End Function

    ''' <summary>
    ''' DBから取った値のnullを0に変換
    ''' </summary>
    ''' <param name="pMoji">数値</param>
    Public Function fncNulRep0(ByVal pMoji As Object) As Decimal
        ' Nothing or DBNull gives 0. Other values go through CType, so a numeric string such as
        ' "12" converts, while a non-numeric one throws InvalidCastException.
        If IsDBNull(pMoji) Then
            Return 0
        ElseIf pMoji Is Nothing Then
            Return 0
        Else
            Return CType(pMoji, Decimal)
        End If
    End Function

    ''' <summary>
    ''' 指定した文字を指定文字数連続表示
    ''' </summary>
    ''' <param name="pMoji">文字</param>
    ''' <param name="pSuu">連続数</param>
    Public Function fncMojiUme(ByVal pMoji As String, ByVal pSuu As Integer) As String
        ' A negative count skips the loop as well and also returns "".
        If String.IsNullOrEmpty(pMoji) OrElse pSuu = 0 Then
            Return ""
        Else
            Dim wMoji As String = ""
            For i1 As Integer = 1 To pSuu
                wMoji = wMoji & pMoji
            Next
            Return wMoji
        End If
    End Function

    ''' <summary>
    ''' 年度内の日付かのチェック
    ''' </summary>
    ''' <param name="pDate">日付</param>
    Public Function fnc年度内日付chk(ByVal pDate As Date) As Boolean
        ' Both ends are inclusive, so a date equal to mdl_dateStart or mdl_dateEnd counts as
        ' inside the year.
        If pDate >= mdl_dateStart And pDate <= mdl_dateEnd Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 会計名マスタを繰り越す
    ''' </summary>
    ''' <param name="pNendoUpd">更新年度</param>
    Public Sub sub会計名マスタ繰越(ByVal pNendoUpd As Integer)
        Dim sql As String
        Dim cdb As clsDB
        Dim dt As New DataTable
        Using dbconn4 As New OleDbConnection   '履歴用
            dbconn4.ConnectionString = mdl_conn
            dbconn4.Open()
            Using mdlcmd As New OleDb.OleDbCommand
                mdlcmd.Connection = dbconn4

                '会計名マスタ
                sql = "select * from 会計科目マスタ where 年度=" & mdl_nendo + mdl_西暦開始年 + pNendoUpd
                cdb = New clsDB(sql)
                cdb.pConn = dbconn4
                cdb.read()
                ' Once any 会計科目マスタ row exists for the target year nothing is copied. The copy
                ' runs in one transaction, so an error leaves no rows and a later call copies again.
                If cdb.pTable.Rows.Count = 0 Then
                    Dim tx As OleDbTransaction = dbconn4.BeginTransaction()
                    mdlcmd.Transaction = tx
                    Try
                        ' Clearing the target year's 同一通帳管理 rows first stops the copy below from
                        ' doubling rows left there earlier.
                        sql = "delete from 同一通帳管理"
                        sql = sql & " where 年度=" & mdl_nendo + mdl_西暦開始年 + pNendoUpd
                        mdlcmd.CommandText = sql
                        mdlcmd.ExecuteNonQuery()

                        ' The source is whichever year is highest in the table, not necessarily
                        ' the year just before the target.
                        sql = "select * from 会計科目マスタ where 年度=(select MAX(年度) from 会計科目マスタ)"
                        cdb = New clsDB(sql)
                        cdb.pConn = dbconn4
                        cdb.pTran = tx
                        cdb.read()
                        dt = cdb.pTable.Copy
                        For ii1 As Integer = 0 To dt.Rows.Count - 1
                            ' OleDb binds "?" markers by position and ignores the parameter names,
                            ' so the AddWithValue calls must stay in table-column order. The
                            ' leading 4 is a literal first column, followed by nine parameters,
                            ' the target year, and four more parameters.
                            sql = "insert into 会計科目マスタ values(4"
                            sql = sql & ",?,?,?,?,?,?,?,?,?"
                            sql = sql & "," & mdl_nendo + mdl_西暦開始年 + pNendoUpd
                            sql = sql & ",?,?,?,?)"
                            mdlcmd.CommandText = sql
                            mdlcmd.Parameters.Clear()
                            mdlcmd.Parameters.AddWithValue("@kaikeiCd", dt.Rows.Item(ii1)("会計名コード").ToString())
                            mdlcmd.Parameters.AddWithValue("@kaikeiName", dt.Rows.Item(ii1)("会計名").ToString())
                            mdlcmd.Parameters.AddWithValue("@kou", dt.Rows.Item(ii1)("項").ToString())
                            mdlcmd.Parameters.AddWithValue("@moku", dt.Rows.Item(ii1)("目").ToString())
                            mdlcmd.Parameters.AddWithValue("@setsu", dt.Rows.Item(ii1)("節").ToString())
                            mdlcmd.Parameters.AddWithValue("@shushi", dt.Rows.Item(ii1)("収支").ToString())
                            mdlcmd.Parameters.AddWithValue("@douitsu", dt.Rows.Item(ii1)("同一通帳管理").ToString())
                            mdlcmd.Parameters.AddWithValue("@bikou", dt.Rows.Item(ii1)("備考").ToString())
                            mdlcmd.Parameters.AddWithValue("@kou1", dt.Rows.Item(ii1)("項１").ToString())
                            mdlcmd.Parameters.AddWithValue("@kcd", dt.Rows.Item(ii1)("KCD").ToString())
                            mdlcmd.Parameters.AddWithValue("@code", dt.Rows.Item(ii1)("CODE").ToString())
                            ' These two values are passed as the raw column objects, not as
                            ' strings, so their types and any DBNull carry over unchanged.
                            mdlcmd.Parameters.AddWithValue("@nouhimokuCd", dt.Rows.Item(ii1)("納費目CD"))
                            mdlcmd.Parameters.AddWithValue("@nouGakunen", dt.Rows.Item(ii1)("納学年"))
                            mdlcmd.ExecuteNonQuery()
                        Next
                        mdlcmd.Parameters.Clear()

                        '同一通帳管理
                        sql = "select * from 同一通帳管理 where 年度=(select MAX(年度) from 同一通帳管理)"
                        cdb = New clsDB(sql)
                        cdb.pConn = dbconn4
                        cdb.pTran = tx
                        cdb.read()
                        For ii1 As Integer = 0 To cdb.pTable.Rows.Count - 1
                            sql = "insert into 同一通帳管理 values(?,?,?"
                            ' Each copied row gets 項１, 項 and 同一通帳管理 from the source row, with the
                            ' target year as the fourth column.
                            sql = sql & "," & mdl_nendo + mdl_西暦開始年 + pNendoUpd & ")"

                            mdlcmd.CommandText = sql
                            mdlcmd.Parameters.Clear()
                            mdlcmd.Parameters.AddWithValue("@kou1", cdb.pTable.Rows.Item(ii1)("項１").ToString())
                            mdlcmd.Parameters.AddWithValue("@kou", cdb.pTable.Rows.Item(ii1)("項").ToString())
                            mdlcmd.Parameters.AddWithValue("@douitsu", cdb.pTable.Rows.Item(ii1)("同一通帳管理").ToString())
                            mdlcmd.ExecuteNonQuery()
                        Next
                        mdlcmd.Parameters.Clear()
                        tx.Commit()

                    Catch ex As Exception
                        ' The copy is undone, the error shown and swallowed, and the caller returns normally.
                        tx.Rollback()
                        MessageBox.Show(ex.Message, "会計名マスタ作成にてエラー")
                    End Try
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 各画面処理での処理履歴を登録する
    ''' </summary>
    ''' <param name="pMsg">処理内容</param>
    ''' <param name="pShori">処理内容</param>
    Public Sub sub履歴登録(ByVal pMsg As String, ByVal pShori As String)
        Dim sql As String
        Dim cdb As clsDB
        Dim max As Decimal
        Using dbconn4 As New OleDbConnection   '履歴用
            dbconn4.ConnectionString = mdl_conn
            dbconn4.Open()
            Using mdlcmd As New OleDb.OleDbCommand
                mdlcmd.Connection = dbconn4

                '処理内容
                sql = "select max(SEQ) as MN from 処理履歴"
                sql = sql & " where 年度=" & mdl_nendo + mdl_西暦開始年
                cdb = New clsDB(sql)
                cdb.pConn = dbconn4
                cdb.read()
                If cdb.pTable.Rows.Count > 0 Then
                    If IsDBNull(cdb.pTable.Rows(0)("MN")) Then
                        max = 0
                    Else
                        max = CType(cdb.pTable.Rows(0)("MN"), Decimal)
                    End If
                Else
                    max = 0
                End If
                sql = "insert into 処理履歴 values("
                sql = sql & max + 1 & ",?,?"
                ' The date goes in as an Access #...# literal and the time as a quoted text value,
                ' both taken from separate Now() calls.
                sql = sql & ",#" & Now().ToString("yyyy/MM/dd") & "#,'" & Now().ToString("HH:mm:ss")
                sql = sql & "'," & mdl_nendo + mdl_西暦開始年 & ",?)"
                mdlcmd.CommandText = sql
                ' Values are bound in ? order: 処理内容 (pShori), then pMsg, then the user after the
                ' year. Nothing becomes "" for each.
                mdlcmd.Parameters.AddWithValue("@shori", If(pShori, ""))
                mdlcmd.Parameters.AddWithValue("@msg", If(pMsg, ""))
                mdlcmd.Parameters.AddWithValue("@user", If(mdl_User, ""))
                mdlcmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 会計(項１)がその調書(支出調書・戻入調書・収入調書・戻出調書)を印刷するか。出力調書マスタの行が無ければ 0。
    ''' </summary>
    Public Function fnc調書印刷(ByVal pKou1 As String, ByVal pChosho As String) As Integer
        ' pChosho is used as a column name. Only the first row returned for the 項１ is looked at.
        Using conn As New OleDbConnection(mdl_conn), cmd As New OleDbCommand("select * from 出力調書マスタ where 項１=?", conn)
            cmd.Parameters.AddWithValue("@kou1", pKou1)
            Dim dt As New DataTable
            Using da As New OleDbDataAdapter(cmd)
                da.Fill(dt)
            End Using
            ' A name in pChosho that is not a column of the table makes the row indexer throw.
            ' DBNull and 0 both count as not printed; any other value converts with CInt and
            ' returns 1.
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(pChosho)) OrElse CInt(dt.Rows(0)(pChosho)) = 0 Then
                Return 0
            End If
            Return 1
        End Using
    End Function

    ''' <summary>
    ''' Returns 0 after a copy and 1 on any exception. One copy is kept per weekday, so the backup
    ''' folder rotates through seven copies, each overwritten a week later.
    ''' </summary>
    Public Function fncバックアップ()
        Try
            Dim kaikeiMdbpath As String
            Dim bktime As String = "Z"
            Select Case DateAndTime.Today.DayOfWeek
                Case DayOfWeek.Sunday
                    bktime = "0日曜日"
                Case DayOfWeek.Monday
                    bktime = "1月曜日"
                Case DayOfWeek.Tuesday
                    bktime = "2火曜日"
                Case DayOfWeek.Wednesday
                    bktime = "3水曜日"
                Case DayOfWeek.Thursday
                    bktime = "4木曜日"
                Case DayOfWeek.Friday
                    bktime = "5金曜日"
                Case DayOfWeek.Saturday
                    bktime = "6土曜日"
            End Select

            'データコピー
            Dim bkPath As String = Application.StartupPath & "\bk\" & bktime '曜日でフォルダを分けます。
            ' The source database is the fixed file 納入金管理DATA2.mdb under AccdbPath.
            kaikeiMdbpath = AccdbPath & "\納入金管理DATA2.mdb"

            If String.IsNullOrEmpty(bkPath) Then
                bkPath = Application.StartupPath & "\bk"
            End If

            If Not System.IO.Directory.Exists(bkPath) Then
                System.IO.Directory.CreateDirectory(bkPath)
            End If
            ' CStr of the DayOfWeek value gives its number, so on a Wednesday the copy goes to
            ' bk\3水曜日\3_納入金管理DATA2.mdb. The True argument overwrites the copy from the previous
            ' week.
            System.IO.File.Copy(kaikeiMdbpath, bkPath & "\" & CStr(DateAndTime.Today.DayOfWeek) & "_納入金管理DATA2.mdb", True)

            'コピー遅延用インターバル
            System.Threading.Thread.Sleep(1000)
            Return 0
        Catch ex As Exception
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' 文字列の入換
    ''' </summary>
    ''' <param name="pItxt">入力文字列</param>
    ''' <param name="pFr1">入替前文字列</param>
    ''' <param name="pTo1">入替後文字列</param>
    Public Function fncMojiRep(ByVal pItxt As String, ByVal pFr1 As String, ByVal pTo1 As String)
        Dim strt As String
        strt = pItxt
        Return strt.Replace(pFr1, pTo1)
    End Function

    ''' <summary>
    ''' 日付より年度を返す'４月よりの年度
    ''' </summary>
    ''' <param name="s">入力文字列</param>
    Public Function fncNendoGet(ByVal s As String) As Integer
        ' The year runs from April to March: January to March of year N return N-1, and April
        ' onward return N. Text that cannot be parsed returns today's calendar year with no April
        ' adjustment.
        Dim d As DateTime
        If (DateTime.TryParse(s, d)) Then
            If d.Month < 4 Then
                Return d.Year - 1
            Else
                Return d.Year
            End If
        Else
            Return DateAndTime.Today.Year
        End If
    End Function

    ''' <summary>
    ''' 文字列に含まれる小文字を対応する大文字に置き換える
    ''' </summary>
    ''' <param name="Pa">変換前の文字列</param>
    ''' <returns>変換後の文字列</returns>
    Public Function FncSmBgRep(ByVal Pa As String) As String
        Dim s() As String = {"ｧ", "ｨ", "ｩ", "ｪ", "ｫ", "ｬ", "ｭ", "ｮ", "ｯ"}
        Dim b() As String = {"ｱ", "ｲ", "ｳ", "ｴ", "ｵ", "ﾔ", "ﾕ", "ﾖ", "ﾂ"}
        ' Narrow turns full-width text half-width before the small-kana table runs, so full-width
        ' small kana are mapped too. For example, "ッ" becomes "ｯ" and then "ﾂ". Latin letters end
        ' up upper-case.
        Dim StwK As String = StrConv(StrConv(Pa, VbStrConv.Narrow, 0), VbStrConv.Uppercase, 0).ToUpper

        Dim iI As Integer
        For iI = 0 To s.Length - 1
            ' s and b are parallel arrays: each small half-width kana at index i is replaced by
            ' the large form at the same index.
            If StwK.IndexOf(s(iI)) > -1 Then
                StwK = StwK.Replace(s(iI), b(iI))
            End If
        Next iI

        FncSmBgRep = StwK
    End Function


    ''' <summary>
    ''' Mono の画面処理の違いへの対処。アイドル時に行う（メニューの Load で登録する）。
    ''' ・Dispose で閉じたモーダル画面の呼出元が使用不可のまま残るため、最前のモーダル画面（無ければ最後の画面）を使用可に戻す。
    ''' ・MessageBox は表示中の画面を Owner にし、閉じた後も残すため、両方が GC されると終了処理で落ちる。
    '''   開いた画面を覚えておき、閉じた子画面の Owner を外す（ShowDialog の画面は OwnedForms に入らないため、閉じた画面自身の Owner も外す）。
    ''' ・印刷は .NET と同じく、印刷ダイアログの OK の後もプレビューに描き、プレビューの印刷ボタンでプリンタに送る
    '''   （Mono の PrintDialog は OK で PrintController をプリンタ行きに替え、プレビューはそれで印刷する。プレビューの印刷ボタンは何もしない）。
    ''' </summary>
    Private mdl_開いた画面 As New List(Of Form)
    Public Sub subアイドル時画面処理(ByVal sender As Object, ByVal e As EventArgs)
        Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        ' Each newly opened form is handled once here, because it is added to mdl_開いた画面 and
        ' excluded on later idle calls.
        For Each f As Form In forms.Except(mdl_開いた画面).ToList()
            mdl_開いた画面.Add(f)
            ' A form whose private "owner" field holds a PrintDialog is that dialog's window. When
            ' the window's handle is destroyed after OK, the dialog's document gets a new
            ' StandardPrintController.
            Dim dlg As PrintDialog = TryCast(f.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(f), PrintDialog)
            If dlg IsNot Nothing Then AddHandler f.HandleDestroyed, Sub() If f.DialogResult = DialogResult.OK AndAlso dlg.Document IsNot Nothing Then dlg.Document.PrintController = New Printing.StandardPrintController
            Dim tb As ToolBar = If(TypeOf f Is PrintPreviewDialog, f.Controls.OfType(Of ToolBar)().FirstOrDefault(), Nothing)
            ' The handler is removed before it is added, so the preview print button is subscribed
            ' once, not once per idle pass.
            If tb IsNot Nothing Then RemoveHandler tb.ButtonClick, AddressOf subプレビュー印刷 : AddHandler tb.ButtonClick, AddressOf subプレビュー印刷
        Next
        ' Owned forms that are hidden lose their owner. A tracked form that is no longer open is
        ' dropped from the list and its own Owner cleared, which also covers ShowDialog forms that
        ' never appear in OwnedForms.
        For Each f As Form In mdl_開いた画面.ToList()
            For Each o As Form In f.OwnedForms
                If Not o.Visible Then o.Owner = Nothing
            Next
            If Not forms.Contains(f) Then mdl_開いた画面.Remove(f) : f.Owner = Nothing
        Next
        forms = forms.Where(Function(f) f.Visible AndAlso Not f.IsDisposed).ToList()
        ' The most recent visible modal form is chosen. If none exists, the last visible form is
        ' re-enabled instead, so a caller left disabled after a disposed dialog becomes usable
        ' again.
        Dim top As Form = If(forms.LastOrDefault(Function(f) f.Modal), forms.LastOrDefault())
        If top IsNot Nothing AndAlso Not top.Enabled Then top.Enabled = True
    End Sub

    Private Sub subプレビュー印刷(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        ' Only the first toolbar button (print) is handled; other buttons keep their normal
        ' behaviour.
        If e.Button IsNot DirectCast(sender, ToolBar).Buttons(0) Then Exit Sub
        ' The handler is attached only to PrintPreviewDialog toolbars, so the casts to ToolBar and
        ' to the preview form hold.
        Dim doc As Printing.PrintDocument = DirectCast(DirectCast(sender, ToolBar).FindForm(), PrintPreviewDialog).Document
        doc.PrintController = New Printing.StandardPrintController
        doc.Print()
    End Sub

    ''' <summary>
    ''' Adds the TEXT columns Txt納入方法 and Txt未納内容 to メッセージ only when they are missing, so running it
    ''' again changes nothing.
    ''' </summary>
    Public Sub 臨時_メッセージTBLに項目追加SUB()
        Using conn As New OleDbConnection
            conn.ConnectionString = mdl_conn
            conn.Open()
            Dim tableName As String = "メッセージ"
            Dim columnName As String
            Dim columnType As String = "TEXT"
            Dim columnExists As Boolean = False

            ' 指定したフィールドが存在するかどうかを確認
            Dim schemaTable As DataTable = conn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, tableName, Nothing})

            ' フィールドの存在を確認
            columnExists = False
            columnName = "Txt納入方法"
            For Each row As System.Data.DataRow In schemaTable.Rows
                If row("COLUMN_NAME").ToString = columnName Then
                    columnExists = True
                    Exit For
                End If
            Next
            If Not columnExists Then
                ' フィールドが存在しない場合にALTER TABLEコマンドを実行
                Dim alterTableSql As String = String.Format("ALTER TABLE [{0}] ADD COLUMN [{1}] {2}", tableName, columnName, columnType)
                Using command As New OleDbCommand(alterTableSql, conn)
                    command.ExecuteNonQuery()
                    Console.WriteLine(String.Format("フィールド '{0}' がテーブル '{1}' に追加されました。", columnName, tableName))
                End Using
            Else
            End If

            ' 指定したフィールドが存在するかどうかを確認
            columnExists = False
            columnName = "Txt未納内容"
            For Each row As DataRow In schemaTable.Rows
                If row("COLUMN_NAME").ToString = columnName Then
                    columnExists = True
                    Exit For
                End If
            Next
            If Not columnExists Then
                ' フィールドが存在しない場合にALTER TABLEコマンドを実行
                Dim alterTableSql As String = String.Format("ALTER TABLE [{0}] ADD COLUMN [{1}] {2}", tableName, columnName, columnType)
                Using command As New OleDbCommand(alterTableSql, conn)
                    command.ExecuteNonQuery()
                    Console.WriteLine(String.Format("フィールド '{0}' がテーブル '{1}' に追加されました。", columnName, tableName))
                End Using
            Else
            End If
        End Using
    End Sub

End Module
''' <summary>
''' TopLevelControl is used directly, so the control must sit on a form for Enter handling to work.
''' </summary>
Public Class TextBoxEx
    Inherits TextBox
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        MyBase.OnKeyPress(e)

        'すでに処理済みなら、何もせず終了
        If e.Handled Then
            Return
        End If

        'Enterキーの時は、自分で次のコントロールへフォーカスを移動させる
        If e.KeyChar = ControlChars.Cr Then
            If Control.ModifierKeys = Keys.Shift Then
                'Shift+Enterキーの時は前のコントロールにフォーカス移動
                Me.TopLevelControl.SelectNextControl(Me, False, True, True, True)
            Else
                'Enterキーの時は次のコントロールにフォーカス移動
                Me.TopLevelControl.SelectNextControl(Me, True, True, True, True)
            End If

            'DataGrid等、Enterキーを要求してくる場合はそれを処理済みにする
            e.Handled = True
        End If
    End Sub
End Class

Public Class ComboBoxEx
    Inherits ComboBox
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        'Enterキーの時は、TextBoxExと同じく次(Shift+Enterは前)のコントロールへフォーカスを移動させる
        If Not e.Handled AndAlso e.KeyChar = ControlChars.Cr Then
            ' The direction is forward unless exactly Shift is held, so Ctrl+Shift+Enter moves
            ' forward, the same as in TextBoxEx.
            Me.TopLevelControl.SelectNextControl(Me, Control.ModifierKeys <> Keys.Shift, True, True, True)
            e.Handled = True
        End If
    End Sub
End Class
