''' <summary>The exchange with the display, against the display stand-in.</summary>
Public Class DisplayTests

    Private Shared Function Join() As DisplayStandIn.Display
        Dim d As New DisplayStandIn.Display
        DisplayLink.OpenPort = AddressOf d.Connect
        glcRetry4Cmd = 10
        Return d
    End Function

    <Fact>
    Public Sub Configuration_SentThenReadBack_IsTheSameProject()
        Dim d As DisplayStandIn.Display = Join()
        Dim err As String = ""
        Dim f As New frmWizard
        glMyPRJ = New Project With {.LANG_ID = "EN", .PACKAGE_ID = 1, .ADD_PE = 33}
        Dim p As Pagina = glMyPRJ.Pagine.Add("0")
        p.KEY = "0"
        Dim i As Item = p.Items.Add("0§0")
        i.Key = "0§0"
        i.ItemID = 5
        i.Descri = "Hall"
        i.IsPresent = True
        Dim mp As MyProperty = i.MyProperties.Add("LIVELLO")
        mp.KEY = "LIVELLO"
        mp.Value = 2
        glCurSkin = "skin\default"
        glIdSkin = 1
        Dim send As Reflection.MethodInfo = GetType(frmWizard).GetMethod("ACTDOWN", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using boxes As New MessageBoxes(DialogResult.OK)
            d.Noise = 100
            Assert.False(send.Invoke(f, Nothing))
            d.Noise = 0
            Assert.True(send.Invoke(f, Nothing))
        End Using
        f.Dispose()
        Dim bin As Byte() = IO.File.ReadAllBytes(Path.Combine(glPathCOMMON_APPDATA, "skin", "default", "default.bin"))
        Dim sent As Byte() = d.Received("C"c)
        Assert.Equal(bin, sent.Skip(sent.Length - bin.Length).ToArray())
        glMyPRJ = New Project
        glIdSkin = 0
        Dim skin As Integer
        Assert.True(ActUp(skin, err), err)
        Assert.Equal(1, skin)
        Assert.Equal(33, glMyPRJ.ADD_PE)
        Assert.Equal("Hall", glMyPRJ.Pagine("0").Items("0§0").Descri)
        Assert.Equal(2, glMyPRJ.Pagine("0").Items("0§0").MyProperties("LIVELLO").Value)
    End Sub

    <Fact>
    Public Sub DamagedFrames_AreSentAgain_ThenReported()
        Dim d As DisplayStandIn.Display = Join()
        Dim err As String = ""
        Dim frame As New List(Of KeyValuePair(Of Char, Byte())) From {New KeyValuePair(Of Char, Byte())("F"c, New Byte() {1, 2, 3})}
        d.Noise = 3
        Assert.True(SendToDisplay(frame, err), err)
        Assert.Equal(4, d.FramesSeen)
        Assert.Equal(New Byte() {1, 2, 3}, d.Received("F"c))
        d.Noise = 100
        d.FramesSeen = 0
        Assert.False(SendToDisplay(frame, err))
        Assert.Equal(LoadResString(626), err)
        Assert.Equal(glcRetry4Cmd, d.FramesSeen)
    End Sub

    <Fact>
    Public Sub RingsAndFirmware_ArriveWhole()
        Dim d As DisplayStandIn.Display = Join()
        Dim err As String = ""
        Dim folder As String = Path.Combine(glPathCOMMON_APPDATA, "tmpRingsPrj")
        Directory.CreateDirectory(folder)
        IO.File.WriteAllBytes(Path.Combine(folder, "a.wav"), New Byte() {1, 2, 3, 4})
        glMyRings = New Rings
        Dim r As Ring = glMyRings.Add("k1")
        r.CLSID = "k1"
        r.Number = 1
        r.RingEvent = 2
        r.FileName = "a.wav"
        Assert.True(ActDownRing(err), err)
        Dim jtr As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".jtr")
        IO.File.WriteAllBytes(jtr, d.Received("R"c))
        IO.File.Delete(Path.Combine(folder, "a.wav"))
        Assert.True(LoadPrjRing(jtr, err), err)
        Assert.Equal(2, glMyRings("k1").RingEvent)
        Assert.Equal(New Byte() {1, 2, 3, 4}, IO.File.ReadAllBytes(Path.Combine(folder, "a.wav")))
        IO.File.Delete(jtr)

        Dim frw As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".frw")
        IO.File.WriteAllBytes(frw, New Byte() {9, 8, 7})
        glNoFPGA = True
        Assert.True(SendToDisplay(New List(Of KeyValuePair(Of Char, Byte())) From {New KeyValuePair(Of Char, Byte())("F"c, frmDWNFRW.FirmwarePayload(frw))}, err), err)
        glNoFPGA = False
        Assert.Equal(New Byte() {2, 9, 8, 7}, d.Received("F"c))
        IO.File.Delete(frw)
    End Sub

    <Fact>
    Public Sub UpgradeSwitch_ReadsPostIni_ThenOpensItsProjectAndPort()
        Dim ini As String = Path.Combine(glPathCOMMON_APPDATA, "POST.INI")
        Dim prj As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".jtv")
        Dim f As New frmWizard
        Dim read As Reflection.MethodInfo = GetType(frmWizard).GetMethod("ReadInitforUpgrade", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            TiAxoluteDisplay.My.MyApplication.ReadSwitches(New String() {"/LOG", "/UPGRADE=EN"})
            Assert.True(glGoUpgrade)
            Assert.Equal("EN", glLangUpgrade)
            If IO.File.Exists(ini) Then IO.File.Delete(ini)
            Dim args As Object() = {glLangUpgrade, ""}
            Assert.Equal(0, read.Invoke(f, args))
            Assert.Contains("POST.INI", CStr(args(1)))
            glMyPRJ = New Project With {.LANG_ID = "EN", .ADD_PI = 4}
            glMyPRJ.Pagine.Add("0").KEY = "0"
            glIdSkin = 1
            Dim err As String = ""
            Assert.True(SavePrj(prj, err), err)
            glMyPRJ = New Project
            IO.File.WriteAllText(ini, "[EN]" & vbCrLf & "PROJECT=" & prj & vbCrLf & "COMPORT=5" & vbCrLf)
            Assert.Equal(1, read.Invoke(f, args))
            Assert.Equal(5, glComPort)
            Assert.Equal(4, glMyPRJ.ADD_PI)
            Assert.Equal(prj, glFilePRJ)
        Finally
            glGoUpgrade = False
            glLogging = False
            glComPort = 1
            f.Dispose()
            If IO.File.Exists(ini) Then IO.File.Delete(ini)
            If IO.File.Exists(prj) Then IO.File.Delete(prj)
        End Try
    End Sub
End Class
