''' <summary>
''' Rings as the ringtone steps use it: the checks made before a set is sent, and the unsaved mark.
''' </summary>
Public Class RingsTests

    ''' <summary>
    ''' The same fresh GUID is used as the collection key and as CLSID, which is why Remove(r.CLSID)
    ''' can find the ring.
    ''' </summary>
    Private Shared Function AddRing(ByVal set1 As Rings, ByVal number As Integer, ByVal ringEvent As Integer, ByVal file As String) As Ring
        Dim key As String = Guid.NewGuid.ToString
        Dim r As Ring = set1.Add(key)
        r.CLSID = key
        r.Number = number
        r.RingEvent = ringEvent
        r.FileName = file
        Return r
    End Function

    <Fact>
    Public Sub ValidatePrj_AcceptsAValidSet()
        Dim set1 As New Rings
        ' Two rings share event -1 and the set is still accepted, so the duplicate-event refusal
        ' tested below does not apply to -1 here.
        AddRing(set1, 1, -1, "a.wav")
        AddRing(set1, 2, 3, "b.wav")
        AddRing(set1, 3, -1, "c.wav")
        ' The preset text proves ValidatePrj leaves the message alone when it accepts the set.
        Dim msg As String = "untouched"
        Assert.True(set1.ValidatePrj(msg))
        Assert.Equal("untouched", msg)
    End Sub

    <Fact>
    Public Sub ValidatePrj_RefusesEachBrokenRuleWithItsOwnMessage()
        ' Each set breaks exactly one rule: a repeated Number, a repeated RingEvent, an empty
        ' FileName, and no rings at all. The shared msg must be overwritten every time.
        Dim msg As String = ""
        Dim sameNumber As New Rings
        AddRing(sameNumber, 2, 1, "a.wav")
        AddRing(sameNumber, 2, 2, "b.wav")
        Assert.False(sameNumber.ValidatePrj(msg))
        Assert.Equal(TiAxoluteDisplay.My.Resources.ITEM_10021, msg)

        Dim sameEvent As New Rings
        AddRing(sameEvent, 1, 4, "a.wav")
        AddRing(sameEvent, 2, 4, "b.wav")
        Assert.False(sameEvent.ValidatePrj(msg))
        Assert.Equal(TiAxoluteDisplay.My.Resources.ITEM_10022, msg)

        Dim noFile As New Rings
        AddRing(noFile, 1, 1, "")
        Assert.False(noFile.ValidatePrj(msg))
        Assert.Equal(TiAxoluteDisplay.My.Resources.ITEM_10025, msg)

        Assert.False(New Rings().ValidatePrj(msg))
        Assert.Equal(TiAxoluteDisplay.My.Resources.ITEM_10024, msg)
        ' If the empty-set message were blank, the previous assertion would not show that msg was
        ' overwritten.
        Assert.NotEqual("", TiAxoluteDisplay.My.Resources.ITEM_10024)
    End Sub

    <Fact>
    Public Sub AddAndRemove_MarkTheSetUnsaved()
        Dim set1 As New Rings
        ' Saved is set to True before each change, so reading False proves that Add and Remove
        ' cleared it.
        set1.Saved = True
        Dim r As Ring = AddRing(set1, 1, 1, "a.wav")
        Assert.False(set1.Saved)
        set1.Saved = True
        set1.Remove(r.CLSID)
        Assert.False(set1.Saved)
        Assert.Equal(0, set1.Count)
    End Sub
End Class

''' <summary>The ringtone steps: the ring set file, the converter's segment and adding rings.</summary>
Public Class RingStepsTests

    ''' <summary>
    ''' Builds a 16-bit mono PCM WAV with a 44-byte header and a 440 Hz sine. Wave(10, 44100) gives
    ''' 441000 samples, 882000 data bytes and a RIFF size of 882036.
    ''' </summary>
    Private Shared Function Wave(ByVal seconds As Integer, ByVal rate As Integer) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".wav")
        Dim n As Integer = seconds * rate
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write(System.Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + n * 2) : w.Write(System.Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(rate) : w.Write(rate * 2) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write(System.Text.Encoding.ASCII.GetBytes("data")) : w.Write(n * 2)
            For i As Integer = 0 To n - 1
                w.Write(CShort(Math.Sin(i * 2 * Math.PI * 440 / rate) * 12000))
            Next
        End Using
        Return file
    End Function

    <Fact>
    Public Sub RingSet_SavedAndLoaded_ComesBackWithItsSounds()
        ' SavePrjRing must pack the sounds from this folder into the .jtr file. The folder is then
        ' emptied, so only LoadPrjRing can put the bytes back.
        Dim folder As String = Path.Combine(glPathCOMMON_APPDATA, "tmpRingsPrj")
        Dim jtr As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".jtr")
        Dim msg As String = ""
        Directory.CreateDirectory(folder)
        glMyRings = New Rings
        For n As Integer = 1 To 2
            Dim r As Ring = glMyRings.Add("id" & n)
            r.CLSID = "id" & n
            r.Number = n
            r.RingEvent = n + 3
            r.Description = "Ring " & n
            r.FileName = "r" & n & ".wav"
            ' Contents {n, 0, n} differ per ring, so a swapped file would be caught.
            IO.File.WriteAllBytes(Path.Combine(folder, r.FileName), New Byte() {CByte(n), 0, CByte(n)})
        Next
        Assert.True(SavePrjRing(jtr, msg), msg)
        For Each f As String In Directory.GetFiles(folder)
            IO.File.Delete(f)
        Next
        glMyRings = New Rings
        Assert.True(LoadPrjRing(jtr, msg), msg)
        Assert.Equal(2, glMyRings.Count)
        For n As Integer = 1 To 2
            Dim r As Ring = glMyRings("id" & n)
            Assert.Equal(n, r.Number)
            Assert.Equal(n + 3, r.RingEvent)
            Assert.Equal("Ring " & n, r.Description)
            Assert.Equal(New Byte() {CByte(n), 0, CByte(n)}, IO.File.ReadAllBytes(Path.Combine(folder, r.FileName)))
        Next
        Dim wizard As New frmWizard
        ' Every 100 ms this cancels any open form other than the wizard, so dialogs opened by the
        ' open-ring-set button close without input.
        Dim cancel As New Timer With {.Interval = 100}
        AddHandler cancel.Tick, Sub()
                                    For Each d As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o IsNot wizard).ToList()
                                        d.DialogResult = DialogResult.Cancel
                                    Next
                                End Sub
        Try
            wizard.Show()
            wizard.cmdRing.PerformClick()
            Assert.True(LoadPrjRing(jtr, msg), msg)
            cancel.Start()
            wizard.cmdOpenPrjRing.PerformClick()
            ' After the cancelled open, r1.wav still holds the bytes restored by the LoadPrjRing
            ' call just before it.
            Assert.Equal(New Byte() {1, 0, 1}, IO.File.ReadAllBytes(Path.Combine(folder, "r1.wav")))
        Finally
            cancel.Dispose()
            wizard.Dispose()
        End Try
        ' A plain sound file is not a ring set, so loading it fails.
        Assert.False(LoadPrjRing(Path.Combine(folder, "r1.wav"), msg))
        IO.File.Delete(jtr)
    End Sub

    <Fact>
    Public Sub Converter_MakesA5Point5SecondSegmentAt11025Hz8BitMono()
        Dim source As String = Wave(10, 44100)
        Dim f As New FrmConvertWav
        Try
            f.Show()
            Application.DoEvents()
            ' ConvertIT is not public, so it is invoked by reflection on a 10-second 44.1 kHz
            ' source.
            Assert.True(CBool(GetType(FrmConvertWav).GetMethod("ConvertIT", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {source})))
            ' The track bar range equals the source length in whole seconds.
            Assert.Equal(10, f.TrackBarControl1.Properties.Maximum)
            ' Moving the track bar makes the form write ~TEMPSegment.wav under tmpconvert.
            f.TrackBarControl1.Value = 2
            Dim segment As Byte() = IO.File.ReadAllBytes(Path.Combine(glPathCOMMON_APPDATA, "tmpconvert", "~TEMPSegment.wav"))
            ' Standard WAV header offsets hold the format tag: 8 holds WAVE, 22 holds channels, 24
            ' holds sample rate and 34 holds bits per sample.
            Assert.Equal("WAVE", System.Text.Encoding.ASCII.GetString(segment, 8, 4))
            Assert.Equal(1S, BitConverter.ToInt16(segment, 22))
            Assert.Equal(11025, BitConverter.ToInt32(segment, 24))
            Assert.Equal(8S, BitConverter.ToInt16(segment, 34))
            Dim data As Integer = System.Text.Encoding.ASCII.GetString(segment).IndexOf("data")
            ' 5.5 s × 11025 Hz × 1 byte is 60637.5, so the range allows a few bytes of rounding
            ' either way.
            Assert.InRange(BitConverter.ToInt32(segment, data + 4), 60630, 60645)
            ' The file must end exactly where the data chunk ends.
            Assert.Equal(segment.Length, data + 8 + BitConverter.ToInt32(segment, data + 4))
        Finally
            f.Dispose()
            IO.File.Delete(source)
        End Try
    End Sub

    <Fact>
    Public Sub AddRing_TakesTheLowestFreeNumber_AndStopsAtTheLimit()
        Dim f As New frmWizard
        Try
            f.Show()
            f.cmdRing.PerformClick()
            ' The limit is lowered to 3 so it is reached quickly, and it is restored to 16 in
            ' Finally.
            glMaxRing = 3
            For n As Integer = 1 To 3
                f.cmdAddRing.PerformClick()
            Next
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(Grid(f, "grdRing").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            ' Deleting the ring numbered 2 leaves a gap. The next add must refill it, which gives
            ' 1, 2, 3 rather than 1, 3, 4.
            view.FocusedRowHandle = 1
            Assert.Equal(2, CType(view.GetRow(1), Ring).Number)
            f.cmdDelRing.PerformClick()
            Assert.Equal(2, glMyRings.Count)
            f.cmdAddRing.PerformClick()
            Assert.Equal(New Integer() {1, 2, 3}, glMyRings.Cast(Of Ring).Select(Function(r) r.Number).OrderBy(Function(x) x).ToArray())
            ' A fourth add at the limit shows one message box with text ITEM_10011, which is
            ' answered OK, and the count stays 3.
            Using boxes As New MessageBoxes(DialogResult.OK)
                f.cmdAddRing.PerformClick()
                Assert.Equal(TiAxoluteDisplay.My.Resources.ITEM_10011, boxes.Texts.Single())
            End Using
            Assert.Equal(3, glMyRings.Count)
        Finally
            glMaxRing = 16
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub BrowseButton_PutsTheConvertedSegmentIntoTheRing()
        Dim source As String = Wave(8, 22050)
        Dim f As New frmWizard
        ' Waits for the converter form that browsing opens, then stops itself and drives the form.
        ' It converts the source, sets the name and segment, and presses cmdCD to hand the segment
        ' to the ring.
        Dim driver As New Timer With {.Interval = 100}
        AddHandler driver.Tick, Sub()
                                    For Each c As FrmConvertWav In Application.OpenForms.OfType(Of FrmConvertWav)().ToList()
                                        driver.Stop()
                                        GetType(FrmConvertWav).GetMethod("ConvertIT", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {source})
                                        c.WaveName = "Doorbell.wav"
                                        c.TrackBarControl1.Value = 1
                                        c.cmdCD.PerformClick()
                                    Next
                                End Sub
        Try
            f.Show()
            f.cmdRing.PerformClick()
            f.cmdAddRing.PerformClick()
            driver.Start()
            Dim browse As New DevExpress.XtraEditors.Controls.EditorButton With {.Tag = "COLBROWSE"}
            ' The grid's button handler is called directly with a button tagged COLBROWSE, as the
            ' browse column's button.
            GetType(frmWizard).GetMethod("repositoryItemButtonEdit_ButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {Nothing, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(browse)})
            Dim r As Ring = glMyRings.Cast(Of Ring).Single()
            Assert.Equal("Doorbell.wav", r.Description)
            Dim wav As Byte() = IO.File.ReadAllBytes(Path.Combine(glPathCOMMON_APPDATA, "tmpRingsPrj", r.FileName))
            ' The ring's stored sound is at 11025 Hz, so it is the converted segment, not the
            ' 22050 Hz source.
            Assert.Equal(11025, BitConverter.ToInt32(wav, 24))
        Finally
            driver.Dispose()
            f.Dispose()
            IO.File.Delete(source)
        End Try
    End Sub
End Class
