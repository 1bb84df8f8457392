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
        ' KeyData is passed with its modifiers, so Shift+Enter moves back like Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            'Enter キーのときタブキーの動作をする
            Return ProcessTabKey(e.KeyData)
        Else
            Return MyBase.ProcessDataGridViewKey(e)
        End If
    End Function

    ' A key typed into a cell being edited reaches the form's KeyPreview first, as in .NET (Mono's grid keeps
    ' the keys that its text box takes from the form, so F12 in a cell does not save).
    Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
        Dim c As IDataGridViewEditingControl = TryCast(EditingControl, IDataGridViewEditingControl)
        If OnMono AndAlso m.Msg = &H100 AndAlso Parent IsNot Nothing AndAlso c IsNot Nothing AndAlso c.EditingControlWantsInputKey(CType(m.WParam.ToInt32(), Keys) Or ModifierKeys, False) Then
            Dim a() As Object = {m}
            If CBool(GetType(Control).GetMethod("ProcessKeyPreview", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Parent, a)) Then Return True
        End If
        Return MyBase.ProcessKeyPreview(m)
    End Function

    ' An EndEdit called from a CellValidating handler must not raise CellValidating again, as in
    ' .NET (Mono's DataGridView raises it again and overflows the stack).
    Private mValidating As Boolean
    Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
        If mValidating Then Exit Sub
        ' An added row (below) with nothing typed into it is still the new row, whose cells .NET's handlers do
        ' not check (IsNewRow).
        If mAdded IsNot Nothing AndAlso e.RowIndex = mAddedIndex AndAlso Not Typed(mAdded) AndAlso "".Equals(If(e.FormattedValue, "").ToString()) Then Exit Sub
        mValidating = True
        Try
            MyBase.OnCellValidating(e)
        Finally
            mValidating = False
        End Try
    End Sub

    ' A CellValidated handler reads the typed value in the cell, and what it sets there stays, as in .NET (Mono's
    ' DataGridView raises CellValidated before it stores the typed value, and then stores it over the handler's).
    Private mKept As Boolean, mKeptValue As Object
    Protected Overrides Sub OnCellValidated(ByVal e As DataGridViewCellEventArgs)
        Dim c As DataGridViewCell = If(OnMono AndAlso IsCurrentCellInEditMode AndAlso CurrentCellAddress = New Point(e.ColumnIndex, e.RowIndex), CurrentCell, Nothing)
        If c IsNot Nothing Then c.Value = c.ParseFormattedValue(c.EditedFormattedValue, c.InheritedStyle, Nothing, Nothing) : mKeptValue = c.Value
        MyBase.OnCellValidated(e)
        ' The value goes back when Mono stores the typed one (OnCellValueChanged).
        mKept = c IsNot Nothing AndAlso Not Equals(c.Value, mKeptValue)
        mKeptValue = If(mKept, c.Value, Nothing)
    End Sub

    ' Setting CurrentCell to Nothing leaves the row, which in .NET commits the row's edit to the
    ' bound table (Mono's DataGridView leaves it pending, and a save right after loses it).
    Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
        If CurrentCell Is Nothing AndAlso mAdded Is Nothing AndAlso DataSource IsNot Nothing AndAlso BindingContext IsNot Nothing Then BindingContext(DataSource, DataMember).EndCurrentEdit()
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
        ' A key pressed with Ctrl begins no edit, as in .NET (Mono's grid begins one on the Ctrl key itself, and
        ' its text box then takes Ctrl+V, so a screen's own paste on KeyDown never runs).
        If OnMono AndAlso (ModifierKeys And Keys.Control) = Keys.Control Then e.Cancel = True : Exit Sub
        Dim v As DataView = If(OnMono AndAlso DataSource IsNot Nothing, TryCast(CType(BindingContext(DataSource, DataMember), CurrencyManager).List, DataView), Nothing)
        If v IsNot Nothing AndAlso Rows(e.RowIndex).IsNewRow Then
            e.Cancel = True
            If v.RowFilter = "" Then
                v.Table.Rows.Add()
                MyBase.OnRowEnter(New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
            Else
                ' The filter would hide a row added to the table: the new row is entered again instead, which
                ' adds a row to the view (SetCurrentCellAddressCore).
                CurrentCell = Nothing
            End If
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
        If mBinding AndAlso rowIndex >= 0 AndAlso rowIndex = NewRowIndex OrElse mListChanging AndAlso rowIndex >= 0 Then Return False
        If mAdded IsNot Nothing AndAlso rowIndex <> mAddedIndex Then
            ' The added row (below) is left: it goes into the table when something was typed into it, else it is
            ' taken away again; untouched, it stands for the new row.
            If IsCurrentCellInEditMode AndAlso Not EndEdit() Then Return False
            Dim toNew As Boolean = rowIndex >= 0 AndAlso rowIndex = NewRowIndex
            If toNew AndAlso Not Typed(mAdded) OrElse Not LeaveAdded() Then Return False
            If toNew Then rowIndex = NewRowIndex
        End If
        Dim cm As CurrencyManager = If(OnMono AndAlso DataSource IsNot Nothing AndAlso rowIndex >= 0 AndAlso rowIndex = NewRowIndex, CType(BindingContext(DataSource, DataMember), CurrencyManager), Nothing)
        Dim v As DataView = If(cm Is Nothing, Nothing, TryCast(cm.List, DataView))
        If v Is Nothing OrElse v.RowFilter = "" OrElse rowIndex = CurrentCellAddress.Y Then Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        ' Entering the new row of a filtered view adds a row to the view first, as .NET does (a row added to the
        ' table, as above, would be hidden by the filter). The row goes into the table when it is left.
        If IsCurrentCellInEditMode AndAlso Not EndEdit() Then Return False
        RemoveHandler cm.ListChanged, AddressOf OnAddedListChanged
        AddHandler cm.ListChanged, AddressOf OnAddedListChanged
        ' The view's position moves to the added row meanwhile, which the grid follows from here.
        mListChanging = True
        Try
            mAdded = v.AddNew()
        Finally
            mListChanging = False
        End Try
        mAddedIndex = rowIndex
        If MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick) Then Return True
        mAdded.CancelEdit()
        mAdded = Nothing
        Return False
    End Function
    Private mAdded As DataRowView, mAddedIndex As Integer
    ' While a row comes or goes under the grid, its current cell does not move (the grid is moved after).
    Private mListChanging As Boolean
    Private Shared Function Typed(ByVal v As DataRowView) As Boolean
        Return Array.Exists(v.Row.ItemArray, Function(o) Not IsDBNull(o) AndAlso Not "".Equals(o))
    End Function
    ' Leaves the added row: into the table when something was typed into it, else taken away once the current
    ' cell has left it.
    Private Function LeaveAdded() As Boolean
        If Not Typed(mAdded) AndAlso Not MyBase.SetCurrentCellAddressCore(-1, -1, False, False, False) Then Return False
        Dim a As DataRowView = mAdded
        mAdded = Nothing
        ' The grid does not move its current cell while the row goes (Mono's grid would move it onto the new row).
        mListChanging = True
        Try
            If Typed(a) Then a.EndEdit() Else a.CancelEdit()
        Finally
            mListChanging = False
        End Try
        Return True
    End Function
    ' Mono's DataView raises ItemAdded again when it takes in an added row, and its grid adds a second row
    ' for it; that grid row goes.
    Private Sub OnAddedListChanged(ByVal sender As Object, ByVal e As ComponentModel.ListChangedEventArgs)
        Dim n As Integer = CType(sender, CurrencyManager).Count
        If mAdded IsNot Nothing AndAlso Not mAdded.IsNew Then mAdded = Nothing
        If e.ListChangedType = ComponentModel.ListChangedType.ItemAdded AndAlso Rows.Count - If(AllowUserToAddRows, 1, 0) > n Then DirectCast(Rows, BoundRows).Drop(n)
    End Sub
    ' Leaving the grid leaves the added row too, as .NET does.
    Private mLeaving As Boolean
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        mLeaving = OnMono
        Try
            If mAdded IsNot Nothing AndAlso (Not IsCurrentCellInEditMode OrElse EndEdit()) Then LeaveAdded()
            MyBase.OnLeave(e)
        Finally
            mLeaving = False
        End Try
    End Sub
    ' EndEdit leaves the focus where it is, as in .NET (Mono's DataGridView takes it back, so a button
    ' whose click checks that it holds the focus does nothing after a handler ends the grid's edit; Mono
    ' leaves the grid while its edit still holds the focus).
    Public Overloads Function EndEdit() As Boolean
        If mStoring Then Return True
        Return MyBase.EndEdit(If(OnMono AndAlso (mLeaving OrElse Not ContainsFocus), DataGridViewDataErrorContexts.LeaveControl, DataGridViewDataErrorContexts.Commit))
    End Function
    ' An EndEdit called by a CellValueChanged handler while the edited value is stored does not commit it again, as
    ' in .NET (Mono's DataGridView stores it while the cell is still edited, and that EndEdit overflows the stack).
    Private mStoring As Boolean
    Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
        Dim b As Boolean = mStoring
        mStoring = b OrElse OnMono AndAlso IsCurrentCellInEditMode AndAlso CurrentCellAddress = New Point(e.ColumnIndex, e.RowIndex)
        Try
            If mKept AndAlso mStoring Then mKept = False : CurrentCell.Value = mKeptValue Else MyBase.OnCellValueChanged(e)
        Finally
            mStoring = b
        End Try
    End Sub

    ' Columns that binding made stay when AutoGenerateColumns is turned off, and a later DataSource binds
    ' them again by DataPropertyName, as in .NET (Mono's DataGridView drops them at the next binding).
    Public Shadows Property AutoGenerateColumns() As Boolean
        Get
            Return MyBase.AutoGenerateColumns
        End Get
        Set(ByVal value As Boolean)
            If OnMono AndAlso Not value Then
                For Each c As DataGridViewColumn In Columns
                    GetType(DataGridViewColumn).GetProperty("AutoGenerated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(c, False, Nothing)
                Next
            End If
            MyBase.AutoGenerateColumns = value
        End Set
    End Property

    ' A check box bound to a whole number is drawn ticked for 1, and a click or Space toggles it between 1
    ' and 0, as in .NET (Mono's check box cell takes only True as ticked, so 1 showed unticked and stayed 1).
    Protected Overrides Sub OnColumnAdded(ByVal e As DataGridViewColumnEventArgs)
        If OnMono AndAlso e.Column.CellTemplate IsNot Nothing AndAlso e.Column.CellTemplate.GetType() Is GetType(DataGridViewCheckBoxCell) Then e.Column.CellTemplate = New NumberCheckBoxCell
        MyBase.OnColumnAdded(e)
    End Sub
    Private Class NumberCheckBoxCell
        Inherits DataGridViewCheckBoxCell
        ' While the cell draws or toggles itself, a number reads as True or False.
        Private mAsBoolean As Boolean
        Protected Overrides Function GetValue(ByVal rowIndex As Integer) As Object
            Dim v As Object = MyBase.GetValue(rowIndex)
            Return If(mAsBoolean AndAlso Not TypeOf v Is Boolean AndAlso IsNumeric(v), CDbl(v) <> 0, v)
        End Function
        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal elementState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            AsBoolean(Sub() MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts))
        End Sub
        Protected Overrides Sub OnContentClick(ByVal e As DataGridViewCellEventArgs)
            AsBoolean(Sub() MyBase.OnContentClick(e))
        End Sub
        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs, ByVal rowIndex As Integer)
            AsBoolean(Sub() MyBase.OnKeyUp(e, rowIndex))
        End Sub
        Public Overrides Sub PrepareEditingCellForEdit(ByVal selectAll As Boolean)
            AsBoolean(Sub() MyBase.PrepareEditingCellForEdit(selectAll))
        End Sub
        Private Sub AsBoolean(ByVal pAction As Action)
            Dim b As Boolean = mAsBoolean
            mAsBoolean = True
            Try
                pAction()
            Finally
                mAsBoolean = b
            End Try
        End Sub
    End Class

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
        Friend Sub Drop(ByVal i As Integer)
            MyBase.Remove(Me(i))
        End Sub
        ' RemoveAt comes here too. The current cell leaves first and then moves to the row taking its
        ' place, as in .NET (Mono's grid otherwise writes the open edit into the next row).
        Public Overrides Sub Remove(ByVal row As DataGridViewRow)
            Dim v As DataRowView = TryCast(row.DataBoundItem, DataRowView)
            If v Is Nothing Then MyBase.Remove(row) : Exit Sub
            Dim c As Point = DataGridView.CurrentCellAddress, i As Integer = row.Index
            DataGridView.CurrentCell = Nothing
            ' Meanwhile the current cell stays empty (Mono's grid moves it as the row goes and opens an edit
            ' of the row at the index that the view has already freed).
            Dim g As DgvEx = DirectCast(DataGridView, DgvEx)
            g.mListChanging = True
            Try
                If v.Row.RowState <> DataRowState.Detached Then v.Delete()
            Finally
                g.mListChanging = False
            End Try
            If c.Y >= 0 AndAlso Count > 0 Then DataGridView.CurrentCell = DataGridView(c.X, Math.Min(If(i < c.Y, c.Y - 1, c.Y), Count - 1))
        End Sub
    End Class

End Class
