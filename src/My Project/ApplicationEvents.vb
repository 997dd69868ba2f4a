Namespace My
    ''' <summary>
    ''' The application: opens frmWizard as main form and reads the command-line switches
    ''' (/LOG /NOCHECK /NOFRW /ONLYFPGA /PIC9600, and /UPGRADE[=language] for the unattended
    ''' update driven by POST.INI).
    ''' </summary>
    Partial Friend Class MyApplication

        ''' <summary>Set once the main form has finished its first setup (InitDialog).</summary>
        Public Shared glFirstLoad As Boolean

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TiAxoluteDisplay.frmWizard
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ReadSwitches(e.CommandLine)
        End Sub

        Public Shared Sub ReadSwitches(ByVal args As IEnumerable(Of String))
            For Each arg As String In args
                Select Case UCase(arg)
                    Case "/LOG" : glLogging = True
                    Case "/NOCHECK" : glNOCheck = True
                    Case "/NOFRW" : glNoFRW = True
                    Case "/ONLYFPGA" : glNoFPGA = True
                    Case "/PIC9600" : glPIC9600 = True
                    Case Else
                        If UCase(arg).StartsWith("/UPGRADE") Then
                            glGoUpgrade = True
                            If arg.Contains("=") Then glLangUpgrade = arg.Substring(arg.IndexOf("="c) + 1)
                        End If
                End Select
            Next
        End Sub
    End Class
End Namespace
