' Declares the child controls and working fields of a Windows Forms user control marked for the
' Windows Forms Designer, with four tab page fields for system, protection, Vout and PVID
' settings. Every control field is declared WithEvents, so methods in any part of this partial
' class can bind to their events with Handles clauses, and all parts share these fields as common
' state. The private fields below hold numeric limits, a loaded flag, tooltips and four embedded
' picture controls, each starting at its type default until other code assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PvidWizardExtendedUC
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets any code in the same assembly reach these controls. Assigning a new object
    ''' to a WithEvents field moves its Handles-bound handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabSystem As System.Windows.Forms.TabPage
    Friend WithEvents pnlPvidDelay As System.Windows.Forms.Panel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents rad2p5Delay As System.Windows.Forms.RadioButton
    Friend WithEvents rad0Delay As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Windows Forms treats all radio buttons inside one container as a single exclusive group, so
    ''' checking one clears the others in that container.
    ''' </summary>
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
    ''' <summary>
    ''' A ComboBox reports SelectedIndex as -1 while nothing is selected, so code reading these
    ''' fault-response boxes has to allow for that case.
    ''' </summary>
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
    Friend WithEvents cboFsw As System.Windows.Forms.ComboBox
    Friend WithEvents lblFswUnit As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown keeps its Value as a Decimal bounded by Minimum and Maximum, and assigning a
    ''' value outside that range raises ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents nudVboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVboot As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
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
    ''' Dim at class level declares a Private field, and a Single starts at 0 until it is assigned.
    ''' </summary>
    Dim TransitionExponent As Single
    ''' <summary>
    ''' These four controls are not WithEvents, so their events can only be handled through
    ''' AddHandler, and each field is Nothing until it is created.
    ''' </summary>
    Private PicFCCM As PicSVIDFCCMUC
    Private PicDE As PicSVIDDEUC
    Private PicVbootToPVIDDelay2p5 As PicSVIDVbootToPVIDDelay2p5UC
    Private PicVbootToPVIDDelay0 As PicSVIDVbootToPVIDDelay0UC
    ''' <summary>
    ''' Starts as False, like any Boolean field.
    ''' </summary>
    Private exponentLoaded As Boolean
    Dim vidResolution As Single
    ''' <summary>
    ''' These limit fields hold 0 until set. A Single keeps about seven significant digits, so an
    ''' exact equality test against a computed value can fail by rounding.
    ''' </summary>
    Dim maxVout As Single
    Dim maxVoutMax As Single
    Dim maxMarginhigh As Single
    Dim maxMarginLow As Single
    Dim maxOvFaultLimit As Single
    Dim maxPowerGoodOn As Single
    Dim maxPowerGoodOff As Single
    ''' <summary>
    ''' Each ToolTip field is Nothing until it is created, so calling SetToolTip through it before
    ''' then raises NullReferenceException.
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
End Class
