Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EvsanorPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Container for the non-visual components the designer adds. It is separate from the Controls
    ''' collection, so components placed here are not children of the control.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A class-level Dim is Private, so formLoaded and the fields below can be seen only inside
    ''' EvsanorPIDUC and its partial parts.
    ''' </summary>
    Private _loopNumber As Integer

    '-----------> Critical global variables for models calculations
    Dim Kp As Single
    ''' <summary>
    ''' VB identifiers are case-insensitive, so ki and a member spelled Ki would be the same name.
    ''' No other member may reuse any of these names in any casing.
    ''' </summary>
    Dim ki As Single
    Dim Kd As Single
    Dim lpf0 As Single
    Dim lpf1 As Single
    Dim lpf2 As Single
    ''' <summary>
    ''' switchingFreq and Fsw are separate fields. Assigning one leaves the other unchanged.
    ''' </summary>
    Dim switchingFreq As Single
    Dim numberOfPhases As Integer
    Dim Fsw As Single
    Dim AvpBW As Single
    Dim loadlineEn As Boolean
    Dim loadline As Single
    Dim bodeCrossoverFreq As Single
    Dim bodePhaseMargin As Single
    Dim bodeGainMargin As Single

    Dim L As Single
    Dim DCR As Single

    ''' <summary>
    ''' Single fields start at 0. A maximum that is only raised by later comparisons therefore never
    ''' falls below 0 unless code resets it.
    ''' </summary>
    Dim ZoutOLMax As Single
    Dim ZoutMax As Single

    ' PID AutoTune'
    Dim KpAT As Single
    Dim KiAT As Single
    Dim KdAT As Single
    Dim LPF1AT As Single
    Dim LPF2AT As Single
    Dim ZoutMaxAT As Single
    Dim ZoutOLMaxAT As Single

    ''' <summary>
    ''' These are distinct Integer codes, 0 through 4. Code that tells them apart relies on each
    ''' value being unique, so a new code should take the next unused value, 5.
    ''' </summary>
    Const CONST_CROSSOVERFREQ As Integer = 0
    Const CONST_ZERO As Integer = 1
    Const CONST_PHASEMARGIN As Integer = 2
    Const CONST_GAINMARGIN As Integer = 3
    Const CONST_FACTOR As Integer = 4

End Class
