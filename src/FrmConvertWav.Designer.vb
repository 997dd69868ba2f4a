Partial Class FrmConvertWav
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TrackBarControl1 As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents lblPos As System.Windows.Forms.Label
    Friend WithEvents lblPlay As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdCD As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents BnPlay As System.Windows.Forms.Button
    Public WithEvents BnStop As System.Windows.Forms.Button
    Friend WithEvents WaveExCtrl1 As TAPIEx.WaveExNet.WaveExControl
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents VolumeView As TAPIEx.SpectrumViewNet.SpectrumViewCtrl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConvertWav))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BnPlay = New System.Windows.Forms.Button
        Me.BnStop = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdCD = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.WaveExCtrl1 = New TAPIEx.WaveExNet.WaveExControl
        Me.VolumeView = New TAPIEx.SpectrumViewNet.SpectrumViewCtrl
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.TrackBarControl1 = New DevExpress.XtraEditors.TrackBarControl
        Me.lblPos = New System.Windows.Forms.Label
        Me.lblPlay = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.TrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BnPlay
        '
        Me.BnPlay.BackColor = System.Drawing.SystemColors.Control
        Me.BnPlay.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BnPlay, "BnPlay")
        Me.BnPlay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BnPlay.Image = My.Resources.Resources.play24
        Me.BnPlay.Name = "BnPlay"
        Me.ToolTip1.SetToolTip(Me.BnPlay, resources.GetString("BnPlay.ToolTip"))
        Me.BnPlay.UseVisualStyleBackColor = False
        '
        'BnStop
        '
        Me.BnStop.BackColor = System.Drawing.SystemColors.Control
        Me.BnStop.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BnStop, "BnStop")
        Me.BnStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BnStop.Image = My.Resources.Resources.stopwav
        Me.BnStop.Name = "BnStop"
        Me.ToolTip1.SetToolTip(Me.BnStop, resources.GetString("BnStop.ToolTip"))
        Me.BnStop.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdExit, "cmdExit")
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Image = My.Resources.Resources.exitwav
        Me.cmdExit.Name = "cmdExit"
        Me.ToolTip1.SetToolTip(Me.cmdExit, resources.GetString("cmdExit.ToolTip"))
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdCD
        '
        Me.cmdCD.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCD.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdCD, "cmdCD")
        Me.cmdCD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCD.Image = My.Resources.Resources.cd_add
        Me.cmdCD.Name = "cmdCD"
        Me.ToolTip1.SetToolTip(Me.cmdCD, resources.GetString("cmdCD.ToolTip"))
        Me.cmdCD.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Image = My.Resources.Resources.save
        Me.cmdSave.Name = "cmdSave"
        Me.ToolTip1.SetToolTip(Me.cmdSave, resources.GetString("cmdSave.ToolTip"))
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'WaveExCtrl1
        '
        Me.WaveExCtrl1.AboutLicenseKey = "YOUR_WAVEEX_LICENSE_KEY"
        Me.WaveExCtrl1.Amplification = 0
        Me.WaveExCtrl1.PlayBufferLength = 0
        Me.WaveExCtrl1.PlayFormatID = "01000100401F0000401F0000010008000000"
        Me.WaveExCtrl1.PlayPaused = False
        Me.WaveExCtrl1.PlayPosition = 0
        Me.WaveExCtrl1.PlayVolume = -1743742960
        Me.WaveExCtrl1.RecordBufferLength = 0
        Me.WaveExCtrl1.RecordFormatID = "010001002256000022560000010008000000"
        Me.WaveExCtrl1.RecordPaused = False
        Me.WaveExCtrl1.RecordTimeOut = 0
        Me.WaveExCtrl1.SynchronizeEvents = True
        Me.WaveExCtrl1.WaveInDevice = "Realtek HDA Primary input"
        Me.WaveExCtrl1.WaveInDeviceID = 0
        Me.WaveExCtrl1.WaveOutDevice = "Realtek HD Audio output"
        Me.WaveExCtrl1.WaveOutDeviceID = 0
        '
        'VolumeView
        '
        Me.VolumeView.AreaColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.VolumeView.BackColor = System.Drawing.Color.Black
        Me.VolumeView.BitsPerSample = 8
        Me.VolumeView.Channel = TAPIEx.SpectrumViewNet.CHANNEL_OPT.CHANNEL_L
        Me.TableLayoutPanel1.SetColumnSpan(Me.VolumeView, 2)
        Me.VolumeView.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.VolumeView.GraphDisplayOption = TAPIEx.SpectrumViewNet.GRAPY_DISPLAY.GRAPH_AND_TEXT
        Me.VolumeView.IndicatorRange = TAPIEx.SpectrumViewNet.INDICATOR_RANGE.DEFAULT_RANGE
        Me.VolumeView.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.VolumeView, "VolumeView")
        Me.VolumeView.Name = "VolumeView"
        Me.VolumeView.SampleRate = 8000
        Me.VolumeView.TextColor = System.Drawing.Color.White
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Image = My.Resources.Resources.open16
        resources.ApplyResources(Me.cmdBrowse, "cmdBrowse")
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'TrackBarControl1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TrackBarControl1, 2)
        Me.TrackBarControl1.EditValue = Nothing
        resources.ApplyResources(Me.TrackBarControl1, "TrackBarControl1")
        Me.TrackBarControl1.Name = "TrackBarControl1"
        '
        'lblPos
        '
        resources.ApplyResources(Me.lblPos, "lblPos")
        Me.lblPos.Name = "lblPos"
        '
        'lblPlay
        '
        resources.ApplyResources(Me.lblPlay, "lblPlay")
        Me.lblPlay.Name = "lblPlay"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TrackBarControl1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPos, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPlay, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.VolumeView, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ProgressBar1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBrowse, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdExit, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BnPlay, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdCD, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BnStop, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdSave, 2, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'FrmConvertWav
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "FrmConvertWav"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        CType(Me.TrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
