''' <summary>Moving through the wizard's steps, the system settings and the INI file.</summary>
Public Class NavigationTests

    <Fact>
    Public Sub NextAndBack_WalkThePageLinksThenReachTheSystemStep()
        Dim f As frmWizard = OpenRootPage()
        Try
            Dim link As Item = Place(f, 0, 17)
            f.cmdNav_Click(f.cmdNav(3), EventArgs.Empty)
            Assert.Equal(CStr(link.PageLink), glCurPag)
            Assert.Equal(0, f.fraStep(1).Left)
            Assert.NotNull(Offered(f, 51))
            Assert.False(f.cmdNav(3).Enabled)
            f.cmdNav_Click(f.cmdNav(2), EventArgs.Empty)
            Assert.Equal("0", glCurPag)
            Assert.Equal(0, f.fraStep(1).Left)
            f.cmdNav_Click(f.cmdNav(3), EventArgs.Empty)
            Place(f, 0, 51)
            f.cmdNav_Click(f.cmdNav(3), EventArgs.Empty)
            Assert.Equal(0, f.fraStep(3).Left)
            Assert.True(f.fraStep(1).Left < 0)
            Assert.True(glMyPRJ.Pagine(CStr(link.PageLink)).Configurated)
            f.cmdNav_Click(f.cmdNav(3), EventArgs.Empty)
            Assert.Equal(0, f.fraStep(4).Left)
            Assert.True(f.cmdNav(4).Enabled)
            Assert.Equal(1, f.Tw.Nodes.Count)
            Assert.Equal(2, f.Tw.Nodes(0).Nodes.Count)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SystemGrid_PI_AMPL_ShowsOrHidesA_PF()
        Dim f As frmWizard = OpenRootPage()
        Try
            glMyPRJ.PI_AMPL = False
            f.LoadConfSys()
            Dim sys As DevExpress.XtraGrid.GridControl = Grid(f, "PRPConfSYS")
            Assert.Throws(Of ArgumentException)(Sub() EditProperty(sys, "A_PF", "Address 05"))
            PickProperty(sys, "PI_AMPL", LoadResString(207))
            Assert.True(glMyPRJ.PI_AMPL)
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sys.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal("PI_AMPL", CType(view.GetRow(view.FocusedRowHandle), MyProperty).KEY)
            Assert.Contains("A_PF", Enumerable.Range(0, view.RowCount).Select(Function(h) CType(view.GetRow(h), MyProperty).KEY))
            EditProperty(sys, "A_PF", LoadResString(228) & " 05")
            Assert.Equal(5, glMyPRJ.A_PF)
            EditProperty(sys, "PI_AMPL", LoadResString(206))
            Assert.False(glMyPRJ.PI_AMPL)
            Assert.Throws(Of ArgumentException)(Sub() EditProperty(sys, "A_PF", LoadResString(228) & " 05"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Closing_FromTheFinishStep_WithoutSaving_KeepsThePortAndClearsTheTempFolders()
        Dim f As frmWizard = OpenRootPage()
        Try
            Place(f, 0, 5)
            f.cmdNav_Click(f.cmdNav(3), EventArgs.Empty)
            f.cmdNav_Click(f.cmdNav(3), EventArgs.Empty)
            Assert.Equal(0, f.fraStep(4).Left)
            f.cmbCom.SelectedIndex = f.cmbCom.FindStringExact("COM 4")
            Directory.CreateDirectory(Path.Combine(glPathCOMMON_APPDATA, "temp"))
            Using boxes As New MessageBoxes(DialogResult.Yes, DialogResult.No)
                f.cmdNav_Click(f.cmdNav(4), EventArgs.Empty)
                Assert.Equal(2, boxes.Texts.Count)
            End Using
            Assert.True(f.IsDisposed)
            Assert.Contains("COMPORT=4", IO.File.ReadAllText(Path.Combine(glPathCOMMON_APPDATA, "TiAxoluteDisplay.ini")))
            Assert.False(Directory.Exists(Path.Combine(glPathCOMMON_APPDATA, "temp")))
        Finally
            glComPort = 1
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub WriteIni_ThenReadIni_KeepsPortAndRingCount()
        Dim f As New frmWizard
        Try
            glComPort = 7
            glMaxRing = 12
            f.WriteIni()
            glComPort = 1
            glMaxRing = 16
            f.ReadIni()
            Assert.Equal(7, glComPort)
            Assert.Equal(12, glMaxRing)
        Finally
            glMaxRing = 16
            glComPort = 1
            f.WriteIni()
            f.Dispose()
        End Try
    End Sub
End Class
