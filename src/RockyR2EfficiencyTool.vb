' Holds the state the efficiency tool form shares across its sections: index constants for four
' switchers, an LDO and a controller, per-output input-control lists, fixed per-section tables, a
' results chart form and the per-switcher frequency-switch registers. Disposal tears down designer
' components before the base form.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class RockyR2EfficiencyTool
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The six indices 0 through 5 address the section-sized arrays below.
    ''' </summary>
    Private CONST_SWITCHER_A As Integer = 0
    Private CONST_SWITCHER_B As Integer = 1
    Private CONST_SWITCHER_C As Integer = 2
    Private CONST_SWITCHER_D As Integer = 3
    Private CONST_LDO As Integer = 4
    Private CONST_CONTROLLER As Integer = 5

    ''' <summary>
    ''' Each per-output list starts empty, so indexing it throws until controls are added.
    ''' </summary>
    Private nudVin As New List(Of NumericUpDown)
    Private nudVout As New List(Of NumericUpDown)
    Private nudFsw As New List(Of NumericUpDown)
    Private nudMaxCurrent As New List(Of NumericUpDown)
    Private nudoutputInductance As New List(Of NumericUpDown)
    Private nudOutputInductorDCR As New List(Of NumericUpDown)
    Private nudOutputLCoreLoss As New List(Of NumericUpDown)
    Private chkEnableOutput As New List(Of CheckBox)
    ''' <summary>
    ''' Six entries, one for each section index 0 through 5.
    ''' </summary>
    Private ThetaJASet() As Single = New Single() {6.9, 7.9, 9.3, 10.5, 11.6, 13.5}
    ''' <summary>
    ''' Four entries, as many as the switcher indices and frequency-switch registers.
    ''' </summary>
    Private biasCurrentAddsOn() As Integer = New Integer() {2, 2, 4, 4}
    ''' <summary>
    ''' Created during field initialization, before InitializeComponent runs in New.
    ''' </summary>
    Private chartForm As RockyR2EfficiencyResultCharts = New RockyR2EfficiencyResultCharts
    ''' <summary>
    ''' Bound 5 gives six elements, indices 0 through 5.
    ''' </summary>
    Private sectionDisabled(5) As Boolean 'initialized to false
    ''' <summary>
    ''' Ordered L0 to L3, so each index 0 through 3 is one of the four switchers.
    ''' </summary>
    Private frequencySwitch() As stRegisterList = New stRegisterList() {RockyR2RegisterList.RockyR2.L0_CMD_FREQUENCY_SWITCH, RockyR2RegisterList.RockyR2.L1_CMD_FREQUENCY_SWITCH, RockyR2RegisterList.RockyR2.L2_CMD_FREQUENCY_SWITCH, RockyR2RegisterList.RockyR2.L3_CMD_FREQUENCY_SWITCH}

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes base disposal run even if disposing components throws.
        Try
            ' Components are released only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
