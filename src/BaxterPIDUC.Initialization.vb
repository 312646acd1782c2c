' Builds the control for a given loop number, sets up MOSFET data and restored settings, then
' computes Bode phase and gain. Crossover frequency, phase margin and gain margin are reset to -1
' before a second calculation, and any still at -1 afterwards are shown as placeholders. Loading
' the control sets the loaded flag.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Collections
Imports System.Numerics
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class BaxterPIDUC
    Inherits System.Windows.Forms.UserControl

    Public WithEvents nudBank1ESL As System.Windows.Forms.NumericUpDown
    Public WithEvents nudBank1ESR As System.Windows.Forms.NumericUpDown
    Public WithEvents nudBank1Cap As System.Windows.Forms.NumericUpDown

  Private formLoaded As Boolean = False
  ''' <summary>
  ''' Bounds are upper indices, so each array holds 271 points, 0 through 270.
  ''' </summary>
  Private bodePhase(270) As Single
  Private bodeGain(270) As Single
  Private mosfetCount As Integer = 7

  Private powIRstages As New ArrayList
  ''' <summary>
  ''' Holds 51 entries, indices 0 through 50.
  ''' </summary>
  Private hsMosfet(50) As stMosfet
  Private lsMosfet(50) As stMosfet

  Private ZoutPhase(270) As Single
  Private ZoutGain(270) As Single
  Private ZoutOL(270) As Single

  Sub New(ByVal loopNo As Integer)

    InitializeComponent()
    _loopNumber = loopNo
    InitializeMosfet()
    RestoreSettings()
    CalculateBodePhaseGain()

    ' -1 marks a missing result for the checks below.
    bodeCrossoverFreq = -1
    bodePhaseMargin = -1
    bodeGainMargin = -1

    CalculateBodePhaseGain()
    Me.picBodePlot.Invalidate()

    If bodeCrossoverFreq = -1 Then
      Me.txtCrossOverFreq.Text = "---"
    Else
      ' A value of -12500 shows as "12.5", since the sign is dropped and the value is divided by
      ' 1000.
      Me.txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
    End If

    If bodePhaseMargin = -1 Then
      Me.txtPhaseMargin.Text = "N/A"
    Else
      ' The sign is kept, so a negative margin reads as negative.
      Me.txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
    End If

    If bodeGainMargin = -1 Then
      Me.txtGainMargin.Text = "N/A"
    Else
      Me.txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
    End If

  End Sub

  Private Sub PIDForm_Load(sender As Object, e As EventArgs) Handles Me.Load
    formLoaded = True
  End Sub

End Class
