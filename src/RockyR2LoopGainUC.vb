' Declares the fields of a designer-generated partial UserControl. It holds two TabControls, four
' TabPages and GroupBoxes, with NumericUpDown, TextBox, ComboBox, CheckBox and Label inputs, plus
' a Chart, an ErrorProvider and a PictureBox. After the controls come private Single, Integer,
' Boolean, list and array fields that hold numeric state. Because the class is Partial, these
' declarations merge with any other Partial RockyR2LoopGainUC declaration in the project into one
' type, so every method of that type shares these fields. The control fields are Friend
' WithEvents, so methods of the class can subscribe to their events through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RockyR2LoopGainUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Stays Nothing until a container object is assigned to it, so any call made through it needs
    ''' a Nothing check first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets every type in the same assembly reach the field. WithEvents means that assigning
    ''' a new control to the field moves any Handles-bound event handlers from the old instance to
    ''' the new one.
    ''' </summary>
    Friend WithEvents tabLoopGain As System.Windows.Forms.TabControl
    Friend WithEvents tabDesignInputs As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox gives its selection as an object or a string, unlike the NumericUpDown inputs, so
    ''' reading a number from it takes a conversion that fails on text that is not numeric.
    ''' </summary>
    Friend WithEvents cboVoutScaleFactor As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal held between Minimum and Maximum, which default to 0 and
    ''' 100. Copying it into one of the Single fields below narrows it to about seven significant
    ''' digits.
    ''' </summary>
    Friend WithEvents nudVinRipplePP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label42 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox keeps its value as a String, so a number shown here must be formatted and a number
    ''' read back must be parsed, and non-numeric text makes the parse fail.
    ''' </summary>
    Friend WithEvents txtMaxVoutTranUnderOvershoot As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents nudMaxVoutTranUnderOvershootRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents nudILoadStepAmp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents nudVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtVoutRipplePP As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtVref As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents nudVoutRipplePPRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents nudFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents nudIout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudInductanceAtLSAT As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents nudSaturationCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents nudDCR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents nudTolerance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents nudInductor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtRecommendedInductor As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nudInductorRippleCurrentPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tabLoadModel As System.Windows.Forms.TabPage
    Friend WithEvents grpOutputCapSelection As System.Windows.Forms.GroupBox
    Friend WithEvents nudRMB2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents nudLMB2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents nudRMB1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents nudLMB1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents nudType3Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudESL3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents nudESR3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nudCout3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents grpType2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudType2Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudESL2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudESR2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudCout2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents grpType1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudType1Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudESL1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudESR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudCout1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabBodePlot As System.Windows.Forms.TabPage
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' This TabControl is separate from tabLoopGain, so its SelectedIndex and its page list change
    ''' independently of the outer tab selection.
    ''' </summary>
    Friend WithEvents tabPlot As System.Windows.Forms.TabControl
    Friend WithEvents tabAtNoLoad As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Chart comes from the System.Windows.Forms.DataVisualization assembly, which the project must
    ''' reference for this declaration to compile.
    ''' </summary>
    Friend WithEvents chrtAtNoLoad As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents nudRecKi As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRecKiRegValueDB As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents nudRecKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRecKpRegValueDB As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents grpRecommendedPIController As System.Windows.Forms.GroupBox
    Friend WithEvents grpUserDefinedPIController As System.Windows.Forms.GroupBox
    Friend WithEvents nudUserKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUserKi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents lblUserKiRegValueDB As System.Windows.Forms.Label
    Friend WithEvents lblUserKpRegValueDB As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents nudCrossoverFreq As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' CheckBox.Checked is a Boolean kept apart from the useRecommendedValues field below, and the
    ''' two agree only if code copies one into the other.
    ''' </summary>
    Friend WithEvents chkUseRecommendedValues As System.Windows.Forms.CheckBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents txtUserBW As System.Windows.Forms.TextBox
    Friend WithEvents txtUserPhaseMargin As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents txtRecBW As System.Windows.Forms.TextBox
    Friend WithEvents txtRecPhaseMargin As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    ''' <summary>
    ''' ErrorProvider flags a control with an icon and a tooltip through SetError, and one instance
    ''' can flag several controls at once, each with its own message.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents nudCapacitor As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCapacitor As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox shows an Image. With the default SizeMode of Normal, the image is drawn at full
    ''' size from the top-left corner and clipped if it is larger than the box.
    ''' </summary>
    Friend WithEvents picLoadModel As System.Windows.Forms.PictureBox

