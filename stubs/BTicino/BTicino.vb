' Stand-in for the BTicino shared libraries, which no registry serves: the property row of the
' editing grids, a safe folder delete, and the theme parser and plug-in answer of the sound
' converter's host.
Namespace BTicino.Core
    ''' <summary>One property of an item or of the system, as a row of a property grid.</summary>
    Public Class MyProperty
        Public Property KEY() As String = ""
        Public Property Value() As Object = ""
        Public Property Category() As String = ""
        Public Property CatOrdine() As Integer
        Public Property Text() As String = ""
        Public Property Help() As String = ""
        Public Property Visible() As Boolean
        Public Property InError() As Integer
        Public Property Ordine() As Integer
        Public Property RepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
    End Class
End Namespace

Namespace BTicino.Core.Utils
    Public Class BTUtil
        ''' <summary>Deletes a folder and all it holds; a missing or locked folder is left as it is.</summary>
        Public Shared Sub SafeDeleteDirectory(ByVal path As String)
            Try
                If IO.Directory.Exists(path) Then IO.Directory.Delete(path, True)
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
            End Try
        End Sub
    End Class
End Namespace

Namespace BTicino.GUI.Template.v2
    Public Enum LogComponentLevels
        None = 0
    End Enum

    ''' <summary>The theme of a plug-in window; creating it makes the folder it works in.</summary>
    Public Class BTThemeParser
        Public Shared Function CreateInstance(ByVal name As String, ByVal baseFolder As String, ByVal themeFile As String, ByVal language As String, ByVal logFolder As String, ByVal logLevel As Integer, ByVal levels As LogComponentLevels) As BTThemeParser
            IO.Directory.CreateDirectory(baseFolder)
            Return New BTThemeParser
        End Function
    End Class
End Namespace

Namespace BTicino.GUI.Plugins.Common
    Public Enum Response
        Ok = 1
        Cancel = 2
    End Enum

    Public Class PluginManagerBase
        Public Shared Property ThemeParser() As BTicino.GUI.Template.v2.BTThemeParser
    End Class
End Namespace
