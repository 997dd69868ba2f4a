''' <summary>
''' Wraps a Visual Basic Collection of Ring objects that can be reached by position or by an
''' optional string key. Add, Remove and the constructor each clear the shared glSavedPrjRings flag,
''' which Saved reads and writes. ValidatePrj walks the rings and reports the first broken rule as
''' text through its ByRef argument.
''' </summary>
Public Class Rings
    Implements System.Collections.IEnumerable

    Private mCol As Collection
    Public Property Saved() As Boolean
        Get
            Return glSavedPrjRings
        End Get
        Set(ByVal Value As Boolean)
            glSavedPrjRings = Value
        End Set
    End Property
    Public Function Add(Optional ByRef sKey As String = "") As Ring

        'create a new object
        Dim objNewMember As New Ring

        ' An empty key adds the ring without a key, so it can only be reached by index; a
        ' duplicate key makes Collection.Add throw before the saved flag is cleared.
        If Len(sKey) = 0 Then
            mCol.Add(objNewMember)
        Else
            mCol.Add(objNewMember, sKey)
        End If
        glSavedPrjRings = False

        'return the object created
        Add = objNewMember
        objNewMember = Nothing


    End Function
    Default Public ReadOnly Property Item(ByVal vntIndexKey As Object) As Ring
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            On Error Resume Next
            ' Because errors are suppressed, an unknown key or an out-of-range index returns
            ' Nothing.
            Item = mCol.Item(vntIndexKey)
        End Get
    End Property


    Public Property Contain(ByVal vntIndexKey As String) As Boolean
        Get
            On Error Resume Next
            Contain = mCol.Contains(vntIndexKey)
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            Count = mCol.Count
        End Get
    End Property
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return mCol.GetEnumerator
    End Function
    Public Sub Remove(ByRef vntIndexKey As Object)
        mCol.Remove(vntIndexKey)
        glSavedPrjRings = False
    End Sub

    Public Sub New()
        glSavedPrjRings = False
        mCol = New Collection
    End Sub
    Public Function ValidatePrj(ByRef ERROUT As String) As Boolean
        ' Sized glMaxRing+1, so ring numbers 1 to glMaxRing index it directly; a larger number
        ' throws out of range, and Catch turns that into the error text.
        Dim NumberUsed(glMaxRing) As Boolean
        Dim EventUsed(7) As Boolean
        Dim R As Ring
        Dim ret As Boolean
        Dim ex As Exception
        Try
            For Each R In mCol
                If R.Number > 0 Then
                    If NumberUsed(R.Number) Then
                        ' Err.Raise throws inside the Try, so the first broken rule ends
                        ' validation; for example, two rings numbered 3 stop at the second with
                        ' this message.
                        Err.Raise(10001, , My.Resources.ITEM_10021)
                    Else
                        NumberUsed(R.Number) = True
                    End If
                End If
                ' Each event from 0 to 7 may belong to only one ring; negative events are not
                ' checked.
                If R.RingEvent >= 0 Then
                    If EventUsed(R.RingEvent) Then
                        Err.Raise(10001, , My.Resources.ITEM_10022)
                    Else
                        EventUsed(R.RingEvent) = True
                    End If
                End If
                If R.FileName = "" Then
                    Err.Raise(10001, , My.Resources.ITEM_10025)
                End If
            Next R
            If mCol.Count = 0 Then Err.Raise(10001, , My.Resources.ITEM_10024)
            ret = True
        Catch ex
            ERROUT = ex.Message
        End Try
        ' Stays False unless every ring passed and the collection is non-empty.
        Return ret
    End Function
End Class
