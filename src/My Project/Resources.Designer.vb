Namespace My.Resources

    ''' <summary>
    ''' The program's resources: the str&lt;id&gt; texts read by LoadResString, the ITEM_ texts and the
    ''' images that the code names.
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

        Private Function GetText(ByVal name As String) As String
            Return ResourceManager.GetString(name, Culture)
        End Function

        Friend ReadOnly Property ITEM_10021() As String
            Get
                Return GetText("ITEM_10021")
            End Get
        End Property
        Friend ReadOnly Property ITEM_10022() As String
            Get
                Return GetText("ITEM_10022")
            End Get
        End Property
        Friend ReadOnly Property ITEM_10024() As String
            Get
                Return GetText("ITEM_10024")
            End Get
        End Property
        Friend ReadOnly Property ITEM_10025() As String
            Get
                Return GetText("ITEM_10025")
            End Get
        End Property
    End Module
End Namespace
