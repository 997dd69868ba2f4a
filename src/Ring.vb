''' <summary>
''' One ringtone of the ring set: its number on the display, the event that plays it, its text,
''' the .wav file kept in tmpRingsPrj and the GUID that keys it in Rings.
''' </summary>
Public Class Ring
    Public Property Number() As Integer
    Public Property RingEvent() As Integer
    Public Property Description() As String = ""
    Public Property FileName() As String = ""
    Public Property CLSID() As String = ""
End Class
