' Declares a Windows Forms dialog's controls (numeric up-downs, check box, radio buttons, track
' bars, labels, buttons and a status strip) as WithEvents fields, plus private Single and Integer
' state. The constructor calls InitializeComponent, so every control field must be used only after
' construction. Dispose releases the component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadieR0PowerSaving
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control fields default to Nothing, so event handlers or setup code that reads them must run
    ''' after InitializeComponent returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's Dispose still runs even if disposing the
        ' container throws.
        Try
            ' Components are released only on explicit disposal (disposing True), not during
            ' finalization; the Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to whatever control is assigned to
    ''' each field.
    ''' </summary>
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

    ''' <summary>
    ''' The four voltages share one Single declaration and read as 0 until assigned.
    ''' </summary>
    Private loop1Vin, loop1Vout, loop2Vin, loop2Vout As Single
    Friend WithEvents radLoop1ActiveTriLevel As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop1TriState As System.Windows.Forms.RadioButton
    Friend WithEvents lblDriverType As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tkbLoop2Phase3Delta As System.Windows.Forms.TrackBar
    Friend WithEvents tkbLoop2Phase2Delta As System.Windows.Forms.TrackBar
    Friend WithEvents lblLoop2Phase3Delta As System.Windows.Forms.Label
    Friend WithEvents lblLoop2Phase2Delta As System.Windows.Forms.Label
    Friend WithEvents lblLoop2Vout As System.Windows.Forms.Label
    Friend WithEvents lblLoop2Vin As System.Windows.Forms.Label
    Friend WithEvents lblLoop1Vout As System.Windows.Forms.Label
    Friend WithEvents lblLoop1Vin As System.Windows.Forms.Label
    Friend WithEvents cboPhaseCurrentThreshScale As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

    ' Class level VAR

    ' to keep Phase current thresholds scaling
    Private iPhaseThreshScale As Integer

    '-------------------------------------------------------------------------
End Class
