''' <summary>
''' Grid where Enter moves to the next cell like Tab instead of down a row.
''' </summary>
Public Class DgvEx
    Inherits DataGridView

    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' Modifiers stay in keyData, so Shift+Enter moves back like Shift+Tab.
        If (keyData And Keys.KeyCode) = Keys.Enter Then
            'Enter キーのときタブキーの動作をする
            Return ProcessTabKey(keyData)
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean
        ' Only KeyCode is passed, so modifiers are dropped here.
        If e.KeyCode = Keys.Enter Then
            'Enter キーのときタブキーの動作をする
            Return ProcessTabKey(e.KeyCode)
        Else
            Return MyBase.ProcessDataGridViewKey(e)
        End If
    End Function

End Class
