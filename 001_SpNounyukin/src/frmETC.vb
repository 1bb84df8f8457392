''' <summary>
''' Acts as a menu that opens each of three other forms as a modal dialog, hiding itself while the
''' dialog is up and showing itself again once it closes.
''' </summary>
Public Class frmETC

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim f As frmMstKinyuu = New frmMstKinyuu()

        ' ShowDialog blocks until the child closes, so this form stays hidden exactly that long.
        Me.Visible = False
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        f.Dispose()
        Me.Visible = True
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim f As frmMstUser = New frmMstUser()

        Me.Visible = False
        f.ShowDialog()
        f.Dispose()
        Me.Visible = True
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim f As frmDataMainte = New frmDataMainte()

        Me.Visible = False
        f.ShowDialog()
        f.Dispose()
        Me.Visible = True
    End Sub
End Class
