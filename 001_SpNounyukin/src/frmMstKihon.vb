' A settings screen for one row of the 基本情報 table, the row whose KSEQ is 1, shown in text boxes
' and three check boxes. On load, sub納入金Ｄパス opens an OleDb connection from mdl_conn, reads the row
' through clsDB and copies it into DtKihon before filling the controls. Saving with Button5 reads
' the row again on a new connection, then either overwrites it or builds it from the controls, and
' sends it back with Cdb.update. The fields Cdb, Strsql and DtKihon are reused by both paths. The
' check box handlers only change captions, so any code that sets Checked also sets the caption.
Imports System.Data
Imports System.Data.OleDb

Public Class frmMstKihon

    ''' <summary>
    ''' Replaced with a new clsDB on every load and save, so it holds only the table from the last
    ''' read.
    ''' </summary>
    Dim Cdb As clsDB
    Dim Strsql As String
    ''' <summary>
    ''' Filled on load and refreshed after each save; the controls are filled from it, and the save
    ''' path reads the database again rather than using it.
    ''' </summary>
    Dim DtKihon As New DataTable

    ''' <summary>
    ''' Any error while loading is shown in a message box instead of being thrown, so the form still
    ''' opens, with the controls set before the failure left as they were.
    ''' </summary>
    Private Sub frmSeito_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            sub納入金Ｄパス()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Form1_Loadでエラー")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the single settings row and copies it into the controls, or clears them and sets
    ''' default flags when the row is missing.
    ''' </summary>
    Private Sub sub納入金Ｄパス()

        Using conn = New OleDbConnection
            conn.ConnectionString = mdl_conn
            conn.Open()

            ' Only KSEQ 1 is ever read or written, so at most one settings row is used.
            Strsql = "select * from 基本情報 where KSEQ=" & 1
            Cdb = New clsDB(Strsql)
            Cdb.pConn = conn
            Cdb.read()
            DtKihon = Cdb.pTable.Copy

            '値更新ＯＮ－ＯＦＦ
            Ckb口座で.Checked = True
            ' A True then False pair makes sure CheckedChanged runs at least once whatever the
            ' design-time state. Each box then shows its unchecked caption, and a later change to
            ' True fires the event again.
            Ckb口座で.Checked = False
            CkbPtaKbn.Checked = True
            CkbPtaKbn.Checked = False
            Ckb児童生徒表示.Checked = True
            Ckb児童生徒表示.Checked = False

            'データが有るとき
            If DtKihon.Rows.Count > 0 Then
                Txt01Gakko.Text = DtKihon.Rows(0).Item("学校名称").ToString
                Txt02Daihyo.Text = DtKihon.Rows(0).Item("代表者名").ToString
                Txt02PTA.Text = DtKihon.Rows(0).Item("PTA").ToString

                Txt03PostNo.Text = DtKihon.Rows(0).Item("郵便番号").ToString
                Txt04Addr.Text = DtKihon.Rows(0).Item("住所").ToString
                Txt05Tel.Text = DtKihon.Rows(0).Item("電話番号").ToString
                Txt06Fax.Text = DtKihon.Rows(0).Item("ファックス").ToString


                Txt10KikanCD.Text = DtKihon.Rows(0).Item("金融機関CD_01").ToString
                Txt11SitenCD.Text = DtKihon.Rows(0).Item("支店CD_01").ToString
                Txt12KigyoCD.Text = DtKihon.Rows(0).Item("企業CD_01").ToString
                Txt13KouzaNo.Text = DtKihon.Rows(0).Item("口座番号_01").ToString
                Txt14Meigimei.Text = DtKihon.Rows(0).Item("口座名義名_01").ToString
                Txt15Shubetu.Text = DtKihon.Rows(0).Item("預金種目_01").ToString
                Txt16Tesuuryo.Text = DtKihon.Rows(0).Item("引落手数料_01").ToString
                Txt17Path.Text = DtKihon.Rows(0).Item("出力先フォルダ_01").ToString

                Txt02MaxGa.Text = DtKihon.Rows(0).Item("最高学年").ToString
                Txt02ChouseiMonth.Text = DtKihon.Rows(0).Item("調整月").ToString

                '口座集計
                If DtKihon.Rows(0).Item("口座集計").ToString = "1" Then
                    ' Checked only when the stored text is exactly "1". A DBNull gives an empty
                    ' string, so null and any other value leave the box unchecked.
                    Ckb口座で.Checked = True
                Else
                    Ckb口座で.Checked = False
                End If

                'PTA会費区分
                If DtKihon.Rows(0).Item("集金PTA").ToString = "1" Then
                    CkbPtaKbn.Checked = True
                Else
                    CkbPtaKbn.Checked = False
                End If
                '生徒名表示
                If DtKihon.Rows(0).Item("生徒表示").ToString = "1" Then
                    Ckb児童生徒表示.Checked = True
                Else
                    Ckb児童生徒表示.Checked = False
                End If


            Else
                ' No row yet: blank every field so the user enters values from scratch; the first
                ' save then inserts the row.
                Txt01Gakko.Text = ""
                Txt02Daihyo.Text = ""
                Txt02PTA.Text = ""

                Txt03PostNo.Text = ""
                Txt04Addr.Text = ""
                Txt05Tel.Text = ""
                Txt06Fax.Text = ""

                Txt10KikanCD.Text = ""
                Txt11SitenCD.Text = ""
                Txt12KigyoCD.Text = ""
                Txt13KouzaNo.Text = ""
                Txt14Meigimei.Text = ""
                Txt15Shubetu.Text = ""
                Txt16Tesuuryo.Text = ""
                Txt17Path.Text = ""

                Txt02MaxGa.Text = ""
                Txt02ChouseiMonth.Text = ""

                ' Defaults for a new row: account totals and PTA collection on, student-name
                ' display off.
                Ckb口座で.Checked = True
                CkbPtaKbn.Checked = True
                Ckb児童生徒表示.Checked = False

            End If

        End Using
    End Sub

    ''' <summary>
    ''' Closes the form by disposing it; edits that were not saved are dropped without a prompt.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Answering No leaves both the database and the text boxes untouched.
        If MessageBox.Show("表示内容で更新しますか？", "確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'ブランクは０を書き込む
        If IsNumeric(Txt16Tesuuryo.Text.Trim) = False Then
            ' Blank or non-numeric text, such as "abc", becomes "0" in the text box itself, so the
            ' update and insert branches both store "0".
            Txt16Tesuuryo.Text = "0"
        End If

        Try
            Using conn = New OleDbConnection
                conn.ConnectionString = mdl_conn
                conn.Open()

                ' Reads the row again on this connection, so the update works on the row as it is
                ' now in the database, not on DtKihon.
                Strsql = "select * from 基本情報 where KSEQ=" & 1
                Cdb = New clsDB(Strsql)
                Cdb.pConn = conn
                Cdb.read()
                'データが有るとき->更新
                If Cdb.pTable.Rows.Count > 0 Then
                    ' Update branch: every column is overwritten from the trimmed text, including
                    ' with empty strings.
                    Cdb.pTable(0).Item("学校名称") = Txt01Gakko.Text.Trim
                    Cdb.pTable(0).Item("代表者名") = Txt02Daihyo.Text.Trim
                    Cdb.pTable(0).Item("PTA") = Txt02PTA.Text.Trim

                    Cdb.pTable(0).Item("郵便番号") = Txt03PostNo.Text.Trim
                    Cdb.pTable(0).Item("住所") = Txt04Addr.Text.Trim
                    Cdb.pTable(0).Item("電話番号") = Txt05Tel.Text.Trim
                    Cdb.pTable(0).Item("ファックス") = Txt06Fax.Text.Trim

                    Cdb.pTable(0).Item("金融機関CD_01") = Txt10KikanCD.Text.Trim
                    Cdb.pTable(0).Item("支店CD_01") = Txt11SitenCD.Text.Trim
                    Cdb.pTable(0).Item("企業CD_01") = Txt12KigyoCD.Text.Trim
                    Cdb.pTable(0).Item("口座番号_01") = Txt13KouzaNo.Text.Trim
                    Cdb.pTable(0).Item("口座名義名_01") = Txt14Meigimei.Text.Trim
                    Cdb.pTable(0).Item("預金種目_01") = Txt15Shubetu.Text.Trim
                    Cdb.pTable(0).Item("引落手数料_01") = Txt16Tesuuryo.Text.Trim
                    Cdb.pTable(0).Item("出力先フォルダ_01") = Txt17Path.Text.Trim


                    ' A blank or non-numeric entry falls back to 6. A decimal such as "3.6" passes
                    ' IsNumeric and CInt rounds it to 4. "99999999999" also passes, but CInt
                    ' overflows and the catch below reports the error.
                    If IsNumeric(Txt02MaxGa.Text.Trim) Then
                        Cdb.pTable(0).Item("最高学年") = CInt(Txt02MaxGa.Text)
                    Else
                        Cdb.pTable(0).Item("最高学年") = 6
                    End If
                    ' The adjustment month falls back to 0 when it is not numeric.
                    If IsNumeric(Txt02ChouseiMonth.Text.Trim) Then
                        Cdb.pTable(0).Item("調整月") = CInt(Txt02ChouseiMonth.Text)
                    Else
                        Cdb.pTable(0).Item("調整月") = 0
                    End If

                    ' Flags are written as 1 or 0, the form the loader compares with "1".
                    If Ckb口座で.Checked = True Then
                        Cdb.pTable(0).Item("口座集計") = 1
                    Else
                        Cdb.pTable(0).Item("口座集計") = 0
                    End If

                    If CkbPtaKbn.Checked = True Then
                        Cdb.pTable(0).Item("集金PTA") = 1
                    Else
                        Cdb.pTable(0).Item("集金PTA") = 0
                    End If

                    If Ckb児童生徒表示.Checked = True Then
                        Cdb.pTable(0).Item("生徒表示") = 1
                    Else
                        Cdb.pTable(0).Item("生徒表示") = 0
                    End If

                Else
                    'データなしのとき->追加
                    Dim myrow As DataRow = Cdb.pTable.NewRow
                    ' KSEQ is set to 1 so the load query finds this row next time.
                    myrow("KSEQ") = 1
                    myrow("学校名称") = Txt01Gakko.Text.Trim
                    myrow("代表者名") = Txt02Daihyo.Text.Trim
                    myrow("PTA") = Txt02PTA.Text.Trim

                    myrow("郵便番号") = Txt03PostNo.Text.Trim
                    myrow("住所") = Txt04Addr.Text.Trim
                    myrow("電話番号") = Txt05Tel.Text.Trim
                    myrow("ファックス") = Txt06Fax.Text.Trim

                    myrow("金融機関CD_01") = Txt10KikanCD.Text.Trim
                    myrow("支店CD_01") = Txt11SitenCD.Text.Trim
                    myrow("企業CD_01") = Txt12KigyoCD.Text.Trim
                    myrow("口座番号_01") = Txt13KouzaNo.Text.Trim
                    myrow("口座名義名_01") = Txt14Meigimei.Text.Trim
                    myrow("預金種目_01") = Txt15Shubetu.Text.Trim
                    myrow("引落手数料_01") = Txt16Tesuuryo.Text.Trim
                    myrow("出力先フォルダ_01") = Txt17Path.Text.Trim


                    If IsNumeric(Txt02MaxGa.Text.Trim) Then
                        myrow("最高学年") = CInt(Txt02MaxGa.Text)
                    Else
                        myrow("最高学年") = 6
                    End If
                    If IsNumeric(Txt02ChouseiMonth.Text.Trim) Then
                        myrow("調整月") = CInt(Txt02ChouseiMonth.Text)
                    Else
                        myrow("調整月") = 0
                    End If

                    If Ckb口座で.Checked = True Then
                        myrow("口座集計") = 1
                    Else
                        myrow("口座集計") = 0
                    End If

                    If CkbPtaKbn.Checked = True Then
                        myrow("集金PTA") = 1
                    Else
                        myrow("集金PTA") = 0
                    End If

                    If Ckb児童生徒表示.Checked = True Then
                        myrow("生徒表示") = 1
                    Else
                        myrow("生徒表示") = 0
                    End If

                    Cdb.pTable.Rows.Add(myrow)
                End If

                ' Called once for both branches, after the existing row is changed or the new row
                ' is added to pTable.
                Cdb.update()
                ' A later save on this screen updates the row now there instead of adding it again.
                DtKihon = Cdb.pTable.Copy
            End Using
            ' Shown only after the connection is closed and no exception was raised.
            MessageBox.Show("データ更新が終了しました。")

            ' Sets the module-wide name label only after a successful save. Cancelling or a failed
            ' save leaves the previous label in place.
            If Ckb児童生徒表示.Checked = True Then
                mdl_SeitoKoumoku = "生徒名"
            Else
                mdl_SeitoKoumoku = "児童名"
            End If

        Catch ex As Exception
            ' Connection, read, conversion and write errors all end here. The fee text box keeps
            ' any "0" it was given above.
            MessageBox.Show(ex.Message, "更新エラー")
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick the output folder; cancelling the dialog keeps the current path text.
    ''' </summary>
    Private Sub BtnPath_Click(sender As System.Object, e As System.EventArgs) Handles BtnPath.Click
        'フォルダ選択ダイアログの表示

        'FolderBrowserDialogクラスのインスタンスを作成
        Dim fbd As New FolderBrowserDialog()

        '上部に表示する説明テキストを指定する
        fbd.Description = "フォルダを指定してください。"
        'ルートフォルダを指定する
        'デフォルトでDesktop
        fbd.RootFolder = Environment.SpecialFolder.Desktop
        '最初に選択するフォルダを指定する
        'RootFolder以下にあるフォルダである必要がある
        fbd.SelectedPath = "C:\"
        'ユーザーが新しいフォルダを作成できるようにする
        'デフォルトでTrue
        fbd.ShowNewFolderButton = True

        'ダイアログを表示する
        If fbd.ShowDialog(Me) = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたフォルダを表示する
            Txt17Path.Text = fbd.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' The caption shows whether account totals are taken (集計する) or not.
    ''' </summary>
    Private Sub Ckb口座で_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ckb口座で.CheckedChanged
        If Ckb口座で.Checked = True Then
            Ckb口座で.Text = "集計する"
        Else
            Ckb口座で.Text = "集計しない"
        End If
    End Sub

    ''' <summary>
    ''' The caption shows whether the PTA fee is collected only from the eldest child or from every
    ''' student.
    ''' </summary>
    Private Sub CkbPtaKbn_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CkbPtaKbn.CheckedChanged
        If CkbPtaKbn.Checked = True Then
            CkbPtaKbn.Text = "長子のみ集金"
        Else
            CkbPtaKbn.Text = "全生徒から集金"
        End If
    End Sub

    ''' <summary>
    ''' The caption follows the display choice; the save step above sets mdl_SeitoKoumoku from the
    ''' same box.
    ''' </summary>
    Private Sub Ckb児童生徒表示_CheckedChanged(sender As Object, e As EventArgs) Handles Ckb児童生徒表示.CheckedChanged
        If Ckb児童生徒表示.Checked = True Then
            Ckb児童生徒表示.Text = "生徒表示"
        Else
            Ckb児童生徒表示.Text = "児童表示"
        End If
    End Sub

End Class
