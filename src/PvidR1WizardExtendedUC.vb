' Declares the controls and working state of a tabbed user control with four pages (system,
' protection, Vout and PVID settings), built from panels, radio buttons, combo boxes, numeric
' up-downs, labels and warning pictures. As a partial class, it shares these members with every
' other part of the same class. Besides the controls, it keeps hosted picture controls, Single
' limits and a resolution value, a flag and an exponent, and one ToolTip per warning message. No
' methods appear here, so nothing in this part sets any order of calls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PvidR1WizardExtendedUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Typed as the IContainer interface and left Nothing until assigned, so any code that walks or
    ''' disposes it must allow for Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from the whole assembly. WithEvents lets a Handles
    ''' clause bind its events, and assigning a new control to the field moves those handlers to the
    ''' new control.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabSystem As System.Windows.Forms.TabPage
    ''' <summary>
    ''' In Windows Forms, a RadioButton clears its siblings only inside the same parent container,
    ''' so a choice pair must share a parent to stay mutually exclusive.
    ''' </summary>
    Friend WithEvents pnlPvidDelay As System.Windows.Forms.Panel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents rad2p5Delay As System.Windows.Forms.RadioButton
    Friend WithEvents rad0Delay As System.Windows.Forms.RadioButton
    Friend WithEvents pnlVoutSelect As System.Windows.Forms.Panel
    Friend WithEvents radPvidVout As System.Windows.Forms.RadioButton
    Friend WithEvents radPMBusVout As System.Windows.Forms.RadioButton
    Friend WithEvents pnlFCCM As System.Windows.Forms.Panel
    Friend WithEvents radDiodeEmulation As System.Windows.Forms.RadioButton
    Friend WithEvents radFCCM As System.Windows.Forms.RadioButton
    Friend WithEvents chkAddressOffset As System.Windows.Forms.CheckBox
    Friend WithEvents lblFsw As System.Windows.Forms.Label
    Friend WithEvents tabProtection As System.Windows.Forms.TabPage
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents cboOcFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboOtFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboUvFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboOvFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents tabVout As System.Windows.Forms.TabPage
    Friend WithEvents tabPVID As System.Windows.Forms.TabPage
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents rad10mV As System.Windows.Forms.RadioButton
    Friend WithEvents rad5mV As System.Windows.Forms.RadioButton
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' The switching frequency and its unit are shown by the labels on either side of this
    ''' ComboBox.
    ''' </summary>
    Friend WithEvents cboFsw As System.Windows.Forms.ComboBox
    Friend WithEvents lblFswUnit As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown keeps its Value as a Decimal, so comparing it with the Single limit fields
    ''' below needs a conversion.
    ''' </summary>
    Friend WithEvents nudVboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVboot As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Four PictureBoxes, one each for margin low, margin high, Vout max and Vboot, which match
    ''' four of the ToolTip fields further down.
    ''' </summary>
    Friend WithEvents picMarginLowWarning As System.Windows.Forms.PictureBox
    Friend WithEvents picMarginHighWarning As System.Windows.Forms.PictureBox
    Friend WithEvents picVoutMaxWarning As System.Windows.Forms.PictureBox
    Friend WithEvents picVbootWarning As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cboResolution As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents rad0p25 As System.Windows.Forms.RadioButton
    Friend WithEvents rad0p125 As System.Windows.Forms.RadioButton
    Friend WithEvents rad0p5 As System.Windows.Forms.RadioButton
    Friend WithEvents rad1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' The transition rate can be typed directly and also chosen with the rad1, rad0p5, rad0p25 and
    ''' rad0p125 options above.
    ''' </summary>
    Friend WithEvents nudTransitionRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudMarginLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents nudMarginHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nudVoutMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboENPinBehavior As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboOperation As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' A Single starts at 0 until it is assigned, so reading it before then gives zero.
    ''' </summary>
    Private TransitionExponent As Single
    ''' <summary>
    ''' The four hosted picture controls are Nothing until created, so any code that shows one must
    ''' create it first.
    ''' </summary>
    Private PicFCCM As PicSVIDR1FCCMUC
    Private PicDE As PicSVIDR1DEUC
    Private PicVbootToPVIDDelay2p5 As PicSVIDR1VbootToPVIDDelay2p5UC
    Private PicVbootToPVIDDelay0 As PicSVIDR1VbootToPVIDDelay0UC
    ''' <summary>
    ''' A Boolean starts False, so the exponent counts as not loaded until this flag is set.
    ''' </summary>
    Private exponentLoaded As Boolean
    ''' <summary>
    ''' Like every Single field here, these limits start at 0 until they are assigned.
    ''' </summary>
    Private vidResolution As Single
    Private maxVout As Single
    Private maxVoutMax As Single
    Private maxMarginhigh As Single
    Private maxMarginLow As Single
    Private maxOvFaultLimit As Single
    Private maxPowerGoodOn As Single
    Private maxPowerGoodOff As Single
    ''' <summary>
    ''' Each message has its own ToolTip, so one warning's text can be changed without touching the
    ''' others. Every field stays Nothing until it is created.
    ''' </summary>
    Private i2cAddrWarningMsg As ToolTip
    Private pmbusAddrWarningMsg As ToolTip
    Private vbootWarningMsg As ToolTip
    Private voutTrimWarningMsg As ToolTip
    Private voutMaxWarningMsg As ToolTip
    Private marginHighWarningMsg As ToolTip
    Private marginLowWarningMsg As ToolTip
    Private pvid0WarningMsg As ToolTip
    Private pvid1WarningMsg As ToolTip
    Private pvid2WarningMsg As ToolTip
    Private pvid3WarningMsg As ToolTip
    Private ioutOCFaultLimitMsg As ToolTip

End Class
