<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadieR0Protection
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared WithEvents, so any method of this class that names one in a
    ''' Handles clause is wired to its events, and assigning a different control to the field moves
    ''' that wiring to the new control. Friend makes them reachable from other code in the same
    ''' assembly.
    ''' </summary>
    Friend WithEvents lblL1UVLowThr As System.Windows.Forms.Label
    Friend WithEvents lblL2UVHighThr As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' A GroupBox draws the controls added to it inside its own border, and hiding, disabling or
    ''' moving the box does the same to all of them at once.
    ''' </summary>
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
    ''' The per-loop controls come as separate L1/Loop1 and L2/Loop2 fields rather than an array, so
    ''' code that handles both loops must name each field on its own. On these ComboBox fields,
    ''' SelectedIndex is -1 and SelectedItem is Nothing while no item is chosen, so reading them
    ''' needs that case handled.
    ''' </summary>
    Friend WithEvents cboLoop2ReltiveUVPThrEn As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoop1ReltiveUVPThrEn As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cboLoop2ReltiveOVPThrEn As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoop1ReltiveOVPThrEn As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' The label names spell Relative in full, while the combo boxes above use Reltive, so a search
    ''' on one spelling will not find both sets of related controls.
    ''' </summary>
    Friend WithEvents lblL1RelativeOVPThrEn As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents lblL2RelativeOVPThrEn As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblL1RelativeUVPThrEn As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblL2RelativeUVPThrEn As System.Windows.Forms.Label

#Region "Constants"
    ''' <summary>
    ''' Loop numbers here are zero-based, so loop 1 is 0 and loop 2 is 1. A Const declared in a
    ''' class without an access modifier is Private, so these two values are visible only inside
    ''' this form.
    ''' </summary>
    Const LOOP_1 As Integer = 0
    Const LOOP_2 As Integer = 1
#End Region ' Constants

End Class
