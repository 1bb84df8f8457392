''' <summary>
''' Backs up or restores an Access database file (Kaikei.mdb) by plain file copy, with RadioButton1
''' selecting backup and RadioButton2 selecting restore. The path label holds a target folder in
''' backup mode and a source file in restore mode; it is filled by the browse button and cleared
''' whenever the mode changes. The run button (or F12) first resolves the live database path, either
''' from the first line of the settings file named by mdl_AccSettei or from the startup path. Backup
''' then copies the live file into the folder under a timestamped name. Restore asks for
''' confirmation, moves the live file into the bk folder and copies the chosen file into its place,
''' reporting progress in txt結果.
''' </summary>
Public Class frmDbBackUp2
    ''' <summary>
    ''' Query text for sub会計名表示, kept at form level.
    ''' </summary>
    Dim sqlstr As String

    ''' <summary>
    ''' Both shortcuts call the click handlers directly with Nothing as the event args, which
    ''' neither handler reads; F1 closes the form and F12 runs the backup or restore.
    ''' </summary>
    Private Sub frmDbBackUp_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode

            Case Keys.F1
                Button1_Click(Me, Nothing)

            Case Keys.F12
                Button12_Click(Me, Nothing)

        End Select
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim waGengou As String = "Z"

        '曜日を取得
        Select Case Today.DayOfWeek

            Case System.DayOfWeek.Sunday
                waGengou = "0日曜日"

            Case System.DayOfWeek.Monday
                waGengou = "1月曜日"

            Case System.DayOfWeek.Tuesday
                waGengou = "2火曜日"

            Case System.DayOfWeek.Wednesday
                waGengou = "3水曜日"

            Case System.DayOfWeek.Thursday
                waGengou = "4木曜日"

            Case System.DayOfWeek.Friday
                waGengou = "5金曜日"

            Case System.DayOfWeek.Saturday
                waGengou = "6土曜日"

        End Select

        ' Checking RadioButton1 raises CheckedChanged only when its state actually changes, so the
        ' path is cleared here as well to start empty in every case.
        lbl保存先fo.Text = ""

        RadioButton1.Checked = True

    End Sub

    Private Sub sub会計名表示()
        ' clsDB receives the query first, then the shared connection mdl_connection before read is
        ' called; the rows come back through pTable.
        sqlstr = "select 開始月,会計名コード,項,目,節,収支 from 会計科目マスタ order by 会計名コード"

        Dim db As New clsDB(sqlstr)
        Dim dt As New DataTable

        db.pConn = mdl_connection
        db.read()
        dt = db.pTable

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
    End Sub

    ''' <summary>
    ''' The empty-path check comes first, so neither mode touches any file until a folder or file
    ''' has been chosen.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim msg As String = ""

        If String.IsNullOrEmpty(lbl保存先fo.Text) Then
            MessageBox.Show("フォルダを指定してください", "フォルダー指定無")

        Else
            Try

                Dim msg3 As String
                If RadioButton2.Checked = True Then

                    ' Restore proceeds only if the chosen path contains "Kaikei.mdb" with this
                    ' exact casing: "D:\save\x_Kaikei.mdb" passes, while "D:\save\kaikei.mdb" is
                    ' refused before anything is read.
                    Dim tmpMDB As String = StrConv(lbl保存先fo.Text.Substring((lbl保存先fo.Text.Trim.Length - 3), 3), VbStrConv.Uppercase)

                    If lbl保存先fo.Text.IndexOf("Kaikei.mdb") < 0 Then
                        MessageBox.Show("会計システムのデータベース(MDB)を指定してください", "中止")
                        Exit Sub
                    End If

                End If

                msg3 = Application.StartupPath + "\dataSP2015\Kaikei.mdb"
                ' The settings file's first line is taken as the server folder, so a line
                ' "X:\Shared" gives "X:\Shared\DataSP2015\Kaikei.mdb"; on an empty file ReadLine
                ' returns Nothing, which & treats as empty, giving "\DataSP2015\Kaikei.mdb".
                ' mdl_SeverName is shared module state and is overwritten on every run.
                If System.IO.File.Exists(mdl_AccSettei) Then
                    Using bReader As New System.IO.StreamReader(mdl_AccSettei, System.Text.Encoding.GetEncoding("shift_jis"))

                        mdl_SeverName = bReader.ReadLine()

                    End Using

                    msg3 = mdl_SeverName & "\DataSP2015\Kaikei.mdb"

                Else
                    mdl_SeverName = ""

                    msg3 = Application.StartupPath + "\DataSP2015\Kaikei.mdb"

                End If

                If RadioButton1.Checked Then
                    msg = "　・バックアップを開始しました。(" & Now.ToString("HH:mm:ss") & ")" & vbCrLf
                    msg = msg & "　　しばらくお待ちください。" & vbCrLf & vbCrLf

                    ' Update repaints the box now, because the copy below runs on the UI thread
                    ' and would otherwise hide the start message until it ends.
                    txt結果.Text = msg
                    txt結果.Update()

                    If String.IsNullOrEmpty(lbl保存先fo.Text) Then
                        MessageBox.Show("バックアップするフォルダを指定してください。", "フォルダ指定無")

                    ElseIf System.IO.Directory.Exists(lbl保存先fo.Text.Trim) = False Then
                        MessageBox.Show("バックアップするフォルダがありません。", "ファイル無")

                    Else
                        ' The 14-digit timestamp sets the name's precision at one second: two
                        ' backups in the same second get the same name, and the True argument lets
                        ' the second replace the first.
                        Dim fName As String = Now.ToString("yyyyMMddHHmmss") & "_Kaikei.mdb"
                        System.IO.File.Copy(msg3, lbl保存先fo.Text + "\" + fName, True)

                        System.Threading.Thread.Sleep(1000)

                        msg = msg & "　・バックアップが終了しました。(" & Now.ToString("HH:mm:ss") & ")" & vbCrLf
                        txt結果.Text = msg & "バックアップファイル : " & fName

                        txt結果.Update()
                        MessageBox.Show("バックアップが終了しました。", "正常終了")
                    End If
                Else
                    msg = "　・リストアを開始しました。(" & Now.ToString("HH:mm:ss") & ")" & vbCrLf
                    msg = msg & "　　しばらくお待ちください。" & vbCrLf & vbCrLf

                    txt結果.Text = msg
                    txt結果.Update()

                    ' Confirmation is asked before the chosen file is checked for existence;
                    ' answering No logs the cancel and returns with no file touched.
                    Dim result As DialogResult = _
                    MessageBox.Show("データベースを上書きします。" & vbCrLf & "本当に実行しますか？", _
                                    "確認", _
                                    MessageBoxButtons.YesNo)

                    If result = DialogResult.No Then
                        '「いいえ」が選択された時
                        msg = msg & "　・リストアを中止しました。(" & Now.ToString("HH:mm:ss") & ")" & vbCrLf
                        txt結果.Text = msg
                        txt結果.Update()
                        Exit Sub
                    End If

                    If String.IsNullOrEmpty(lbl保存先fo.Text) Then
                        MessageBox.Show("リストアするファイルを指定してください。", "ファイル指定無")

                    ElseIf System.IO.File.Exists(lbl保存先fo.Text) = False Then
                        MessageBox.Show("リストアするファイルがありません。", "ファイル無")

                    Else

                        ' The live database is moved into the bk folder under the startup path
                        ' (made when missing) before the chosen file is copied over it.
                        System.IO.Directory.CreateDirectory(Application.StartupPath + "\bk")
                        ' If the move fails (live file missing, or a backup of the same second
                        ' already in bk), the exception reaches the outer Catch with the live
                        ' database still where it was.
                        Dim bkPath As String = Application.StartupPath + "\bk\" + Now.ToString("yyyyMMddHHmmss") + "_Kaikei.mdb"
                        System.IO.File.Move(msg3, bkPath)

                        Try
                            System.IO.File.Copy(lbl保存先fo.Text, msg3, True)
                        Catch
                            ' Put the moved database back so the system keeps a database file.
                            If System.IO.File.Exists(msg3) Then System.IO.File.Delete(msg3)
                            ' Any partly written copy is deleted first because File.Move does not
                            ' overwrite an existing file.
                            System.IO.File.Move(bkPath, msg3)
                            ' Rethrowing hands the original exception to the outer Catch, so its
                            ' message is the one shown.
                            Throw
                        End Try

                        System.Threading.Thread.Sleep(1000)

                        msg = msg & "　・リストアが終了しました。(" & Now.ToString("HH:mm:ss") & ")" & vbCrLf
                        txt結果.Text = msg
                        txt結果.Update()
                        MessageBox.Show("リストアが終了しました。", "正常終了")
                    End If

                End If

            Catch ex As Exception

                ' The mode is read again at failure time, so the message matches whichever radio
                ' button is checked then, and the time line is appended before the error box
                ' appears.
                If RadioButton1.Checked Then
                    msg = msg & "　・バックアップが終了しました。(" & Now.ToString("HH:mm:ss") & ")" & vbCrLf
                    txt結果.Text = msg
                    txt結果.Update()
                    MessageBox.Show("バックアップが異常終了しました。" & vbCrLf & ex.Message, _
                                    "異常終了")
                Else

                    msg = msg & "　・リストアが終了しました。(" & Now.ToString("HH:mm:ss") & ")" & vbCrLf
                    txt結果.Text = msg
                    txt結果.Update()
                    MessageBox.Show("リストアが異常終了しました。" & vbCrLf & ex.Message, _
                                    "異常終了")
                End If

            End Try

        End If

    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles btnFoLder.Click
        ' The dialog follows the current mode: a folder picker starting at the current path for
        ' backup, and an MDB-filtered file picker for restore, which the run button later checks
        ' with Directory.Exists or File.Exists respectively.
        If RadioButton1.Checked = True Then
            Dim fbd As New FolderBrowserDialog

            fbd.Description = "フォルダを指定してください。"

            fbd.RootFolder = Environment.SpecialFolder.MyComputer

            fbd.SelectedPath = lbl保存先fo.Text

            fbd.ShowNewFolderButton = True

            If fbd.ShowDialog(Me) = DialogResult.OK Then
                lbl保存先fo.Text = fbd.SelectedPath

            End If

        Else

            Dim ofd As New OpenFileDialog

            ofd.FileName = ""

            ofd.InitialDirectory = "C:\"

            ofd.Filter = "MDBファイル(*.mdb)|*.mdb|すべてのファイル(*.*)|*.*"

            ofd.FilterIndex = 0

            ofd.Title = "開くファイルを選択してください"

            ' RestoreDirectory puts the process current directory back after the dialog closes, so
            ' relative paths elsewhere are not moved by browsing.
            ofd.RestoreDirectory = True

            If ofd.ShowDialog() = DialogResult.OK Then

                lbl保存先fo.Text = ofd.FileName

            End If
        End If

    End Sub

    ''' <summary>
    ''' Only writes the chosen folder to the console; the path label is not changed here.
    ''' </summary>
    Private Sub btnFoLder_Click(sender As Object, e As EventArgs)

        Dim fbd As New FolderBrowserDialog

        fbd.Description = "フォルダを指定してください。"

        fbd.RootFolder = Environment.SpecialFolder.Desktop

        fbd.SelectedPath = "C:\Windows"

        fbd.ShowNewFolderButton = True

        If fbd.ShowDialog(Me) = DialogResult.OK Then
            Console.WriteLine(fbd.SelectedPath)

        End If

    End Sub

    ''' <summary>
    ''' One handler serves both buttons and reads only RadioButton1, so the result depends on the
    ''' final state whichever button raised the event.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If RadioButton1.Checked = True Then
            Label9.Text = "バックアップを実行します"
            Label9.BackColor = Color.Blue
            btnFoLder.Text = "フォルダ検索"
            Label6.Visible = True
            Label7.Visible = True
            Label8.Visible = True
        Else
            Label9.Text = "リストアを実行します"
            Label9.BackColor = Color.Red
            btnFoLder.Text = "ファイル検索"
            Label6.Visible = False
            Label7.Visible = False
            Label8.Visible = False
        End If
        ' Clearing on every switch keeps a backup folder from being used as a restore file, and
        ' the other way round.
        lbl保存先fo.Text = ""
    End Sub
End Class
