' Stand-in for the DevExpress grid (XtraGrid), which no registry serves: the GridView that fills
' its GridControl's table from the bound rows and raises the grid's events.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum GroupDrawMode
        [Default] = 0
        Standard = 1
        Office2003 = 2
    End Enum

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle() As Integer
        Public ReadOnly Property Column() As GridColumn
        Public Property RepositoryItem() As RepositoryItem
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal item As RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.RepositoryItem = item
        End Sub
    End Class

    ''' <summary>
    ''' Rows are the bound list's objects that pass ActiveFilterCriteria, ordered by the grouping
    ''' columns (GroupIndex 0 and up) and SortInfo; a row's handle is its place in that order.
    ''' Group rows carry no handle.
    ''' </summary>
    Public Class GridView
        Inherits BaseView

        Private mRows As New List(Of Object)
        Private mCriteria As DevExpress.Data.Filtering.CriteriaOperator
        Private mFilterEnabled As Boolean = True
        Private mFocused As Integer = -1
        Private mFilling As Boolean
        Private mTable As DataGridView
        Private Shared ReadOnly NoImage As New Bitmap(1, 1)

        Public Event CustomRowCellEdit As EventHandler(Of CustomRowCellEditEventArgs)
        Public Event CellValueChanging As EventHandler(Of CellValueChangedEventArgs)
        Public Event ValidatingEditor As EventHandler(Of BaseContainerValidateEditorEventArgs)
        Public Event FocusedRowChanged As EventHandler(Of FocusedRowChangedEventArgs)
        Public Event CustomDrawGroupRow As EventHandler(Of RowObjectCustomDrawEventArgs)

        Public ReadOnly Property Columns() As New GridColumnCollection
        Public ReadOnly Property SortInfo() As New List(Of GridColumnSortInfo)
        ''' <summary>
        ''' These conditions are only kept in this stub, so no rule here colours any cell or row;
        ''' XtraGrid applies the Appearance of each condition a cell or row matches.
        ''' </summary>
        Public ReadOnly Property FormatConditions() As New List(Of StyleFormatCondition)
        Public ReadOnly Property Appearance() As Object = New AppearanceCollection
        Public ReadOnly Property OptionsView() As Object = New PropertyBag
        Public ReadOnly Property OptionsBehavior() As Object = New PropertyBag
        Public ReadOnly Property OptionsCustomization() As Object = New PropertyBag
        Public ReadOnly Property OptionsFilter() As Object = New PropertyBag
        Public ReadOnly Property OptionsMenu() As Object = New PropertyBag
        Public ReadOnly Property OptionsPrint() As Object = New PropertyBag
        Public Property RowHeight() As Integer = -1
        Public Property GroupRowHeight() As Integer = -1
        Public Property PreviewIndent() As Integer
        Public Property PreviewFieldName() As String = ""
        Public Property PaintStyleName() As String = ""
        ''' <summary>
        ''' This value is only stored, so ButtonEditCell paints its buttons in every row; in
        ''' XtraGrid this property decides in which cells editor buttons show.
        ''' </summary>
        Public Property ShowButtonMode() As ShowButtonModeEnum

        Public Property ActiveFilterCriteria() As DevExpress.Data.Filtering.CriteriaOperator
            Get
                Return mCriteria
            End Get
            Set(ByVal value As DevExpress.Data.Filtering.CriteriaOperator)
                mCriteria = value
                RefreshData()
            End Set
        End Property

        Public Property ActiveFilterEnabled() As Boolean
            Get
                Return mFilterEnabled
            End Get
            Set(ByVal value As Boolean)
                mFilterEnabled = value
                RefreshData()
            End Set
        End Property

        Public Function GetRow(ByVal rowHandle As Integer) As Object
            If rowHandle < 0 OrElse rowHandle >= mRows.Count Then Return Nothing
            Return mRows(rowHandle)
        End Function

        Public ReadOnly Property RowCount() As Integer
            Get
                Return mRows.Count
            End Get
        End Property

        Public Property FocusedRowHandle() As Integer
            Get
                Return mFocused
            End Get
            Set(ByVal value As Integer)
                If mTable IsNot Nothing Then
                    For Each r As DataGridViewRow In mTable.Rows
                        If r.Tag IsNot Nothing AndAlso CInt(r.Tag) = value Then
                            Dim cell As DataGridViewCell = FirstVisibleCell(r)
                            If cell IsNot Nothing Then mTable.CurrentCell = cell
                            Exit For
                        End If
                    Next
                End If
                SetFocused(If(value >= 0 AndAlso value < mRows.Count, value, -1))
            End Set
        End Property

        Public Sub MoveBy(ByVal delta As Integer)
            If mRows.Count = 0 Then Return
            FocusedRowHandle = Math.Max(0, Math.Min(mRows.Count - 1, mFocused + delta))
        End Sub

        Public Function CalcHitInfo(ByVal pt As Point) As GridHitInfo
            Dim info As New GridHitInfo
            If mTable Is Nothing Then Return info
            Dim hit As DataGridView.HitTestInfo = mTable.HitTest(pt.X, pt.Y)
            If hit.Type = DataGridViewHitTestType.Cell Then
                Dim tag As Object = mTable.Rows(hit.RowIndex).Tag
                If tag IsNot Nothing Then
                    info.RowHandle = CInt(tag)
                    info.Column = CType(mTable.Columns(hit.ColumnIndex).Tag, GridColumn)
                End If
            End If
            Return info
        End Function

        Private Sub SetFocused(ByVal handle As Integer)
            If handle = mFocused Then Return
            mFocused = handle
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(handle))
        End Sub

        Private Shared Function FirstVisibleCell(ByVal r As DataGridViewRow) As DataGridViewCell
            For Each c As DataGridViewCell In r.Cells
                If c.Visible Then Return c
            Next
            Return Nothing
        End Function

        Private Shared Function FieldValue(ByVal row As Object, ByVal field As String) As Object
            If row Is Nothing OrElse field = "" Then Return Nothing
            Dim p As Reflection.PropertyInfo = row.GetType().GetProperty(field)
            If p Is Nothing Then Return Nothing
            Return p.GetValue(row, Nothing)
        End Function

        ''' <summary>
        ''' Every column sorts by its value here, whatever its SortMode; XtraGrid sorts by display
        ''' text for DisplayText and raises CustomColumnSort for Custom.
        ''' </summary>
        Private Shared Function SortKey(ByVal v As Object) As IComparable
            If v Is Nothing Then Return ""
            If IsNumeric(v) AndAlso Not TypeOf v Is String Then Return CDbl(v)
            Return CStr(v)
        End Function

        Private Function GroupColumns() As List(Of GridColumn)
            Return Columns.Where(Function(c) c.GroupIndex >= 0).OrderBy(Function(c) c.GroupIndex).ToList()
        End Function

        ''' <summary>Reads the bound list again and redraws every row.</summary>
        Public Overrides Sub RefreshData()
            If GridControl Is Nothing Then Return
            AttachTable()
            Dim source As Object = DataSource
            If TypeOf source Is BindingSource Then source = CType(source, BindingSource).List
            Dim rows As New List(Of Object)
            ' A DataTable passes neither this test nor the BindingSource unwrap, so it leaves the
            ' grid empty. XtraGrid shows a bound table's rows. Cells are also filled only from
            ' public properties named by FieldName.
            If TypeOf source Is IEnumerable AndAlso Not TypeOf source Is String Then
                For Each o As Object In CType(source, IEnumerable)
                    If o Is Nothing OrElse TypeOf o Is Type Then Continue For
                    If mFilterEnabled AndAlso mCriteria IsNot Nothing AndAlso Not mCriteria.Fit(o) Then Continue For
                    rows.Add(o)
                Next
            End If
            Dim groups As List(Of GridColumn) = GroupColumns()
            Dim ordered As IOrderedEnumerable(Of Object) = rows.OrderBy(Function(o) 0)
            For Each g As GridColumn In groups
                Dim f As String = g.FieldName
                ordered = ordered.ThenBy(Function(o) SortKey(FieldValue(o, f)))
            Next
            For Each s As GridColumnSortInfo In SortInfo
                Dim f As String = s.Column.FieldName
                If s.SortOrder = DevExpress.Data.ColumnSortOrder.Descending Then
                    ordered = ordered.ThenByDescending(Function(o) SortKey(FieldValue(o, f)))
                Else
                    ordered = ordered.ThenBy(Function(o) SortKey(FieldValue(o, f)))
                End If
            Next
            mRows = ordered.ToList()
            FillTable(groups)
        End Sub

        Private Sub AttachTable()
            If mTable Is GridControl.Table Then Return
            mTable = GridControl.Table
            AddHandler mTable.CellValueChanged, AddressOf Table_CellValueChanged
            AddHandler mTable.CurrentCellChanged, AddressOf Table_CurrentCellChanged
            AddHandler mTable.CellMouseClick, AddressOf Table_CellMouseClick
            AddHandler mTable.CurrentCellDirtyStateChanged, AddressOf Table_DirtyStateChanged
            AddHandler mTable.EditingControlShowing, AddressOf Table_EditingControlShowing
            AddHandler mTable.DataError, Sub(s, e) e.ThrowException = False
            AddHandler mTable.RowPostPaint, AddressOf Table_RowPostPaint
        End Sub

        Private Function Look(ByVal name As String) As AppearanceObject
            Return CType(Appearance, AppearanceCollection).Item(name)
        End Function

        Private Sub FillTable(ByVal groups As List(Of GridColumn))
            mFilling = True
            Dim keep As Integer = mFocused
            mTable.Rows.Clear()
            mTable.Columns.Clear()
            Dim readOnlyView As Boolean = Not CType(OptionsBehavior, PropertyBag).IsOn("Editable")
            For Each c As GridColumn In Columns.Where(Function(x) x.Visible AndAlso x.GroupIndex < 0).OrderBy(Function(x) x.VisibleIndex)
                Dim tc As New DataGridViewTextBoxColumn With {.HeaderText = c.Caption, .Width = c.Width, .Tag = c, .SortMode = DataGridViewColumnSortMode.NotSortable}
                mTable.Columns.Add(tc)
            Next
            mTable.ReadOnly = False
            If Look("Row").BackColor <> Color.Empty Then mTable.DefaultCellStyle.BackColor = Look("Row").BackColor
            If Look("Row").ForeColor <> Color.Empty Then mTable.DefaultCellStyle.ForeColor = Look("Row").ForeColor
            If Look("FocusedRow").BackColor <> Color.Empty Then mTable.DefaultCellStyle.SelectionBackColor = Look("FocusedRow").BackColor
            If Look("FocusedRow").ForeColor <> Color.Empty Then mTable.DefaultCellStyle.SelectionForeColor = Look("FocusedRow").ForeColor
            If Look("Empty").BackColor <> Color.Empty Then mTable.BackgroundColor = Look("Empty").BackColor
            mTable.RowTemplate.Height = Math.Max(RowHeight, mTable.Font.Height + 8)
            Dim lastKeys As Object() = Nothing
            For handle As Integer = 0 To mRows.Count - 1
                Dim row As Object = mRows(handle)
                Dim keys As Object() = groups.Select(Function(g) FieldValue(row, g.FieldName)).ToArray()
                For level As Integer = 0 To groups.Count - 1
                    If lastKeys Is Nothing OrElse Not Equals(keys(level), lastKeys(level)) Then
                        For inner As Integer = level To groups.Count - 1
                            AddGroupRow(groups(inner), keys(inner), inner)
                        Next
                        Exit For
                    End If
                Next
                lastKeys = keys
                Dim r As New DataGridViewRow With {.Tag = handle}
                For i As Integer = 0 To mTable.Columns.Count - 1
                    r.Cells.Add(MakeCell(handle, row, CType(mTable.Columns(i).Tag, GridColumn), readOnlyView))
                Next
                mTable.Rows.Add(r)
            Next
            mFilling = False
            mFocused = -1
            If mRows.Count > 0 Then FocusedRowHandle = Math.Max(0, Math.Min(keep, mRows.Count - 1))
        End Sub

        Private Sub AddGroupRow(ByVal column As GridColumn, ByVal value As Object, ByVal level As Integer)
            Dim info As New GridGroupRowInfo With {.Column = column, .EditValue = value, .GroupText = column.Caption & ": " & CStr(value)}
            ' This stub raises the event once per group row, while the table is filled, and the
            ' handler can change only GroupText. XtraGrid raises CustomDrawGroupRow each time the
            ' group row is painted.
            RaiseEvent CustomDrawGroupRow(Me, New RowObjectCustomDrawEventArgs(info))
            Dim r As New DataGridViewRow With {.ReadOnly = True}
            r.CreateCells(mTable)
            r.DefaultCellStyle.Font = New Font(mTable.Font, FontStyle.Bold)
            r.DefaultCellStyle.BackColor = If(Look("GroupRow").BackColor <> Color.Empty, Look("GroupRow").BackColor, SystemColors.ControlLight)
            r.Height = Math.Max(GroupRowHeight, mTable.Font.Height + 8)
            If r.Cells.Count > 0 Then r.Cells(0).Value = New String(" "c, level * 2) & info.GroupText
            mTable.Rows.Add(r)
        End Sub

        ''' <summary>The editor of one cell: CustomRowCellEdit's answer, else the column's.</summary>
        Private Function MakeCell(ByVal handle As Integer, ByVal row As Object, ByVal col As GridColumn, ByVal readOnlyView As Boolean) As DataGridViewCell
            Dim e As New CustomRowCellEditEventArgs(handle, col, col.ColumnEdit)
            RaiseEvent CustomRowCellEdit(Me, e)
            Dim item As RepositoryItem = e.RepositoryItem
            Dim value As Object = FieldValue(row, col.FieldName)
            Dim cell As DataGridViewCell
            If TypeOf item Is RepositoryItemLookUpEdit Then
                Dim lookUp As RepositoryItemLookUpEdit = CType(item, RepositoryItemLookUpEdit)
                Dim combo As New DataGridViewComboBoxCell With {.FlatStyle = FlatStyle.Flat, .Tag = lookUp}
                Dim table As DataTable = TryCast(lookUp.DataSource, DataTable)
                Dim shown As Object = value
                If table IsNot Nothing AndAlso table.Columns.Contains(lookUp.ValueMember) AndAlso table.Columns.Contains(lookUp.DisplayMember) Then
                    For Each dr As DataRow In table.Rows
                        combo.Items.Add(CStr(dr(lookUp.DisplayMember)))
                        If value IsNot Nothing AndAlso CStr(dr(lookUp.ValueMember)) = CStr(value) Then shown = CStr(dr(lookUp.DisplayMember))
                    Next
                End If
                If shown IsNot Nothing AndAlso Not combo.Items.Contains(CStr(shown)) Then combo.Items.Add(CStr(shown))
                value = If(shown Is Nothing, Nothing, CStr(shown))
                cell = combo
            ElseIf TypeOf item Is RepositoryItemButtonEdit Then
                cell = New ButtonEditCell With {.Item = CType(item, RepositoryItemButtonEdit)}
                If CType(item, RepositoryItemButtonEdit).TextEditStyle <> TextEditStyles.Standard Then cell.ReadOnly = True
            ElseIf TypeOf item Is RepositoryItemPictureEdit OrElse TypeOf value Is Image Then
                cell = New DataGridViewImageCell With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
                If value Is Nothing Then value = NoImage
            Else
                cell = New DataGridViewTextBoxCell
            End If
            If TypeOf cell Is DataGridViewTextBoxCell AndAlso TypeOf item Is RepositoryItemTextEdit AndAlso CType(item, RepositoryItemTextEdit).MaxLength > 0 Then CType(cell, DataGridViewTextBoxCell).MaxInputLength = CType(item, RepositoryItemTextEdit).MaxLength
            cell.Value = value
            If readOnlyView OrElse Not col.IsEditable() Then cell.ReadOnly = True
            Return cell
        End Function

        Private Sub Table_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            If mFilling OrElse mTable.CurrentRow Is Nothing Then Return
            Dim tag As Object = mTable.CurrentRow.Tag
            If tag IsNot Nothing Then SetFocused(CInt(tag))
        End Sub

        Private Sub Table_DirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs)
            If mTable.IsCurrentCellDirty AndAlso TypeOf mTable.CurrentCell Is DataGridViewComboBoxCell Then
                mTable.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        ''' <summary>
        ''' As in the real grid, typing raises CellValueChanging at each change, and a pick in a
        ''' lookup's list is posted at once.
        ''' </summary>
        Private Sub Table_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
            Dim combo As ComboBox = TryCast(e.Control, ComboBox)
            RemoveHandler e.Control.TextChanged, AddressOf Editor_TextChanged
            If combo Is Nothing Then
                AddHandler e.Control.TextChanged, AddressOf Editor_TextChanged
                Return
            End If
            RemoveHandler combo.SelectionChangeCommitted, AddressOf Combo_SelectionChangeCommitted
            AddHandler combo.SelectionChangeCommitted, AddressOf Combo_SelectionChangeCommitted
        End Sub

        Private Sub Editor_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Not mTable.IsCurrentCellInEditMode Then Return
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(mFocused, CType(mTable.Columns(mTable.CurrentCell.ColumnIndex).Tag, GridColumn), CType(sender, Control).Text))
        End Sub

        Private Sub Combo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
            mTable.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        ''' <summary>A click opens the cell's editor, or presses the button under the mouse.</summary>
        Private Sub Table_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim r As DataGridViewRow = mTable.Rows(e.RowIndex)
            If r.Tag Is Nothing Then Return
            Dim col As GridColumn = CType(mTable.Columns(e.ColumnIndex).Tag, GridColumn)
            Dim cell As DataGridViewCell = r.Cells(e.ColumnIndex)
            Dim be As ButtonEditCell = TryCast(cell, ButtonEditCell)
            If be IsNot Nothing Then
                Dim b As EditorButton = be.ButtonAt(e.X, mTable.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Size)
                If b IsNot Nothing Then
                    be.Item.PerformClick(b)
                    Return
                End If
            End If
            If cell.ReadOnly OrElse TypeOf cell Is DataGridViewImageCell Then Return
            mTable.BeginEdit(True)
            Dim combo As ComboBox = TryCast(mTable.EditingControl, ComboBox)
            If combo IsNot Nothing Then combo.DroppedDown = True
        End Sub

        ''' <summary>
        ''' A new cell value goes through ValidatingEditor (refused: the old value comes back and
        ''' the error text shows on the cell), then CellValueChanging, and is written into
        ''' the row's property.
        ''' </summary>
        Private Sub Table_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If mFilling OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim r As DataGridViewRow = mTable.Rows(e.RowIndex)
            If r.Tag Is Nothing Then Return
            Dim handle As Integer = CInt(r.Tag)
            Dim col As GridColumn = CType(mTable.Columns(e.ColumnIndex).Tag, GridColumn)
            Dim cell As DataGridViewCell = r.Cells(e.ColumnIndex)
            Dim value As Object = cell.Value
            Dim lookUp As RepositoryItemLookUpEdit = TryCast(cell.Tag, RepositoryItemLookUpEdit)
            If lookUp IsNot Nothing Then value = LookUpValue(lookUp, value)
            SetFocused(handle)
            Dim check As New BaseContainerValidateEditorEventArgs(value)
            RaiseEvent ValidatingEditor(Me, check)
            If Not check.Valid Then
                mFilling = True
                cell.Value = FieldValue(mRows(handle), col.FieldName)
                mFilling = False
                cell.ErrorText = check.ErrorText
                Return
            End If
            cell.ErrorText = ""
            ' This stub also raises CellValueChanging for the posted value. XtraGrid raises it
            ' only while the editor changes, and raises CellValueChanged once a value is posted.
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(handle, col, check.Value))
            Dim p As Reflection.PropertyInfo = If(col.FieldName = "", Nothing, mRows(handle).GetType().GetProperty(col.FieldName))
            If p IsNot Nothing AndAlso p.CanWrite Then
                Try
                    If p.PropertyType Is GetType(Object) Then
                        p.SetValue(mRows(handle), check.Value, Nothing)
                    Else
                        p.SetValue(mRows(handle), Convert.ChangeType(check.Value, p.PropertyType), Nothing)
                    End If
                Catch
                End Try
            End If
        End Sub

        ''' <summary>The ValueMember of the lookup row whose DisplayMember is shown.</summary>
        Private Shared Function LookUpValue(ByVal lookUp As RepositoryItemLookUpEdit, ByVal shown As Object) As Object
            Dim table As DataTable = TryCast(lookUp.DataSource, DataTable)
            If table Is Nothing OrElse shown Is Nothing Then Return shown
            For Each dr As DataRow In table.Rows
                If CStr(dr(lookUp.DisplayMember)) = CStr(shown) Then Return dr(lookUp.ValueMember)
            Next
            Return shown
        End Function

        Private Sub Table_RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs)
            Dim r As DataGridViewRow = mTable.Rows(e.RowIndex)
            If r.Tag IsNot Nothing OrElse r.Cells.Count = 0 Then Return
            Dim bounds As New Rectangle(e.RowBounds.Left + 1, e.RowBounds.Top, mTable.DisplayRectangle.Width - 2, e.RowBounds.Height - 1)
            Using b As New SolidBrush(r.DefaultCellStyle.BackColor)
                e.Graphics.FillRectangle(b, bounds)
            End Using
            TextRenderer.DrawText(e.Graphics, CStr(r.Cells(0).Value), r.DefaultCellStyle.Font, bounds, Color.Black, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub
    End Class

    ''' <summary>A text cell that draws its editor's buttons and tells which one a point falls on.</summary>
    Friend Class ButtonEditCell
        Inherits DataGridViewTextBoxCell

        Public Item As RepositoryItemButtonEdit

        Public Overrides Function Clone() As Object
            Dim c As ButtonEditCell = CType(MyBase.Clone(), ButtonEditCell)
            c.Item = Item
            Return c
        End Function

        Private Function Bounds(ByVal size As Size) As List(Of KeyValuePair(Of EditorButton, Rectangle))
            Dim list As New List(Of KeyValuePair(Of EditorButton, Rectangle))
            Dim left As Integer = 0
            Dim right As Integer = size.Width
            For Each b As EditorButton In Item.Buttons
                If Not b.Visible Then Continue For
                Dim w As Integer = If(b.Width > 0, b.Width + 6, 20)
                If b.IsLeft Then
                    list.Add(New KeyValuePair(Of EditorButton, Rectangle)(b, New Rectangle(left, 1, w, size.Height - 3)))
                    left += w
                Else
                    right -= w
                    list.Add(New KeyValuePair(Of EditorButton, Rectangle)(b, New Rectangle(right, 1, w, size.Height - 3)))
                End If
            Next
            Return list
        End Function

        Public Function ButtonAt(ByVal x As Integer, ByVal size As Size) As EditorButton
            For Each pair As KeyValuePair(Of EditorButton, Rectangle) In Bounds(size)
                If x >= pair.Value.Left AndAlso x < pair.Value.Right Then Return pair.Key
            Next
            Return Nothing
        End Function

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
            If Item Is Nothing Then Return
            For Each pair As KeyValuePair(Of EditorButton, Rectangle) In Bounds(cellBounds.Size)
                Dim rc As Rectangle = pair.Value
                rc.Offset(cellBounds.Location)
                ButtonRenderer.DrawButton(graphics, rc, Windows.Forms.VisualStyles.PushButtonState.Normal)
                If pair.Key.Image IsNot Nothing Then
                    graphics.DrawImage(pair.Key.Image, rc.Left + (rc.Width - 16) \ 2, rc.Top + (rc.Height - 16) \ 2, 16, 16)
                Else
                    TextRenderer.DrawText(graphics, pair.Key.Text(), cellStyle.Font, rc, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    ''' <summary>What lies under a point of the grid.</summary>
    Public Class GridHitInfo
        Public Property RowHandle() As Integer = Integer.MinValue
        Public Property Column() As GridColumn

        Public ReadOnly Property InRow() As Boolean
            Get
                Return RowHandle >= 0
            End Get
        End Property
    End Class

    ''' <summary>A group row being drawn: the grouping column, its value and the text shown.</summary>
    Public Class GridGroupRowInfo
        Public Property Column() As GridColumn
        Public Property EditValue() As Object
        Public Property GroupText() As String
    End Class
End Namespace
