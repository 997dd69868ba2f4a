' Stand-in for the DevExpress libraries, which no registry serves: the cell editors (repository
' items), their buttons and events, and the track bar.
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Ellipsis = 0
        Glyph = 1
        Combo = 2
        Delete = 3
        Plus = 4
        Minus = 5
        OK = 6
        Close = 7
    End Enum
    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
        Flat = 3
        HotFlat = 4
        UltraFlat = 5
        Style3D = 6
        Office2003 = 7
    End Enum
    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    ''' <summary>A button of a button editor.</summary>
    Public Class EditorButton
        Public Property Kind() As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption() As String = ""
        Public Property Tag() As Object
        Public Property Image() As Image
        Public Property IsLeft() As Boolean
        Public Property Width() As Integer = -1
        Public Property Enabled() As Boolean = True
        Public Property Visible() As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>The text drawn on the button: its caption, or a sign for its kind.</summary>
        Public Function Text() As String
            If Caption <> "" AndAlso Kind = ButtonPredefines.Glyph AndAlso Image Is Nothing Then Return Caption
            Select Case Kind
                Case ButtonPredefines.Combo : Return "v"
                Case ButtonPredefines.Delete : Return "x"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.Glyph : Return ""
                Case Else : Return "..."
            End Select
        End Function
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button() As EditorButton
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    ''' <summary>An edited value on its way into a cell: Valid False refuses it, with ErrorText shown.</summary>
    Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs
        Public Property Value() As Object
        Public Property Valid() As Boolean = True
        Public Property ErrorText() As String = ""
        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>The editor of a grid cell; the grid builds the cell from it.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Protected mLoading As Boolean
        Public Property Name() As String = ""
        Public Property BorderStyle() As Controls.BorderStyles
        Public Property [ReadOnly]() As Boolean
        Public ReadOnly Property Appearance() As New AppearanceObject

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            mLoading = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mLoading = False
        End Sub

        Public Overridable Function Clone() As RepositoryItem
            ' MemberwiseClone leaves the copy sharing Appearance and every other reference-typed
            ' property with the original, unlike DevExpress, whose Clone builds a new item and
            ' copies the settings into it.
            Return CType(MemberwiseClone(), RepositoryItem)
        End Function
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public Property MaxLength() As Integer
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class

    ''' <summary>A text cell with buttons; pressing one raises ButtonClick. A new one has one button.</summary>
    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public Event ButtonClick As Controls.ButtonPressedEventHandler
        Public Property Buttons() As New Controls.EditorButtonCollection
        Public Property TextEditStyle() As Controls.TextEditStyles
        Public Property ButtonsStyle() As Controls.BorderStyles

        Public Sub New()
            Buttons.Add(New Controls.EditorButton)
        End Sub

        ''' <summary>The designer gives the buttons itself, in place of the default one.</summary>
        Public Overrides Sub BeginInit()
            MyBase.BeginInit()
            Buttons.Clear()
        End Sub

        Public Sub PerformClick(ByVal button As Controls.EditorButton)
            RaiseEvent ButtonClick(Me, New Controls.ButtonPressedEventArgs(button))
        End Sub

        Public Overrides Function Clone() As RepositoryItem
            Dim c As RepositoryItemButtonEdit = CType(MyBase.Clone(), RepositoryItemButtonEdit)
            c.Buttons = New Controls.EditorButtonCollection
            ' The copy gets its own list, but it holds the same EditorButton objects as the
            ' original, so changing a button in either one changes both.
            c.Buttons.AddRange(Buttons)
            Return c
        End Function
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
    End Class
    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class
    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Property PopupStartSize() As Size
        Public Property PopupWidth() As Integer
        Public Property DropDownRows() As Integer = 7
        Public Property CloseOnOuterMouseClick() As Boolean = True
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
    End Class
    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
    End Class
    Public Class RepositoryItemMRUEdit
        Inherits RepositoryItemComboBox
    End Class
    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemPopupBase
    End Class
    Public Class RepositoryItemImageEdit
        Inherits RepositoryItemPopupBase
    End Class
    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemPopupBase
    End Class
    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
    End Class
    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
    End Class
    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemPopupBase
    End Class

    ''' <summary>A column of a lookup editor's drop-down list.</summary>
    Public Class LookUpColumnInfo
        Public Property FieldName() As String
        Public Property Visible() As Boolean = True
        Public Sub New(ByVal fieldName As String)
            Me.FieldName = fieldName
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down list over a table (DataSource): the cell stores the ValueMember field of the
    ''' chosen row and shows its DisplayMember field.
    ''' </summary>
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemPopupBase

        Public Property DataSource() As Object
        Public Property ValueMember() As String = ""
        Public Property DisplayMember() As String = ""
        Public Property ShowHeader() As Boolean = True
        Public Property ShowFooter() As Boolean = True
        Public Property ShowLines() As Boolean = True
        Public Property AppearanceDropDown() As New AppearanceObject
        Public Property Columns() As New List(Of LookUpColumnInfo)

        Public Sub PopulateColumns()
            Columns = New List(Of LookUpColumnInfo)
            ' Only a DataTable source gives columns in this stub; any other DataSource leaves
            ' Columns empty.
            Dim table As DataTable = TryCast(DataSource, DataTable)
            If table Is Nothing Then Return
            For Each c As DataColumn In table.Columns
                Columns.Add(New LookUpColumnInfo(c.ColumnName))
            Next
        End Sub

        Public Overrides Function Clone() As RepositoryItem
            Dim c As RepositoryItemLookUpEdit = CType(MyBase.Clone(), RepositoryItemLookUpEdit)
            c.Columns = New List(Of LookUpColumnInfo)
            For Each col As LookUpColumnInfo In Columns
                c.Columns.Add(New LookUpColumnInfo(col.FieldName) With {.Visible = col.Visible})
            Next
            c.AppearanceDropDown = New AppearanceObject With {.Font = AppearanceDropDown.Font}
            Return c
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
    End Class
    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
    End Class
    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
    End Class
    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Friend Owner As TrackBarControl
        Private mMinimum As Integer
        Private mMaximum As Integer = 10

        Public Property Minimum() As Integer
            Get
                Return mMinimum
            End Get
            Set(ByVal value As Integer)
                mMinimum = value
                If Owner IsNot Nothing Then Owner.Minimum = value
            End Set
        End Property

        Public Property Maximum() As Integer
            Get
                Return mMaximum
            End Get
            Set(ByVal value As Integer)
                mMaximum = value
                If Owner IsNot Nothing Then Owner.Maximum = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    ''' <summary>A track bar whose range is set through Properties; moving it raises EditValueChanged.</summary>
    Public Class TrackBarControl
        Inherits TrackBar

        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties() As New Repository.RepositoryItemTrackBar

        ''' <summary>
        ''' This stub is built on the WinForms TrackBar, unlike DevExpress, whose TrackBarControl
        ''' derives from its own editor base class; its range is synced from Properties through
        ''' Owner.
        ''' </summary>
        Public Sub New()
            Properties.Owner = Me
            Minimum = Properties.Minimum
            Maximum = Properties.Maximum
            AddHandler ValueChanged, Sub(sender, e) RaiseEvent EditValueChanged(Me, e)
        End Sub

        Public Property EditValue() As Object
            Get
                Return Value
            End Get
            Set(ByVal v As Object)
                If v IsNot Nothing Then Value = CInt(v)
            End Set
        End Property
    End Class
End Namespace
