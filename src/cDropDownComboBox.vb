' Two helpers hook a DataGridView of combo-box cells so that moving into a cell starts editing and
' drops its list open, and so that a validated choice is mirrored into another cell. Entering the
' grid arms a one-shot mouse handler and a one-shot CellEnter handler, and the CellEnter one swaps
' itself for ShowDropDown. Leaving the grid detaches all of them and remembers the current cell.
' ShowDropDown begins the edit and attaches an Enter-key handler to the combo editor. On
' validation the typed text is written to the cell and checked against the editor's list, then
' copied either to the same cell of a second grid or to the cell on its left.
Imports System
Imports System.Windows.Forms
''' <summary>
''' Works on two grids: while SyncHead is checked, edits made in rows 0 to 2 of the item grid are
''' copied to the same column and row of the head grid.
''' </summary>
Public Class dgvDropDownCells
    ''' <summary>
    ''' While True, no list is opened and no value is mirrored or blanked; CellValidating still
    ''' writes the formatted value into the cell.
    ''' </summary>
    Public Property Loading As Boolean
    Private WithEvents _dgvHead As DataGridView
    Private WithEvents _dgvItem As DataGridView
    Public Property dgvHead As DataGridView
        Get
            Return _dgvHead
        End Get
        Set(value As DataGridView)
            _dgvHead = value
        End Set
    End Property
    Public Property dgvItem As DataGridView
        Get
            Return _dgvItem
        End Get
        Set(value As DataGridView)
            _dgvItem = value
        End Set
    End Property
    ''' <summary>
    ''' Its Checked state switches mirroring on; CellValidating and DataError read it whenever
    ''' Loading is False, so it must be assigned before then.
    ''' </summary>
    Public Property SyncHead As CheckBox
    Private clickedCell As DataGridViewCell
    ''' <summary>
    ''' Cell that was current when focus last left the grid; it starts at row 0, column 0, so a
    ''' first click there counts as a return to the same cell.
    ''' </summary>
    Private CurrentRow As Integer = 0
    Private CurrentCol As Integer = 0
    ''' <summary>
    ''' Handlers are attached on each Enter and removed on Leave, so they only run while the grid
    ''' has focus.
    ''' </summary>
    Private Sub grdItem_Enter(sender As Object, e As EventArgs) Handles _dgvItem.Enter
        AddHandler TryCast(sender, DataGridView).MouseDown, AddressOf AddGridMouseEvent
        AddHandler TryCast(sender, DataGridView).CellEnter, AddressOf AddCellEnterEvent
    End Sub
    Private Sub grdItem_Leave(sender As Object, e As EventArgs) Handles _dgvItem.Leave
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        RemoveHandler TryCast(sender, DataGridView).MouseDown, AddressOf AddGridMouseEvent
        RemoveHandler TryCast(sender, DataGridView).CellEnter, AddressOf AddCellEnterEvent
        RemoveHandler TryCast(sender, DataGridView).CellEnter, AddressOf ShowDropDown
        ' Example: leaving while on row 2, column 1 stores 2 and 1; clicking that cell after
        ' re-entering begins its edit without dropping the list.
        If dgv.CurrentCell IsNot Nothing Then
            CurrentRow = dgv.CurrentCell.RowIndex
            CurrentCol = dgv.CurrentCell.ColumnIndex
        End If
    End Sub
    ''' <summary>
    ''' One-shot: it removes itself first, so only the first press after the grid gains focus is
    ''' examined, whatever its button or location.
    ''' </summary>
    Private Sub AddGridMouseEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        RemoveHandler TryCast(sender, DataGridView).MouseDown, AddressOf AddGridMouseEvent
        If e.Button = MouseButtons.Left Then
            ' Only a left press on a data cell that matches the remembered position reaches
            ' ShowDropDown, with first set to True so editing starts but the list stays closed.
            Dim dgvHTI As DataGridView.HitTestInfo = dgv.HitTest(e.X, e.Y)
            If dgvHTI.Type = DataGridViewHitTestType.Cell Then
                clickedCell = dgv.Rows(dgvHTI.RowIndex).Cells(dgvHTI.ColumnIndex)
                If Not clickedCell Is Nothing Then
                    If CurrentRow = clickedCell.RowIndex AndAlso CurrentCol = clickedCell.ColumnIndex Then
                        ShowDropDown(sender, e, True)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The first CellEnter after focus arrives only arms ShowDropDown, so lists open from the next
    ''' cell entry on.
    ''' </summary>
    Private Sub AddCellEnterEvent(ByVal sender As Object, ByVal e As EventArgs)
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        RemoveHandler TryCast(sender, DataGridView).CellEnter, AddressOf AddCellEnterEvent
        AddHandler TryCast(sender, DataGridView).CellEnter, AddressOf ShowDropDown
    End Sub
    Private Sub ShowDropDown(ByVal sender As Object, ByVal e As EventArgs, ByVal first As Boolean)
        Try
            If Not Loading Then
                Dim dgv As DataGridView = TryCast(sender, DataGridView)
                ' BeginEdit(True) selects the editor text; the CType below throws for a non-combo
                ' editor, and the Catch shows that in a message box.
                dgv.BeginEdit(True)
                Dim cbx As DataGridViewComboBoxEditingControl = CType(dgv.EditingControl, DataGridViewComboBoxEditingControl)
                ' Rows 0 to 2 get editable text so a value can be typed; other rows keep the
                ' editor's existing style.
                If cbx.EditingControlRowIndex < 3 Then cbx.DropDownStyle = ComboBoxStyle.DropDown
                If Not first Then cbx.DroppedDown = True
                ' The grid may hand back the same editing control for later cells, so removing
                ' before adding keeps a single subscription.
                RemoveHandler cbx.PreviewKeyDown, AddressOf CatchKeyDown
                AddHandler cbx.PreviewKeyDown, AddressOf CatchKeyDown
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fits the CellEnter handler signature and always asks for the list to drop.
    ''' </summary>
    Private Sub ShowDropDown(ByVal sender As Object, ByVal e As EventArgs)
        ShowDropDown(sender, e, False)
    End Sub
    ''' <summary>
    ''' Pressing Enter closes the open list; other keys are ignored here.
    ''' </summary>
    Private Sub CatchKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Enter Then
            TryCast(sender, DataGridViewComboBoxEditingControl).DroppedDown = False
            RemoveHandler TryCast(sender, DataGridViewComboBoxEditingControl).EditingControlDataGridView.PreviewKeyDown, _
                          AddressOf CatchKeyDown
        End If
    End Sub
    ' Mono はリストをデータソースから取るエディタでセルの値を選ばず、前の選択を残す（.NET はセルの値を選ぶ）ため、セルの値を選ぶ。
    Private Sub grdItem_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles _dgvItem.EditingControlShowing
        If TypeOf e.Control Is ComboBox Then CType(e.Control, ComboBox).SelectedItem = TryCast(sender, DataGridView).CurrentCell.Value
    End Sub
    Private Sub grdItem_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles _dgvItem.CellValidating
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        Dim oldValue As String = ""
        ' The old value is kept as text so the later change test compares strings;
        ' Convert.ToString turns Nothing into an empty string.
        oldValue = Convert.ToString(dgv(e.ColumnIndex, e.RowIndex).Value)
        ' The formatted value is written before any check, so typed text reaches the cell even
        ' when Loading is True or mirroring is off.
        dgv(e.ColumnIndex, e.RowIndex).Value = e.FormattedValue
        If Not Loading Then
            ' And evaluates both sides; mirroring applies only to rows 0 to 2, the same rows that
            ' ShowDropDown gives editable text.
            If _SyncHead.Checked = True And e.RowIndex < 3 Then
                Dim cbx As DataGridViewComboBoxEditingControl = CType(dgv.EditingControl, DataGridViewComboBoxEditingControl)
                If cbx IsNot Nothing Then
                    ' The data source must be an ArrayList of strings. If the cell text matches
                    ' none of them, Cancel keeps focus in the cell; for example, with list A, B a
                    ' typed Z cancels and a typed B does not.
                    Dim misc As ArrayList = CType(cbx.DataSource, ArrayList)
                    Dim doClear As Boolean = True
                    For Each st As String In misc
                        If st = dgv(e.ColumnIndex, e.RowIndex).Value.ToString Then
                            doClear = False
                            Exit For
                        End If
                    Next
                    e.Cancel = doClear
                End If
                ' Copies only when accepted and changed: old A and new B writes B to the head
                ' grid, while old B and new B writes nothing. With no editor present, Cancel stays
                ' False and the copy can still happen.
                If Not e.Cancel AndAlso dgv(e.ColumnIndex, e.RowIndex).Value.ToString <> oldValue Then _
                      _dgvHead(e.ColumnIndex, e.RowIndex).Value = dgv(e.ColumnIndex, e.RowIndex).Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' For a combo cell with a data source, the matching head cell in rows 0 to 2 is blanked when
    ''' mirroring is on; the CType throws for other cell types.
    ''' </summary>
    Private Sub grdItem_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles _dgvItem.DataError
        If Not Loading Then
            Dim dgv As DataGridView = TryCast(sender, DataGridView)
            Dim dgvcbx As DataGridViewComboBoxCell = CType(dgv(e.ColumnIndex, e.RowIndex), DataGridViewComboBoxCell)
            If dgvcbx.DataSource IsNot Nothing Then
                If _SyncHead.Checked = True And e.RowIndex < 3 Then
                    _dgvHead(e.ColumnIndex, e.RowIndex).Value = ""
                End If
            Else
                e.Cancel = False
            End If
        Else
            e.Cancel = False
        End If
    End Sub
