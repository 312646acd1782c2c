' Declares the fields of a Windows Forms dialog class split across partial files: controls for
' entering converter and capacitor bank values, and private numeric state for controller gains,
' filter coefficients, switching and phase settings, and Bode-plot results. The controls are
' Friend WithEvents, so handlers elsewhere in the class can bind to them through Handles clauses,
' and the numeric fields carry values between those handlers. Nothing here creates or initializes
' anything, so every control stays Nothing until it is created and assigned.
Imports System.IO.Ports
Imports System.Numerics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class KatahdinPID
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label12 As System.Windows.Forms.Label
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
    ''' <summary>
    ''' Capacitor banks each have quantity, capacitance, ESR and ESL spinners; banks 2 and 4 declare
    ''' all four here, while banks 1 and 3 declare only their quantity in this file.
    ''' </summary>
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
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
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
    ''' <summary>
    ''' The Help, Apply, Cancel and OK buttons are WithEvents fields, so their Click handlers can be
    ''' attached with Handles clauses instead of AddHandler calls.
    ''' </summary>
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' A ToolStripStatusLabel shows text only after it is added to a StatusStrip's Items
    ''' collection.
    ''' </summary>
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' The help window reference persists across calls and is Nothing until assigned.
    ''' </summary>
    Private helpBodePlot1 As HelpBodePlot
    ''' <summary>
    ''' LoopNumber is the only Public field here, so code outside the assembly can set it; as an
    ''' Integer it starts at 0.
    ''' </summary>
    Public LoopNumber As Integer
    ''' <summary>
    ''' The gains and the three low-pass coefficients are Single, which holds about seven
    ''' significant digits, and each starts at 0.
    ''' </summary>
    Private Kp As Single
    Private ki As Single
    Private Kd As Single
    Private lpf0 As Single
    Private lpf1 As Single
    Private lpf2 As Single
    ''' <summary>
    ''' switchingFreq and Fsw are separate fields, so assigning one leaves the other unchanged.
    ''' </summary>
    Private switchingFreq As Single
    Private loadline As Single
    Private numberOfPhases As Integer
    Private Fsw As Single
    ''' <summary>
    ''' The crossover frequency, phase margin and gain margin stay 0 until assigned.
    ''' </summary>
    Private bodeCrossoverFreq As Single
    Private bodePhaseMargin As Single
    Private bodeGainMargin As Single

    ''' <summary>
    ''' Like helpBodePlot1, this help reference stays Nothing until assigned.
    ''' </summary>
    Private helpCapacitor1 As KatahdinHelpCapacitor

End Class
