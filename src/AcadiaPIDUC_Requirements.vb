''' <summary>
''' Limits window of the PID auto-tune tab (Show Limits): one row per requirement with its lower
''' limit, the value of the present tuning and its upper limit, read from the tab's fields when the
''' window is opened. The two zeros are checked against the Fo limits and the Kd, LPF1 and LPF2
''' factors against the factor limits. A value outside its limits is shown in red.
''' </summary>
Public Class AcadiaPIDUC_Requirements
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvRequirements As New DataGridView

    Public Sub New(ByVal fcoMin As Control, ByVal fco As Control, ByVal fcoMax As Control, _
                   ByVal fo As Control, ByVal foMin As Control, ByVal zero1 As Control, ByVal zero2 As Control, ByVal foMax As Control, _
                   ByVal pmMin As Control, ByVal pm As Control, ByVal pmMax As Control, _
                   ByVal gmMin As Control, ByVal gm As Control, ByVal gmMax As Control, _
                   ByVal factorMin As Control, ByVal kdFactor As Control, ByVal lpf1Factor As Control, ByVal lpf2Factor As Control, ByVal factorMax As Control)
        Me.Text = "Auto Tune Limits"
        Me.ClientSize = New Size(420, 260)
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        dgvRequirements.Dock = DockStyle.Fill
        dgvRequirements.ReadOnly = True
        dgvRequirements.AllowUserToAddRows = False
        dgvRequirements.RowHeadersVisible = False
        dgvRequirements.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvRequirements.Columns.Add("Requirement", "Requirement")
        dgvRequirements.Columns.Add("Min", "Min")
        dgvRequirements.Columns.Add("Value", "Value")
        dgvRequirements.Columns.Add("Max", "Max")
        Me.Controls.Add(dgvRequirements)

        AddRow("Crossover Frequency (kHz)", fcoMin, fco, fcoMax)
        AddRow("Fo (kHz)", foMin, fo, foMax)
        AddRow("Zero 1 (kHz)", foMin, zero1, foMax)
        AddRow("Zero 2 (kHz)", foMin, zero2, foMax)
        AddRow("Phase Margin (deg)", pmMin, pm, pmMax)
        AddRow("Gain Margin (dB)", gmMin, gm, gmMax)
        AddRow("Kd Factor", factorMin, kdFactor, factorMax)
        AddRow("LPF1 Factor", factorMin, lpf1Factor, factorMax)
        AddRow("LPF2 Factor", factorMin, lpf2Factor, factorMax)
    End Sub

    Private Sub AddRow(ByVal name As String, ByVal min As Control, ByVal value As Control, ByVal max As Control)
        Dim row As Integer = dgvRequirements.Rows.Add(name, min.Text, value.Text, max.Text)
        Dim v, lo, hi As Double
        If Double.TryParse(value.Text, v) AndAlso Double.TryParse(min.Text, lo) AndAlso Double.TryParse(max.Text, hi) Then
            If v < lo Or v > hi Then dgvRequirements.Rows(row).Cells(2).Style.ForeColor = Color.Red
        End If
    End Sub

End Class
