''' <summary>A display project: its pages, language pack and system values.</summary>
Public Class Project
    Public ReadOnly Property Pagine() As New Pagine
    Public Property LANG_ID() As String = ""
    Public Property PACKAGE_ID() As Integer
    ''' <summary>1 when the project was saved as complete, ready to send; 0 opens it for editing.</summary>
    Public Property IsValidConf() As Integer
    Public Property ADD_PI() As Integer
    Public Property ADD_PE() As Integer
    Public Property PI_SEC() As Boolean
    Public Property PI_AMPL() As Boolean
    Public Property A_PF() As Integer
    Public Property ABIL_CERCAPERSONE() As Integer
    Public Property MODO_CERCAPERSONE() As Integer
    Public Property MASTERCLOCK() As Boolean
End Class

''' <summary>The pages of a project, keyed by their KEY.</summary>
Public Class Pagine
    Inherits KeyedList(Of Pagina)
End Class

''' <summary>
''' A page of the display's menu: six item slots, the chain of page-link item ids that leads to
''' it (ParentL1..L5), the page it was reached from and whether it has been configured.
''' </summary>
Public Class Pagina
    Public Property KEY() As String = ""
    Public ReadOnly Property Items() As New Items
    Public Property ParentL1() As String = ""
    Public Property ParentL2() As String = ""
    Public Property ParentL3() As String = ""
    Public Property ParentL4() As String = ""
    Public Property ParentL5() As String = ""
    Public Property PageParent() As String = ""
    Public Property Configurated() As Boolean
End Class

''' <summary>The item slots of a page, keyed "page§slot".</summary>
Public Class Items
    Inherits KeyedList(Of Item)
End Class

''' <summary>
''' One slot of a page. IsPresent when an item is placed in it; a page-link item (ItemType 2)
''' holds the key of its page in PageLink, 0 when it has none.
''' </summary>
Public Class Item
    Public Property Key() As String = ""
    Public Property ItemID() As Integer
    Public Property ItemType() As Integer
    Public Property Descri() As String = ""
    Public Property IsPresent() As Boolean
    Public Property IsConfigurable() As Boolean
    Public Property PageLink() As Integer
    Public Property ItemBitmap() As String = ""
    Public Property ItemBitmapEnum() As String = ""
    Public Property EnumItem() As Integer
    Public ReadOnly Property MyProperties() As New MyProperties
End Class

Namespace TiNighterWhiceLibrary
    ''' <summary>Item types of the item XML; AI_MULTIPLI_CPL marks an entry that combines several items.</summary>
    Public Enum enuItemType
        AI_MULTIPLI_CPL = 6
    End Enum
End Namespace