#Region "private variable"
    ''' <summary>
    ''' Both lists start as Nothing. If their entries are paired by index, that pairing holds only
    ''' while every add or remove touches both lists at the same position.
    ''' </summary>
    Private ControlList As List(Of String)
    Private VariableList As List(Of Single)

    ''' <summary>
    ''' Starts False like every Boolean field, so any check made before it is set reads False.
    ''' </summary>
    Private formLoaded As Boolean
    Private useRecommendedValues As Boolean

    ''' <summary>
    ''' Declared with empty parentheses, so both arrays are Nothing until ReDim or an assignment
    ''' gives them storage, and indexing them before that throws NullReferenceException.
    ''' </summary>
    Private kpDictionary() As Single
    Private kidictionary() As Single
#End Region


#Region "Rocky Loop Gain Tool"
#Region "Rocky LoopGain Public Variable"
    ''' <summary>
    ''' This is the only Public field, so code outside the assembly can read and write it directly
    ''' with no validation. As an Integer it starts at 0.
    ''' </summary>
    Public loopIndex As Integer

    ''' <summary>
    ''' Single fields start at 0 and keep about seven significant digits. For example, 0.1 is stored
    ''' as roughly 0.100000001, and very large or very small magnitudes lose their low-order digits.
    ''' </summary>
    Private vin As Single
    Private vout As Single
    Private voutScaleFactor As Single
    Private vsupply As Single
    ''' <summary>
    ''' Stored as a Single rather than a Boolean, so CBool turns any nonzero value into True.
    ''' </summary>
    Private useInternal5V As Single
    Private iout As Single
    Private fsw As Single
    Private ILoadStepAmp As Single
    Private inductorRippleCurrentPercent As Single
    Private recommendedInductor As Single
    Private inductor As Single
    ''' <summary>
    ''' Unlike its Single neighbours, this is an Integer. Assigning a fractional number rounds it to
    ''' even under VB conversion, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private tolerance As Integer
    Private dcr As Single
    Private inductorSaturationCurrent As Single
    Private inductanceAtLsat As Single
    Private lmb1 As Single
    Private lmb2 As Single
    Private rmb1 As Single
    Private rmb2 As Single
    Private Cout1 As Single
    Private esr1 As Single
    Private esl1 As Single
    Private type1Quantity As Single
    Private cout2 As Single
    Private esr2 As Single
    Private esl2 As Single
    Private type2Quantity As Single
    Private cout3 As Single
    Private esr3 As Single
    Private esl3 As Single
    Private type3Quantity As Single
    Private kpRec As Single
    Private kiRec As Single
    Private kpUser As Single
    Private kiUser As Single
    Private crossoverFreq As Single
    Private phaseMarginRec As Single
    Private bandwidthRec As Single
    Private phaseMarginUser As Single
    Private bandwidthUser As Single

    Private vinRipplePP As Single
    Private voutRipplePP As Single
    Private maxVoutTranUnderOverShoot As Single
    Private vref As Single
    Private lrecommend As Single   'Rocky R2
    ''' <summary>
    ''' Holds whole numbers only, while the loadSlewRate field next to it is a Single that can carry
    ''' fractions.
    ''' </summary>
    Private loadRepetitionRate As Integer   'Rocky R2
    Private loadSlewRate As Single  'Rocky R2
    ''' <summary>
    ''' These three arrays are Nothing until assigned. If they hold one sweep point per index, all
    ''' three need the same length, or reading index i past the end of the shortest one throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private loopMagDB() As Single
    Private PhaseDeg() As Single
    ''' <summary>
    ''' Integer elements hold whole numbers up to 2,147,483,647, so a fractional value assigned here
    ''' is rounded, and a larger one overflows.
    ''' </summary>
    Private sweepFreq() As Integer

#End Region

#End Region

End Class
