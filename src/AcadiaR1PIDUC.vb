<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaR1PIDUC
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Constants and Enumerations"
    'Loop indentifer for this user control
    Private _loopNumber As Integer

    'PID Coefficients
    Private Kp As Single
    ''' <summary>
    ''' Visual Basic names are case-insensitive, so this field is the same name as "Ki" and no other
    ''' member of this class may be called Ki.
    ''' </summary>
    Private ki As Single
    Private Kd As Single

    'Low Pass filter poles and zero
    Private lpf0 As Single
    ''' <summary>
    ''' These Singles start at 0 until assigned, so a pole read before any assignment is 0.
    ''' </summary>
    Private lpf1 As Single
    Private lpf2 As Single


    'Switching frequency in Hz
    Private switchingFreq As Single

    'Number of phases phases
    Private numberOfPhases As Integer

    'Switching frequency
    Private Fsw As Single

    'Loadline feedback model parameters
    Private loadlineBW As Single
    ''' <summary>
    ''' Starts False, so loadline feedback reads as disabled until it is set.
    ''' </summary>
    Private loadlineEn As Boolean
    Private loadline As Single

    'Bode plot data
    ''' <summary>
    ''' The margin and crossover values start at 0, which cannot be told apart from a computed
    ''' result of 0.
    ''' </summary>
    Private bodeCrossoverFreq As Single
    Private bodePhaseMargin As Single
    Private bodeGainMargin As Single

    'Power stage specific parameters

    'Values used for autotuning
    Private Const MAXLOADLINEVALUE As Single = 2.1

    'Following info should be collected from the UC and passed during construction
    Private L As Single    'Inductor value in henries
    Private DCR As Single  'Inductor DCR in ohms

    'List containing tabs that need to be hidden from this UserControl.

    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Private ZoutOLMax As Single
    Private ZoutMax As Single

    'Autotuning parameters

    'PID Coefficients for Auto tune
    Private KpAT As Single
    ''' <summary>
    ''' Until assigned these gains are 0, not a copy of Kp, Ki and Kd.
    ''' </summary>
    Private KiAT As Single
    Private KdAT As Single

    'Low Pass filter poles and zeros for Autotune
    Private LPF1AT As Single
    Private LPF2AT As Single

    'Output impedance bode plots for autotune
    Private ZoutMaxAT As Single
    Private ZoutOLMaxAT As Single


    'Constant values 
    Private Const CONST_CROSSOVERFREQ As Integer = 0
    ''' <summary>
    ''' CONST_ZERO has the value 1, not 0; the code 0 belongs to CONST_CROSSOVERFREQ.
    ''' </summary>
    Private Const CONST_ZERO As Integer = 1
    ''' <summary>
    ''' The five codes run 0 to 4 with no gaps; each must stay distinct for comparisons to tell them
    ''' apart, and changing one changes every place that compares against it.
    ''' </summary>
    Private Const CONST_PHASEMARGIN As Integer = 2
    Private Const CONST_GAINMARGIN As Integer = 3
    Private Const CONST_FACTOR As Integer = 4

#End Region

End Class
