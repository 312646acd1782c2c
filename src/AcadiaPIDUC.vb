' Designer-generated part of a Windows Forms user control that declares Single, Integer and
' Boolean fields named as PID gains, filter terms, switching and phase settings, loadline, Bode
' results, inductor values and auto-tune counterparts, plus two sets of constants.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaPIDUC
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared with Dim at class level are Private, so only code in this class can read or
    ''' set them.
    ''' </summary>
    Dim _loopNumber As Integer
    Dim Kp As Single, ki As Single, Kd As Single
    Dim lpf0 As Single, lpf1 As Single, lpf2 As Single
    Dim switchingFreq As Single
    Dim numberOfPhases As Integer
    Dim Fsw As Single
    Dim loadlineBW As Single
    Dim loadlineEn As Boolean, loadline As Single
    ''' <summary>
    ''' The three Single values start at 0.
    ''' </summary>
    Dim bodeCrossoverFreq As Single
    Dim bodePhaseMargin As Single
    Dim bodeGainMargin As Single
    ''' <summary>
    ''' 2.1 is a Double literal narrowed to Single, so the constant holds the nearest Single value
    ''' rather than exactly 2.1.
    ''' </summary>
    Private Const MAXLOADLINEVALUE As Single = 2.1
    Private L As Single, DCR As Single 'inductor

    'Auto tune variable
    Dim ZoutOLMax As Single
    Dim ZoutMax As Single
    Dim KpAT As Single, KiAT As Single, KdAT As Single
    Dim LPF1AT As Single, LPF2AT As Single
    Dim ZoutMaxAT As Single
    Dim ZoutOLMaxAT As Single
    ''' <summary>
    ''' The five constants take the distinct values 0 through 4 in declaration order.
    ''' </summary>
    Private Const CONST_CROSSOVERFREQ As Integer = 0, CONST_ZERO As Integer = 1, CONST_PHASEMARGIN As Integer = 2, CONST_GAINMARGIN As Integer = 3, CONST_FACTOR As Integer = 4
End Class
