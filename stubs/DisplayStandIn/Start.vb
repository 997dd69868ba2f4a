' Start of the program joined to the display stand-in, as no serial port exists here: runs
' TiAxoluteDisplay.exe with the switches given as the entry assembly of its own application
' domain, after pointing that domain's DisplayLink.OpenPort at one Display for the whole run.
Namespace DisplayStandIn
    Module Start
        Sub Main(ByVal args() As String)
            Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TiAxoluteDisplay.exe")
            Dim program As AppDomain = AppDomain.CreateDomain("TiAxoluteDisplay", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = exe & ".config"})
            program.DoCallBack(AddressOf JoinDisplay)
            program.ExecuteAssembly(exe, args)
        End Sub

        Private Sub JoinDisplay()
            Dim d As New Display
            TiAxoluteDisplay.DisplayLink.OpenPort = AddressOf d.Connect
        End Sub
    End Module
End Namespace
