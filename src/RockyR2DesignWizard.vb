Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents cboSWCVin As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Every control here is declared WithEvents, so handler methods elsewhere in this partial
    ''' class can attach to it with a Handles clause. Assigning a new instance to one of these
    ''' fields moves those handlers onto the new object, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 and SelectedItem Nothing until a choice is made. Any
    ''' code that reads this fault-response box, or the Vin box above it, has to cope with the case
    ''' where nothing is selected.
    ''' </summary>
    Friend WithEvents cboSWCVinOVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents tabSWDVinSettings As System.Windows.Forms.TabPage
    Friend WithEvents lblSWDWarning As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ListView shows subitem n under the column at position n of its Columns collection. The
    ''' order in which column headers are added therefore decides which value appears under which
    ''' heading.
    ''' </summary>
    Friend WithEvents lvwSWDVinSettings As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboSWDVin As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' The same no-selection rule as the SWC fault-response box applies here: SelectedIndex stays
    ''' -1 until an item is chosen or assigned.
    ''' </summary>
    Friend WithEvents cboSWDVinOVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents tabLoopCompensation As System.Windows.Forms.TabPage
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' WinForms makes auto-checking radio buttons mutually exclusive only among buttons that share
    ''' a parent container. Which Panel holds each of the mode buttons below therefore decides which
    ''' buttons clear each other when one is checked.
    ''' </summary>
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents radSWDModeNeg8 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWDModeNeg9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWDModeNeg12 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents radSWCModeNeg8 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWCModeNeg9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWCModeNeg12 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents radSWBModeNeg8 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWBModeNeg9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWBModeNeg12 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Declaration order has no effect on grouping or tab order. That is why the SWA buttons can be
    ''' listed 9, 12, 8 while the other switchers list 8, 9, 12.
    ''' </summary>
    Friend WithEvents radSWAModeNeg9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWAModeNeg12 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWAModeNeg8 As System.Windows.Forms.RadioButton
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each ErrorProvider keeps its own message per control, so clearing an entry in one provider
    ''' leaves the other provider's icon in place.
    ''' </summary>
    Friend WithEvents infoWizard As System.Windows.Forms.ErrorProvider
    Friend WithEvents errorWizard As System.Windows.Forms.ErrorProvider
    Friend WithEvents picDesginSteps As System.Windows.Forms.PictureBox
    Friend WithEvents tabStartUp As System.Windows.Forms.TabPage
    Friend WithEvents btnStartANewDesign As System.Windows.Forms.Button
    Friend WithEvents btnLoadExistingDesignFile As System.Windows.Forms.Button
    Friend WithEvents btnQuit As System.Windows.Forms.Button
    Friend WithEvents tabSaveSettings As System.Windows.Forms.TabPage
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents btnProgramToDevice As System.Windows.Forms.Button
    Friend WithEvents btnWriteToDevice As System.Windows.Forms.Button
    Friend WithEvents picProgramToDevice As System.Windows.Forms.PictureBox
    Friend WithEvents picWriteToDevice As System.Windows.Forms.PictureBox
    Friend WithEvents picSaveToFile As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' One ToolTip component can hold separate text for any number of controls through SetToolTip.
    ''' A single instance is enough for the whole form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tabBodePlotBackUp As System.Windows.Forms.TabPage
    ''' <summary>
    ''' tabLoopGain is its own TabControl. The TABINDEX_ constants, which index the main wizard
    ''' pages, say nothing about the positions of its per-switcher pages.
    ''' </summary>
    Friend WithEvents tabLoopGain As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopGainSWA As System.Windows.Forms.TabPage
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum. Assigning a value outside
    ''' that range in code raises ArgumentOutOfRangeException rather than clamping, so loaded values
    ''' need range checks first.
    ''' </summary>
    Friend WithEvents nudSWACap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents nudSWAL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Charting namespace is imported at the top of the file, but this field still uses the
    ''' fully qualified type. Code that uses Series or ChartArea can use the short names.
    ''' </summary>
    Friend WithEvents chtSWALC As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tabLoopGainSWB As System.Windows.Forms.TabPage
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents nudSWBCap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents nudSWBL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents chtSWBLC As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tabLoopGainSWC As System.Windows.Forms.TabPage
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents nudSWCCap As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' A TextBox holds free text, so any numeric use of this value, or of the one below, has to
    ''' parse it and handle empty or non-numeric entries.
    ''' </summary>
    Friend WithEvents txtSWDKi As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents txtSWDKp As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents lblSWDLCCDWarning As System.Windows.Forms.Label
    Friend WithEvents tabLDOVinSettings As System.Windows.Forms.TabPage
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents lvwLDOVinSettings As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label98 As System.Windows.Forms.Label
    ''' <summary>
    ''' The switchers pick Vin from ComboBoxes, but the LDO input uses a NumericUpDown. Its value is
    ''' therefore read from Value as a Decimal, not from a selected item.
    ''' </summary>
    Friend WithEvents nudLDOVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lvwLDOOutputSettings As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblLDOTrackingMode As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblSWAExtMaxIoutMsg As System.Windows.Forms.Label
    Friend WithEvents pnlActualAddr As System.Windows.Forms.Panel
    Friend WithEvents lblPMBus As System.Windows.Forms.Label
    Friend WithEvents lblActualPMBusAddr As System.Windows.Forms.Label
    Friend WithEvents lblI2C As System.Windows.Forms.Label
    Friend WithEvents lblActualI2CAddr As System.Windows.Forms.Label
    Friend WithEvents pnlAddrOffset As System.Windows.Forms.Panel
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal bounded by Minimum and Maximum. Arithmetic that combines it with integer
    ''' addresses needs an explicit conversion to an integer type.
    ''' </summary>
    Friend WithEvents nudAddrOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents btnRecomLCINT As System.Windows.Forms.Button
    Friend WithEvents btnExtSWARecomLC As System.Windows.Forms.Button
    Friend WithEvents lblEXTAOTProtectionWarning As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents lblRdson1V8 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents btnVinSettingCopyAToOthers As System.Windows.Forms.Button
    Friend WithEvents picVinSettingsCopyAToOthers As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' As with the other combo boxes, SelectedIndex is -1 when no maximum current is chosen. Code
    ''' that indexes a table with it must not use -1.
    ''' </summary>
    Friend WithEvents cboEXTSWAMaxIout As System.Windows.Forms.ComboBox
    Friend WithEvents picSWAVoutDivider As System.Windows.Forms.PictureBox
    Friend WithEvents picSWBVoutDivider As System.Windows.Forms.PictureBox
    Friend WithEvents picSWCVoutDivider As System.Windows.Forms.PictureBox
    Friend WithEvents picLDOVoutDivider As System.Windows.Forms.PictureBox
    Friend WithEvents lblLDOOutputSettings As System.Windows.Forms.Label
    Friend WithEvents picSWDVoutDivider As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDeviceModeHighlight As System.Windows.Forms.Panel
    Friend WithEvents Label111 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckBoxes, unlike the radio buttons above, are independent of one another. Any combination
    ''' of the five outputs can be checked at once, including none.
    ''' </summary>
    Friend WithEvents chkSwitcherLDO As System.Windows.Forms.CheckBox
    Friend WithEvents chkSwitcherD As System.Windows.Forms.CheckBox
    Friend WithEvents chkSwitcherC As System.Windows.Forms.CheckBox
    Friend WithEvents chkSwitcherB As System.Windows.Forms.CheckBox
    Friend WithEvents chkSwitcherA As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' This field is declared without WithEvents, so no Handles clause can bind to its events. It
    ''' holds Nothing until code assigns an instance.
    ''' </summary>
    Private loadBaseFileForm As RockyR2DefaultPCDFile

#Region "Loop Constant Definition"
    ''' <summary>
    ''' Positions 0 to 3 are the four switchers and 4 is the LDO. Any per-loop collection read with
    ''' these constants has to be filled in this same order, or a value ends up on the wrong output.
    ''' </summary>
    Private Const LOOPINDEX_SWA As Integer = 0
    Private Const LOOPINDEX_SWB As Integer = 1
    Private Const LOOPINDEX_SWC As Integer = 2
    Private Const LOOPINDEX_SWD As Integer = 3
    ''' <summary>
    ''' The LDO comes last, after the four switchers. A per-loop array or list therefore needs five
    ''' entries, indexes 0 through 4; one sized for four would fail on LOOPINDEX_LDO.
    ''' </summary>
    Private Const LOOPINDEX_LDO As Integer = 4
#End Region

#Region "Tab Index Constant Definition"
    ''' <summary>
    ''' Each value has to equal the page's position in tabDesignWizard.TabPages. Reordering pages in
    ''' the designer without updating these constants sends navigation to the wrong page.
    ''' </summary>
    Private Const TABINDEX_STARTUP As Integer = 0
    Private Const TABINDEX_SYSTEMSETTINGS As Integer = 1
    Private Const TABINDEX_VINSETTINGS As Integer = 2
    ''' <summary>
    ''' The external-stage page sits at position 3, between Vin settings and output settings, so
    ''' inserting or removing a page before it shifts every constant after it.
    ''' </summary>
    Private Const TABINDEX_EXTSWA As Integer = 3
    ''' <summary>
    ''' The highest constant is 7, so the wizard needs at least eight pages. Reading TabPages(7) on
    ''' a control with fewer pages throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Const TABINDEX_OUTPUTSETTINGS As Integer = 4
    Private Const TABINDEX_OUTSEQUENCING As Integer = 5
    Private Const TABINDEX_OTPROTECTION As Integer = 6
    Private Const TABINDEX_LOOPCOMPENSATION As Integer = 7
