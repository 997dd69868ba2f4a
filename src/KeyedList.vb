''' <summary>
''' A keyed collection over a VB Collection, as Rings is: Add(key) makes and returns a new member,
''' an unknown index or key gives Nothing, Remove takes a 1-based index or a key.
''' </summary>
Public Class KeyedList(Of T As New)
    Implements System.Collections.IEnumerable

    Private ReadOnly mCol As New Collection

    Public Function Add(Optional ByVal sKey As String = "") As T
        Dim objNewMember As New T
        If Len(sKey) = 0 Then
            mCol.Add(objNewMember)
        Else
            mCol.Add(objNewMember, sKey)
        End If
        Return objNewMember
    End Function

    Default Public ReadOnly Property Item(ByVal vntIndexKey As Object) As T
        Get
            On Error Resume Next
            Item = mCol.Item(vntIndexKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return mCol.Count
        End Get
    End Property

    Public Sub Remove(ByVal vntIndexKey As Object)
        mCol.Remove(vntIndexKey)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return mCol.GetEnumerator
    End Function
End Class

''' <summary>The properties of an item, keyed by KEY.</summary>
Public Class MyProperties
    Inherits KeyedList(Of MyProperty)
End Class
