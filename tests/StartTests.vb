<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The start: the main window as My.MyApplication creates it, and the item XML check of its Load.</summary>
Public Class StartTests

    <Fact>
    Public Sub Start_OpensTheWizardOnTheHomeStepWithTheShippedSkin()
        ' Reads the default instance that My.MyProject.Forms keeps, so the test checks the same
        ' window the application shows at startup.
        Dim f As frmWizard = TiAxoluteDisplay.My.MyProject.Forms.frmWizard
        Try
            f.Show()
            ' Lets pending window messages run before the checks read step positions and control
            ' states.
            Application.DoEvents()
            ' The home step sits at the left edge while step 1 is pushed to a negative Left, so
            ' only step 0 shows.
            Assert.Equal(0, f.fraStep(0).Left)
            Assert.True(f.fraStep(1).Left < 0)
            Assert.StartsWith("TiAxoluteNighterAndWhiceStation", f.Text)
            Assert.Equal("Open project", f.cmdOpen.Text)
            Assert.Equal("default", f.ToolcmbSkin.Items(0).ToString())
            Assert.False(f.cmdNav(2).Enabled)
            Assert.True(TiAxoluteDisplay.My.MyApplication.glFirstLoad)
            Assert.False(f.TableLayoutPanel4.IsDisposed)
        Finally
            ' Disposing in Finally closes the window even when an assert fails, so the next test
            ' starts without it.
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LoadXML_CheckMode_RefusesAMissingOrBrokenItemFile()
        ' glPathCOMMON_APPDATA is global state shared by all tests, so it is saved here and
        ' restored in Finally.
        Dim keep As String = glPathCOMMON_APPDATA
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
        Directory.CreateDirectory(Path.Combine(dir, "system"))
        Try
            ' With the real data path the check returns 1; the empty temp folder and then a
            ' one-item items.xml must both give 0.
            Assert.Equal(1, modDatabase.LoadXML("", "", "", "", "", True, Nothing, True, Nothing, Nothing, Nothing))
            glPathCOMMON_APPDATA = dir
            Assert.Equal(0, modDatabase.LoadXML("", "", "", "", "", True, Nothing, True, Nothing, Nothing, Nothing))
            File.WriteAllText(Path.Combine(dir, "system", "items.xml"), "<items><item id=""x"" type=""1"" /></items>")
            Assert.Equal(0, modDatabase.LoadXML("", "", "", "", "", True, Nothing, True, Nothing, Nothing, Nothing))
        Finally
            glPathCOMMON_APPDATA = keep
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub NewProject_AfterYesAndThePack_OpensTheRootPageWithItsSetupItem()
        Dim f As New frmWizard
        ' Polls open windows every 100 ms and presses the accept button of each frmPack while
        ' cmdNew's click is still running.
        Dim pack As New Timer With {.Interval = 100}
        AddHandler pack.Tick, Sub()
                                  For Each p As frmPack In Application.OpenForms.OfType(Of frmPack)().ToList()
                                      CType(p.AcceptButton, Button).PerformClick()
                                  Next
                              End Sub
        Try
            f.Show()
            pack.Start()
            ' Every message box is answered Yes, because MessageBoxes repeats its last answer.
            Using boxes As New MessageBoxes(DialogResult.Yes)
                f.cmdNew.PerformClick()
            End Using
            Assert.Equal("EN", glMyPRJ.LANG_ID)
            Assert.Equal(1, glMyPRJ.PACKAGE_ID)
            Assert.Equal(0, f.fraStep(1).Left)
            Assert.Equal("0", glCurPag)
            ' Item keys join the page id, "§" and the slot, as Wizard.Place builds them, so "0§5"
            ' is slot 5 of the root page.
            Assert.Equal(44, glMyPRJ.Pagine("0").Items("0§5").ItemID)
        Finally
            pack.Dispose()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Info_NamesTheProductAndItsVersion()
        Dim f As New frmWizard
        Try
            f.Show()
            Using boxes As New MessageBoxes(DialogResult.OK)
                f.cmdInfo.PerformClick()
                ' Single() also fails the test unless exactly one message box appeared.
                Assert.Contains("TiAxoluteDisplay", boxes.Texts.Single())
                Assert.Contains(GetType(frmWizard).Assembly.GetName().Version.ToString(), boxes.Texts.Single())
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
