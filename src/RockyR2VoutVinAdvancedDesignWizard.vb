<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RockyR2VoutVinAdvancedDesignWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that are not controls and so are not in any Controls collection. It has no
    ''' initializer, so it stays Nothing until something assigns it. Disposing the container
    ''' disposes each component added to it, so a component never added must be disposed on its own.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls. Assigning a different control to
    ''' one of these fields detaches its handlers from the old instance and attaches them to the new
    ''' one.
    ''' </summary>
    Friend WithEvents nudSWAVinUVWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWAVinUVWarnLimitUnit As System.Windows.Forms.Label
    ''' <summary>
    ''' Row caption labels like this one exist only in the SWA set. The SWB, SWC and SWD sets
    ''' declare just an input and a unit label for each setting, so a caption is renamed or retexted
    ''' in one field, not four.
    ''' </summary>
    Friend WithEvents lblVinUVWarnLimit As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown keeps a Decimal Value between Minimum and Maximum. A typed entry past a
    ''' bound snaps back to that bound, but assigning Value in code outside the range throws
    ''' ArgumentOutOfRangeException. Code that copies computed numbers into these boxes must clamp
    ''' them, or set the bounds before the value.
    ''' </summary>
    Friend WithEvents nudSWAVinOff As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The odd casing of this name and its SWB, SWC and SWD twins is harmless to references,
    ''' because VB identifiers are case-insensitive. A new field whose name differs from an existing
    ''' one only in case would clash with it.
    ''' </summary>
    Friend WithEvents lblSWAVinOffuNIT As System.Windows.Forms.Label
    Friend WithEvents lblVinOff As System.Windows.Forms.Label
    Friend WithEvents nudSWAVinOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWAVinOnUnit As System.Windows.Forms.Label
    Friend WithEvents lblVinOn As System.Windows.Forms.Label
    ''' <summary>
    ''' The power-good pair follows the same input, unit label, caption pattern. Each box keeps its
    ''' own Minimum and Maximum, so nothing ties the Off value to the On value unless code compares
    ''' them.
    ''' </summary>
    Friend WithEvents nudSWAPowerGoodOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWAPowerGoodOffUnit As System.Windows.Forms.Label
    Friend WithEvents lblPowerGoodOff As System.Windows.Forms.Label
    Friend WithEvents nudSWAPowerGoodOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWAPowerGoodOnUnit As System.Windows.Forms.Label
    Friend WithEvents lblPowerGoodOn As System.Windows.Forms.Label
    ''' <summary>
    ''' The OV warn and OV fault inputs are separate controls with separate ranges. Any ordering
    ''' between the two numbers is kept only by code that reads both, not by the controls.
    ''' </summary>
    Friend WithEvents nudSWAOvWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWAOvWarnLimitUnit As System.Windows.Forms.Label
    Friend WithEvents lblOvWarnLimit As System.Windows.Forms.Label
    Friend WithEvents nudSWAOvFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWAOvFaultLimitUnit As System.Windows.Forms.Label
    Friend WithEvents lblOvFaultLimit As System.Windows.Forms.Label
    ''' <summary>
    ''' A RadioButton with AutoCheck on clears its siblings only within the same parent container.
    ''' The two scale-loop choices must share a parent apart from the mode and Vin radios of the
    ''' same switcher, or picking in one group would clear the others.
    ''' </summary>
    Friend WithEvents radSWAScaleLoop0p5 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWAScaleLoop1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblScaleLoop As System.Windows.Forms.Label
    Friend WithEvents nudSWAMarginLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWAMarginLowUnit As System.Windows.Forms.Label
    Friend WithEvents lblMarginLow As System.Windows.Forms.Label
    Friend WithEvents nudSWAMarginHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWAMarginHighUnit As System.Windows.Forms.Label
    Friend WithEvents lblMarginHigh As System.Windows.Forms.Label
    ''' <summary>
    ''' Like every NumericUpDown here, this raises ValueChanged when code assigns Value as well as
    ''' when the user edits it. Handlers tied to it therefore also run while values are being loaded
    ''' into the form.
    ''' </summary>
    Friend WithEvents nudSWAVoutMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWAVoutMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblVoutMax As System.Windows.Forms.Label
    Friend WithEvents lblSWAVoutTrimUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWAVoutTrim As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVoutTrim As System.Windows.Forms.Label
    Friend WithEvents lblSWAVoutCommandUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWAVoutCommand As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' A ToolTip is a component, not a control, so it joins no Controls collection. It shows text
    ''' only for controls registered on it with SetToolTip, so a newly added input gets no hint
    ''' until it is registered.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblVoutCommand As System.Windows.Forms.Label
    ''' <summary>
    ''' The three mode radios form one choice. RadioButtons start unchecked unless one is set
    ''' checked, so code that reads the mode must handle the case where none of the three is
    ''' checked.
    ''' </summary>
    Friend WithEvents radSWAModeNeg12 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWAModeNeg9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWAModeNeg8 As System.Windows.Forms.RadioButton
    Friend WithEvents lblVoutMode As System.Windows.Forms.Label
    ''' <summary>
    ''' Header label for the SWA column. lblSWB, lblSWC and lblSWD head the other three columns.
    ''' </summary>
    Friend WithEvents lblSWA As System.Windows.Forms.Label
    Friend WithEvents lblSWB As System.Windows.Forms.Label
    ''' <summary>
    ''' The SWB block from here mirrors the SWA controls setting for setting. A new setting added to
    ''' one switcher needs a matching field in each of the four sets to keep the columns aligned.
    ''' </summary>
    Friend WithEvents nudSWBVinUVWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBVinUVWarnLimitUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWBVinOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBVinOffuNIT As System.Windows.Forms.Label
    Friend WithEvents nudSWBVinOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBVinOnUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWBPowerGoodOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBPowerGoodOffUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWBPowerGoodOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBPowerGoodOnUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWBOvWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBOvWarnLimitUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWBOvFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBOvFaultLimitUnit As System.Windows.Forms.Label
    Friend WithEvents radSWBScaleLoop0p5 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWBScaleLoop1 As System.Windows.Forms.RadioButton
    Friend WithEvents nudSWBMarginLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBMarginLowUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWBMarginHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBMarginHighUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWBVoutMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBVoutMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblSWBVoutTrimUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWBVoutTrim As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBVoutCommandUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWBVoutCommand As System.Windows.Forms.NumericUpDown
    Friend WithEvents radSWBModeNeg12 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWBModeNeg9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWBModeNeg8 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Header for the SWC set, which repeats the SWB field list in the same order.
    ''' </summary>
    Friend WithEvents lblSWC As System.Windows.Forms.Label
    Friend WithEvents nudSWCVinUVWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCVinUVWarnLimitUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWCVinOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCVinOffuNIT As System.Windows.Forms.Label
    Friend WithEvents nudSWCVinOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCVinOnUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWCPowerGoodOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCPowerGoodOffUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWCPowerGoodOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCPowerGoodOnUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWCOvWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCOvWarnLimitUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWCOvFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCOvFaultLimitUnit As System.Windows.Forms.Label
    Friend WithEvents radSWCScaleLoop0p5 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWCScaleLoop1 As System.Windows.Forms.RadioButton
    Friend WithEvents nudSWCMarginLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCMarginLowUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWCMarginHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCMarginHighUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWCVoutMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCVoutMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblSWCVoutTrimUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWCVoutTrim As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCVoutCommandUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWCVoutCommand As System.Windows.Forms.NumericUpDown
    Friend WithEvents radSWCModeNeg12 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWCModeNeg9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWCModeNeg8 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Header for the SWD set, the last of the four parallel blocks.
    ''' </summary>
    Friend WithEvents lblSWD As System.Windows.Forms.Label
    Friend WithEvents nudSWDVinUVWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDVinUVWarnLimitUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWDVinOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDVinOffuNIT As System.Windows.Forms.Label
    Friend WithEvents nudSWDVinOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDVinOnUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWDPowerGoodOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDPowerGoodOffUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWDPowerGoodOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDPowerGoodOnUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWDOvWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDOvWarnLimitUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWDOvFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDOvFaultLimitUnit As System.Windows.Forms.Label
    Friend WithEvents radSWDScaleLoop0p5 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWDScaleLoop1 As System.Windows.Forms.RadioButton
    Friend WithEvents nudSWDMarginLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDMarginLowUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWDMarginHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDMarginHighUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWDVoutMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDVoutMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblSWDVoutTrimUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWDVoutTrim As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDVoutCommandUnit As System.Windows.Forms.Label
    Friend WithEvents nudSWDVoutCommand As System.Windows.Forms.NumericUpDown
    Friend WithEvents radSWDModeNeg12 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWDModeNeg9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWDModeNeg8 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The Vin radios are a third per-switcher choice beside scale loop and mode. The same
    ''' parent-container rule applies: they need their own parent to keep a selection independent of
    ''' the other two groups.
    ''' </summary>
    Friend WithEvents radSWAVin5 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWAVin9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWAVin12 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Numbered labels, Label1 through Label15, keep generic names. A field name must be unique in
    ''' the class, so renaming one means updating every reference and Handles clause that uses it.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radSWBVin5 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWBVin9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWBVin12 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWCVin5 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWCVin9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWCVin12 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWDVin5 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWDVin9 As System.Windows.Forms.RadioButton
    Friend WithEvents radSWDVin12 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A CheckBox raises CheckedChanged whenever Checked flips, including when code sets it. Logic
    ''' hung on this box or on chkFollowAutoValuesVin also runs during programmatic updates, not
    ''' only on user clicks.
    ''' </summary>
    Friend WithEvents chkFollowAutoValuesVout As System.Windows.Forms.CheckBox
    Friend WithEvents chkFollowAutoValuesVin As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A Button's Click handler runs on the UI thread. Any long work inside it keeps the form from
    ''' repainting or taking input until the handler returns.
    ''' </summary>
    Friend WithEvents btnSetValues As System.Windows.Forms.Button
    ''' <summary>
    ''' The UV warn and UV fault inputs are declared in reverse order, SWD first down to SWA. Layout
    ''' and tab order come from each control's own properties, such as Location and TabIndex, not
    ''' from declaration order, so reordering these lines changes nothing on screen.
    ''' </summary>
    Friend WithEvents nudSWDUvWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudSWDUvFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudSWCUvWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudSWCUvFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudSWBUvWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudSWBUvFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudSWAUvWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' As with the other rows, only the SWA side carries the UV caption labels. The SWB, SWC and
    ''' SWD UV inputs are paired only with numbered labels.
    ''' </summary>
    Friend WithEvents lblUvWarnLimit As System.Windows.Forms.Label
    Friend WithEvents nudSWAUvFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblUvFaultLimit As System.Windows.Forms.Label
    ''' <summary>
    ''' Twelve panels are declared, Panel1 through Panel12. A Panel is a container, so moving a
    ''' control into or out of one changes which radio buttons count as its siblings. It also makes
    ''' the control's Location relative to the panel, not the form.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A Label repaints only when the UI thread is free. Status text set just before long work on
    ''' that thread stays unseen until the work ends, unless the label is refreshed first.
    ''' </summary>
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Vin OV fault inputs follow the same reverse SWD-to-SWA declaration order as the UV
    ''' inputs above. This order has no effect at run time.
    ''' </summary>
    Friend WithEvents nudSWDVinOVFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudSWCVinOVFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudSWBVinOVFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudSWAVinOVFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Enabled to False on a Button stops its Click from firing, including through
    ''' PerformClick. Disabling this button and btnSetValues while one of them is working keeps a
    ''' second click from starting overlapping work.
    ''' </summary>
    Friend WithEvents btnLoadValuesFromDevice As System.Windows.Forms.Button

#Region "Constants"
    'VOUT_MODE
    'Scale Loop
    Dim SWAScaleLoop, SWBScaleLoop, SWCScaleLoop, SWDScaleLoop As Single

    'DAC Resolution Voltage Values
    ''' <summary>
    ''' Private here and Dim above both declare private fields, so the two spellings behave the
    ''' same.
    ''' </summary>
    Private SWADACValue, SWBDACValue, SWCDACValue, SWDDACValue As Integer
#End Region

    'Form Load
    ''' <summary>
    ''' Integer fields default to 0, so each switcher's mode reads 0 until a value is stored.
    ''' </summary>
    Private SWAVoutMode, SWBVoutMode, SWCVoutMode, SWDVoutMode As Integer
    'VOUT_MODE
    'Scale Loop

#Region "Defining Registers"
    ' Step 3. Define the register listing for the readback.

#End Region
End Class
