''' <summary>
''' Menu dialog that chooses between two processing screens with radio buttons, defaulting to 金銭出納簿
''' on load. OK sets the flag and opens whichever checked screen's form modally, hiding this form
''' until that screen closes and leaving this form open afterwards. Cancel clears the flag and
''' closes, and prSentaku exposes the flag.
''' </summary>
Public Class frmSelect処理

    '処理の選択
    '-----------------------------------------------------------------------------------
    Private wFlg選択 As Boolean = False


    Public Property prSentaku() As Boolean
        Get
            Return wFlg選択
        End Get
        Set(ByVal Value As Boolean)
            wFlg選択 = Value
        End Set
    End Property

    Private Sub frmSelect処理_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Rb金銭出納簿.Checked = True
    End Sub


    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        wFlg選択 = False
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        wFlg選択 = True
        If Rb金銭出納簿.Checked Then
            Dim p As New frmKinsenSuitoBo
            subFormOpn(p)
        End If

        If Rb予算整理簿.Checked Then
            Dim p As New frmYosanSeiriBo
            subFormOpn(p)

        End If

    End Sub

    Private Sub subFormOpn(pf As Form)
        Visible = False
        pf.ShowDialog()
        Visible = True
    End Sub

End Class
