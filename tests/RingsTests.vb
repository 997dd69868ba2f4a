''' <summary>
''' Rings as the ringtone steps use it: the checks made before a set is sent, and the unsaved mark.
''' </summary>
Public Class RingsTests

    Private Shared Function AddRing(ByVal set1 As Rings, ByVal number As Integer, ByVal ringEvent As Integer, ByVal file As String) As Ring
        Dim key As String = Guid.NewGuid.ToString
        Dim r As Ring = set1.Add(key)
        r.CLSID = key
        r.Number = number
        r.RingEvent = ringEvent
        r.FileName = file
        Return r
    End Function

    <Fact>
    Public Sub ValidatePrj_AcceptsAValidSet()
        Dim set1 As New Rings
        AddRing(set1, 1, -1, "a.wav")
        AddRing(set1, 2, 3, "b.wav")
        AddRing(set1, 3, -1, "c.wav")
        Dim msg As String = "untouched"
        Assert.True(set1.ValidatePrj(msg))
        Assert.Equal("untouched", msg)
    End Sub

    <Fact>
    Public Sub ValidatePrj_RefusesEachBrokenRuleWithItsOwnMessage()
        Dim msg As String = ""
        Dim sameNumber As New Rings
        AddRing(sameNumber, 2, 1, "a.wav")
        AddRing(sameNumber, 2, 2, "b.wav")
        Assert.False(sameNumber.ValidatePrj(msg))
        Assert.Equal(TiAxoluteDisplay.My.Resources.ITEM_10021, msg)

        Dim sameEvent As New Rings
        AddRing(sameEvent, 1, 4, "a.wav")
        AddRing(sameEvent, 2, 4, "b.wav")
        Assert.False(sameEvent.ValidatePrj(msg))
        Assert.Equal(TiAxoluteDisplay.My.Resources.ITEM_10022, msg)

        Dim noFile As New Rings
        AddRing(noFile, 1, 1, "")
        Assert.False(noFile.ValidatePrj(msg))
        Assert.Equal(TiAxoluteDisplay.My.Resources.ITEM_10025, msg)

        Assert.False(New Rings().ValidatePrj(msg))
        Assert.Equal(TiAxoluteDisplay.My.Resources.ITEM_10024, msg)
        Assert.NotEqual("", TiAxoluteDisplay.My.Resources.ITEM_10024)
    End Sub

    <Fact>
    Public Sub AddAndRemove_MarkTheSetUnsaved()
        Dim set1 As New Rings
        set1.Saved = True
        Dim r As Ring = AddRing(set1, 1, 1, "a.wav")
        Assert.False(set1.Saved)
        set1.Saved = True
        set1.Remove(r.CLSID)
        Assert.False(set1.Saved)
        Assert.Equal(0, set1.Count)
    End Sub
End Class
