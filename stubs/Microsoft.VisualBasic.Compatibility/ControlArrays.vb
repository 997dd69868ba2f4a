' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not
' to be had here: the control arrays that the upgraded forms use. Each array holds the controls
' given to SetIndex and raises their events with the control as sender.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public MustInherit Class BaseControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mItems As New SortedDictionary(Of Short, T)

        Public Event Click As EventHandler
        Public Event DragDrop As DragEventHandler
        Public Event DragEnter As DragEventHandler
        Public Event DragOver As DragEventHandler

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As T, ByVal index As Short)
            mItems(index) = o
            ' Only Click and the three drag events are passed on from each control here. In the
            ' compatibility library, the control arrays pass on the other events of their control
            ' type as well.
            AddHandler o.Click, Sub(s, e) RaiseEvent Click(s, e)
            AddHandler o.DragDrop, Sub(s, e) RaiseEvent DragDrop(s, e)
            AddHandler o.DragEnter, Sub(s, e) RaiseEvent DragEnter(s, e)
            AddHandler o.DragOver, Sub(s, e) RaiseEvent DragOver(s, e)
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            For Each pair As KeyValuePair(Of Short, T) In mItems
                If pair.Value Is o Then Return pair.Key
            Next
            Return -1
        End Function

        Default Public ReadOnly Property Item(ByVal index As Short) As T
            Get
                Return mItems(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Short
            Get
                Return CShort(mItems.Count)
            End Get
        End Property

        Public Function LBound() As Short
            Return mItems.Keys.First()
        End Function

        Public Function UBound() As Short
            Return mItems.Keys.Last()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits BaseControlArray(Of Button)
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class PanelArray
        Inherits BaseControlArray(Of Panel)
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class PictureBoxArray
        Inherits BaseControlArray(Of PictureBox)
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class
End Namespace
