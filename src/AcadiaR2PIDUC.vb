' Holds the state of a Windows Forms user control for tuning a PID loop. It keeps the gain and
' filter settings, the power-stage and MOSFET data, and the computed Bode and output-impedance
' curves. A parallel set of AutoTune fields keeps tuned results separate from the manual ones.
#Region "Imports"

Imports System.Windows.Forms.DataVisualization.Charting

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaR2PIDUC
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents picHelpPIDLoadModel As System.Windows.Forms.PictureBox
    Friend WithEvents picHelpPIDOutputImpedance As System.Windows.Forms.PictureBox
    Friend WithEvents picKp As System.Windows.Forms.PictureBox
    Friend WithEvents picKpole2 As System.Windows.Forms.PictureBox
    Friend WithEvents picKpole1 As System.Windows.Forms.PictureBox
    Friend WithEvents picKd As System.Windows.Forms.PictureBox
    Friend WithEvents picKi As System.Windows.Forms.PictureBox

    Private _loopNumber As Integer

#Region "UC Properties"
#End Region

    Private Kp As Single
    Private ki As Single
    Private Kd As Single
    Private lpf0 As Single
    Private lpf1 As Single
    Private lpf2 As Single
    Private switchingFreq As Single
    Private numberOfPhases As Integer
    Private Fsw As Single
    Private loadlineBW As Single
    Private loadlineEn As Boolean
    Private loadline As Single
    Private bodeCrossoverFreq As Single
    Private bodePhaseMargin As Single
    Private bodeGainMargin As Single
    ''' <summary>
    ''' Starts at 7, well below the 51 slots each MOSFET array provides.
    ''' </summary>
    Private mosfetCount As Integer = 7
    Private powIRstages As New ArrayList
    ''' <summary>
    ''' 51 entries each, filled by InitializeMosfet.
    ''' </summary>
    Private hsMosfet(50) As stMosfet
    ''' <summary>
    ''' Declared with the same upper bound as hsMosfet, so both arrays hold 51 entries.
    ''' </summary>
    Private lsMosfet(50) As stMosfet

    Private L As Single
    Private DCR As Single
    ''' <summary>
    ''' Holds the AutoTune page while it is off the tab control.
    ''' </summary>
    Private hideTabs As New List(Of TabPage)
    ''' <summary>
    ''' In Visual Basic the bound 270 is the last index, so each curve array holds 271 points; the
    ''' AutoTune curve arrays use the same length.
    ''' </summary>
    Private ZoutPhase(270) As Single
    Private ZoutGain(270) As Single
    Private ZoutOLMax As Single
    Private ZoutMax As Single
    Private ZoutOL(270) As Single
    Private ATbodePhase(270) As Single
    Private ATbodeGain(270) As Single
    Private ATCrossoverFreq As Single
    Private ATPhaseMargin As Single
    Private ATGainMargin As Single
    ''' <summary>
    ''' AutoTune counterparts of Kp, ki, Kd, lpf1 and lpf2; lpf0 has no AutoTune copy.
    ''' </summary>
    Private KpAT As Single
    Private KiAT As Single
    Private KdAT As Single
    Private LPF1AT As Single
    Private LPF2AT As Single
    Private ZoutOLAT(270) As Single
    Private ZoutPhaseAT(270) As Single
    Private ZoutGainAT(270) As Single
    Private ZoutMaxAT As Single
    Private ZoutOLMaxAT As Single

    ''' <summary>
    ''' Five consecutive values from 0 to 4, so each constant names a distinct position.
    ''' </summary>
    Private Const CONST_CROSSOVERFREQ As Integer = 0
    Private Const CONST_ZERO As Integer = 1
    Private Const CONST_PHASEMARGIN As Integer = 2
    Private Const CONST_GAINMARGIN As Integer = 3
    Private Const CONST_FACTOR As Integer = 4

#Region "Autotune Varibles"
    Private ContinueAutoTune As Boolean
#End Region

    ''' <summary>
    ''' Declared without New, so each tooltip stays Nothing until one is assigned.
    ''' </summary>
    Private kpWarningMsg As ToolTip
    Private kiWarningMsg As ToolTip
    Private kdWarningMsg As ToolTip
    Private kpole1WarningMsg As ToolTip
    Private kpole2WarningMsg As ToolTip

End Class
