''' <summary>Saving a project (.jtv) and opening it again.</summary>
Public Class ProjectTests

    <Fact>
    Public Sub SavedProject_OpensAgainEqual()
        ' OpenRootPage replaces glMyPRJ with a project whose LANG_ID is "EN" and PACKAGE_ID is 1,
        ' so the checks after loading expect exactly those values.
        Dim f As frmWizard = OpenRootPage()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".jtv")
        Try
            ' Place makes the test fail if InsertItem refuses the item, and returns the item
            ' stored under the key glCurPag & "§" & slot.
            Dim link As Item = Place(f, 0, 17)
            Place(f, 1, 20).MyProperties("SORG_1_DESCRI").Value = "Radio"
            ' Pressing the same navigation button OpenRootPage uses changes glCurPag, so the next
            ' Place lands on whatever page is current then.
            f.cmdNav_Click(f.cmdNav(3), EventArgs.Empty)
            Place(f, 3, 51)
            glMyPRJ.ADD_PI = 12
            glMyPRJ.PI_AMPL = True
            glMyPRJ.IsValidConf = 1
            glIdSkin = 1
            glFilePRJ = file
            ' cmdSaveConfig writes to the path held in glFilePRJ, and the unsaved-changes flag
            ' glChangePRJ must be cleared afterwards.
            f.cmdSaveConfig()
            Assert.False(glChangePRJ)
            Dim saved As Project = glMyPRJ
            ' Clearing the project and skin first means every value checked below can only have
            ' come from the file, and NotSame proves LoadPrj built a new object.
            glMyPRJ = New Project
            glIdSkin = 0
            Dim err As String = ""
            Assert.True(f.LoadPrj(file, err), err)
            Assert.NotSame(saved, glMyPRJ)
            Assert.Equal(1, glIdSkin)
            Assert.Equal(12, glMyPRJ.ADD_PI)
            Assert.True(glMyPRJ.PI_AMPL)
            Assert.Equal("EN", glMyPRJ.LANG_ID)
            Assert.Equal(1, glMyPRJ.PACKAGE_ID)
            Assert.Equal(saved.Pagine.Count, glMyPRJ.Pagine.Count)
            ' Pages are matched by KEY, items by Key and properties by KEY, so the loaded
            ' collections must keep the saved keys.
            For Each p As Pagina In saved.Pagine
                Dim q As Pagina = glMyPRJ.Pagine(p.KEY)
                Assert.Equal(p.ParentL1, q.ParentL1)
                Assert.Equal(p.PageParent, q.PageParent)
                Assert.Equal(p.Configurated, q.Configurated)
                For Each i As Item In p.Items
                    Dim j As Item = q.Items(i.Key)
                    Assert.Equal(i.ItemID, j.ItemID)
                    Assert.Equal(i.Descri, j.Descri)
                    Assert.Equal(i.PageLink, j.PageLink)
                    Assert.Equal(i.IsPresent, j.IsPresent)
                    Assert.Equal(i.MyProperties.Count, j.MyProperties.Count)
                    For Each mp As MyProperty In i.MyProperties
                        Assert.Equal(mp.Value, j.MyProperties(mp.KEY).Value)
                    Next
                Next
            Next
            Assert.False(f.ValidatePRJ(False))
        Finally
            f.Dispose()
            ' The file may not exist if saving failed before writing it.
            If IO.File.Exists(file) Then IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub ReadConfig_RefusesAForeignFile_AndFlagsAnotherComputer()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".ini")
        Dim err As String = ""
        Try
            ' A settings file whose PROGRAM entry names another program makes ReadConfig return 0
            ' with resource text 630.
            IO.File.WriteAllText(file, "[GENERALE]" & vbCrLf & "PROGRAM=Other" & vbCrLf)
            Assert.Equal(0, ReadConfig(file, err))
            Assert.Equal(LoadResString(630), err)
            glMyPRJ = New Project With {.LANG_ID = "EN"}
            glMyPRJ.Pagine.Add("0").KEY = "0"
            WriteConfig(file)
            ' WriteConfig on this machine reads back as 1, and renaming the COMPUTER entry turns
            ' that into 2 while the values are still read.
            Assert.Equal(1, ReadConfig(file, err))
            IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("COMPUTER=" & Environment.MachineName, "COMPUTER=elsewhere"))
            Assert.Equal(2, ReadConfig(file, err))
            Assert.Equal("EN", glMyPRJ.LANG_ID)
            ' LoadPrj refuses a file that ReadConfig flags with 2, and the error starts with
            ' resource text 233.
            Assert.False(New frmWizard().LoadPrj(file, err))
            Assert.StartsWith(LoadResString(233), err)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub
End Class
