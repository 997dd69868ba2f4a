' Stand-in for the DevExpress libraries, which no registry serves: the settings objects, the
' enumerations and the filter criteria that the program's grids use.
Imports System.Dynamic

Namespace DevExpress.Utils
    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum
    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum
    Public Enum Trimming
        [Default] = 0
        None = 1
        Character = 2
        Word = 3
    End Enum
    Public Enum EditorShowMode
        [Default] = 0
        MouseDown = 1
        MouseUp = 2
        Click = 3
    End Enum

    ''' <summary>
    ''' Holds whatever designer-only settings are given to it (Options..., TextOptions, LookAndFeel
    ''' and the like): a value set is kept and read back, and a group never set reads as a new,
    ''' empty PropertyBag so that nested settings can be given.
    ''' </summary>
    Public Class PropertyBag
        Inherits DynamicObject

        Private ReadOnly mValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Protected Overridable Function NewGroup(ByVal name As String) As Object
            Return New PropertyBag
        End Function

        Public Function GetValue(ByVal name As String) As Object
            Dim v As Object = Nothing
            mValues.TryGetValue(name, v)
            Return v
        End Function

        ''' <summary>A switch that holds unless it was set to False.</summary>
        Public Function IsOn(ByVal name As String) As Boolean
            Dim v As Object = GetValue(name)
            Return v Is Nothing OrElse CBool(v)
        End Function

        Public Overrides Function TryGetMember(ByVal binder As GetMemberBinder, ByRef result As Object) As Boolean
            If Not mValues.TryGetValue(binder.Name, result) Then
                result = NewGroup(binder.Name)
                mValues(binder.Name) = result
            End If
            Return True
        End Function

        Public Overrides Function TrySetMember(ByVal binder As SetMemberBinder, ByVal value As Object) As Boolean
            mValues(binder.Name) = value
            Return True
        End Function
    End Class

    ''' <summary>Colours and font of one element of a grid or editor.</summary>
    Public Class AppearanceObject
        Public Property BackColor() As Color = Color.Empty
        Public Property BackColor2() As Color = Color.Empty
        Public Property BorderColor() As Color = Color.Empty
        Public Property ForeColor() As Color = Color.Empty
        Public Property Font() As Font = Control.DefaultFont
        Public Property GradientMode() As Drawing2D.LinearGradientMode
        Public ReadOnly Property Options() As Object = New PropertyBag
        Public ReadOnly Property TextOptions() As Object = New PropertyBag
    End Class

    ''' <summary>A set of named appearances (Row, FocusedRow, Empty ...), each made when first named.</summary>
    Public Class AppearanceCollection
        Inherits PropertyBag

        Protected Overrides Function NewGroup(ByVal name As String) As Object
            Return New AppearanceObject
        End Function

        Public Function Item(ByVal name As String) As AppearanceObject
            Dim a As AppearanceObject = TryCast(GetValue(name), AppearanceObject)
            Return If(a, New AppearanceObject)
        End Function
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum
End Namespace

Namespace DevExpress.Data.Filtering
    ''' <summary>A filter of the form "Property = value": keeps the rows whose property equals the value.</summary>
    Public Class CriteriaOperator
        Public ReadOnly Property PropertyName() As String
        Public ReadOnly Property Value() As String

        Private Sub New(ByVal propertyName As String, ByVal value As String)
            Me.PropertyName = propertyName
            Me.Value = value
        End Sub

        Public Shared Function Parse(ByVal criteria As String) As CriteriaOperator
            Dim parts() As String = criteria.Split("="c)
            If parts.Length <> 2 Then Throw New FormatException("Unsupported criteria: " & criteria)
            Return New CriteriaOperator(parts(0).Trim().Trim("["c, "]"c), parts(1).Trim().Trim("'"c))
        End Function

        Public Function Fit(ByVal row As Object) As Boolean
            Dim p As Reflection.PropertyInfo = row.GetType().GetProperty(PropertyName)
            If p Is Nothing Then Return False
            Dim v As Object = p.GetValue(row, Nothing)
            Return v IsNot Nothing AndAlso String.Equals(CStr(v), Value, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class
End Namespace
