' A Windows Forms dialog, marked designer-generated, that holds check boxes, numeric spinners,
' radio buttons, track bars and labels for the power-saving settings of two loops, plus OK,
' Cancel, Apply and Help buttons and a status strip message label. The constructor builds the form
' through InitializeComponent, and Dispose releases the components container before the base form
' does its own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaPowerSaving
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles clauses receive these controls' events, and it
    ''' rewires them whenever a field is assigned a new control.
    ''' </summary>
    Friend WithEvents chkLoop1LowPowerOnDisable As System.Windows.Forms.CheckBox
    Friend WithEvents nudLoop1NiThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblLoop1NiThresh As System.Windows.Forms.Label
    Friend WithEvents nudLoop1LeTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblLoop1LeTh As System.Windows.Forms.Label
    Friend WithEvents chkLoop1AutoPsMode As System.Windows.Forms.CheckBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents radLoop1ActiveTriLevel As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop1TriState As System.Windows.Forms.RadioButton
    Friend WithEvents lblDriverType As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tkbLoop2Phase3Delta As System.Windows.Forms.TrackBar
    Friend WithEvents tkbLoop2Phase2Delta As System.Windows.Forms.TrackBar
    Friend WithEvents lblLoop2Phase3Delta As System.Windows.Forms.Label
    Friend WithEvents lblLoop2Phase2Delta As System.Windows.Forms.Label
    Friend WithEvents lblLoop1Vout As System.Windows.Forms.Label
    Friend WithEvents lblLoop1Vin As System.Windows.Forms.Label
    Friend WithEvents lblLoop2Vout As System.Windows.Forms.Label
    Friend WithEvents lblLoop2Vin As System.Windows.Forms.Label

    ''' <summary>
    ''' Per-loop input and output voltages kept as Single; being fields with no initializer, they
    ''' hold zero until assigned.
    ''' </summary>
    Dim loop1Vin As Single
    Dim loop1Vout As Single
    Dim loop2Vin As Single
    Dim loop2Vout As Single

    ''' <summary>
    ''' The control fields have no initializer, so they stay Nothing unless InitializeComponent
    ''' assigns them; code that touches them must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose call, not from finalization,
            ' and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form's cleanup still runs even if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