#End Region


    ''' <summary>
    ''' The array is declared without bounds and stays Nothing until a ReDim or an assignment.
    ''' Reading its Length or an element before then throws NullReferenceException.
    ''' </summary>
    Private dacValue() As Integer

    'Operating state combinations

    'Output Seqeunce

    'Loop Compensation

    'Moving the form by holding personalized control
    Public MoveForm As Boolean
    ''' <summary>
    ''' The point captured when a drag begins. It is only meaningful while MoveForm is True.
    ''' </summary>
    Public MoveForm_MousePosition As Point

    ''' <summary>
    ''' Like the other helper fields below, this one is not WithEvents and starts as Nothing. Each
    ''' must be assigned before any member is called on it.
    ''' </summary>
    Private programmer As RockyR2WizardProgrammerNew

    ''' <summary>
    ''' The internal table and the external-stage table are held in separate fields. The helper for
    ''' one layout can be created or replaced without touching the other.
    ''' </summary>
    Private RecomLCTableInt As RockyR2DesignWizardLCTableInt
    Private RecomLCTableExtSWA As RockyR2DesignWizardLCTableExtSWA
    ''' <summary>
    ''' This field is Public, unlike the helpers above, so code outside this class can read it or
    ''' replace the instance it holds.
    ''' </summary>
    Public designWizardDiagram As RockyR2DesignWizardDeviceDiagram

End Class
