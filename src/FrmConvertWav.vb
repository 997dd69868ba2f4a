' Converts a chosen audio file into a 22050 Hz 16-bit mono wave in a temporary folder, then cuts a
' segment of up to 5.5 seconds from it, normalizes its loudness and converts that segment to 11025
' Hz 8-bit mono so it can be previewed, saved or handed back. Control runs from cmdBrowse_Click to
' ConvertIT, which does the full conversion and sets the track bar range in whole seconds, and
' then to MakeWaveSegment, which calls NormalizeSample. The segment is rebuilt on every track bar
' change and every Play click. lcAPPPATH must be set by Load, and lcFileTest by ConvertIT, before
' any segment can be built. The result leaves the form through FileOut and WaveName.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Math

Friend Class FrmConvertWav

    ''' <summary>
    ''' Path of the full converted file. It is assigned only in ConvertIT, and every segment build
    ''' reads from it.
    ''' </summary>
    Dim lcFileTest As String
    ''' <summary>
    ''' Temporary working folder under the common application data path, set in Load. Both temp
    ''' files live here.
    ''' </summary>
    Dim lcAPPPATH As String
    Const lccFileNameTest As String = "~TEMP.wav"
    ''' <summary>
    ''' MakeWaveSegment writes the segment into the folder of its source file, so this name resolves
    ''' inside lcAPPPATH. cmdSave and cmdCD rely on that.
    ''' </summary>
    Const lccFileNameSegmentTest As String = "~TEMPSegment.wav"

    Public FileOut As String
    Public WaveName As String

    Private Const WAVE_FORMAT_PCM As Short = 1
    Private Const FreqWavOut As Integer = 22050
    Private Const FreqSegment As Integer = 11025
    ''' <summary>
    ''' 5.5 s × 22050 Hz × 2 bytes per sample gives 242550, the full segment length in bytes used in
    ''' MakeWaveSegment.
    ''' </summary>
    Const LengthWav As Double = 5.5

    ''' <summary>
    ''' Registers this instance as the shared default form in two cases: when DefInstance is
    ''' creating it, or when this form's class declares the program entry point. Any exception from
    ''' the entry-point check is ignored.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Code Upgrade Helpers "

    ' WARNING!!! DO NOT MODIFY OR DELETE THIS PROCEDURE!!!
    Public Shared Property DefInstance() As System.Windows.Forms.Form
        Set(ByVal Value As System.Windows.Forms.Form)
            m_vb6FormDefInstance = Value
        End Set
        Get
            ' Creates a new form lazily when none exists or the old one was disposed. The flag
            ' lets the constructor register the new instance itself.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmConvertWav()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
    End Property
    Private Shared m_vb6FormDefInstance As System.Windows.Forms.Form
    Private Shared m_InitializingDefInstance As Boolean