End Class
''' <summary>
''' Single-grid variant: columns 1, 3, 5 and 7 open lists, and a validated value in an edited column
''' is copied into the column to its left on the same row.
''' </summary>
Public Class dgvDropDownSingleCells
    Public Property Loading As Boolean
    Private WithEvents _dgvItem As DataGridView
    Public Property dgvItem As DataGridView
        Get
            Return _dgvItem
        End Get
        Set(value As DataGridView)
            _dgvItem = value
        End Set
    End Property
    Public Property SyncHead As CheckBox
    Private clickedCell As DataGridViewCell
    Private CurrentRow As Integer = 0
    Private CurrentCol As Integer = 0
    Private Sub grdItem_Enter(sender As Object, e As EventArgs) Handles _dgvItem.Enter
        AddHandler TryCast(sender, DataGridView).MouseDown, AddressOf AddGridMouseEvent
        AddHandler TryCast(sender, DataGridView).CellEnter, AddressOf AddCellEnterEvent
    End Sub
    ''' <summary>
    ''' Same arming and position tracking as the two-grid class, on one grid.
    ''' </summary>
    Private Sub grdItem_Leave(sender As Object, e As EventArgs) Handles _dgvItem.Leave
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        RemoveHandler TryCast(sender, DataGridView).MouseDown, AddressOf AddGridMouseEvent
        RemoveHandler TryCast(sender, DataGridView).CellEnter, AddressOf AddCellEnterEvent
        RemoveHandler TryCast(sender, DataGridView).CellEnter, AddressOf ShowDropDown
        If dgv.CurrentCell IsNot Nothing Then
            CurrentRow = dgv.CurrentCell.RowIndex
            CurrentCol = dgv.CurrentCell.ColumnIndex
        End If
    End Sub
    Private Sub AddGridMouseEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        RemoveHandler TryCast(sender, DataGridView).MouseDown, AddressOf AddGridMouseEvent
        If e.Button = MouseButtons.Left Then
            Dim dgvHTI As DataGridView.HitTestInfo = dgv.HitTest(e.X, e.Y)
            If dgvHTI.Type = DataGridViewHitTestType.Cell Then
                clickedCell = dgv.Rows(dgvHTI.RowIndex).Cells(dgvHTI.ColumnIndex)
                If Not clickedCell Is Nothing Then
                    If CurrentRow = clickedCell.RowIndex AndAlso CurrentCol = clickedCell.ColumnIndex Then
                        ShowDropDown(sender, e, True)
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub AddCellEnterEvent(ByVal sender As Object, ByVal e As EventArgs)
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        RemoveHandler TryCast(sender, DataGridView).CellEnter, AddressOf AddCellEnterEvent
        AddHandler TryCast(sender, DataGridView).CellEnter, AddressOf ShowDropDown
    End Sub
    Private Sub ShowDropDown(ByVal sender As Object, ByVal e As EventArgs, ByVal first As Boolean)
        Try
            If Not Loading Then
                Dim thisColumn As Integer = 0
                ' A mouse call passes MouseEventArgs, so the column comes from clickedCell, which
                ' AddGridMouseEvent set; a CellEnter call carries the column in its event
                ' arguments.
                If first = True Then
                    thisColumn = clickedCell.ColumnIndex
                Else
                    Dim Col As DataGridViewCellEventArgs = CType(e, DataGridViewCellEventArgs)
                    thisColumn = Col.ColumnIndex
                End If
                If thisColumn = 1 Or thisColumn = 3 Or thisColumn = 5 Or thisColumn = 7 Then
                    Dim dgv As DataGridView = TryCast(sender, DataGridView)
                    dgv.BeginEdit(True)
                    ' TryCast leaves cbx Nothing for non-combo editors, so such cells begin
                    ' editing without a message; every row here gets editable text.
                    Dim cbx As DataGridViewComboBoxEditingControl = TryCast(dgv.EditingControl, DataGridViewComboBoxEditingControl)
                    If Not cbx Is Nothing Then
                        cbx.DropDownStyle = ComboBoxStyle.DropDown
                        If Not first Then cbx.DroppedDown = True
                        RemoveHandler cbx.PreviewKeyDown, AddressOf CatchKeyDown
                        AddHandler cbx.PreviewKeyDown, AddressOf CatchKeyDown
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ShowDropDown(ByVal sender As Object, ByVal e As EventArgs)
        ShowDropDown(sender, e, False)
    End Sub
    Private Sub CatchKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Enter Then
            TryCast(sender, DataGridViewComboBoxEditingControl).DroppedDown = False
            RemoveHandler TryCast(sender, DataGridViewComboBoxEditingControl).EditingControlDataGridView.PreviewKeyDown, _
                          AddressOf CatchKeyDown
        End If
    End Sub
    ' Mono はリストをデータソースから取るエディタでセルの値を選ばず、前の選択を残す（.NET はセルの値を選ぶ）ため、セルの値を選ぶ。
    Private Sub grdItem_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles _dgvItem.EditingControlShowing
        If TypeOf e.Control Is ComboBox Then CType(e.Control, ComboBox).SelectedItem = TryCast(sender, DataGridView).CurrentCell.Value
    End Sub
    Private Sub grdItem_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles _dgvItem.CellValidating
        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        ' Columns 0, 2, 4 and 6 are mirror targets and skip validation entirely; any other column
        ' continues.
        If e.ColumnIndex = 0 Or e.ColumnIndex = 2 Or e.ColumnIndex = 4 Or e.ColumnIndex = 6 Then
            Exit Sub
        End If
        Dim oldValue As String = ""
        oldValue = Convert.ToString(dgv(e.ColumnIndex, e.RowIndex).Value)
        dgv(e.ColumnIndex, e.RowIndex).Value = e.FormattedValue
        If Not Loading Then
            ' Column 0 returns above, so the column test passes whenever SyncHead is checked.
            If _SyncHead.Checked = True And e.ColumnIndex > 0 Then
                Dim cbx As DataGridViewComboBoxEditingControl = CType(dgv.EditingControl, DataGridViewComboBoxEditingControl)
                If cbx IsNot Nothing Then
                    Dim misc As ArrayList = CType(cbx.DataSource, ArrayList)
                    Dim doClear As Boolean = True
                    For Each st As String In misc
                        If st = dgv(e.ColumnIndex, e.RowIndex).Value.ToString Then
                            doClear = False
                            Exit For
                        End If
                    Next
                    e.Cancel = doClear
                End If
                ' Example: accepting B in column 3 over a previous A writes B into column 2 of the
                ' same row.
                If Not e.Cancel AndAlso dgv(e.ColumnIndex, e.RowIndex).Value.ToString <> oldValue Then dgv(e.ColumnIndex - 1, e.RowIndex).Value = dgv(e.ColumnIndex, e.RowIndex).Value
            End If
        End If
    End Sub
    Private Sub grdItem_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles _dgvItem.DataError
        ' Cancel is cleared in every case; while not loading and with mirroring on, the cell to
        ' the left is blanked, so an error in column 5 empties column 4.
        e.Cancel = False
        If Not Loading Then
            Dim dgv As DataGridView = TryCast(sender, DataGridView)
            If _SyncHead.Checked = True Then _dgvItem(e.ColumnIndex - 1, e.RowIndex).Value = ""
        End If
    End Sub
End Class
