Namespace Global.Bticino.SoundConverter
    ''' <summary>
    ''' The sound converter as the ringtone step calls it: this project's FrmConvertWav under the
    ''' converter's name. Show opens the form modally and puts the sound it produced into
    ''' TempPath under the name of the sound chosen; GetResponse and GetValues hand that file back.
    ''' </summary>
    Public Class Conversion
        Public Property LogLevel() As Integer
        Public Property TextID() As Integer
        Public Property TempPath() As String = ""
        Public Property InitialLang() As String = ""
        Private mFileOut As String = ""

        Public Sub SetXmlData(ByVal xml As String)
        End Sub

        Public Sub Show()
            mFileOut = ""
            Using frm As New Global.TiAxoluteDisplay.FrmConvertWav
                Global.TiAxoluteDisplay.SetRight2Left(frm)
                frm.ShowDialog()
                If frm.FileOut <> "" Then
                    mFileOut = System.IO.Path.Combine(TempPath, frm.WaveName)
                    System.IO.File.Copy(frm.FileOut, mFileOut, True)
                End If
            End Using
        End Sub

        Public Function GetResponse() As Global.BTicino.GUI.Plugins.Common.Response
            If mFileOut <> "" Then Return Global.BTicino.GUI.Plugins.Common.Response.Ok
            Return Global.BTicino.GUI.Plugins.Common.Response.Cancel
        End Function

        Public Function GetValues() As System.Collections.ArrayList
            Dim values As New System.Collections.ArrayList
            If mFileOut <> "" Then values.Add(mFileOut)
            Return values
        End Function
    End Class
End Namespace
