Imports Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class MeldaraPIDUC
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    'PID Coefficients
    Private Kp As Single
    ''' <summary>
    ''' A rate per millisecond is 1000 times the same rate per second, so 0.5 in 1/ms is 500 in 1/s.
    ''' </summary>
    Private ki As Single    ' Used to anticipate 'ki' (all lower case to signify that it is measured in 1/s vs 1/ms)
    ''' <summary>
    ''' Like Kp and ki, Kd is a Single with about seven significant digits, so a value converted to
    ''' pole-zero form and back may differ in its last digits from the one entered.
    ''' </summary>
    Private Kd As Single

    'lpf Coefficients
    Private lpf0 As Single
    Private lpf1 As Single
    Private lpf2 As Single

    Private fudgeKp As Single
    Private fudgeKd As Single

    Private switchingFreq As Single
    Private numberOfPhases As Integer

    Private Fsw As Single
    Private AvpBW As Single
    Private loadlineEn As Boolean
    Private loadline As Single

    'ZoutPlot Vars

    Private L As Single
    Private DCR As Single

    Private helpCapacitor1 As MeldaraPIDHelpCapacitor

    Private ZoutOLMax As Single
    Private ZoutMax As Single   'Output impedance with compensation

End Class
