''' <summary>
''' Holds one menu item's class, ID, enum and type codes and two image paths, all set by the
''' constructor. The label is looked up from string resources by ID rather than stored. The menu
''' image is loaded from its path on demand. Both therefore depend on the ID and path being set
''' first.
''' </summary>
Public Class ItemAvailable
    Private _colClass As String
    Private _colID As Integer
    Private _colEnum As Integer
    Private _colType As Integer
    Private _colTrasparenza As String
    Private _colImageMenu As String
    Private _colImm_Menu As String
    Private _colLabel As String
    Private _colImageItem As String


    Public Property ClassItem() As String
        Get
            Return _colClass
        End Get
        Set(ByVal Value As String)
            _colClass = Value
        End Set
    End Property
    Public Property IDItem() As Integer
        Get
            Return _colID
        End Get
        Set(ByVal Value As Integer)
            _colID = Value
        End Set
    End Property
    Public Property EnumItem() As Integer
        Get
            Return _colEnum
        End Get
        Set(ByVal Value As Integer)
            _colEnum = Value
        End Set
    End Property
    Public Property TypeItem() As Integer
        Get
            Return _colType
        End Get
        Set(ByVal Value As Integer)
            _colType = Value
        End Set
    End Property


    Public Property ImageMenu() As String
        Get
            Return _colImageMenu
        End Get
        Set(ByVal Value As String)
            _colImageMenu = Value
        End Set
    End Property
    Public Property ImageItem() As String
        Get
            Return _colImageItem
        End Get
        Set(ByVal Value As String)
            _colImageItem = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter ignores the stored label and reads resource 3000 plus the ID, so ID 12 reads
    ''' resource 3012.
    ''' </summary>
    Public Property ColLabel() As String
        Get
            Return LoadResString(3000 + _colID)
        End Get
        Set(ByVal Value As String)
            _colLabel = Value
        End Set
    End Property

    Public ReadOnly Property ImageMenuBIN() As System.Drawing.Image
        Get
            Try
                ' Loads a new Image from the menu path on every read; any failure, such as a
                ' missing file or an empty path, yields Nothing instead of throwing.
                ImageMenuBIN = System.Drawing.Image.FromFile(Me.ImageMenu)
            Catch ex As Exception
                ImageMenuBIN = Nothing
            End Try

        End Get

    End Property


    Public Sub New(ByVal ClassItem As String, ByVal IDItem As Integer, ByVal EnumItem As Integer, ByVal TypeItem As Integer, ByVal ImageMenu As String, ByVal ImageItem As String)
        _colClass = ClassItem
        _colID = IDItem
        _colEnum = EnumItem
        _colType = TypeItem
        _colImageMenu = ImageMenu
        ' Reads the ColLabel getter, so it must come after _colID is assigned above for the
        ' resource lookup to use the right ID.
        _colLabel = ColLabel
        _colImageItem = ImageItem
    End Sub

End Class
