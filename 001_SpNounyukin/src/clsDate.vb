''' <summary>
''' Converts between Gregorian dates and the Japanese imperial era calendar, using the ja-JP culture
''' with a JapaneseCalendar attached. GetCultureInfo builds that culture, and the parsing and
''' era-name functions use it. The era-letter functions look up the era number for a date or a
''' letter and map it back to a single letter or to the full name. Failed conversions return a
''' default instead of throwing: WarekiToSeireki returns DateTime.MinValue and GetShortNameToGengo
''' returns an empty string.
''' </summary>
Public Class clsDate
    Private dt As New DateTime
    Private ci As New Globalization.CultureInfo("ja-JP")
    '現在の和暦の元号名（漢字）を返す
    Public Function getTodayGengo() As String
        dt = DateTime.Today
        '元号の省略ではなく元号そのものを返す
        '例）令和1年5月1日 なら、「令和」を返す
        Return dt.ToString("gg", GetCultureInfo())
    End Function
    '現在の和暦の元号名のアルファベット略称を取得
    Public Function GetTodayGengoShortName(ByVal SetDate As String) As String
        ' Unparsable input falls back to today's date, so bad input yields today's era letter
        ' instead of an error.
        If DateTime.TryParse(SetDate, dt) = False Then
            SetDate = (Date.Today.ToShortDateString)
        End If
        Dim d As Date = System.DateTime.Parse(SetDate)
        '和暦日付オブジェクトを作成(その１)
        Dim ci2 As Globalization.CultureInfo
        Dim dti As System.Globalization.DateTimeFormatInfo = New System.Globalization.DateTimeFormatInfo()
        Dim cal As System.Globalization.JapaneseCalendar = New System.Globalization.JapaneseCalendar()
        Dim edic As Integer = cal.GetEra(d)
        ci2 = New System.Globalization.CultureInfo("ja-JP", False)
        ci2.DateTimeFormat.Calendar = cal
        dti = ci2.DateTimeFormat       ' nullは返らない
        Dim c As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim str As String = ""
        For i As Integer = 0 To c.Length - 1
            ' Each capital letter is tried as an era abbreviation, and GetEra gives -1 for letters
            ' that are not one. The first letter whose era number equals the date's era is
            ' returned, and an empty string is returned when none match.
            If dti.GetEra(c(i).ToString) = edic Then
                str = c(i).ToString
                Exit For
            End If
        Next
        Return str
    End Function
    '西暦を和暦に・・・
    Public Function JPGengouFormat(ByVal fdate As Date) As String
        ' A new ja-JP culture is created here so its calendar can be swapped. The "ggyy" pattern
        ' gives the era name followed by the two-digit year within that era.
        Dim ci As New System.Globalization.CultureInfo("ja-JP")
        Dim dtfi As System.Globalization.DateTimeFormatInfo = ci.DateTimeFormat

        '和暦式をセット
        dtfi.Calendar = New System.Globalization.JapaneseCalendar()

        Return fdate.ToString("ggyy", ci)
    End Function
    Public Function GetYear(ByVal fdate As Date) As Integer
        Dim ja_jp As New System.Globalization.JapaneseCalendar
        Dim gengouY As Integer

        ' Gives the year counted within the date's era, not the Gregorian year.
        gengouY = ja_jp.GetYear(fdate)
        Return gengouY
    End Function
    ''' <summary>
    ''' 和暦変換のためのカルチャ情報を返します
    ''' </summary>
    Public Function GetCultureInfo() As Globalization.CultureInfo
        Dim warekici As New System.Globalization.CultureInfo("ja-JP", False)
        warekici.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
        Return warekici
    End Function
    ''' <summary>
    ''' 元号表示の日付文字列を西暦に変換して返します
    ''' </summary>
    ''' <remarks>target は、平成30年11月20日などの日付文字列。それ以外は変換エラー</remarks>
    Public Function WarekiToSeireki(target As String) As DateTime
        Dim seirekiDate As DateTime
        Try
            'ロケールは、ja-JP.
            seirekiDate = DateTime.ParseExact(target, "ggyy年M月d日", GetCultureInfo)
        Catch
            seirekiDate = DateTime.MinValue
        End Try
        Return seirekiDate
    End Function
    '元号のアルファベット略称から元号の正式名称を取得
    Public Function GetShortNameToGengo(ByVal shortName As String) As String
        Dim gengoLongName As String = "" '元号正式名称（漢字）
        Try
            'ロケールは、ja-JP.
            Dim warekici As Globalization.CultureInfo = GetCultureInfo()

            '和暦式のインスタンスを取得
            Dim dti As System.Globalization.DateTimeFormatInfo = warekici.DateTimeFormat

            '元号のアルファベット略称（例：A,B,C,D,H,S）
            '略称が登録されていない場合、-1が返されます。
            Dim erano As Integer = dti.GetEra(shortName.ToUpper) '小文字指定でも大文字に変換
            If erano = -1 Then
                Return gengoLongName    '空のままリターン
            End If

            '元号（漢字）に置き換える
            gengoLongName = dti.GetEraName(erano)
        Catch ex As Exception
            MessageBox.Show("元号アルファベット略称から元号正式名称変換でエラーが発生しました。" & Chr(13) & Chr(10) & ex.Message, "変換エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return gengoLongName
    End Function
End Class
