' Stand-in for the DevExpress grid (XtraGrid), which no registry serves: a GridControl that shows
' its GridView's rows in a DataGridView, with the filtering, grouping, per-cell editors and
' events that the program relies on.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    Public Enum ColumnSortMode
        [Default] = 0
        Value = 1
        DisplayText = 2
        Custom = 3
    End Enum
    Public Enum FormatConditionEnum
        None = 0
        Equal = 1
        NotEqual = 2
    End Enum

    Public Class StyleFormatCondition
        Public Property ApplyToRow() As Boolean
        Public Property Column() As GridColumn
        Public Property Condition() As FormatConditionEnum
        Public Property Tag() As Object
        Public Property Value1() As Object
        Public ReadOnly Property Appearance() As New AppearanceObject
    End Class

    ''' <summary>The grid control: binds DataSource to its main view, which draws it.</summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Private mDataSource As Object
        Private mMainView As BaseView
        Friend ReadOnly Table As New DataGridView

        Public ReadOnly Property RepositoryItems() As New RepositoryItemCollection
        Public ReadOnly Property ViewCollection() As New List(Of BaseView)
        Public ReadOnly Property EmbeddedNavigator() As Object = New PropertyBag
        Public ReadOnly Property LookAndFeel() As Object = New PropertyBag

        Public Sub New()
            Table.Dock = DockStyle.Fill
            Table.AllowUserToAddRows = False
            Table.AllowUserToDeleteRows = False
            Table.AllowUserToResizeRows = False
            Table.RowHeadersVisible = False
            Table.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Table.MultiSelect = False
            Table.BackgroundColor = SystemColors.Window
            Table.EditMode = DataGridViewEditMode.EditProgrammatically
            Controls.Add(Table)
            AddHandler Table.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler Table.MouseMove, Sub(s, e) OnMouseMove(e)
            AddHandler Table.MouseUp, Sub(s, e) OnMouseUp(e)
        End Sub

        Public Property MainView() As BaseView
            Get
                Return mMainView
            End Get
            Set(ByVal value As BaseView)
                mMainView = value
                If value IsNot Nothing Then
                    value.GridControl = Me
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                End If
            End Set
        End Property

        Public ReadOnly Property Views() As List(Of BaseView)
            Get
                Return ViewCollection
            End Get
        End Property

        ''' <summary>The rows: an IList or a BindingSource of objects; Nothing empties the grid.</summary>
        Public Property DataSource() As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
                If mMainView IsNot Nothing Then mMainView.RefreshData()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mMainView IsNot Nothing Then mMainView.RefreshData()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class GridColumn
        Inherits Component

        Private mVisibleIndex As Integer = -1
        Public Property Name() As String = ""
        Public Property FieldName() As String = ""
        Public Property Caption() As String = ""
        Public Property Width() As Integer = 75
        Public Property GroupIndex() As Integer = -1
        Public Property SortMode() As ColumnSortMode
        Public Property ColumnEdit() As RepositoryItem
        Public ReadOnly Property OptionsColumn() As Object = New PropertyBag

        ''' <summary>
        ''' A new column is shown here, since Visible starts True while VisibleIndex stays -1 and
        ''' Visible never updates VisibleIndex; in XtraGrid a column created in code is hidden until
        ''' its Visible or VisibleIndex is set.
        ''' </summary>
        Public Property Visible() As Boolean = True

        ''' <summary>The column's place among the shown ones; below 0 hides it.</summary>
        Public Property VisibleIndex() As Integer
            Get
                Return mVisibleIndex
            End Get
            Set(ByVal value As Integer)
                mVisibleIndex = value
                Visible = value >= 0
            End Set
        End Property

        Friend Function IsEditable() As Boolean
            Return CType(OptionsColumn, PropertyBag).IsOn("AllowEdit")
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits List(Of GridColumn)
    End Class

    Public Class GridColumnSortInfo
        Public ReadOnly Property Column() As GridColumn
        Public ReadOnly Property SortOrder() As DevExpress.Data.ColumnSortOrder
        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum
    Public Enum ShowButtonModeEnum
        [Default] = 0
        ShowAlways = 1
        ShowForFocusedRow = 2
        ShowForFocusedCell = 3
        ShowOnlyInEditor = 4
    End Enum

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle() As Integer
        Public ReadOnly Property Column() As GridColumn
        Public ReadOnly Property Value() As Object
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property FocusedRowHandle() As Integer
        Public Sub New(ByVal focusedRowHandle As Integer)
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

    Public Class RowObjectCustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property Info() As Object
        Public Sub New(ByVal info As Object)
            Me.Info = info
        End Sub
    End Class

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name() As String = ""
        Public Property GridControl() As GridControl

        Public MustOverride Sub RefreshData()

        Public ReadOnly Property DataSource() As Object
            Get
                If GridControl Is Nothing Then Return Nothing
                Return GridControl.DataSource
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
