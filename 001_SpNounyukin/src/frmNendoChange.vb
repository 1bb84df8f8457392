' Lets the user step a year up or down and, after a Yes confirmation, writes it to the shared
' mdl_西暦年度. Load copies that value into IntNendo, the buttons change only IntNendo and the label,
' and only BtnJikko writes it back.
Imports SpNounyukin.Module1

Public Class frmNendoChange
    Private IntNendo As Integer

    Public Property PpNendo() As Integer
        Get
            Return IntNendo
        End Get
        Set(ByVal value As Integer)
            IntNendo = value
        End Set
    End Property

    Private Sub frmNendoChange_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        IntNendo = mdl_西暦年度
        LblNendoFr.Text = IntNendo.ToString
    End Sub

    Private Sub BtnUp_Click(sender As System.Object, e As System.EventArgs) Handles BtnUp.Click
        ' The check runs before the increment, so the year can go at most one above mdl_西暦年度: with
        ' 2020 stored, 2020 steps to 2021, then stops.
        If IntNendo > mdl_西暦年度 Then Exit Sub
        IntNendo += 1
        LblNendoFr.Text = IntNendo.ToString
    End Sub

    Private Sub BtnDown_Click(sender As System.Object, e As System.EventArgs) Handles BtnDown.Click
        ' Unlike BtnUp, no limit applies here.
        IntNendo -= 1
        LblNendoFr.Text = IntNendo.ToString
    End Sub

    Private Sub BtnJikko_Click(sender As System.Object, e As System.EventArgs) Handles BtnJikko.Click
        If MessageBox.Show("処理年度を変更します。よろしいですか？。", "確認", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        ' Once written, the new value also raises BtnUp's upper limit.
        mdl_西暦年度 = IntNendo
        MessageBox.Show("年度を変更しました。")
    End Sub

    Private Sub BtnEnd_Click(sender As System.Object, e As System.EventArgs) Handles BtnEnd.Click
        MyBase.Dispose()
    End Sub
End Class
