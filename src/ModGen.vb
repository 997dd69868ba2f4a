''' <summary>
''' The program's globals and shared routines.
''' </summary>
Module ModGen
    Public glSavedPrjRings As Boolean
    Public glMaxRing As Integer = 16

    ''' <summary>
    ''' Reads the string resource str&lt;id&gt;; an id with no text gives "".
    ''' </summary>
    Public Function LoadResString(ByVal id As Integer) As String
        Dim s As String = My.Resources.ResourceManager.GetString("str" & id, My.Resources.Culture)
        If s Is Nothing Then s = ""
        Return s
    End Function
End Module
