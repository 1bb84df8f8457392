''' <summary>
''' A search form for the 会計管理 ledger table that lists rows in the grid and opens the selected row
''' in an edit form. Each checkbox enables its own input fields, and sub会計データ表示 turns the checked,
''' non-blank fields into AND-ed WHERE conditions, always limited to the current fiscal year. Typed
''' values are escaped with sqlText or converted with sqlNumber. The label lbl位置 holds the name of
''' the focused input box and is shared state: it decides whether the lookup button (Button5, F5) is
''' available and which field the lookup fills. Editing, printing and totals all work on the rows
''' the last search put into DgvEx1, and each path reloads the grid afterwards.
''' </summary>
Public Class frmShusi修正検索

    ''' <summary>
    ''' Holds the last SQL text built. On load it is overwritten by the era-master query after the
    ''' ledger rows have been read.
    ''' </summary>
    Dim sqlstr As String

    ''' <summary>
    ''' Maps function keys to the buttons. F5 is passed on only while a lookup field has focus, and
    ''' F7 and F9 only while their buttons are enabled, so the keys respect the same state as the
    ''' mouse.
    ''' </summary>
    Private Sub frmShusi修正検索_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then Button1_Click(Me, Nothing)
        If e.KeyCode = Keys.F2 Then Button2_Click(Me, Nothing) : DgvEx1.Select()
        If e.KeyCode = Keys.F5 AndAlso Button5.Enabled Then
            If lbl位置.Text = "txt会計名" OrElse lbl位置.Text = "txt費目CD" Then Button5_Click(Me, Nothing) : DgvEx1.Select()
        End If
        If e.KeyCode = Keys.F7 And Button7.Enabled Then Button7_Click(Me, Nothing)
        If e.KeyCode = Keys.F9 And Button9.Enabled Then Button9_Click(Me, Nothing)
        If e.KeyCode = Keys.F11 Then Button11_Click(Me, Nothing)
        If e.KeyCode = Keys.F12 Then Button12_Click(Me, Nothing)

    End Sub

    ''' <summary>
    ''' The era combo is filled by the load-time search, so its text can only be set after that
    ''' search has run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call sub画面初期化()
        Call sub会計データ表示(True)
        cmb元号.Text = mdl_gengo
    End Sub
    ''' <summary>
    ''' Resets the criteria. It blanks every TextBoxEx placed directly on the form and sets the
    ''' income/expense combo to its blank first item.
    ''' </summary>
    Private Sub sub画面初期化()
        Dim ctl As Control
        For Each ctl In Me.Controls
            If ctl.GetType Is GetType(TextBoxEx) Then ctl.Text = ""
        Next
        cmb収支.Items.Clear()
        cmb収支.Items.Add("")
        cmb収支.Items.Add("収入")
        cmb収支.Items.Add("支出")
        cmb収支.SelectedIndex = 0
        ' Setting each box True and then False makes CheckedChanged fire even when the box is
        ' already unchecked. The handler then disables that box's inputs and clears lbl位置, so the
        ' form starts with every filter off and no lookup field active.
        chk会計名.Checked = True : chk会計名.Checked = False
        chk日付.Checked = True : chk日付.Checked = False
        chk費目cd.Checked = True : chk費目cd.Checked = False
        chk金額sy.Checked = True : chk金額sy.Checked = False
        chk金額si.Checked = True : chk金額si.Checked = False
        chk金額yo.Checked = True : chk金額yo.Checked = False
        chk収支.Checked = True : chk収支.Checked = False
        chk摘要.Checked = True : chk摘要.Checked = False
        chk支払先.Checked = True : chk支払先.Checked = False

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function sqlText(ByVal pValue As String) As String
        Return pValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Formats a number with the invariant culture so the SQL always gets a '.' decimal point. For
    ''' example "1,500" gives 1500. Any non-numeric text gives NULL, and a comparison with NULL
    ''' matches no rows.
    ''' </summary>
    Private Function sqlNumber(ByVal pValue As String) As String
        If IsNumeric(pValue) Then
            Return CDbl(pValue).ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function

    ''' <summary>
    ''' Builds the query from the checked criteria, loads the rows into DgvEx1 and lays out the
    ''' grid. With pLoad True it also reloads the era combo and warns when the year has no data.
    ''' </summary>
    Private Sub sub会計データ表示(ByVal pLoad As Boolean)
        Dim wKomoku As String = ""
        Dim wDate As String = ""
        Dim wKokeiCD As String = ""
        Dim wShunyu As String = ""
        Dim wShisyutsu As String = ""
        Dim wYosan As String = ""
        Dim wSyushi As String = ""
        Dim wTekiyo As String = ""
        Dim wSiharaisaki As String = ""
        Dim wWhere As String = ""

        If chk会計名.Checked And txt会計名.Text.Trim <> "" Then
            wKomoku = "項='" & sqlText(txt会計名.Text.Trim) & "'"
        Else
            wKomoku = ""
        End If

        ' The date filter always includes the fiscal-year window mdl_dateStart to mdl_dateEnd and
        ' 西暦年度. A typed range only narrows the search further inside that window.
        If chk日付.Checked Then
            Dim w年S As String = ""
            Dim w月S As String = ""
            Dim w日S As String = ""
            Dim w年E As String = ""
            Dim w月E As String = ""
            Dim w日E As String = ""
            ' The typed range is used only when all six boxes are numeric. Otherwise the branch
            ' below uses a one-day range on a fixed date, AND-ed with the year window.
            If IsNumeric(txt年S.Text) AndAlso IsNumeric(txt月S.Text) AndAlso IsNumeric(txt日S.Text) AndAlso
                IsNumeric(txt年E.Text) AndAlso IsNumeric(txt月E.Text) AndAlso IsNumeric(txt日E.Text) Then
                ' Adds mdl_西暦開始年 to the typed year to get a western year. For example, 5 with an
                ' offset of 2018 gives 2023. Month and day are used as typed.
                w年S = (CDbl(txt年S.Text) + mdl_西暦開始年).ToString
                w月S = txt月S.Text
                w日S = txt日S.Text
                w年E = (CDbl(txt年E.Text) + mdl_西暦開始年).ToString
                w月E = txt月E.Text
                w日E = txt日E.Text
                Dim wS As String = w年S & "/" & w月S & "/" & w日S
                Dim wE As String = w年E & "/" & w月E & "/" & w日E
                ' If either composed date is not a valid date, the typed range is dropped, but the
                ' year window and 西暦年度 still restrict the search.
                If IsDate(wS) And IsDate(wE) Then
                    ' Dates go into #…# date literals, and the condition holds only where the
                    ' typed range and the year window overlap.
                    wDate = "(年月日 between #" & wS.Trim & "# and #" & wE.Trim & "#)" _
                    & " and (年月日 between #" & CStr(mdl_dateStart) & "# " _
                    & "and #" & CStr(mdl_dateEnd) & "#)"
                    wDate &= " and 西暦年度=" & CStr(mdl_nendo + mdl_西暦開始年)
                Else
                    wDate = "(年月日 between #" & CStr(mdl_dateStart) & "# " _
                    & "and #" & CStr(mdl_dateEnd) & "#)"
                    wDate &= " and 西暦年度=" & CStr(mdl_nendo + mdl_西暦開始年)
                End If
            Else
                wDate &= "(年月日 between #1801/01/01# and #1801/01/01#)" _
                & " and (年月日 between #" & CStr(mdl_dateStart) & "# " _
                & "and #" & CStr(mdl_dateEnd) & "#)"
                wDate &= " and 西暦年度=" & CStr(mdl_nendo + mdl_西暦開始年)
            End If
        Else
            wDate = "(年月日 between #" & CStr(mdl_dateStart) & "# " _
            & "and #" & CStr(mdl_dateEnd) & "#)"
            wDate &= " and 西暦年度=" & CStr(mdl_nendo + mdl_西暦開始年)
        End If


        If chk費目cd.Checked And txt費目CD.Text.Trim <> "" Then
            wKokeiCD = "会計名コード='" & sqlText(txt費目CD.Text.Trim) & "'"
        Else
            wKokeiCD = ""
        End If

        If chk金額sy.Checked And txt収入額.Text.Trim <> "" Then
            ' An unchecked box or a blank amount adds no condition. An amount that is not numeric
            ' becomes 収入額=NULL (see sqlNumber).
            wShunyu = "収入額=" & sqlNumber(txt収入額.Text.Trim)
        Else
            wShunyu = ""
        End If

        If chk金額si.Checked And txt支出額.Text.Trim <> "" Then
            wShisyutsu = "支出額=" & sqlNumber(txt支出額.Text.Trim)
        Else
            wShisyutsu = ""
        End If

        If chk金額yo.Checked And txt予算額.Text.Trim <> "" Then
            wYosan = "予算額=" & sqlNumber(txt予算額.Text.Trim)
        Else
            wYosan = ""
        End If

        ' SelectedIndex is never negative once sub画面初期化 has run, so a checked box with the blank
        ' first item still yields 収支=''.
        If chk収支.Checked And cmb収支.SelectedIndex >= 0 Then
            wSyushi = "収支='" & sqlText(cmb収支.Text) & "'"
        Else
            wSyushi = ""
        End If

        If chk摘要.Checked And txt摘要.Text.Trim <> "" Then
            ' Text conditions match a substring, because the escaped value is wrapped in %
            ' wildcards.
            wTekiyo = "摘要 like '%" & sqlText(txt摘要.Text.Trim) & "%'"
        Else
            wTekiyo = ""
        End If

        If chk支払先.Checked And txt支払先.Text.Trim <> "" Then
            wSiharaisaki = "支払先 like '%" & sqlText(txt支払先.Text.Trim) & "%'"
        Else
            wSiharaisaki = ""
        End If

        Dim b As Boolean = False
        If wKomoku = "" AndAlso wDate = "" AndAlso wKokeiCD = "" AndAlso
            wShunyu = "" AndAlso wShisyutsu = "" AndAlso wYosan = "" AndAlso
            wTekiyo = "" AndAlso wSiharaisaki = "" Then
            b = True
        End If
        ' wDate is always filled, so b is never True and the WHERE always carries the year
        ' window.
        If b = False OrElse wSyushi <> "" Then
            ' Appends each non-empty condition in a fixed order and puts " and " only between
            ' conditions. The ordering of the filter clauses therefore has no effect on the
            ' result.
            If wKomoku <> "" Then
                wWhere &= wKomoku
            End If
            If wDate <> "" Then
                If wWhere <> "" Then
                    wWhere &= " and " & wDate
                Else
                    wWhere = wDate
                End If
            End If
            If wKokeiCD <> "" Then
                If wWhere <> "" Then
                    wWhere &= " and " & wKokeiCD
                Else
                    wWhere &= wKokeiCD
                End If
            End If
            If wShunyu <> "" Then
                If wWhere <> "" Then
                    wWhere &= " and " & wShunyu
                Else
                    wWhere &= wShunyu
                End If
            End If
            If wShisyutsu <> "" Then
                If wWhere <> "" Then
                    wWhere &= " and " & wShisyutsu
                Else
                    wWhere &= wShisyutsu
                End If

            End If
            If wYosan <> "" Then
                If wWhere <> "" Then
                    wWhere &= " and " & wYosan
                Else
                    wWhere &= wYosan
                End If
            End If
            If wSyushi <> "" Then
                If wWhere <> "" Then
                    wWhere &= " and " & wSyushi
                Else
                    wWhere &= wSyushi
                End If
            End If
            If wTekiyo <> "" Then
                If wWhere <> "" Then
                    wWhere &= " and " & wTekiyo
                Else
                    wWhere &= wTekiyo
                End If
            End If
            If wSiharaisaki <> "" Then
                If wWhere <> "" Then
                    wWhere &= " and " & wSiharaisaki
                Else
                    wWhere &= wSiharaisaki
                End If
            End If
        End If

        ' The grid columns are bound by position to this select list, so its order must match
        ' DgvEx1's designer columns. Index 5 is 項, 14 is SEQ and 15 is 予算取込フラグ. Newest entries
        ' come first because of the SEQ descending sort.
        sqlstr = "select 年度,年,月,日,会計名コード,項,目,節,収支,摘要,支払先" _
                         & ",予算額,収入額,支出額,SEQ,予算取込フラグ from 会計管理"

        If wWhere <> "" Then
            sqlstr &= " where " & wWhere
        End If
        sqlstr &= " order by SEQ desc"

        Dim objDB As clsDB = New clsDB(sqlstr)
        Dim dt As DataTable = New DataTable
        ' The era combo is cleared only on load, because only then is it refilled below.
        If pLoad Then cmb元号.Items.Clear()

        ' Both reads share this one connection, which is disposed at End Using. The DataTable is
        ' filled before the connection closes.
        Using acnDB As New OleDb.OleDbConnection
            acnDB.ConnectionString = mdl_conn : objDB.pConn = acnDB
            objDB.read() : dt = objDB.pTable
            If pLoad Then
                sqlstr = "select * from 元号マスタ order by NO desc"
                objDB = New clsDB(sqlstr) : objDB.pConn = acnDB : objDB.read()
                For c1 As Integer = 0 To objDB.pTable.Rows.Count - 1
                    cmb元号.Items.Add(objDB.pTable.Rows(c1)("元号"))
                Next
                ' The "no data" message is shown only on load. Later searches that find nothing
                ' just show an empty grid.
                If dt.Rows.Count <= 0 Then
                    Dim msg As String = mdl_gengo & CStr(mdl_nendo) & "年度のデータはありません"
                    MessageBox.Show(msg, "データチェック")
                End If
            End If
        End Using
        ' Binds each designer column to the DataTable column at the same index. The DataTable must
        ' therefore have at least as many columns as the grid.
        For c As Integer = 0 To DgvEx1.Columns.Count - 1
            DgvEx1.Columns(c).DataPropertyName = dt.Columns(c).ColumnName
            DgvEx1.Columns(c).DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 11)
        Next

        DgvEx1.RowHeadersWidth = 30
        DgvEx1.DataSource = dt
        DgvEx1.Columns(0).Width = 30
        DgvEx1.Columns(1).Width = 30
        DgvEx1.Columns(2).Width = 30
        DgvEx1.Columns(3).Width = 40
        DgvEx1.Columns(4).Width = 60
        DgvEx1.Columns(5).Width = 170
        DgvEx1.Columns(6).Width = 170
        DgvEx1.Columns(7).Width = 170
        DgvEx1.Columns(8).Width = 80
        DgvEx1.Columns(9).Width = 480
        DgvEx1.Columns(10).Width = 240
        DgvEx1.Columns(11).Width = 100
        DgvEx1.Columns(12).Width = 100
        DgvEx1.Columns(13).Width = 100

        DgvEx1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DgvEx1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DgvEx1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DgvEx1.Columns(11).DefaultCellStyle.Format = "#,##0"
        DgvEx1.Columns(12).DefaultCellStyle.Format = "#,##0"
        DgvEx1.Columns(13).DefaultCellStyle.Format = "#,##0"
        ' SEQ stays in the grid, hidden, because printing and editing read it by column name.
        DgvEx1.Columns(14).Visible = False
        DgvEx1.ReadOnly = True
        DgvEx1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ' Button7 is first enabled, and then SelectionChanged narrows it for the current row by
        ' the permission check in mdl_Auth. An empty result disables editing.
        If DgvEx1.Rows.Count > 0 Then
            Button7.Enabled = True
            DgvEx1_SelectionChanged(Me, Nothing)
        Else
            Button7.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' IME is turned on for columns 2 to 4 and disabled elsewhere. On the new-row placeholder,
    ''' column 0 is copied from the row above and column 5 is preset.
    ''' </summary>
    Private Sub DgvEx1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvEx1.CellEnter
        If e.ColumnIndex = 2 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
            DgvEx1.ImeMode = Windows.Forms.ImeMode.[On]
        Else
            DgvEx1.ImeMode = Windows.Forms.ImeMode.[Disable]
        End If
        If DgvEx1.CurrentRow.IsNewRow Then
            If DgvEx1.Rows.Count > 1 Then
                If Not (IsDBNull(DgvEx1.Rows(e.RowIndex - 1).Cells(0).Value)) Then
                    DgvEx1.Rows(e.RowIndex).Cells(0).Value = DgvEx1.Rows(e.RowIndex - 1).Cells(0).Value
                End If
            End If
            DgvEx1.Rows(e.RowIndex).Cells(5).Value = "収入"
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the criteria and searches again without the load-only steps, then returns focus to
    ''' the first checkbox.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call sub画面初期化()
        Call sub会計データ表示(False)
        chk会計名.Select()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    ''' <summary>
    ''' Opens the selection dialog for whichever lookup field lbl位置 names, and writes the chosen
    ''' name or code back into it.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If lbl位置.Text = "txt会計名" Then
            Dim f As frmSelect = New frmSelect
            f.prType = 4 : f.ShowDialog()
            txt会計名.Text = f.prName : txt会計名.Select()
            f.Dispose()
        End If
        If lbl位置.Text = "txt費目CD" Then
            Dim f As frmSelect = New frmSelect
            f.prType = 3
            ' When an account name is filled in, its 項１ is looked up in 会計科目マスタ and passed to the
            ' dialog, presumably to narrow the code list. A blank name or no match passes an empty
            ' value.
            If txt会計名.Text <> "" Then
                Dim _obj As clsDB = New clsDB("select 項１ from 会計科目マスタ where 項='" & sqlText(txt会計名.Text.Trim) & "'")
                Using _acn As New OleDb.OleDbConnection
                    _acn.ConnectionString = mdl_conn : _obj.pConn = _acn
                    _obj.read()
                    If _obj.pTable.Rows.Count > 0 Then
                        f.prKaikeiKbn = CStr(_obj.pTable.Rows(0)("項１"))
                    Else
                        f.prKaikeiKbn = ""
                    End If
                End Using
            Else
                f.prKaikeiKbn = ""
            End If
            f.ShowDialog()
            txt費目CD.Text = f.prCodeS : txt費目CD.Select()
            f.Dispose()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

    End Sub

    ''' <summary>
    ''' Editing goes through the same guarded path as a double-click on the grid.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Call DgvEx1_DoubleClick(Me, Nothing)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    ''' <summary>
    ''' Runs the search again first, so the slips printed are exactly the rows that the current
    ''' criteria select.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Call Button12_Click(Me, Nothing)

        If DgvEx1.Rows.Count > 0 Then
            Dim msg As String = "表示した伝票を印刷します。"
            If MessageBox.Show(msg, "確認", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' Collects each displayed row's SEQ into a one-column table. The view is sorted
            ' ascending before it is handed to the print form, although the grid shows SEQ
            ' descending.
            Dim dt As DataTable = New DataTable
            dt.Columns.Add("SEQ", GetType(Decimal))
            Dim dr As DataRow
            For c As Integer = 0 To DgvEx1.Rows.Count - 1
                dr = dt.NewRow
                dr(0) = DgvEx1.Rows(c).Cells("SEQ").Value
                dt.Rows.Add(dr)
            Next

            If dt.Rows.Count > 0 Then
                Dim dv As DataView = dt.DefaultView
                dv.Sort = "SEQ"
                Dim f As frmPrnChosho = New frmPrnChosho
                f.prSeqDV = dv
                f.ShowDialog()
                f.Dispose()
            End If

        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

    End Sub

    ''' <summary>
    ''' Totals the displayed income and expense columns and skips any cell that is not numeric, such
    ''' as DBNull. For example, 1234567 is shown as 1,234,567.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim 収入額合計 As Decimal = 0
        Dim 支出額合計 As Decimal = 0
        Dim s As String = "0"
        Dim sy As String = "0"

        If DgvEx1.Rows.Count > 0 Then
            For c As Integer = 0 To DgvEx1.Rows.Count - 1
                If IsNumeric(DgvEx1.Rows(c).Cells("収入額").Value) Then
                    収入額合計 += CDec(DgvEx1.Rows(c).Cells("収入額").Value)
                End If
                If IsNumeric(DgvEx1.Rows(c).Cells("支出額").Value) Then
                    支出額合計 += CDec(DgvEx1.Rows(c).Cells("支出額").Value)
                End If
            Next
        End If
        s = 収入額合計.ToString("#,##0")
        sy = 支出額合計.ToString("#,##0")
        MessageBox.Show("収入額合計 : " & s & vbCrLf & "支出額合計 : " & sy, "結果")


    End Sub

    ''' <summary>
    ''' Runs the search with the current criteria, leaving the era combo alone.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Call sub会計データ表示(False)
    End Sub

    ''' <summary>
    ''' Opens the selected row in its edit form, hiding this form while the edit dialog is open, and
    ''' then refreshes the list.
    ''' </summary>
    Private Sub DgvEx1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DgvEx1.DoubleClick

        If DgvEx1.CurrentRow Is Nothing Then Exit Sub
        If DgvEx1.Rows.Count = 0 Then Exit Sub
        ' Button7.Enabled carries the permission result from SelectionChanged, so a disabled
        ' button also blocks double-click editing.
        If Button7.Enabled = False Then Exit Sub
        ' Rows flagged as imported from the budget are not edited here; the user is sent to budget
        ' input instead.
        If DgvEx1.Rows(DgvEx1.CurrentRow.Index).Cells("予算取込フラグ").Value = 1 Then
            Dim _msg As String = "予算入力で修正してください"
            MessageBox.Show(_msg, "確認")
            Exit Sub
        End If

        Dim serect_index As Integer = 0

        serect_index = DgvEx1.CurrentRow.Index
        ' A 収支 value containing 予算 opens the budget-adjustment form, and any other value opens the
        ' ordinary entry form. Either form gets the row's SEQ.
        If DgvEx1.Rows(DgvEx1.CurrentRow.Index).Cells("収支").Value.ToString.IndexOf("予算") = -1 Then
            Dim frm As frmShusiInput3 = New frmShusiInput3
            frm.prSeq = CDec(DgvEx1.Rows(DgvEx1.CurrentRow.Index).Cells("SEQ").Value)
            Me.Visible = False
            frm.ShowDialog()
            frm.Dispose()
            Me.Visible = True
        Else
            Dim fs As frmYosanZogenInput = New frmYosanZogenInput
            fs.prSeq = CDec(DgvEx1.Rows(DgvEx1.CurrentRow.Index).Cells("SEQ").Value)
            Me.Visible = False
            fs.ShowDialog()
            fs.Dispose()
            Me.Visible = True
        End If
        ' After the reload, the same row index is selected again. If the list became shorter, the
        ' previous index is used; for example, index 10 with only 10 rows left selects index 9.
        Call sub会計データ表示(False)
        If DgvEx1.Rows.Count > 0 Then
            If DgvEx1.Rows.Count > serect_index Then
                DgvEx1.CurrentCell = DgvEx1(0, serect_index)
            Else
                DgvEx1.CurrentCell = DgvEx1(0, serect_index - 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all nine filter checkboxes. It enables only the inputs that belong to the
    ''' sender and moves focus into them when checked.
    ''' </summary>
    Private Sub chk会計名_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk会計名.CheckedChanged,
        chk日付.CheckedChanged, chk費目cd.CheckedChanged, chk金額sy.CheckedChanged,
        chk金額si.CheckedChanged, chk金額yo.CheckedChanged, chk摘要.CheckedChanged, chk支払先.CheckedChanged, chk収支.CheckedChanged
        Dim ctl As CheckBox = CType(sender, CheckBox)
        ' Clearing the label disables the lookup button. Focusing a field afterwards fires its
        ' Enter handler, which sets the label again.
        lbl位置.Text = ""

        If ctl.Name = "chk会計名" Then
            txt会計名.Enabled = ctl.Checked
            If ctl.Checked Then txt会計名.Select()

        End If
        If ctl.Name = "chk日付" Then
            txt年S.Enabled = ctl.Checked
            txt月S.Enabled = ctl.Checked
            txt日S.Enabled = ctl.Checked
            txt年E.Enabled = ctl.Checked
            txt月E.Enabled = ctl.Checked
            txt日E.Enabled = ctl.Checked
            If ctl.Checked Then txt年S.Select()
        End If
        If ctl.Name = "chk費目cd" Then
            txt費目CD.Enabled = ctl.Checked
            If ctl.Checked Then txt費目CD.Select()
        End If
        If ctl.Name = "chk金額sy" Then
            txt収入額.Enabled = ctl.Checked
            If ctl.Checked Then txt収入額.Select()
        End If
        If ctl.Name = "chk金額si" Then
            txt支出額.Enabled = ctl.Checked
            If ctl.Checked Then txt支出額.Select()
        End If
        If ctl.Name = "chk金額yo" Then
            txt予算額.Enabled = ctl.Checked
            If ctl.Checked Then txt予算額.Select()
        End If
        If ctl.Name = "chk収支" Then
            cmb収支.Enabled = ctl.Checked
            If ctl.Checked Then cmb収支.Select()
        End If
        If ctl.Name = "chk摘要" Then
            txt摘要.Enabled = ctl.Checked
            If ctl.Checked Then txt摘要.Select()
        End If
        If ctl.Name = "chk支払先" Then
            txt支払先.Enabled = ctl.Checked
            If ctl.Checked Then txt支払先.Select()
        End If


    End Sub

    ''' <summary>
    ''' Selects the whole text for overtyping and records the focused field's name in lbl位置.
    ''' Button5, F5 and CheckedChanged all rely on this shared state.
    ''' </summary>
    Private Sub txt会計名_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt会計名.Enter, txt費目CD.Enter, txt収入額.Enter, txt支出額.Enter, txt予算額.Enter,
        txt摘要.Enter, txt支払先.Enter, txt年S.Enter, txt月S.Enter, txt日S.Enter,
        txt年E.Enter, txt月E.Enter, txt日E.Enter
        Dim ctl As TextBoxEx = CType(sender, TextBoxEx)
        ctl.SelectAll()
        lbl位置.Text = ctl.Name

    End Sub
    Private Sub txt会計名_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt会計名.Leave, txt費目CD.Leave, txt収入額.Leave, txt支出額.Leave, txt予算額.Leave,
        txt摘要.Leave, txt支払先.Leave, txt年S.Leave, txt月S.Leave, txt日S.Leave,
        txt年E.Leave, txt月E.Leave, txt日E.Leave

    End Sub
    ''' <summary>
    ''' The lookup button is enabled only while the account-name or cost-code box has focus.
    ''' </summary>
    Private Sub lbl位置_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl位置.TextChanged
        Button5.Enabled = False
        If lbl位置.Text = "txt会計名" Then Button5.Enabled = True
        If lbl位置.Text = "txt費目CD" Then Button5.Enabled = True
    End Sub
    ''' <summary>
    ''' Moving into the grid clears the active field, so F5 and Button5 stop working there.
    ''' </summary>
    Private Sub DgvEx1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvEx1.Enter
        lbl位置.Text = ""
    End Sub

    Private Sub DgvEx1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles DgvEx1.SelectionChanged
        If DgvEx1.CurrentRow Is Nothing Then Exit Sub
        ' Editing is allowed when mdl_Auth is empty or when the row's column 5 (項) equals
        ' mdl_Auth.
        If mdl_Auth = "" OrElse DgvEx1.Rows(DgvEx1.CurrentRow.Index).Cells(5).Value = mdl_Auth Then
            Button7.Enabled = True
        Else
            Button7.Enabled = False

        End If
    End Sub
End Class
