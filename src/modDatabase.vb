''' <summary>
''' The item XML (AppData\system\items.xml): which items each page offers. An item is offered on
''' the pages whose chain of page-link item ids ParentL1..L5, joined with "/", equals its
''' "parent" attribute ("" for the root page).
''' </summary>
Module modDatabase
    Public ReadOnly Property ItemXMLFile() As String
        Get
            Return glPathCOMMON_APPDATA & "\system\items.xml"
        End Get
    End Property

    Private Function ReadItemXML() As System.Xml.XmlDocument
        Dim doc As New System.Xml.XmlDocument
        doc.Load(ItemXMLFile)
        Return doc
    End Function

    Private Function Chain(ByVal L1 As String, ByVal L2 As String, ByVal L3 As String, ByVal L4 As String, ByVal L5 As String) As String
        Dim page As String = ""
        For Each L As String In New String() {L1, L2, L3, L4, L5}
            If L <> "" Then page = If(page = "", L, page & "/" & L)
        Next
        Return page
    End Function

    ''' <summary>
    ''' Reads the item XML for the page whose chain is L1..L5. With bCheck and bArrays it only
    ''' validates the file (1 valid, 0 missing or invalid). With bArrays alone it fills ids, bmps
    ''' and enums with the page's items and returns their count. Otherwise it fills list with the
    ''' page's ItemAvailable entries and returns True (-1). A missing or invalid file gives 0.
    ''' </summary>
    Public Function LoadXML(ByVal L1 As String, ByVal L2 As String, ByVal L3 As String, ByVal L4 As String, ByVal L5 As String, ByVal bArrays As Boolean, ByRef ids() As Integer, ByVal bCheck As Boolean, ByRef bmps() As String, ByRef enums() As Integer, ByRef list As ArrayList) As Integer
        Dim doc As System.Xml.XmlDocument
        Try
            doc = ReadItemXML()
        Catch ex As Exception
            Return 0
        End Try
        Dim all As System.Xml.XmlNodeList = doc.SelectNodes("/items/item")
        If all.Count = 0 Then Return 0
        For Each x As System.Xml.XmlElement In all
            If Not IsNumeric(x.GetAttribute("id")) Or Not IsNumeric(x.GetAttribute("type")) Then Return 0
        Next
        If bArrays And bCheck Then Return 1

        Dim page As String = Chain(L1, L2, L3, L4, L5)
        Dim found As New List(Of System.Xml.XmlElement)
        For Each x As System.Xml.XmlElement In all
            If x.GetAttribute("parent") = page Then found.Add(x)
        Next
        If bArrays Then
            If found.Count = 0 Then Return 0
            ReDim ids(found.Count - 1)
            ReDim bmps(found.Count - 1)
            ReDim enums(found.Count - 1)
            For i As Integer = 0 To found.Count - 1
                ids(i) = CInt(found(i).GetAttribute("id"))
                bmps(i) = found(i).GetAttribute("tile")
                enums(i) = CInt(Val(found(i).GetAttribute("enum")))
            Next
            Return found.Count
        End If
        list = New ArrayList
        For Each x As System.Xml.XmlElement In found
            list.Add(New ItemAvailable(x.GetAttribute("class"), CInt(x.GetAttribute("id")), CInt(Val(x.GetAttribute("enum"))), CInt(x.GetAttribute("type")), glPathCOMMON_APPDATA & "\" & glCurSkin & "\" & x.GetAttribute("menu"), x.GetAttribute("tile")))
        Next
        Return True
    End Function

    ''' <summary>The element of item id in the item XML, or Nothing.</summary>
    Public Function GetItemXML(ByVal id As Integer) As System.Xml.XmlElement
        Try
            Return CType(ReadItemXML().SelectSingleNode("/items/item[@id='" & id & "']"), System.Xml.XmlElement)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Module
