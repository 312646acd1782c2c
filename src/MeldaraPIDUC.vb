' Builds a user control that holds inputs for input and output voltage and for four capacitor
' banks (quantity, capacitance, ESR, ESL), and shows loop-stability figures. The constructor runs
' in a fixed order: designer setup, storing the loop number, MOSFET setup, restoring settings,
' then the Bode calculation. After that it writes the crossover frequency and the phase and gain
' margins to text boxes. The Bode and output-impedance results sit in class-level arrays with 271
' points each. A value of -1 in the crossover or margin fields makes the display show a
' placeholder.
Option Explicit On

Imports System.Math
Imports System.Numerics
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class MeldaraPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind directly to these controls' events.
    ''' </summary>
    Friend WithEvents nudBank3Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFsw As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfPhases As System.Windows.Forms.Label
    Friend WithEvents nudVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label535 As System.Windows.Forms.Label
    Friend WithEvents Label536 As System.Windows.Forms.Label
    Friend WithEvents lblHsMosfet As System.Windows.Forms.Label
    Friend WithEvents nudVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLsMosfet As System.Windows.Forms.Label
    Friend WithEvents Label523 As System.Windows.Forms.Label
    Friend WithEvents Label526 As System.Windows.Forms.Label
    Friend WithEvents grpMLCC1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudBank4ESL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents nudBank4ESR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents nudBank4Cap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents nudBank4Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpBulk As System.Windows.Forms.GroupBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    ''' <summary>
    ''' Bank 1's ESL, ESR and capacitance inputs are Public, so code outside the assembly can reach
    ''' them; the other controls are Friend.
    ''' </summary>
    Public WithEvents nudBank1ESL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Public WithEvents nudBank1ESR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Public WithEvents nudBank1Cap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents nudBank1Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpMLCC2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudBank2ESL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents nudBank2ESR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents nudBank2Cap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents Label185 As System.Windows.Forms.Label
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents nudBank2Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tabZoutPlot As System.Windows.Forms.TabPage
    Friend WithEvents picZoutPlot As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Holds the loop number passed to the constructor.
    ''' </summary>
    Dim _loopNumber As Integer
    ''' <summary>
    ''' Stays False until the Load event fires, which separates construction-time work from work
    ''' done after the control is shown.
    ''' </summary>
    Dim formLoaded As Boolean = False
    ''' <summary>
    ''' An upper bound of 270 gives 271 elements, indices 0 to 270. The phase and gain arrays run in
    ''' parallel.
    ''' </summary>
    Dim bodePhase(270) As Single
    Dim bodeGain(270) As Single
    ''' <summary>
    ''' The crossover frequency and both margins use -1 as their no-value marker, which the
    ''' constructor tests before formatting.
    ''' </summary>
    Dim bodeCrossoverFreq As Single
    Dim bodePhaseMargin As Single
    Dim bodeGainMargin As Single
    ''' <summary>
    ''' Starts at 7, while hsMosfet and lsMosfet each hold 51 entries (indices 0 to 50).
    ''' </summary>
    Dim mosfetCount As Integer = 7
    Dim powIRstages As New System.Collections.ArrayList
    Dim hsMosfet(50) As stMosfet
    Dim lsMosfet(50) As stMosfet
    ''' <summary>
    ''' These are the same 271-entry length as the Bode arrays.
    ''' </summary>
    Dim ZoutPhase(270) As Single
    Dim ZoutGain(270) As Single
    Dim ZoutOL(270) As Single
    '
    '   Constructor for designer
    '
    Public Sub New(ByVal loopNo As Integer)
        '
        'This call is required by the Windows Form Designer, do not delete.
        InitializeComponent()
        ' This is set before InitializeMosfet and RestoreSettings run, so anything they read from
        ' it already holds the caller's value.
        _loopNumber = loopNo
        InitializeMosfet()
        '
        'Add any initialization after the InitializeComponent() call.
        '
        RestoreSettings()
        ' The three result fields are reset to -1 between the two calculation calls. As a result,
        ' only a value assigned by the second call reaches the display checks below.
        CalculateBodePhaseGain()
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        ' Queues a repaint of the Bode picture box now that the calculation has run.
        picBodePlot.Invalidate()
        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' Converts Hz to kHz with one decimal, e.g. 12500 gives "12.5". Abs drops the sign; the
            ' margins below keep theirs.
            txtCrossOverFreq.Text = Format(System.Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
        End If
        ' The margins keep their sign and round to one decimal, so 45.26 shows as "45.3" and -3.04
        ' as "-3.0".
        If bodePhaseMargin = -1 Then
            txtPhaseMargin.Text = "N/A"
        Else
            txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
        End If
        If bodeGainMargin = -1 Then
            txtGainMargin.Text = "N/A"
        Else
            txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
        End If
    End Sub

    ''' <summary>
    ''' Marks the control as loaded once WinForms raises Load, which happens after the constructor
    ''' has finished.
    ''' </summary>
    Private Sub PIDForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        formLoaded = True
    End Sub

End Class
