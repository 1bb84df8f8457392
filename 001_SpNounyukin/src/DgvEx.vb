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

    ' An EndEdit called from a CellValidating handler must not raise CellValidating again, as in
    ' .NET (Mono's DataGridView raises it again and overflows the stack).
    Private mValidating As Boolean
    Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
        If mValidating Then Exit Sub
        mValidating = True
        Try
            MyBase.OnCellValidating(e)
        Finally
            mValidating = False
        End Try
    End Sub

    ' Setting CurrentCell to Nothing leaves the row, which in .NET commits the row's edit to the
    ' bound table (Mono's DataGridView leaves it pending, and a save right after loses it).
    Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
        If CurrentCell Is Nothing AndAlso DataSource IsNot Nothing AndAlso BindingContext IsNot Nothing Then BindingContext(DataSource, DataMember).EndCurrentEdit()
        MyBase.OnCurrentCellChanged(e)
    End Sub

    ' Typing into the new row of a bound grid adds one row to the bound table, as in .NET (Mono's
    ' DataGridView adds a row on entering the new row, cancels it and adds another, leaving an empty
    ' row in the table and the typed values in a grid row only).
    Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        If Not OnMono OrElse DataSource Is Nothing Then
            MyBase.OnUserAddedRow(e)
        ElseIf CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex <> e.Row.Index Then
            ' Mono has moved the current cell to the last bound row; put it back on the new row.
            CurrentCell = Me(CurrentCell.ColumnIndex, e.Row.Index)
        End If
    End Sub
    ' RowEnter of that new row is raised once the row is bound, as .NET binds it before RowEnter (under
    ' Mono a handler setting a cell's value there throws).
    Protected Overrides Sub OnRowEnter(ByVal e As DataGridViewCellEventArgs)
        If Not OnMono OrElse DataSource Is Nothing OrElse e.RowIndex < 0 OrElse Not Rows(e.RowIndex).IsNewRow Then MyBase.OnRowEnter(e)
    End Sub
    Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
        Dim v As DataView = If(OnMono AndAlso DataSource IsNot Nothing, TryCast(CType(BindingContext(DataSource, DataMember), CurrencyManager).List, DataView), Nothing)
        If v IsNot Nothing AndAlso Rows(e.RowIndex).IsNewRow Then
            e.Cancel = True
            Dim r As DataRow = v.Table.Rows.Add()
            ' A row that the view's filter hides leaves the new row unbound: it is taken away again.
            If Rows(e.RowIndex).IsNewRow Then r.Delete() : Exit Sub
            MyBase.OnRowEnter(New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
            CurrentCell = Me(e.ColumnIndex, e.RowIndex)
            BeginEdit(True)
        Else
            MyBase.OnCellBeginEdit(e)
        End If
    End Sub

    ' When its window is made or it takes a binding context the grid does not make its new row current,
    ' as in .NET (Mono's DataGridView does, raising the new row's events before any row is bound).
    Private mBinding As Boolean
    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        Dim b As Boolean = mBinding
        mBinding = OnMono
        Try
            MyBase.OnHandleCreated(e)
        Finally
            mBinding = b
        End Try
    End Sub
    Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
        Dim b As Boolean = mBinding
        mBinding = OnMono
        Try
            MyBase.OnBindingContextChanged(e)
        Finally
            mBinding = b
        End Try
    End Sub
    Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
        If mBinding AndAlso rowIndex >= 0 AndAlso rowIndex = NewRowIndex Then Return False
        Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
    End Function
    ' EndEdit leaves the focus where it is, as in .NET (Mono's DataGridView takes it back, so a button
    ' whose click checks that it holds the focus does nothing after a handler ends the grid's edit).
    Public Overloads Function EndEdit() As Boolean
        Return MyBase.EndEdit(If(OnMono AndAlso Not ContainsFocus, DataGridViewDataErrorContexts.LeaveControl, DataGridViewDataErrorContexts.Commit))
    End Function

    ' Removing a row of a bound grid deletes its bound row, as in .NET (Mono's DataGridView drops the
    ' grid row only and leaves the DataRow in the table).
    Protected Overrides Function CreateRowsInstance() As DataGridViewRowCollection
        Return If(OnMono, New BoundRows(Me), MyBase.CreateRowsInstance())
    End Function
    Private Class BoundRows
        Inherits DataGridViewRowCollection
        Sub New(ByVal g As DataGridView)
            MyBase.New(g)
        End Sub
        ' RemoveAt comes here too. The current cell leaves first and then moves to the row taking its
        ' place, as in .NET (Mono's grid otherwise writes the open edit into the next row).
        Public Overrides Sub Remove(ByVal row As DataGridViewRow)
            Dim v As DataRowView = TryCast(row.DataBoundItem, DataRowView)
            If v Is Nothing Then MyBase.Remove(row) : Exit Sub
            Dim c As Point = DataGridView.CurrentCellAddress, i As Integer = row.Index
            DataGridView.CurrentCell = Nothing
            v.Delete()
            If c.Y >= 0 AndAlso Count > 0 Then DataGridView.CurrentCell = DataGridView(c.X, Math.Min(If(i < c.Y, c.Y - 1, c.Y), Count - 1))
        End Sub
    End Class

End Class
