<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadieR0PIDUC
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Variables"
    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Private _loopNumber As Integer

    'Initial values of PID
    Private Kp As Single                 'Proportional gain
    ''' <summary>
    ''' Visual Basic names ignore case. A second field named Ki would be a duplicate declaration,
    ''' and a local variable named Ki would hide this field inside its method.
    ''' </summary>
    Private ki As Single                 'Integral gain
    Private Kd As Single                 'Differential gain
    Private lpf0 As Single           'Low Pass Filter value #0
    Private lpf1 As Single           'Low Pass Filter value #1
    Private lpf2 As Single           'Low Pass Filter value #2

    'Power stage parameters
    Private switchingFreq As Single 'switching frequency
    ''' <summary>
    ''' This field starts at 0. Dividing by it with / turns both operands into Double, so 8 / 0
    ''' gives Infinity rather than an error. The \ operator throws DivideByZeroException instead.
    ''' </summary>
    Private numberOfPhases As Integer   'number of phases
    ''' <summary>
    ''' Fsw is a separate field from switchingFreq. Setting one leaves the other unchanged.
    ''' </summary>
    Private Fsw As Single           'Switching frequency
    Private loadlineBW As Single    'Loadine Bandwidth
    ''' <summary>
    ''' Starts as False until set, so the loadline is treated as off unless code turns it on.
    ''' </summary>
    Private loadlineEn As Boolean   'Loadline enable
    Private loadline As Single      'Loadline

    'Bode plot data
    Private bodePhase(270) As Single 'Calculated open loop phase
    ''' <summary>
    ''' This array and bodePhase hold the 271 sweep points, indexed 0 to 270.
    ''' </summary>
    Private bodeGain(270) As Single 'Calculated open loop gain
    Private bodeCrossoverFreq As Single        'Crossover Frequency
    Private bodePhaseMargin As Single     'Phase Margin
    Private bodeGainMargin As Single       'Gain Margin

    'Mosfets in the power stage
    Private mosfetCount As Integer = 7
    ''' <summary>
    ''' This is an untyped ArrayList, so each item comes back as Object and must be cast before use.
    ''' </summary>
    Private powIRstages As New ArrayList
    ''' <summary>
    ''' 51 entries each, filled by InitializeMosfet.
    ''' </summary>
    Private hsMosfet(50) As stMosfet   'High side mosfet
    Private lsMosfet(50) As stMosfet   'Low side mosfet
    ''' <summary>
    ''' This is a Single constant. Widened to Double it reads about 2.0999999, so a Double value of
    ''' 2.1 compared against it counts as greater. Being a Const, it is fixed when the code is built
    ''' and cannot be set at run time.
    ''' </summary>
    Private Const MAXLOADLINEVALUE As Single = 2.1

    'Inductor
    Private L As Single 'Inductance in uH
    ''' <summary>
    ''' Starts at 0, the same as L, until the inductor values are set.
    ''' </summary>
    Private DCR As Single 'Inductor DC resistance

    'Zout tab
    Private ZoutPhase(270) As Single        'Zout phase
    ''' <summary>
    ''' ZoutPhase, ZoutGain and ZoutOL hold the 271 sweep points. ZoutOLMax and ZoutMax are plain
    ''' Singles that start at 0.
    ''' </summary>
    Private ZoutGain(270) As Single         'Zout gain
    Private ZoutOLMax As Single          'Zout open loop max
    Private ZoutMax As Single            'Zout closed loop max
    Private ZoutOL(270) As Single           'Zout open loop array

    'Autotune (AT) plot data
    Private ATbodePhase(270) As Single        'bodePhase saved for AT plot
    ''' <summary>
    ''' These fields are kept apart from bodePhase and bodeGain. Storing autotune curves here leaves
    ''' the manual plot data unchanged, and the reverse also holds.
    ''' </summary>
    Private ATbodeGain(270) As Single         'bodeGain saved for AT plot
    Private ATCrossoverFreq As Single  'Crossover Frequency
    Private ATPhaseMargin As Single    'Phase Margin
    Private ATGainMargin As Single     'Gain Margin

    'Autotune values
    Private KpAT As Single
    ''' <summary>
    ''' These hold autotune gains apart from Kp, ki and Kd. Changing them does not change the manual
    ''' values until code copies them across.
    ''' </summary>
    Private KiAT As Single
    Private KdAT As Single
    Private LPF1AT As Single
    Private LPF2AT As Single

    'Autotune Zout
    Private ZoutOLAT() As Single        'Zout open loop array
    ''' <summary>
    ''' This set is kept apart from the Zout tab fields, so autotune impedance results do not
    ''' overwrite the ones shown for the current gains.
    ''' </summary>
    Private ZoutPhaseAT() As Single        'Zout phase
    Private ZoutGainAT() As Single         'Zout gain
    Private ZoutMaxAT As Single          'Zout closed loop max
    Private ZoutOLMaxAT As Single            'Zout open loop max

    'Constants
    Private Const CONST_CROSSOVERFREQ As Integer = 0
    ''' <summary>
    ''' Together with CONST_CROSSOVERFREQ, these five codes take the distinct values 0 through 4. A
    ''' new code needs a value outside that range so that no two of them compare equal.
    ''' </summary>
    Private Const CONST_ZERO As Integer = 1
    Private Const CONST_PHASEMARGIN As Integer = 2
    Private Const CONST_GAINMARGIN As Integer = 3
    Private Const CONST_FACTOR As Integer = 4

    'Kill autoTune process if true
    Private ContinueAutoTune As Boolean

#End Region

End Class
