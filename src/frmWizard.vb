' Partial declaration of a wizard form's fields: designer-created controls (labels, panels,
' picture boxes, grid columns, toolbar buttons and a wave control), constants that number the
' wizard's buttons, steps and directions of movement, and fields for the current step, the finish
' result and sound playback. The constants give fixed Short values, so mnCurStep and any button or
' direction argument can be compared with the named constants instead of raw numbers. Only field
' and constant declarations appear here.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmWizard
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public dlg1Open As System.Windows.Forms.OpenFileDialog
    Public dlg1Save As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblPack As System.Windows.Forms.Label
    Friend WithEvents _imgStepFissa_0 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _fraStep_0 As System.Windows.Forms.Panel
    Friend WithEvents Line1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    ''' <summary>
    ''' imgStep and lblStep use the VB6 compatibility control arrays, so each member is addressed by
    ''' a numeric index rather than by a field of its own.
    ''' </summary>
    Friend WithEvents imgStep As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Friend WithEvents lblStep As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents colBrowse As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdAddRing As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelRing As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdOpenPrjRing As System.Windows.Forms.ToolStripButton
    Friend WithEvents colPlay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents WaveExCtrl1 As TAPIEx.WaveExNet.WaveExControl
    Friend WithEvents cmdNewPrjRing As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSavePrjRing As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents colNumberTot As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRingEventTot As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescriptionTot As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPlay As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAddCentraleT As System.Windows.Forms.ToolStripButton

    #Region "Dichiarazione Variabili"
    'Constants for moveing between tabs.
    Private Const NUM_STEPS As Short = 5
    ''' <summary>
    ''' The button indexes run from 0 to 4, the same range as the step numbers, so a button constant
    ''' and a step constant can hold equal values and must not be mixed up.
    ''' </summary>
    Private Const BTN_HELP As Short = 0
    Private Const BTN_CANCEL As Short = 1
    Private Const BTN_BACK As Short = 2
    Private Const BTN_NEXT As Short = 3
    Private Const BTN_FINISH As Short = 4

    ''' <summary>
    ''' The step constants number five steps from 0 to 4, matching NUM_STEPS, so a valid step index
    ''' runs from 0 to NUM_STEPS - 1 with STEP_FINISH as the last one.
    ''' </summary>
    Private Const STEP_INTRO As Short = 0
    Private Const STEP_1 As Short = 1
    Private Const STEP_2 As Short = 2
    Private Const STEP_3 As Short = 3
    Private Const STEP_FINISH As Short = 4

    ''' <summary>
    ''' DIR_NONE, DIR_BACK and DIR_NEXT give the three possible directions of a step move.
    ''' </summary>
    Private Const DIR_NONE As Short = 0
    Private Const DIR_BACK As Short = 1
    Private Const DIR_NEXT As Short = 2

    'Current step and direction
    Private mnCurStep As Short

    'Set if wizard finishes OK.
    Private mbFinishOK As Boolean

    'Parte di progetto RING--------------------------------------------------------------------------------------------....
    Private hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    Private lcButtonPressDSY As Boolean
    Private lcX As Single
    Private lcY As Single
    'flag per usare playwav asincrono.
    Private WaitForWAV As Boolean
    Private Wait4Play As Boolean
    'Parte di progetto RING--------------------------------------------------------------------------------------------....

    Private _baseFolder As String
    ''' <summary>
    ''' These fields are declared without an initializer, so they stay Nothing until something
    ''' assigns them.
    ''' </summary>
    Private _themeParser As BTicino.GUI.Template.v2.BTThemeParser
    Private _soundConverter As Bticino.SoundConverter.Conversion
    #End Region
End Class
