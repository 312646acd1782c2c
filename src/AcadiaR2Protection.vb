<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaR2Protection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields. Assigning a new control to one of them
    ''' unhooks the handlers from the old control and hooks them to the new one, so a control
    ''' replaced at run time keeps its handlers.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' tssMessage is a ToolStripStatusLabel, which is a ToolStripItem and not a Control, so it has
    ''' no Control-only events such as Validating. Text assigned to it shows in the StatusStrip that
    ''' holds it.
    ''' </summary>
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A Button raises Click both for a mouse press and when PerformClick is called in code, so a
    ''' handler bound through a Handles clause runs the same way on either path.
    ''' </summary>
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    ''' <summary>
    ''' Switching tabs raises Selecting before Selected and SelectedIndexChanged. Setting e.Cancel
    ''' to True in a Selecting handler keeps the current page showing.
    ''' </summary>
    Friend WithEvents tbcProtection As System.Windows.Forms.TabControl
    Friend WithEvents tabVoutUVPOVP As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox disables every control inside it. Each child's
    ''' Enabled property then reads False until the group is enabled again, even though the child's
    ''' own setting was never changed.
    ''' </summary>
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ComboBox.SelectedIndex is -1 when nothing is selected, and setting an index below -1 or at
    ''' or beyond Items.Count raises ArgumentOutOfRangeException. Both cases matter when a stored
    ''' setting is mapped to a list entry.
    ''' </summary>
    Friend WithEvents cboLoop1UvpThreshold As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents grpUvpAcLoad As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Setting SelectedIndex from code raises SelectedIndexChanged just as a pick by the user does,
    ''' when the index actually changes. A handler bound with Handles therefore also runs while
    ''' values are being loaded into this list.
    ''' </summary>
    Friend WithEvents cboFixedOVPThreshold As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHsMosfet As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Under the default DropDown style the user can type text that matches no item. SelectedIndex
    ''' then stays -1 while Text holds what was typed.
    ''' </summary>
    Friend WithEvents cboLoop1OvpThreshold As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' TabPage.Visible does not hide a page's tab header. A page drops out of the tab strip only
    ''' when it is removed from the TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents tabOTP As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Label.Text holds a String, so a number shown here is formatted text. It cannot be read back
    ''' as a value without parsing it.
    ''' </summary>
    Friend WithEvents lblLoop1MaxTemp As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox raises Click like a button but never takes keyboard focus, so an action bound
    ''' to its Click can only be reached with the mouse.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLoop1OvtpThresh As System.Windows.Forms.Label
    ''' <summary>
    ''' TrackBar.Value is an Integer bounded by Minimum and Maximum, and setting it outside that
    ''' range raises ArgumentOutOfRangeException. A stored value must therefore be checked or
    ''' clamped before it is loaded into any of the track bars.
    ''' </summary>
    Friend WithEvents trkLoop1MaxTemp As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Scroll is raised only when the user moves the thumb, while ValueChanged is also raised when
    ''' code sets Value. The two events therefore behave differently while settings are being
    ''' loaded.
    ''' </summary>
    Friend WithEvents trkLoop1OvtpThresh As System.Windows.Forms.TrackBar
    Friend WithEvents tabOCP As System.Windows.Forms.TabPage
    Friend WithEvents grpLoop2OCP As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoop1OCP As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' SelectedIndex counts TabPages from 0 in the order they sit in the TabPages collection, so
    ''' code that selects a page by number depends on that order.
    ''' </summary>
    Friend WithEvents tabVinOVPUVP As System.Windows.Forms.TabPage
    Friend WithEvents grpLoop1Vin As System.Windows.Forms.GroupBox
    Friend WithEvents lblVin1Off As System.Windows.Forms.Label
    Friend WithEvents lblVin1On As System.Windows.Forms.Label
    ''' <summary>
    ''' SmallChange sets how far the arrow keys move the thumb and LargeChange sets the Page Up and
    ''' Page Down step. TickFrequency changes only the tick marks and not the values the bar can
    ''' hold.
    ''' </summary>
    Friend WithEvents trkVin1On As System.Windows.Forms.TrackBar
    Friend WithEvents trkVin1Off As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' CheckedChanged is raised when Checked is set from code as well as when the user clicks, but
    ''' only when the value actually changes.
    ''' </summary>
    Friend WithEvents chkVinEnableUVP As System.Windows.Forms.CheckBox
    Friend WithEvents tabVaux As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents chkTsen2En As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' While ThreeState is False, clicks toggle only between Checked and Unchecked, and Checked is
    ''' the Boolean view of that state.
    ''' </summary>
    Friend WithEvents chkVauxEn As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Items holds Objects, and the list shows each one's ToString text. SelectedItem returns the
    ''' stored object itself, or Nothing when SelectedIndex is -1.
    ''' </summary>
    Friend WithEvents cboLoop2UvpThreshold As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboLoop2OvpThreshold As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Child controls are positioned relative to the GroupBox and not to the form, so moving the
    ''' group moves everything inside it.
    ''' </summary>
    Friend WithEvents grpLoop2Vin As System.Windows.Forms.GroupBox
    Friend WithEvents lblVin2On As System.Windows.Forms.Label
    Friend WithEvents lblVin2Off As System.Windows.Forms.Label
    ''' <summary>
    ''' Raising Minimum above the current Value moves Value up to Minimum, and lowering Maximum
    ''' below Value moves Value down. For example, with Value 5, setting Minimum to 8 leaves Value
    ''' at 8, so the order in which these properties are set can change a loaded value.
    ''' </summary>
    Friend WithEvents trkVin2On As System.Windows.Forms.TrackBar
    Friend WithEvents trkVin2Off As System.Windows.Forms.TrackBar
    Friend WithEvents lblLoop2MaxTemp As System.Windows.Forms.Label
    Friend WithEvents lblLoop2OvtpThresh As System.Windows.Forms.Label
    Friend WithEvents trkLoop2MaxTemp As System.Windows.Forms.TrackBar
    Friend WithEvents trkLoop2OvtpThresh As System.Windows.Forms.TrackBar
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblVin1OVFaultLimit As System.Windows.Forms.Label
    Friend WithEvents trkVin1OVFaultLimit As System.Windows.Forms.TrackBar
    Friend WithEvents lblVin2OVFaultLimit As System.Windows.Forms.Label
    Friend WithEvents trkVin2OVFaultLimit As System.Windows.Forms.TrackBar
    Friend WithEvents cboVin2OVResponse As System.Windows.Forms.ComboBox
    Friend WithEvents lblVin2OVFaultResponse As System.Windows.Forms.Label
    Friend WithEvents cboVin1OVResponse As System.Windows.Forms.ComboBox
    Friend WithEvents lblVin1OVFaultResponse As System.Windows.Forms.Label
    Friend WithEvents grpVauxUVFault As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkEnVauxUVFault As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal. Setting it in code outside Minimum to Maximum raises
    ''' ArgumentOutOfRangeException, but text the user types is clamped into that range when it is
    ''' validated.
    ''' </summary>
    Friend WithEvents nudVauxUVOnThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblVauxUVOnThr As System.Windows.Forms.Label
    Friend WithEvents lblVauxUVOffThr As System.Windows.Forms.Label
    ''' <summary>
    ''' DecimalPlaces sets only how many digits are shown. Value keeps its full Decimal precision,
    ''' so a value set from code can hold more digits than the box displays.
    ''' </summary>
    Friend WithEvents nudVauxUVOffThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboLoop1OCPMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblLoop1PhaseCurrentLimit As System.Windows.Forms.Label
    ''' <summary>
    ''' Text the user types is not committed while they are still typing. It becomes Value, and
    ''' ValueChanged fires, when focus leaves the box, when Enter is pressed or when code reads
    ''' Value.
    ''' </summary>
    Friend WithEvents nudLoop1PhaseCurrentLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblLoop1FastOCP As System.Windows.Forms.Label
    ''' <summary>
    ''' Converting this Decimal with CInt rounds halves to the nearest even number, so 2.5 becomes 2
    ''' and 3.5 becomes 4.
    ''' </summary>
    Friend WithEvents nudLoop1OCP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label545 As System.Windows.Forms.Label
    ''' <summary>
    ''' Lowering Maximum below the current Value, or raising Minimum above it, clamps Value to the
    ''' new bound.
    ''' </summary>
    Friend WithEvents nudLoop1IccMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLoop2OCPMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblLoop2PhaseCurrentLimit As System.Windows.Forms.Label
    ''' <summary>
    ''' Increment is the step used by the arrow buttons and arrow keys. From Value 1.0 with
    ''' Increment 0.5, one up-click gives 1.5, but a typed value does not have to be a multiple of
    ''' the step.
    ''' </summary>
    Friend WithEvents nudLoop2PhaseCurrentLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLoop2FastOCP As System.Windows.Forms.Label
    Friend WithEvents nudLoop2OCP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudLoop2IccMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls on a page that is not the selected tab still exist and keep their values. Labels on
    ''' this page can therefore be written while another tab is showing.
    ''' </summary>
    Friend WithEvents tabSummary As System.Windows.Forms.TabPage
    Friend WithEvents grpVaux As System.Windows.Forms.GroupBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents lblEnVauxUVFault As System.Windows.Forms.Label
    Friend WithEvents lblEnVaux As System.Windows.Forms.Label
    Friend WithEvents lblVauxUVOffThreshold As System.Windows.Forms.Label
    Friend WithEvents lblVauxUVOnThreshold As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lblL1PhaseCurrentLimit As System.Windows.Forms.Label
    Friend WithEvents lblL2PhaseCurrentLimit As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lblL1OCPMode As System.Windows.Forms.Label
    Friend WithEvents lblL2OCPMode As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblL1OCP As System.Windows.Forms.Label
    Friend WithEvents lblL2OCP As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents lblL1ICCMax As System.Windows.Forms.Label
    Friend WithEvents lblL2ICCMax As System.Windows.Forms.Label
    Friend WithEvents grpVinOVP As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' VB names ignore case, so inside this class a bare Label in an expression binds to this field
    ''' rather than to the control type. Keep naming the type in full, as these declarations do.
    ''' </summary>
    Friend WithEvents label As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblL1VinOVResp As System.Windows.Forms.Label
    Friend WithEvents lblL2VinOVResp As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblL1VinOVThr As System.Windows.Forms.Label
    Friend WithEvents lblL2VinOVThr As System.Windows.Forms.Label
    Friend WithEvents grpVinUVP As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblL1UVHighThr As System.Windows.Forms.Label
    Friend WithEvents lblL2UVLowThr As System.Windows.Forms.Label
    Friend WithEvents lblEnVinUVP As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lblL1UVLowThr As System.Windows.Forms.Label
    Friend WithEvents lblL2UVHighThr As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents grpOTP As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblL1OTP As System.Windows.Forms.Label
    Friend WithEvents lblL2VRHOT As System.Windows.Forms.Label
    Friend WithEvents lblTSENS2 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblL1VRHOT As System.Windows.Forms.Label
    Friend WithEvents lblL2OTP As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents grpVoutOVP As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblFixedOVPThr As System.Windows.Forms.Label
    Friend WithEvents lblL1OVPThr As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblL2OVPThr As System.Windows.Forms.Label
    Friend WithEvents grpVoutUVP As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblL1UVPThr As System.Windows.Forms.Label
    Friend WithEvents lblL2UVPThr As System.Windows.Forms.Label
    ''' <summary>
    ''' Calling Items.Clear leaves SelectedIndex at -1, so a selection has to be set again after the
    ''' list is refilled.
    ''' </summary>
    Friend WithEvents cboLoop2RelativeUVPThrEn As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoop1RelativeUVPThrEn As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cboLoop2RelativeOVPThrEn As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoop1RelativeOVPThrEn As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents lblL1RelativeOVPThrEn As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents lblL2RelativeOVPThrEn As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblL1RelativeUVPThrEn As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblL2RelativeUVPThrEn As System.Windows.Forms.Label
    ''' <summary>
    ''' Under the default Normal SizeMode, a PictureBox draws its Image at full size from the
    ''' top-left corner and clips whatever does not fit.
    ''' </summary>
    Friend WithEvents picHelpProtectionVoutUVPOVP As System.Windows.Forms.PictureBox
    Friend WithEvents picHelpProtectionVinOVPUVP As System.Windows.Forms.PictureBox
    Friend WithEvents picHelpProtectionOTP As System.Windows.Forms.PictureBox
    Friend WithEvents picHelpProtectionOCP As System.Windows.Forms.PictureBox
    Friend WithEvents picHelpProtectionVaux As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Each PictureBox raises its own Click, MouseEnter and MouseLeave events. One handler can
    ''' serve many of these boxes when its Handles clause lists them all, and it uses sender to tell
    ''' which box was used.
    ''' </summary>
    Friend WithEvents picLoop2UvpThreshold As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1UvpThreshold As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop2RelativeUVPThrEn As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1RelativeUVPThrEn As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop2OvpThreshold As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1OvpThreshold As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop2RelativeOVPThrEn As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1RelativeOVPThrEn As System.Windows.Forms.PictureBox
    Friend WithEvents picFixedOVPThreshold As System.Windows.Forms.PictureBox
    Friend WithEvents picVin1Off As System.Windows.Forms.PictureBox
    Friend WithEvents picVin1On As System.Windows.Forms.PictureBox
    Friend WithEvents picVin1OVFaultLimit As System.Windows.Forms.PictureBox
    Friend WithEvents picVin2OVFaultLimit As System.Windows.Forms.PictureBox
    Friend WithEvents picVin2Off As System.Windows.Forms.PictureBox
    Friend WithEvents picVin2On As System.Windows.Forms.PictureBox
    Friend WithEvents picVin2OVResponse As System.Windows.Forms.PictureBox
    Friend WithEvents picVin1OVResponse As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1OvtpThresh As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1MaxTemp As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop2MaxTemp As System.Windows.Forms.PictureBox
    Friend WithEvents picTsen2En As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop2OvtpThresh As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1IccMax As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1OCP As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1OCPMode As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1PhaseCurrentLimit As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop2PhaseCurrentLimit As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop2OCPMode As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop2OCP As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop2IccMax As System.Windows.Forms.PictureBox
    Friend WithEvents picVauxEn As System.Windows.Forms.PictureBox
    Friend WithEvents picVauxUVOffThr As System.Windows.Forms.PictureBox
    Friend WithEvents picVauxUVOnThr As System.Windows.Forms.PictureBox
    Friend WithEvents picEnVauxUVFault As System.Windows.Forms.PictureBox
    Friend WithEvents picVin1UVWarnLimit As System.Windows.Forms.PictureBox
    Friend WithEvents lblVin1UVWarnLimit As System.Windows.Forms.Label
    Friend WithEvents trkVin1UVWarnLimit As System.Windows.Forms.TrackBar
    Friend WithEvents picVin2UVWarnLimit As System.Windows.Forms.PictureBox
    Friend WithEvents lblVin2UVWarnLimit As System.Windows.Forms.Label
    Friend WithEvents trkVin2UVWarnLimit As System.Windows.Forms.TrackBar
    Friend WithEvents picHelpProtectionSummary As System.Windows.Forms.PictureBox

#Region "Constants"

    ''' <summary>
    ''' Loop 1 is 0 and Loop 2 is 1, so a loop's number on screen is one more than its identifier
    ''' here.
    ''' </summary>
    Private Const LOOP_1 As Integer = 0
    ''' <summary>
    ''' Const values are fixed at compile time and substituted wherever they are used. LOOP_2
    ''' therefore compares as the literal 1, and as an index it addresses the second entry of a
    ''' zero-based collection, which then needs at least two entries.
    ''' </summary>
    Private Const LOOP_2 As Integer = 1

#End Region

#Region "Variables"
    ''' <summary>
    ''' Dim at class level declares a Private field. It holds 0 until it is assigned, so a read
    ''' before it is set sees 0 rather than raising an error.
    ''' </summary>
    Dim loop1VoutControl As Integer
    ''' <summary>
    ''' Both fields are Integers, so their starting value of 0 cannot be told apart from a value of
    ''' 0 assigned later. The field alone does not show whether it has been set.
    ''' </summary>
    Dim loop2VoutControl As Integer

    'Control Warning tool tip msgs 

#End Region

End Class
