Namespace My.Resources

    ''' <summary>
    ''' The program's resources: the str&lt;id&gt; texts read by LoadResString, the ITEM_ texts and the
    ''' images that the code names (blank placeholders where no art exists).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("TiAxoluteDisplay.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ITEM_10000() As String
            Get
                Return ResourceManager.GetString("ITEM_10000", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10001() As String
            Get
                Return ResourceManager.GetString("ITEM_10001", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10002() As String
            Get
                Return ResourceManager.GetString("ITEM_10002", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10003() As String
            Get
                Return ResourceManager.GetString("ITEM_10003", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10004() As String
            Get
                Return ResourceManager.GetString("ITEM_10004", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10005() As String
            Get
                Return ResourceManager.GetString("ITEM_10005", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10006() As String
            Get
                Return ResourceManager.GetString("ITEM_10006", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10007() As String
            Get
                Return ResourceManager.GetString("ITEM_10007", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10008() As String
            Get
                Return ResourceManager.GetString("ITEM_10008", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10009() As String
            Get
                Return ResourceManager.GetString("ITEM_10009", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10010() As String
            Get
                Return ResourceManager.GetString("ITEM_10010", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10011() As String
            Get
                Return ResourceManager.GetString("ITEM_10011", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10012() As String
            Get
                Return ResourceManager.GetString("ITEM_10012", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10014() As String
            Get
                Return ResourceManager.GetString("ITEM_10014", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10015() As String
            Get
                Return ResourceManager.GetString("ITEM_10015", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10016() As String
            Get
                Return ResourceManager.GetString("ITEM_10016", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10017() As String
            Get
                Return ResourceManager.GetString("ITEM_10017", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10020() As String
            Get
                Return ResourceManager.GetString("ITEM_10020", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10021() As String
            Get
                Return ResourceManager.GetString("ITEM_10021", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10022() As String
            Get
                Return ResourceManager.GetString("ITEM_10022", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10024() As String
            Get
                Return ResourceManager.GetString("ITEM_10024", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10025() As String
            Get
                Return ResourceManager.GetString("ITEM_10025", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10026() As String
            Get
                Return ResourceManager.GetString("ITEM_10026", Culture)
            End Get
        End Property
        Friend ReadOnly Property ITEM_10027() As String
            Get
                Return ResourceManager.GetString("ITEM_10027", Culture)
            End Get
        End Property
        Friend ReadOnly Property add_ring() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add_ring", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property apri_progetto() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("apri_progetto", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property banner() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("banner", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property cd_add() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cd_add", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property configurazione_suonerie() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("configurazione_suonerie", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property del_ring() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("del_ring", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property exitwav() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exitwav", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property frwupdate() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("frwupdate", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property invia_la_configurazione() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("invia_la_configurazione", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property newitem() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("newitem", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property newring() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("newring", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property nuovo_progetto() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nuovo_progetto", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property open16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open16", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property open24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open24", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property play16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play16", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property play24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play24", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ricevi_la_configurazione() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ricevi_la_configurazione", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property salva_progetto() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("salva_progetto", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property stop16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stop16", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property stopwav() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stopwav", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tooldelete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tooldelete", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
