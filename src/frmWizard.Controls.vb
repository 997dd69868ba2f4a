' Declares the wizard form's constructor, disposal and its controls and list fields; the other
' parts of this partial class hold the code that uses them. Construction runs in a fixed order.
' The base form is built and the field initializers create the three ArrayLists.
' InitializeComponent then runs, and InitDialog runs last, so it can rely on both the controls and
' the lists. Dispose releases the components container before handing off to the base form.
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports CalraVia.Sitd.Resources
Partial Friend Class frmWizard
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' MyBase.New() must come first, because Visual Basic runs the instance field initializers
	''' right after it. That puts the ArrayLists in place before anything below touches them.
	''' </summary>
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		' InitDialog runs after InitializeComponent, so any setup it does on the controls finds
		' them already assigned.
		InitDialog()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False when the call comes from finalization, and then only the base class
		' cleans up. The Nothing check covers a form whose components container was never created.
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' The base call sits outside the If, so the form's own resources are released on both the
		' dispose and finalize paths.
		MyBase.Dispose(Disposing)
	End Sub
#Region "Controli del Form"
	''' <summary>
	''' Each numbered Label here is paired with the Panel of the same index, from 0 to 5. Code that
	''' walks them by index has to keep those six pairs in step.
	''' </summary>
	Public WithEvents _lblItem_0 As System.Windows.Forms.Label
	Public WithEvents _pctItem_0 As System.Windows.Forms.Panel
	Public WithEvents _lblItem_1 As System.Windows.Forms.Label
	Public WithEvents _pctItem_1 As System.Windows.Forms.Panel
	Public WithEvents _lblItem_2 As System.Windows.Forms.Label
	Public WithEvents _pctItem_2 As System.Windows.Forms.Panel
	Public WithEvents _lblItem_3 As System.Windows.Forms.Label
	Public WithEvents _pctItem_3 As System.Windows.Forms.Panel
	Public WithEvents _lblItem_4 As System.Windows.Forms.Label
	Public WithEvents _pctItem_4 As System.Windows.Forms.Panel
	Public WithEvents _lblItem_5 As System.Windows.Forms.Label
	Public WithEvents _pctItem_5 As System.Windows.Forms.Panel
	''' <summary>
	''' WithEvents means any handler written with a Handles clause on these fields is attached when
	''' the field is assigned and detached when it is replaced.
	''' </summary>
	Public WithEvents lblSel As System.Windows.Forms.Label
	Public WithEvents pctSel As System.Windows.Forms.Panel
	Public WithEvents shpSel As System.Windows.Forms.Label
	Public WithEvents lblDisplay As System.Windows.Forms.Label
	Public WithEvents Shape1 As System.Windows.Forms.Label
	''' <summary>
	''' These six PictureBoxes use the same 0 to 5 numbering as the label and panel pairs above.
	''' </summary>
	Public WithEvents _imgItem_0 As System.Windows.Forms.PictureBox
	Public WithEvents _imgItem_1 As System.Windows.Forms.PictureBox
	Public WithEvents _imgItem_2 As System.Windows.Forms.PictureBox
	Public WithEvents _imgItem_3 As System.Windows.Forms.PictureBox
	Public WithEvents _imgItem_4 As System.Windows.Forms.PictureBox
	Public WithEvents _imgItem_5 As System.Windows.Forms.PictureBox
	Public WithEvents pctDisplay As System.Windows.Forms.Panel
	Public WithEvents lblPag As System.Windows.Forms.Label
	Public WithEvents lblDescriStep As System.Windows.Forms.Label
	Public WithEvents Line7 As System.Windows.Forms.Label
	Public WithEvents Picture3 As System.Windows.Forms.Panel
	Public WithEvents Label13 As System.Windows.Forms.Label
	''' <summary>
	''' The step controls are split into groups by the number in their names. The _lblStep_ numbers
	''' do not line up with the _fraStep_ numbers, so match them by which panel holds them rather
	''' than by index.
	''' </summary>
	Public WithEvents _lblStep_2 As System.Windows.Forms.Label
	Public WithEvents _imgStep_3 As System.Windows.Forms.PictureBox
	Public WithEvents _fraStep_3 As System.Windows.Forms.Panel
	Public WithEvents cmbBinFile As System.Windows.Forms.ComboBox
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents cmdSavePRJ As System.Windows.Forms.Button
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public WithEvents Command1 As System.Windows.Forms.Button
	''' <summary>
	''' There are four navigation buttons, numbered 1 to 4, with no number 0.
	''' </summary>
	Public WithEvents _cmdNav_4 As System.Windows.Forms.Button
	Public WithEvents _cmdNav_3 As System.Windows.Forms.Button
	Public WithEvents _cmdNav_2 As System.Windows.Forms.Button
	Public WithEvents _cmdNav_1 As System.Windows.Forms.Button
	Public WithEvents lblDebug As System.Windows.Forms.Label
	Public WithEvents _Line1_1 As System.Windows.Forms.Label
	Public WithEvents _Line1_0 As System.Windows.Forms.Label
	Public WithEvents picNav As System.Windows.Forms.Panel
	''' <summary>
	''' These label and panel pairs repeat the 0 to 5 numbering of the _lblItem_/_pctItem_ pairs, as
	''' a second set.
	''' </summary>
	Public WithEvents _lblItemMSG_0 As System.Windows.Forms.Label
	Public WithEvents _pctItemMSG_0 As System.Windows.Forms.Panel
	Public WithEvents _lblItemMSG_1 As System.Windows.Forms.Label
	Public WithEvents _pctItemMSG_1 As System.Windows.Forms.Panel
	Public WithEvents _lblItemMSG_2 As System.Windows.Forms.Label
	Public WithEvents _pctItemMSG_2 As System.Windows.Forms.Panel
	Public WithEvents _lblItemMSG_3 As System.Windows.Forms.Label
	Public WithEvents _pctItemMSG_3 As System.Windows.Forms.Panel
	Public WithEvents _lblItemMSG_4 As System.Windows.Forms.Label
	Public WithEvents _pctItemMSG_4 As System.Windows.Forms.Panel
	Public WithEvents _lblItemMSG_5 As System.Windows.Forms.Label
	Public WithEvents _pctItemMSG_5 As System.Windows.Forms.Panel
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents _imgStep_2 As System.Windows.Forms.PictureBox
	Public WithEvents _lblStep_7 As System.Windows.Forms.Label
	Public WithEvents _fraStep_2 As System.Windows.Forms.Panel
	Public WithEvents ImageList2 As System.Windows.Forms.ImageList
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _lblStep_1 As System.Windows.Forms.Label
	Public WithEvents _fraStep_1 As System.Windows.Forms.Panel
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents cmdDownload As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmbCom As System.Windows.Forms.ComboBox
	Public WithEvents cmdBack As System.Windows.Forms.Button
	Public WithEvents Tw As System.Windows.Forms.TreeView
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents _imgStep_4 As System.Windows.Forms.PictureBox
	Public WithEvents _lblStep_0 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _fraStep_4 As System.Windows.Forms.Panel
	Public WithEvents cmdRing As System.Windows.Forms.Button
	Public WithEvents cmdOpen As System.Windows.Forms.Button
#End Region
#Region "Variabili del Form"
	''' <summary>
	''' The lists are untyped ArrayLists, so every element comes back as Object and must be cast by
	''' whatever reads it.
	''' </summary>
	Private myPRPArr As New System.Collections.ArrayList
	Private myPRPArrSYS As New System.Collections.ArrayList

	''' <summary>
	''' This list is created empty along with the other two, so code can add to it at once without
	''' checking for Nothing.
	''' </summary>
	Private myPRPRing As New System.Collections.ArrayList
#End Region
End Class
