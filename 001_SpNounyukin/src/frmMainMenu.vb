''' <summary>
''' Opens one of thirty screens as a modal dialog, hiding the menu until that screen closes and
''' disposing it afterwards. The title shows mdl_西暦年度 and is refreshed on load and after every
''' screen, so a year changed elsewhere appears at once. On closing, a backup runs first, and the
''' database file is optimized only when that backup returns 0.
''' </summary>
Public Class frmMainMenu

    Private Sub frmMainMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Removing first keeps the Idle handler from being attached twice if Load runs again.
        RemoveHandler Application.Idle, AddressOf subアイドル時画面処理
        AddHandler Application.Idle, AddressOf subアイドル時画面処理
        sub年度表示()
    End Sub

    Private Sub Button_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, _
        Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, _
        Button11.Click, Button12.Click, Button13.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, _
        Button18.Click, Button19.Click, Button20.Click, Button21.Click, Button22.Click, Button23.Click, Button24.Click, _
        Button25.Click, Button26.Click, Button27.Click, Button28.Click, Button29.Click, Button30.Click
        Dim f As Form = Nothing

        ' Each case compares sender by reference and the first match wins; every button in the
        ' Handles list has a case, so f is always set.
        Select Case True
            Case sender Is Button1 : f = New frmSeitoHg()
            Case sender Is Button2 : f = New frmSeitoHg2()
            Case sender Is Button3 : f = New frmSeitoHg3()
            Case sender Is Button4 : f = New frmSeitoMenjo()
            Case sender Is Button5 : f = New frmCsvInput()
            Case sender Is Button6 : f = New frmHimoku()
            Case sender Is Button7 : f = New frmKeikaku()
            Case sender Is Button8 : f = New frmKeikaku2()
            Case sender Is Button9 : f = New frmKeikaku2h()
            Case sender Is Button10 : f = New frmKeikaku3()
            Case sender Is Button11 : f = New frmKeikaku4()
            Case sender Is Button12 : f = New frmKeikaku4h()
            Case sender Is Button13 : f = New frmKeikaku4s()
            Case sender Is Button14 : f = New frmNyukin()
            Case sender Is Button15 : f = New frmNyukinHo()
            Case sender Is Button16 : f = New frmNyukinHimoku()
            Case sender Is Button17 : f = New frmNyukinShusei()
            Case sender Is Button18 : f = New frmMinouChk()
            Case sender Is Button19 : f = New frmFurikae()
            Case sender Is Button20 : f = New frmFurikaeKekka()
            Case sender Is Button21 : f = New frmNonyuBag()
            Case sender Is Button22 : f = New frmSeisan()
            Case sender Is Button23 : f = New frmPrnShogohyo()
            Case sender Is Button24 : f = New frmPrnShogohyoCl()
            Case sender Is Button25 : f = New frmMstKihon()
            Case sender Is Button26 : f = New frmMstChiku()
            Case sender Is Button27 : f = New frmMstTokusoku()
            Case sender Is Button28 : f = New frmGakunenUp()
            Case sender Is Button29 : f = New frmNendoChange()
            Case sender Is Button30 : f = New frmETC()
        End Select

        ' frmETC と同じく、画面を閉じるまでメニューを隠す。年度切替の後は表示年度を更新する。
        Me.Visible = False
        ' ShowDialog blocks until the screen closes, so the menu stays hidden and the title is
        ' refreshed only afterwards.
        f.ShowDialog()
        ' ShowDialog で閉じた画面は破棄する（Mono は残った Form を GC で破棄するときに落ちる）。
        f.Dispose()
        Me.Visible = True
        sub年度表示()
    End Sub

    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 終了時に日次バックアップを取り、成功したときだけ最適化する（最適化の失敗は fSaiteki が表示する）。
    ''' </summary>
    Private Sub frmMainMenu_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Any nonzero return counts as a failed backup, and optimization is then skipped.
        If fncバックアップ() <> 0 Then
            MessageBox.Show("バックアップが異常終了しました。", "異常終了")
        Else
            ' The file name matches the one frmログイン puts into mdl_conn.
            Call New clsSaiteki().fSaiteki("納入金管理DATA2.mdb")
        End If
    End Sub

    Private Sub sub年度表示()
        Me.Text = "納入金管理　メインメニュー　" & mdl_西暦年度.ToString & "年度"
    End Sub
End Class