#End Region


    Private Sub BnPlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BnPlay.Click
        Dim lcSegFILE As String = ""
        Dim SegmentMade As Boolean
        Try

            ' The segment is rebuilt from the current track bar position before each play, so
            ' playback always matches the slider.
            SegmentMade = MakeWaveSegment(lcFileTest, TrackBarControl1.Value, lcSegFILE)

            If SegmentMade Then
                WaveExCtrl1.Play(lcSegFILE)
                WaveExCtrl1.PlayPaused = False
            End If

        Catch exc As Exception

            MsgBox(exc.Message, MsgBoxStyle.Critical, LoadResString(10))
        End Try

        ' While a segment plays, only Stop stays enabled. On failure, Save and CD stay off because
        ' no valid segment file may exist.
        If SegmentMade Then 'OK
            BnStop.Enabled = True
            cmdExit.Enabled = Not BnStop.Enabled
            BnPlay.Enabled = Not BnStop.Enabled
            cmdCD.Enabled = Not BnStop.Enabled
            cmdSave.Enabled = Not BnStop.Enabled
            cmdBrowse.Enabled = Not BnStop.Enabled
            TrackBarControl1.Enabled = Not BnStop.Enabled
        Else
            BnStop.Enabled = False
            cmdExit.Enabled = True
            BnPlay.Enabled = True
            cmdCD.Enabled = False
            cmdSave.Enabled = False
            cmdBrowse.Enabled = True
            TrackBarControl1.Enabled = True

        End If
    End Sub

    Private Sub bnStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BnStop.Click
        Try
            WaveExCtrl1.PlayStop()

        Catch exc As Exception

            MsgBox(exc.Message, MsgBoxStyle.Critical, LoadResString(10))
        End Try
        BnStop.Enabled = False
        BnPlay.Enabled() = Not BnStop.Enabled
        cmdCD.Enabled = Not BnStop.Enabled
        cmdSave.Enabled = Not BnStop.Enabled
        cmdExit.Enabled = Not BnStop.Enabled
        cmdBrowse.Enabled = Not BnStop.Enabled
        TrackBarControl1.Enabled = Not BnStop.Enabled
    End Sub

    Private Sub WaveExCtrl1_OnConvertProgress(ByVal Sender As System.Object, ByVal e As TAPIEx.WaveExNet.OnConvertProgressArgs) Handles WaveExCtrl1.OnConvertProgress
        ' Scales the control's progress to 0–100. For example, 50 of 200 gives 25.
        ProgressBar1.Value = 100 * (e.nProgress / e.nProgressMax)
    End Sub

    ''' <summary>
    ''' Playback finished on its own, so every control is restored as after Stop.
    ''' </summary>
    Private Sub WaveExCtrl1_OnPlayDone(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WaveExCtrl1.OnPlayDone
        BnStop.Enabled = False
        cmdExit.Enabled() = True
        BnPlay.Enabled() = True
        cmdCD.Enabled() = True
        cmdSave.Enabled() = True
        cmdBrowse.Enabled() = True
        TrackBarControl1.Enabled() = True
    End Sub


    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        OpenFileDialog1.FileName = ""

        OpenFileDialog1.Filter = "MP3 File (*.mp3)|*.mp3|Wave File(*.wav)|*.wav|RAW Audio Data (*.raw; *.pcm) |*.raw;*.pcm"
        OpenFileDialog1.Title = My.Resources.ITEM_10012

        OpenFileDialog1.ValidateNames = True

        OpenFileDialog1.ShowDialog()

        ' A cancelled dialog leaves FileName empty, which was cleared beforehand for this check.
        If OpenFileDialog1.FileName = "" Then Exit Sub

        If File.Exists(OpenFileDialog1.FileName) Then

            cmdBrowse.Refresh()

            ' Buttons stay off during conversion so nothing reads the temp files while they are
            ' being written.
            BnPlay.Enabled = False
            cmdSave.Enabled = False
            cmdCD.Enabled = False
            cmdExit.Enabled = False

            If ConvertIT(OpenFileDialog1.FileName) Then

                Dim lcSegFILE As String = ""
                ' A test build at the position ConvertIT reset to 0 checks that the converted file
                ' holds at least one second of audio. Only then are Play, CD and Save enabled.
                Dim TestConv As Boolean = MakeWaveSegment(lcFileTest, TrackBarControl1.Value, lcSegFILE)
                If TestConv Then
                    ' Keeps at most the first 30 characters of the source file name.
                    WaveName = Mid(Path.GetFileName(OpenFileDialog1.FileName), 1, 30)

                    BnPlay.Enabled = True
                    cmdCD.Enabled = True
                    cmdSave.Enabled = True

                End If

            End If

            cmdExit.Enabled = True
        End If

    End Sub

    Private Sub WaveExCtrl1_OnPositionChange(ByVal Sender As System.Object, ByVal e As TAPIEx.WaveExNet.OnPositionChangeArgs) Handles WaveExCtrl1.OnPositionChange
        ' Only the segment is played, at FreqSegment: sample counts divided by 11025 give seconds.
        lblPlay.Text = Format(e.NewPosition / FreqSegment, "0.00") & "/" & Format(WaveExCtrl1.PlayTotalSamples / FreqSegment, "0.00")
    End Sub

    Private Sub FrmConvertWav_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The progress bar is shown only while ConvertIT is converting, so closing is refused
        ' until that finishes.
        If ProgressBar1.Visible Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmConvertWav_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            VolumeView.Source = WaveExCtrl1
        Catch exc As Exception

            MsgBox(exc.Message, MsgBoxStyle.Critical, LoadResString(10))
        End Try

        cmdExit.Enabled = True

        ' On each load the temp folder is created, or emptied of earlier files if it already
        ' exists.
        lcAPPPATH = glPathCOMMON_APPDATA & "\tmpconvert"
        If Directory.Exists(lcAPPPATH) = False Then
            Directory.CreateDirectory(lcAPPPATH)
        Else
            Dim lcFiles() As String = Directory.GetFiles(lcAPPPATH)
            For i As Integer = LBound(lcFiles) To UBound(lcFiles)
                File.Delete(lcFiles(i))
            Next
        End If

    End Sub

    Private Sub UpdatePos()
        ' Shows the position and maximum in whole seconds, the units ConvertIT gives the track
        ' bar.
        lblPos.Text = TrackBarControl1.Value & "/" & TrackBarControl1.Properties.Maximum
    End Sub

    Private Sub TrackBarControl1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarControl1.EditValueChanged
        UpdatePos()
        Dim lcSegFILE As String = ""

        ' Moving the slider rebuilds the segment at once. If the build fails, Save and CD are
        ' disabled until a later build succeeds.
        Dim SegmentMade As Boolean = MakeWaveSegment(lcFileTest, TrackBarControl1.Value, lcSegFILE)
        If SegmentMade Then
            BnPlay.Enabled = True
            BnStop.Enabled = False
            cmdExit.Enabled = True
            cmdCD.Enabled = True
            cmdSave.Enabled = True

        Else
            BnStop.Enabled = False
            cmdExit.Enabled = True
            BnPlay.Enabled = True
            cmdCD.Enabled = False
            cmdSave.Enabled = False
        End If



    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim SavePATH As String = glPathDOCUMENTS & "\ringtones"
        If Directory.Exists(SavePATH) = False Then Directory.CreateDirectory(SavePATH)
        With SaveFileDialog1
            .Title = My.Resources.ITEM_10014
            .FileName = ""
            .Filter = My.Resources.ITEM_10015 & " (*.wav)|*.wav"
            .OverwritePrompt = True
            .ValidateNames = True
            .InitialDirectory = SavePATH


            .ShowDialog()

            If .FileName <> "" Then
                ' Copies the last built segment; an existing target is overwritten after the
                ' dialog's prompt.
                File.Copy(lcAPPPATH & "\" & lccFileNameSegmentTest, .FileName, True)
            End If
        End With

    End Sub

    Private Sub cmdCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCD.Click

        Dim lcFile As String = lcAPPPATH & "\" & lccFileNameSegmentTest
        ' FileOut stays unset when no segment was built, so the form then closes without a result.
        If File.Exists(lcFile) Then FileOut = lcFile
        Me.Close()
    End Sub
    Private Function ConvertIT(ByVal FileName As String) As Boolean

        Try
            lcFileTest = lcAPPPATH & "\" & lccFileNameTest
            ' Deletes the previous full conversion first so that ConvertFile starts from a fresh
            ' output.
            If File.Exists(lcFileTest) Then File.Delete(lcFileTest)
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0


            ' The full file is always 22050 Hz 16-bit mono. MakeWaveSegment's byte arithmetic
            ' assumes exactly this format.
            WaveExCtrl1.RecordFormat.FormatIndex = TAPIEx.WaveExNet.WAVE_FORMAT_INDEX.WAVE_FORMAT_22050HZ_16BITS_MONO


            WaveExCtrl1.ConvertFile(FileName, lcFileTest)

            ProgressBar1.Visible = False
            ProgressBar1.Value = 0

            ' The file is opened for playback and then paused, only to read PlayTotalSamples; it
            ' is stopped again below.
            BnStop.Enabled = WaveExCtrl1.Play(lcFileTest)

            WaveExCtrl1.PlayPaused = True
            TrackBarControl1.Properties.Minimum = 0
            ' Converts the sample count to whole seconds. For example, 661500 samples / 22050
            ' gives a maximum of 30.
            TrackBarControl1.Properties.Maximum = WaveExCtrl1.PlayTotalSamples / FreqWavOut
            TrackBarControl1.Value = 0
            WaveExCtrl1.PlayStop()
            UpdatePos()
            lblPlay.Text = "0.00" & "/" & "0.00"
            TrackBarControl1.Enabled = True

            ConvertIT = True

        Catch exc As Exception
            ' On failure the progress bar is hidden so the form can close again, and the slider is
            ' disabled.
            ProgressBar1.Visible = False
            ProgressBar1.Value = 0
            lblPlay.Text = "0.00" & "/" & "0.00"

            TrackBarControl1.Enabled = False

            MsgBox(exc.Message, MsgBoxStyle.Critical, LoadResString(10))
            ConvertIT = False
        End Try

    End Function

    Private Function MakeWaveSegment(ByVal FileTot As String, ByVal Position As Double, ByRef FileSegment As String) As Boolean

        Dim fs, fsNew As System.IO.FileStream
        Try
            Dim bytes() As Byte
            Dim databyte() As Byte
            Dim ERROUT As String = ""

            ' Reads the whole converted file into memory.
            fs = New System.IO.FileStream(FileTot, IO.FileMode.Open)
            bytes = New Byte(fs.Length - 1) {}
            fs.Read(bytes, 0, bytes.Length)
            fs.Close()

            ' Converts seconds to a byte offset at 2 bytes per sample. Position 3 gives 3 × 22050
            ' × 2 = 132300.
            Dim PosByte As Integer = Position * FreqWavOut * 2

            ' Less than 44100 bytes, one second, after the position means no segment is built.
            If PosByte + 44100 > bytes.Length Then
                Return False
            End If
            Dim LenData As Integer
            ' Takes 242550 bytes when available, otherwise everything to the end. Both cases skip
            ' 46 bytes at the file start. For example, a 300000-byte file at position 3 gives
            ' 300000 − 132300 − 46 = 167654 bytes.
            If PosByte + 46 + 242550 <= bytes.Length Then
                LenData = 242550
            Else
                LenData = bytes.Length - PosByte - 46
            End If

            ReDim databyte(LenData - 1)


            Buffer.BlockCopy(bytes, PosByte + 46, databyte, 0, LenData)

            'new wave format
            Dim MyNewFormat As sFileHeader
            Dim Canali As Integer
            Dim SampleSize As Integer
            Dim BytesPerSec As Integer
            Dim BitPerSample As Integer

            BitPerSample = 16
            Canali = 1 'mono
            ' 1 channel × 16 bits / 8 = 2 bytes per sample, so the byte rate is 22050 × 2 = 44100.
            SampleSize = Canali * BitPerSample / 8
            BytesPerSec = FreqWavOut * SampleSize

            'nuovo  wav-header
            With MyNewFormat
                .lRiff = 1179011410
                ' The size field counts the data plus 36 header bytes.
                .lFileSize = databyte.Length + 36
                .lWave = 1163280727
                .lFormat = 544501094
                .lFormatLength = 16
                .wFormatTag = WAVE_FORMAT_PCM
                .nChannels = Canali
                .nSamplesPerSec = FreqWavOut
                .nAvgBytesPerSec = BytesPerSec
                .nBlockAlign = SampleSize
                .wBitsPerSample = BitPerSample
                .lType = 1635017060
                .lLen = databyte.Length
            End With
            ' The header and normalized data first go to an intermediate file, which the converter
            ' then resamples into the final segment.
            Dim NewFileName As String = Directory.GetParent(FileTot).ToString & "\" & "TMP_" & lccFileNameSegmentTest

            If File.Exists(NewFileName) Then File.Delete(NewFileName)
            fsNew = New System.IO.FileStream(NewFileName, IO.FileMode.Create)

            ' The structure is marshalled into unmanaged memory and copied back, so the header
            ' bytes follow its marshalled layout and size.
            Dim Header(Marshal.SizeOf(MyNewFormat) - 1) As Byte 'byte array of correct size for new header

            Dim HeaderPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(MyNewFormat))
            Marshal.StructureToPtr(MyNewFormat, HeaderPtr, True)
            Marshal.Copy(HeaderPtr, Header, 0, Marshal.SizeOf(MyNewFormat))
            Marshal.FreeHGlobal(HeaderPtr)


            ' Normalization works in place on databyte before it is written.
            If NormalizeSample(databyte, ERROUT) Then

                fsNew.Write(Header, 0, Header.Length)

                fsNew.Write(databyte, 0, databyte.Length)


                fsNew.Close()

                FileSegment = Directory.GetParent(FileTot).ToString & "\" & lccFileNameSegmentTest
                If File.Exists(FileSegment) Then File.Delete(FileSegment)

                ' The segment is written as 11025 Hz 8-bit mono. OnPositionChange therefore
                ' divides by 11025.
                WaveExCtrl1.RecordFormat.FormatIndex = TAPIEx.WaveExNet.WAVE_FORMAT_INDEX.WAVE_FORMAT_11025HZ_8BITS_MONO
                WaveExCtrl1.ConvertFile(NewFileName, FileSegment)

                File.Delete(NewFileName)
                Return True
            Else

                ' Err.Raise throws here, so the Catch below shows NormalizeSample's message and
                ' returns False.
                Err.Raise(10001, , ERROUT)
            End If

        Catch exc As Exception
            ' Closes the intermediate stream if the failure came after it was opened.
            If fsNew IsNot Nothing Then fsNew.Close()
            MsgBox(exc.Message, MsgBoxStyle.Critical, LoadResString(10))
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Treats B as 16-bit samples. It centres on the mean, stretches the peak to one unit,
    ''' compresses the curve, then scales the loudest RMS window to 0.4, writing the result back
    ''' into B. Errors are returned through ERROUT.
    ''' </summary>
    Private Function NormalizeSample(ByRef B() As Byte, ByRef ERROUT As String) As Boolean
        Dim Audio() As Short = New Short((B.Length / 2)) {}
        Dim AudioScaled() As Double = New Double((B.Length / 2)) {}
        Dim Av As Double
        Dim x As Integer

        Dim Att As Double = 5
        Dim defaultPEAKVALUE As Double
        Dim DefaultPower As Double

        Try
            Dim Temp As Double
            Dim RMS As Double
            Dim MaxRMS As Double
            Dim Sample As Double
            Dim LastWindow As Boolean
            Dim LowerLoop As Integer
            Dim UpperLoop As Integer
            DefaultPower = 6
            defaultPEAKVALUE = 0.4


            Buffer.BlockCopy(B, 0, Audio, 0, B.Length)

            For x = AudioScaled.GetLowerBound(0) To AudioScaled.GetUpperBound(0)
                ' Maps each sample to about −1..1 by dividing by 32768.
                AudioScaled(x) = Audio(x) / 32768
            Next
            Dim nSamples As Integer


            Dim MaxDistance As Double
            Dim min As Double = 1 ''incredibly high peak
            Dim Max2 As Double = -1 ''That's right, they start off bad.
            For x = AudioScaled.GetLowerBound(0) To AudioScaled.GetUpperBound(0)

                If AudioScaled(x) < min Then min = AudioScaled(x)
                If AudioScaled(x) > Max2 Then Max2 = AudioScaled(x)

                nSamples += 1


                Av += AudioScaled(x)
            Next

            Dim DistMax, DistMin As Double

            ' Av is the mean of all samples and serves as the centre for every later scaling step.
            Av = Av / nSamples

            DistMin = Abs(min - Av)
            DistMax = Abs(Max2 - Av)
            ' MaxDistance is the largest distance of any sample from the mean. The next loop divides by
            ' it so that this sample ends one unit from the mean.
            If DistMin > DistMax Then MaxDistance = DistMin Else MaxDistance = DistMax
            ' A silent or constant segment has no distance to scale by and is left as it is.
            If MaxDistance = 0 Then MaxDistance = 1


            For x = AudioScaled.GetLowerBound(0) To AudioScaled.GetUpperBound(0)
                ' Shifts each sample's distance from the mean so the farthest sample ends one unit
                ' away. For example, with Av = 0 and MaxDistance = 0.25, a sample of 0.1 becomes
                ' 0.4.
                Temp = (AudioScaled(x) - Av) / MaxDistance + Av
                AudioScaled(x) = Temp
            Next

            For x = AudioScaled.GetLowerBound(0) To AudioScaled.GetUpperBound(0)
                Temp = Atan(Abs(AudioScaled(x)))

                ' Computes sign(x) × (4/π × atan|x|)^(5/6). This keeps ±1 at ±1 and lifts middle
                ' values: 0.5 gives about 0.645. Exact zeros become a tiny positive value.
                If AudioScaled(x) = 0 Then Sample = 0.0000000000000000001 Else Sample = AudioScaled(x) / Abs(AudioScaled(x)) * (4 / PI * Temp) ^ (Att / DefaultPower)
                AudioScaled(x) = Sample
            Next
            Dim Interval As Integer

            Interval = 0
            Temp = 0
            ' RMS over windows of 220 samples that start 20 samples apart. MaxRMS keeps the
            ' largest; the last window is cut at the end of the array.
            Do
                LastWindow = False
                LowerLoop = Interval
                UpperLoop = LowerLoop + 220 - 1
                If UpperLoop >= Audio.GetUpperBound(0) Then
                    UpperLoop = Audio.GetUpperBound(0)
                    LastWindow = True
                End If
                For x = LowerLoop To UpperLoop
                    Temp += (AudioScaled(x) - Av) ^ 2
                Next

                RMS = Sqrt(Temp / (UpperLoop - LowerLoop + 1))

                If RMS > MaxRMS Then MaxRMS = RMS

                Temp = 0
                Interval += 20
            Loop Until LastWindow

            For x = Audio.GetLowerBound(0) To Audio.GetUpperBound(0)
                ' If the loudest window is already below 0.4, samples are left as they are.
                ' Otherwise they are scaled about the mean so that window's RMS becomes 0.4.
                If MaxRMS < defaultPEAKVALUE Then

                Else
                    AudioScaled(x) = (AudioScaled(x) - Av) / MaxRMS * defaultPEAKVALUE + Av
                End If

                ' Converts back to 16-bit and clamps to ±32767.
                Sample = CInt(AudioScaled(x) * 32768)
                If CInt(Sample) > Short.MaxValue Then
                    Audio(x) = Short.MaxValue
                ElseIf CInt(Sample) < -Short.MaxValue Then
                    Audio(x) = -Short.MaxValue
                Else
                    Audio(x) = CInt(Sample)
                End If
            Next
            ' Copies the samples back over the caller's byte array, so the data written afterwards
            ' is the normalized audio.
            Buffer.BlockCopy(Audio, 0, B, 0, B.Length)
            Return True
        Catch exc As Exception
            ERROUT = exc.Message
            Return False
        End Try

    End Function

End Class
