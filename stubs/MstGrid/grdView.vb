' Stand-in for the third-party grid control MstGrid.grdView, the channel table flPMR on
' frmProgKM3000 and frmProgKM4000 and the RX tune table fl on frmAlignKF510_b. It is written from
' those callers alone and carries only the members they use, built on the framework's DataGridView.
' Grid row r is DataGridView row r and grid column c is DataGridView column c; DataGridView's own
' row and column headers are hidden. The first FixedRows rows (row 0 holds the column titles) and
' the first FixedCols columns are frozen, read-only and drawn in the header colours.
' Check cells hold True/False and read back as the text "True"/"False". Combo cells hold plain
' text, so a text that is not in the column's list is kept and shown as it is; a click (or a
' keystroke) on one opens a drop list over the cell with the column's items.
Imports System.Drawing.Drawing2D

Public Enum CellType
    TextBox = 0
    CheckBox = 1
    ComboBox = 2
End Enum

Public Enum TextAlignment
    ' The grid's default: left, vertically centred.
    General = 0
    CenterCenter = 4
End Enum

' Same values as System.Windows.Forms.ScrollBars.
Public Enum ScrollBars
    Horizontal = 1
    Vertical = 2
    Both = 3
End Enum

Public Class CellEventArgs
    Inherits EventArgs

    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Col As Integer

    Public Sub New(ByVal row As Integer, ByVal col As Integer)
        Me.Row = row
        Me.Col = col
    End Sub
End Class

Public Class CellMouseEventArgs
    Inherits EventArgs

    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Col As Integer

    Public Sub New(ByVal row As Integer, ByVal col As Integer)
        Me.Row = row
        Me.Col = col
    End Sub
End Class

' One cell, as returned by grdView.Cell(row, col).
Public Class GridCell
    Private ReadOnly _grid As grdView
    Private ReadOnly _row As Integer
    Private ReadOnly _col As Integer

    Friend Sub New(ByVal grid As grdView, ByVal row As Integer, ByVal col As Integer)
        _grid = grid
        _row = row
        _col = col
    End Sub

    Public Property Text As String
        Get
            Return _grid.GetText(_row, _col)
        End Get
        Set(ByVal value As String)
            _grid.SetText(_row, _col, value)
        End Set
    End Property

    Public Property Tag As Object
        Get
            Return _grid.DgvCell(_row, _col).Tag
        End Get
        Set(ByVal value As Object)
            _grid.DgvCell(_row, _col).Tag = value
        End Set
    End Property

    Public Property BackColor As Color
        Get
            Dim cell = _grid.DgvCell(_row, _col)
            If cell.HasStyle AndAlso Not cell.Style.BackColor.IsEmpty Then Return cell.Style.BackColor
            Return cell.InheritedStyle.BackColor
        End Get
        Set(ByVal value As Color)
            _grid.DgvCell(_row, _col).Style.BackColor = value
        End Set
    End Property
End Class

' One column, as returned by grdView.Column(col).
Public Class GridColumn
    Private ReadOnly _grid As grdView
    Private ReadOnly _col As Integer

    Friend Sub New(ByVal grid As grdView, ByVal col As Integer)
        _grid = grid
        _col = col
    End Sub

    Public Property Width As Integer
        Get
            Return _grid.Dgv.Columns(_col).Width
        End Get
        Set(ByVal value As Integer)
            _grid.SetColumnWidth(_col, value)
        End Set
    End Property

    Public Property Alignment As TextAlignment
        Get
            Return grdView.FromContentAlignment(_grid.Dgv.Columns(_col).DefaultCellStyle.Alignment)
        End Get
        Set(ByVal value As TextAlignment)
            _grid.Dgv.Columns(_col).DefaultCellStyle.Alignment = grdView.ToContentAlignment(value)
        End Set
    End Property

    Public Property CellType As CellType
        Get
            Return _grid.GetCellType(_col)
        End Get
        Set(ByVal value As CellType)
            _grid.SetCellType(_col, value)
        End Set
    End Property
End Class

' A column's drop list, as returned by grdView.ComboBox(col). ListIndex is the item picked last,
' by code or by the user in a cell of that column.
Public Class GridComboList
    Private ReadOnly _items As New List(Of String)
    Private _listIndex As Integer = -1

    Friend ReadOnly Property Items As List(Of String)
        Get
            Return _items
        End Get
    End Property

    Public Sub Clear()
        _items.Clear()
        _listIndex = -1
    End Sub

    ' An index of -1 (or past the end) appends; otherwise the item is inserted at that index.
    Public Sub AddItem(ByVal text As String, Optional ByVal index As Integer = -1)
        If text Is Nothing Then text = ""
        If index < 0 OrElse index >= _items.Count Then
            _items.Add(text)
        Else
            _items.Insert(index, text)
            If _listIndex >= index Then _listIndex += 1
        End If
    End Sub

    ' An index outside the list selects nothing (-1).
    Public Property ListIndex As Integer
        Get
            Return _listIndex
        End Get
        Set(ByVal value As Integer)
            If value >= 0 AndAlso value < _items.Count Then
                _listIndex = value
            Else
                _listIndex = -1
            End If
        End Set
    End Property

    ' An index outside the list gives "".
    Public ReadOnly Property List(ByVal index As Integer) As String
        Get
            If index >= 0 AndAlso index < _items.Count Then Return _items(index)
            Return ""
        End Get
    End Property
End Class

' A block of cells, as returned by grdView.Range(r1, c1, r2, c2); the parts outside the grid are
' left out.
Public Class GridRange
    Private ReadOnly _grid As grdView
    Private ReadOnly _r1 As Integer, _c1 As Integer, _r2 As Integer, _c2 As Integer

    Friend Sub New(ByVal grid As grdView, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
        _grid = grid
        _r1 = Math.Max(0, Math.Min(r1, r2))
        _r2 = Math.Min(grid.RowCount - 1, Math.Max(r1, r2))
        _c1 = Math.Max(0, Math.Min(c1, c2))
        _c2 = Math.Min(grid.ColCount - 1, Math.Max(c1, c2))
    End Sub

    ' Empties the cells (check cells become False) and their tags, without raising events.
    Public Sub Clear()
        For r = _r1 To _r2
            For c = _c1 To _c2
                Dim cell = _grid.DgvCell(r, c)
                _grid.StoreQuietly(cell, "")
                cell.Tag = Nothing
            Next
        Next
    End Sub

    Public WriteOnly Property BackColor As Color
        Set(ByVal value As Color)
            For r = _r1 To _r2
                For c = _c1 To _c2
                    _grid.DgvCell(r, c).Style.BackColor = value
                Next
            Next
        End Set
    End Property

    Public WriteOnly Property Alignment As TextAlignment
        Set(ByVal value As TextAlignment)
            Dim a = grdView.ToContentAlignment(value)
            For r = _r1 To _r2
                For c = _c1 To _c2
                    _grid.DgvCell(r, c).Style.Alignment = a
                Next
            Next
        End Set
    End Property
End Class

<System.ComponentModel.DesignerCategory("Code")>
Public Class grdView
    Inherits UserControl

    ' Raised when a cell's value changes: by the user, or by code through Cell().Text.
    Public Event CellValueChanged As EventHandler(Of CellEventArgs)
    Public Event CellClick As EventHandler(Of CellEventArgs)
    Public Event CellMouseUp As EventHandler(Of CellMouseEventArgs)
    ' Raised when the user picks an item in a combo cell; ComboBox(Col).ListIndex is that item.
    Public Event ComboSelectedIndexChanged As EventHandler(Of CellEventArgs)
    Public Event ComboDropDown As EventHandler(Of CellEventArgs)
    Public Event ComboDropDownClosed As EventHandler(Of CellEventArgs)

    Private WithEvents dgvGrid As New DataGridView()
    Private WithEvents cboDrop As New System.Windows.Forms.ComboBox()

    Private _rows As Integer
    Private ReadOnly _types As New List(Of CellType)
    Private ReadOnly _lists As New Dictionary(Of Integer, GridComboList)
    Private ReadOnly _widthSet As New HashSet(Of Integer)
    Private _fixedRows As Integer = 1
    Private _fixedCols As Integer = 1
    Private _defaultColWidth As Integer = 64
    Private _editable As Boolean = True
    Private _autoRedraw As Boolean = True
    Private _scrollBars As MstGrid.ScrollBars = MstGrid.ScrollBars.Both
    Private _topRow As Integer
    Private _leftCol As Integer
    Private _curRow As Integer
    Private _curCol As Integer
    Private _backColorFrozen As Color = Color.Empty
    Private _foreColorFixed As Color = Color.Empty
    Private _foreColorFrozen As Color = Color.Empty
    Private _themeFrom As Color = Color.Empty
    Private _themeTo As Color = Color.Empty
    ' Set while code writes cell values, so the DataGridView's own events are not passed on.
    Private _quiet As Boolean
    Private _dropRow As Integer = -1
    Private _dropCol As Integer = -1
    Private _dropFilling As Boolean

    Public Sub New()
        dgvGrid.Dock = DockStyle.Fill
        dgvGrid.AllowUserToAddRows = False
        dgvGrid.AllowUserToDeleteRows = False
        dgvGrid.AllowUserToResizeRows = False
        dgvGrid.ColumnHeadersVisible = False
        dgvGrid.RowHeadersVisible = False
        dgvGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgvGrid.MultiSelect = False
        dgvGrid.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        dgvGrid.ScrollBars = System.Windows.Forms.ScrollBars.Both
        cboDrop.DropDownStyle = ComboBoxStyle.DropDownList
        cboDrop.Visible = False
        Controls.Add(cboDrop)
        Controls.Add(dgvGrid)
    End Sub

    ' Not checked: the stand-in needs no licence.
    Public Property LicenseKey As String

    ' Kept for the designer; the stand-in has no translatable texts of its own.
    Public Property LanguageConfig As Object

    Public Function Cell(ByVal row As Integer, ByVal col As Integer) As GridCell
        DgvCell(row, col)
        Return New GridCell(Me, row, col)
    End Function

    Public Function Column(ByVal col As Integer) As GridColumn
        CheckCol(col)
        Return New GridColumn(Me, col)
    End Function

    Public Function ComboBox(ByVal col As Integer) As GridComboList
        CheckCol(col)
        Dim list As GridComboList = Nothing
        If Not _lists.TryGetValue(col, list) Then
            list = New GridComboList()
            _lists(col) = list
        End If
        Return list
    End Function

    Public Function Range(ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer) As GridRange
        Return New GridRange(Me, row1, col1, row2, col2)
    End Function

    Public Property RowCount As Integer
        Get
            Return _rows
        End Get
        Set(ByVal value As Integer)
            _rows = Math.Max(0, value)
            HideDrop()
            SyncRows()
            ApplyLayout()
        End Set
    End Property

    Public Property ColCount As Integer
        Get
            Return dgvGrid.ColumnCount
        End Get
        Set(ByVal value As Integer)
            value = Math.Max(0, value)
            HideDrop()
            While dgvGrid.ColumnCount > value
                Dim c = dgvGrid.ColumnCount - 1
                dgvGrid.Columns.RemoveAt(c)
                _types.RemoveAt(c)
                _lists.Remove(c)
                _widthSet.Remove(c)
            End While
            While dgvGrid.ColumnCount < value
                Dim col As New DataGridViewTextBoxColumn()
                col.SortMode = DataGridViewColumnSortMode.NotSortable
                col.Width = _defaultColWidth
                dgvGrid.Columns.Add(col)
                _types.Add(CellType.TextBox)
            End While
            SyncRows()
            ApplyLayout()
        End Set
    End Property

    Public Property FixedRows As Integer
        Get
            Return _fixedRows
        End Get
        Set(ByVal value As Integer)
            _fixedRows = Math.Max(0, value)
            ApplyLayout()
        End Set
    End Property

    Public Property FixedCols As Integer
        Get
            Return _fixedCols
        End Get
        Set(ByVal value As Integer)
            _fixedCols = Math.Max(0, value)
            ApplyLayout()
        End Set
    End Property

    ' Width of every column that has not been given its own through Column().Width.
    Public Property DefaultColWidth As Integer
        Get
            Return _defaultColWidth
        End Get
        Set(ByVal value As Integer)
            _defaultColWidth = value
            For c = 0 To dgvGrid.ColumnCount - 1
                If Not _widthSet.Contains(c) Then dgvGrid.Columns(c).Width = value
            Next
        End Set
    End Property

    ' First scrolling (not fixed) column shown at the left.
    Public Property LeftCol As Integer
        Get
            If dgvGrid.FirstDisplayedScrollingColumnIndex >= 0 Then Return dgvGrid.FirstDisplayedScrollingColumnIndex
            Return _leftCol
        End Get
        Set(ByVal value As Integer)
            _leftCol = value
            If value >= _fixedCols AndAlso value < dgvGrid.ColumnCount AndAlso RealRows() > 0 Then
                Try
                    dgvGrid.FirstDisplayedScrollingColumnIndex = value
                Catch ex As InvalidOperationException
                Catch ex As ArgumentException
                End Try
            End If
        End Set
    End Property

    ' First scrolling (not fixed) row shown at the top.
    Public Property TopRow As Integer
        Get
            If dgvGrid.FirstDisplayedScrollingRowIndex >= 0 Then Return dgvGrid.FirstDisplayedScrollingRowIndex
            Return _topRow
        End Get
        Set(ByVal value As Integer)
            _topRow = value
            If value >= _fixedRows AndAlso value < RealRows() Then
                Try
                    dgvGrid.FirstDisplayedScrollingRowIndex = value
                Catch ex As InvalidOperationException
                Catch ex As ArgumentException
                End Try
            End If
        End Set
    End Property

    Public Property CurrentRowIndex As Integer
        Get
            If dgvGrid.CurrentCell IsNot Nothing Then Return dgvGrid.CurrentCell.RowIndex
            Return _curRow
        End Get
        Set(ByVal value As Integer)
            _curRow = value
            MoveCurrentCell()
        End Set
    End Property

    Public Property CurrentColIndex As Integer
        Get
            If dgvGrid.CurrentCell IsNot Nothing Then Return dgvGrid.CurrentCell.ColumnIndex
            Return _curCol
        End Get
        Set(ByVal value As Integer)
            _curCol = value
            MoveCurrentCell()
        End Set
    End Property

    ' False makes every cell read-only.
    Public Property Editable As Boolean
        Get
            Return _editable
        End Get
        Set(ByVal value As Boolean)
            _editable = value
            HideDrop()
            ApplyLayout()
        End Set
    End Property

    ' False while code fills the grid; setting it back to True repaints the grid.
    Public Property AutoRedraw As Boolean
        Get
            Return _autoRedraw
        End Get
        Set(ByVal value As Boolean)
            _autoRedraw = value
            If value Then dgvGrid.Invalidate()
        End Set
    End Property

    Public Property AllowUserToAddRows As Boolean
        Get
            Return dgvGrid.AllowUserToAddRows
        End Get
        Set(ByVal value As Boolean)
            dgvGrid.AllowUserToAddRows = value
        End Set
    End Property

    Public Property AllowUserToDeleteRows As Boolean
        Get
            Return dgvGrid.AllowUserToDeleteRows
        End Get
        Set(ByVal value As Boolean)
            dgvGrid.AllowUserToDeleteRows = value
        End Set
    End Property

    Public Property ScrollBars As MstGrid.ScrollBars
        Get
            Return _scrollBars
        End Get
        Set(ByVal value As MstGrid.ScrollBars)
            _scrollBars = value
            dgvGrid.ScrollBars = CType(CInt(value), System.Windows.Forms.ScrollBars)
        End Set
    End Property

    ' Formats cell values that are not plain text.
    Public Property FormatProvider As IFormatProvider
        Get
            Return dgvGrid.DefaultCellStyle.FormatProvider
        End Get
        Set(ByVal value As IFormatProvider)
            dgvGrid.DefaultCellStyle.FormatProvider = value
        End Set
    End Property

    ' Background of the fixed cells; when Empty they are shaded from ThemeCustomColorFrom (top)
    ' to ThemeCustomColorTo (bottom), or drawn in the system control colour.
    Public Property BackColorFrozen As Color
        Get
            Return _backColorFrozen
        End Get
        Set(ByVal value As Color)
            _backColorFrozen = value
            ApplyLayout()
        End Set
    End Property

    ' Text colour of the fixed cells.
    Public Property ForeColorFixed As Color
        Get
            Return _foreColorFixed
        End Get
        Set(ByVal value As Color)
            _foreColorFixed = value
            ApplyLayout()
        End Set
    End Property

    ' Text colour of the frozen cells, used when ForeColorFixed is Empty (here the fixed cells are
    ' the frozen ones).
    Public Property ForeColorFrozen As Color
        Get
            Return _foreColorFrozen
        End Get
        Set(ByVal value As Color)
            _foreColorFrozen = value
            ApplyLayout()
        End Set
    End Property

    Public Property ThemeCustomColorFrom As Color
        Get
            Return _themeFrom
        End Get
        Set(ByVal value As Color)
            _themeFrom = value
            ApplyLayout()
        End Set
    End Property

    Public Property ThemeCustomColorTo As Color
        Get
            Return _themeTo
        End Get
        Set(ByVal value As Color)
            _themeTo = value
            ApplyLayout()
        End Set
    End Property

    ' The text being typed into a cell; Nothing when no cell is being edited.
    Public Property EditText As String
        Get
            Dim tb = EditBox()
            If tb Is Nothing Then Return Nothing
            Return tb.Text
        End Get
        Set(ByVal value As String)
            Dim tb = EditBox()
            If tb IsNot Nothing Then tb.Text = value
        End Set
    End Property

    Public Property EditSelectionStart As Integer
        Get
            Dim tb = EditBox()
            If tb Is Nothing Then Return 0
            Return tb.SelectionStart
        End Get
        Set(ByVal value As Integer)
            Dim tb = EditBox()
            If tb IsNot Nothing Then tb.SelectionStart = value
        End Set
    End Property

    Public Property EditSelectionLength As Integer
        Get
            Dim tb = EditBox()
            If tb Is Nothing Then Return 0
            Return tb.SelectionLength
        End Get
        Set(ByVal value As Integer)
            Dim tb = EditBox()
            If tb IsNot Nothing Then tb.SelectionLength = value
        End Set
    End Property

    ' Setting it replaces the selected part of the text being typed.
    Public Property EditSelectedText As String
        Get
            Dim tb = EditBox()
            If tb Is Nothing Then Return Nothing
            Return tb.SelectedText
        End Get
        Set(ByVal value As String)
            Dim tb = EditBox()
            If tb IsNot Nothing Then tb.SelectedText = value
        End Set
    End Property

    ' ---- used by the cell, column and range objects ----

    Friend ReadOnly Property Dgv As DataGridView
        Get
            Return dgvGrid
        End Get
    End Property

    Friend Function DgvCell(ByVal row As Integer, ByVal col As Integer) As DataGridViewCell
        CheckCol(col)
        If row < 0 OrElse row >= _rows Then Throw New ArgumentOutOfRangeException("row", row, "Row " & row & " is outside the grid (RowCount " & _rows & ").")
        Return dgvGrid.Rows(row).Cells(col)
    End Function

    Friend Function GetText(ByVal row As Integer, ByVal col As Integer) As String
        Return CellText(DgvCell(row, col))
    End Function

    Friend Sub SetText(ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        Dim c = DgvCell(row, col)
        Dim old = CellText(c)
        StoreQuietly(c, text)
        If CellText(c) <> old Then RaiseEvent CellValueChanged(Me, New CellEventArgs(row, col))
    End Sub

    Friend Sub StoreQuietly(ByVal cell As DataGridViewCell, ByVal text As String)
        _quiet = True
        Try
            If TypeOf cell Is DataGridViewCheckBoxCell Then
                cell.Value = String.Equals(Trim(text), "True", StringComparison.OrdinalIgnoreCase)
            Else
                cell.Value = If(text, "")
            End If
        Finally
            _quiet = False
        End Try
    End Sub

    Friend Sub SetColumnWidth(ByVal col As Integer, ByVal width As Integer)
        dgvGrid.Columns(col).Width = width
        _widthSet.Add(col)
    End Sub

    Friend Function GetCellType(ByVal col As Integer) As CellType
        Return _types(col)
    End Function

    Friend Sub SetCellType(ByVal col As Integer, ByVal value As CellType)
        _types(col) = value
        HideDrop()
        For r = 0 To RealRows() - 1
            FixCell(r, col)
        Next
        dgvGrid.InvalidateColumn(col)
    End Sub

    Friend Shared Function ToContentAlignment(ByVal value As TextAlignment) As DataGridViewContentAlignment
        If value = TextAlignment.CenterCenter Then Return DataGridViewContentAlignment.MiddleCenter
        Return DataGridViewContentAlignment.NotSet
    End Function

    Friend Shared Function FromContentAlignment(ByVal value As DataGridViewContentAlignment) As TextAlignment
        If value = DataGridViewContentAlignment.MiddleCenter Then Return TextAlignment.CenterCenter
        Return TextAlignment.General
    End Function

    ' ---- inside ----

    Private Sub CheckCol(ByVal col As Integer)
        If col < 0 OrElse col >= dgvGrid.ColumnCount Then Throw New ArgumentOutOfRangeException("col", col, "Column " & col & " is outside the grid (ColCount " & dgvGrid.ColumnCount & ").")
    End Sub

    Private Shared Function CellText(ByVal cell As DataGridViewCell) As String
        Dim v = cell.Value
        If TypeOf cell Is DataGridViewCheckBoxCell Then
            If TypeOf v Is Boolean Then Return If(CBool(v), "True", "False")
            If TypeOf v Is CheckState Then Return If(CType(v, CheckState) = CheckState.Checked, "True", "False")
            Return "False"
        End If
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return CStr(v)
    End Function

    Private Function EditBox() As TextBox
        Return TryCast(dgvGrid.EditingControl, TextBox)
    End Function

    ' Rows the grid has, leaving out DataGridView's new-row line.
    Private Function RealRows() As Integer
        Return dgvGrid.Rows.Count - If(dgvGrid.NewRowIndex >= 0, 1, 0)
    End Function

    ' DataGridView holds rows only while it has columns, so RowCount is kept here and applied
    ' whenever there are columns.
    Private Sub SyncRows()
        If dgvGrid.ColumnCount = 0 Then Return
        Dim have = RealRows()
        If have < _rows Then dgvGrid.Rows.Add(_rows - have)
        While RealRows() > _rows
            dgvGrid.Rows.RemoveAt(RealRows() - 1)
        End While
    End Sub

    Private Function IsFixed(ByVal row As Integer, ByVal col As Integer) As Boolean
        Return row < _fixedRows OrElse col < _fixedCols
    End Function

    Private Function IsComboCell(ByVal row As Integer, ByVal col As Integer) As Boolean
        Return row >= 0 AndAlso col >= 0 AndAlso col < _types.Count AndAlso Not IsFixed(row, col) _
            AndAlso _editable AndAlso _types(col) = CellType.ComboBox
    End Function

    ' Freezes and styles the fixed rows and columns and gives each cell the kind its column asks for.
    Private Sub ApplyLayout()
        Dim back = If(_backColorFrozen.IsEmpty, If(_themeTo.IsEmpty, SystemColors.Control, _themeTo), _backColorFrozen)
        Dim fore = If(_foreColorFixed.IsEmpty, If(_foreColorFrozen.IsEmpty, SystemColors.ControlText, _foreColorFrozen), _foreColorFixed)
        For c = 0 To dgvGrid.ColumnCount - 1
            Dim col = dgvGrid.Columns(c)
            Dim fixedCol = c < _fixedCols
            If col.Frozen <> fixedCol Then col.Frozen = fixedCol
            col.ReadOnly = fixedCol OrElse Not _editable
            StyleBand(col.DefaultCellStyle, fixedCol, back, fore)
        Next
        For r = 0 To RealRows() - 1
            Dim row = dgvGrid.Rows(r)
            Dim fixedRow = r < _fixedRows
            If row.Frozen <> fixedRow Then row.Frozen = fixedRow
            row.ReadOnly = fixedRow
            StyleBand(row.DefaultCellStyle, fixedRow, back, fore)
            For c = 0 To dgvGrid.ColumnCount - 1
                FixCell(r, c)
            Next
        Next
        dgvGrid.Invalidate()
    End Sub

    Private Shared Sub StyleBand(ByVal style As DataGridViewCellStyle, ByVal fixedBand As Boolean, ByVal back As Color, ByVal fore As Color)
        If fixedBand Then
            style.BackColor = back
            style.ForeColor = fore
            style.SelectionBackColor = back
            style.SelectionForeColor = fore
        Else
            style.BackColor = Color.Empty
            style.ForeColor = Color.Empty
            style.SelectionBackColor = Color.Empty
            style.SelectionForeColor = Color.Empty
        End If
    End Sub

    ' Check columns get check cells below the fixed rows; every other cell is a text cell. Text,
    ' tag and style move to the new cell.
    Private Sub FixCell(ByVal r As Integer, ByVal c As Integer)
        Dim row = dgvGrid.Rows(r)
        Dim old = row.Cells(c)
        Dim wantCheck = r >= _fixedRows AndAlso _types(c) = CellType.CheckBox
        If wantCheck = (TypeOf old Is DataGridViewCheckBoxCell) Then
            If wantCheck AndAlso Not old.ReadOnly Then old.ReadOnly = True
            Return
        End If
        Dim text = CellText(old)
        Dim cell As DataGridViewCell
        If wantCheck Then
            cell = New DataGridViewCheckBoxCell()
        Else
            cell = New DataGridViewTextBoxCell()
        End If
        cell.Tag = old.Tag
        If old.HasStyle Then cell.Style = old.Style
        If wantCheck AndAlso cell.Style.Alignment = DataGridViewContentAlignment.NotSet Then
            cell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End If
        row.Cells(c) = cell
        If wantCheck Then cell.ReadOnly = True
        StoreQuietly(cell, text)
    End Sub

    Private Sub MoveCurrentCell()
        If _curRow < 0 OrElse _curRow >= RealRows() OrElse _curCol < 0 OrElse _curCol >= dgvGrid.ColumnCount Then Return
        Try
            dgvGrid.CurrentCell = dgvGrid.Rows(_curRow).Cells(_curCol)
        Catch ex As InvalidOperationException
        Catch ex As ArgumentException
        End Try
    End Sub

    ' ---- the drop list over a combo cell ----

    Private Sub ShowDrop(ByVal row As Integer, ByVal col As Integer)
        If cboDrop.Visible AndAlso row = _dropRow AndAlso col = _dropCol Then Return
        If Not IsComboCell(row, col) OrElse row >= RealRows() Then Return
        Dim rect = dgvGrid.GetCellDisplayRectangle(col, row, False)
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
        Dim list = ComboBox(col)
        _dropRow = row
        _dropCol = col
        _dropFilling = True
        Try
            cboDrop.Items.Clear()
            For Each s In list.Items
                cboDrop.Items.Add(s)
            Next
            Dim idx = list.Items.IndexOf(GetText(row, col))
            cboDrop.SelectedIndex = idx
            list.ListIndex = idx
        Finally
            _dropFilling = False
        End Try
        cboDrop.SetBounds(dgvGrid.Left + rect.Left, dgvGrid.Top + rect.Top, rect.Width, rect.Height)
        Dim wide = rect.Width
        For Each s In list.Items
            wide = Math.Max(wide, TextRenderer.MeasureText(s, cboDrop.Font).Width + SystemInformation.VerticalScrollBarWidth + 4)
        Next
        cboDrop.DropDownWidth = wide
        cboDrop.Visible = True
        cboDrop.BringToFront()
        cboDrop.Focus()
        cboDrop.DroppedDown = True
    End Sub

    Private Sub HideDrop()
        _dropRow = -1
        _dropCol = -1
        If Not cboDrop.Visible Then Return
        Dim hadFocus = cboDrop.Focused
        cboDrop.Visible = False
        If hadFocus Then dgvGrid.Focus()
    End Sub

    Private Sub ShowDropLater(ByVal row As Integer, ByVal col As Integer)
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(Sub() ShowDrop(row, col)))
    End Sub

    Private Sub cboDrop_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDrop.SelectedIndexChanged
        If _dropFilling OrElse _dropRow < 0 OrElse cboDrop.SelectedIndex < 0 Then Return
        Dim row = _dropRow, col = _dropCol
        Dim list = ComboBox(col)
        list.ListIndex = cboDrop.SelectedIndex
        Dim c = DgvCell(row, col)
        Dim old = CellText(c)
        StoreQuietly(c, list.List(cboDrop.SelectedIndex))
        RaiseEvent ComboSelectedIndexChanged(Me, New CellEventArgs(row, col))
        If CellText(c) <> old Then RaiseEvent CellValueChanged(Me, New CellEventArgs(row, col))
    End Sub

    Private Sub cboDrop_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cboDrop.DropDown
        If _dropRow >= 0 Then RaiseEvent ComboDropDown(Me, New CellEventArgs(_dropRow, _dropCol))
    End Sub

    Private Sub cboDrop_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles cboDrop.DropDownClosed
        If _dropRow < 0 Then Return
        Dim row = _dropRow, col = _dropCol
        RaiseEvent ComboDropDownClosed(Me, New CellEventArgs(row, col))
        ' Hidden after the pick that closed it has been handled.
        If IsHandleCreated Then
            BeginInvoke(New MethodInvoker(Sub()
                                              If _dropRow = row AndAlso _dropCol = col Then HideDrop()
                                          End Sub))
        End If
    End Sub

    Private Sub cboDrop_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboDrop.KeyDown
        If e.KeyCode = Keys.Escape OrElse e.KeyCode = Keys.Enter Then
            e.Handled = True
            HideDrop()
        End If
    End Sub

    Private Sub cboDrop_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cboDrop.Leave
        HideDrop()
    End Sub

    ' ---- DataGridView events ----

    Private Sub dgvGrid_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGrid.CellValueChanged
        If _quiet OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        RaiseEvent CellValueChanged(Me, New CellEventArgs(e.RowIndex, e.ColumnIndex))
    End Sub

    ' Check cells are read-only to DataGridView and toggled here, by a left click or the space
    ' bar, so CellValueChanged follows at once (Mono's DataGridView commits a tick only when the
    ' cell is left).
    Private Sub dgvGrid_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvGrid.CellMouseClick
        If e.Button = MouseButtons.Left Then ToggleCheck(e.RowIndex, e.ColumnIndex)
    End Sub

    Private Sub dgvGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvGrid.KeyDown
        If e.KeyCode = Keys.Space AndAlso dgvGrid.CurrentCell IsNot Nothing Then
            If ToggleCheck(dgvGrid.CurrentCell.RowIndex, dgvGrid.CurrentCell.ColumnIndex) Then e.Handled = True
        End If
    End Sub

    Private Function ToggleCheck(ByVal row As Integer, ByVal col As Integer) As Boolean
        If row < 0 OrElse col < 0 OrElse row >= _rows OrElse Not _editable OrElse IsFixed(row, col) Then Return False
        If Not TypeOf dgvGrid.Rows(row).Cells(col) Is DataGridViewCheckBoxCell Then Return False
        SetText(row, col, If(GetText(row, col) = "True", "False", "True"))
        Return True
    End Function

    Private Sub dgvGrid_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGrid.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        RaiseEvent CellClick(Me, New CellEventArgs(e.RowIndex, e.ColumnIndex))
        If IsComboCell(e.RowIndex, e.ColumnIndex) Then ShowDropLater(e.RowIndex, e.ColumnIndex)
    End Sub

    Private Sub dgvGrid_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvGrid.CellMouseUp
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        RaiseEvent CellMouseUp(Me, New CellMouseEventArgs(e.RowIndex, e.ColumnIndex))
    End Sub

    ' Combo cells are not typed into: a keystroke or F2 opens the drop list instead.
    Private Sub dgvGrid_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvGrid.CellBeginEdit
        If IsComboCell(e.RowIndex, e.ColumnIndex) Then
            e.Cancel = True
            ShowDropLater(e.RowIndex, e.ColumnIndex)
        End If
    End Sub

    ' A value DataGridView cannot show is left as it is instead of raising an error.
    Private Sub dgvGrid_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvGrid.DataError
        e.ThrowException = False
    End Sub

    Private Sub dgvGrid_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles dgvGrid.Scroll
        HideDrop()
    End Sub

    Private Sub dgvGrid_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvGrid.SizeChanged
        HideDrop()
    End Sub

    Private Sub dgvGrid_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles dgvGrid.ColumnWidthChanged
        HideDrop()
    End Sub

    Private Sub dgvGrid_UserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles dgvGrid.UserAddedRow
        _rows = RealRows()
        ApplyLayout()
    End Sub

    Private Sub dgvGrid_UserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs) Handles dgvGrid.UserDeletingRow
        If e.Row.Index < _fixedRows Then e.Cancel = True
    End Sub

    Private Sub dgvGrid_UserDeletedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles dgvGrid.UserDeletedRow
        _rows = RealRows()
    End Sub

    ' Fixed cells without a colour of their own are shaded with the theme colours; combo cells get
    ' a drop arrow.
    Private Sub dgvGrid_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvGrid.CellPainting
        Dim r = e.RowIndex, c = e.ColumnIndex
        If r < 0 OrElse c < 0 OrElse e.CellBounds.Width <= 0 OrElse e.CellBounds.Height <= 0 Then Return
        Dim done = False
        If IsFixed(r, c) AndAlso _backColorFrozen.IsEmpty AndAlso Not _themeFrom.IsEmpty AndAlso Not _themeTo.IsEmpty Then
            Dim cell = dgvGrid.Rows(r).Cells(c)
            If Not (cell.HasStyle AndAlso Not cell.Style.BackColor.IsEmpty) Then
                Using br As New LinearGradientBrush(e.CellBounds, _themeFrom, _themeTo, LinearGradientMode.Vertical)
                    e.Graphics.FillRectangle(br, e.CellBounds)
                End Using
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not (DataGridViewPaintParts.Background Or DataGridViewPaintParts.SelectionBackground))
                done = True
            End If
        End If
        If IsComboCell(r, c) Then
            If Not done Then e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim x = e.CellBounds.Right - 8
            Dim y = e.CellBounds.Top + e.CellBounds.Height \ 2
            e.Graphics.FillPolygon(SystemBrushes.ControlDarkDark, New Point() {New Point(x - 4, y - 2), New Point(x + 4, y - 2), New Point(x, y + 2)})
            done = True
        End If
        e.Handled = done
    End Sub
End Class
