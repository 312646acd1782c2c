' Turns the PID coefficient codes chosen on the control into real gains and filter pole
' frequencies. Each changed code goes to the selected device's register cache and, when live
' tuning is on, to the device over I2C, and the Bode readouts are then refreshed. Each coefficient
' is a small code split into an exponent and a two-bit mantissa, giving (4 + mant) * 2 ^ (exp -
' offset). For Kp, Kd and the poles the code is first shifted by an amount that depends on
' numberOfPhases. The reverse path starts from pole-zero entries in dB or thousands of Hz,
' searches every code for the nearest match, shifts it back by phase count and writes it to the
' controls. The handlers share the fields Kp, ki, Kd, lpf1, lpf2 and the bode result fields, and
' an orange btnBodePlot marks a recalculation in progress.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Numerics

Partial Public Class AcadiaR2PIDUC
    Inherits UserControl

#Region "PID"
    Private Sub tbcPID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbcPID.Click
        ' Clicks are dispatched on the name of the tab now selected; only the Bode,
        ' output-impedance and auto-tune tabs do any work, and any other tab does nothing.
        Dim tb As TabControl = sender
        Dim tabName As String = tb.SelectedTab.Name
        Select Case tabName
            Case "tabBodePlot"
                CalculateBodePhaseGain()
                picBodePlot.Invalidate()
            Case "tabZoutPlot"
                CalculateBodePhaseGain()
                picZoutPlot.Invalidate()
            Case "tabPIDAutoTune"
                ' Auto-tune values are derived only after load, inside a Try whose empty Catch
                ' means any failure stops the sequence and leaves the remaining fields showing
                ' their old text. A blank or non-numeric inductance text, converted implicitly in
                ' the frequency formula, is one such failure.
                If formLoaded Then
                    Try
                        CalculateKpAT()
                        CalculateKiAT()
                        CalculateKdAT()
                        CalculateKpole1AT()
                        CalculateKpole2AT()
                        ' Total output capacitance is the sum of capacitance times quantity over
                        ' the four banks; it is written to txtCoutAT and read back as text on the
                        ' next line.
                        txtCoutAT.Text = Format(nudBank1Cap.Value * nudBank1Quantity.Value + nudBank2Cap.Value * nudBank2Quantity.Value + nudBank3Cap.Value * nudBank3Quantity.Value + nudBank4Cap.Value * nudBank4Quantity.Value, "")
                        ' Resonant frequency 1 / (2π√(LC)), with the two texts scaled by 1e-9 and
                        ' 1e-6; for L = 100 and C = 1000 this is 1 / (2π × 1e-5) ≈ 15915.5.
                        txtFoAT.Text = Format(1 / (2 * PI * Sqrt(txtLoutAT.Text * 0.000000001 * txtCoutAT.Text * 0.000001)), "##0.0")
                        Pid2ZeroAT()
                        ' Reset to -1 after Pid2ZeroAT so that any result CalculateBodePhaseGainAT
                        ' leaves unset is shown as "---" or "N/A" instead of a stale figure.
                        ATCrossoverFreq = -1.0
                        ATPhaseMargin = -1.0
                        ATGainMargin = -1.0
                        CalculateBodePhaseGainAT()
                        If ATCrossoverFreq = -1.0 Then
                            txtFcoAT.Text = "---"
                        Else
                            ' Divided by 1000 for display, so a crossover of 25000 shows as 25.0.
                            txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
                        End If
                        If ATPhaseMargin = -1.0 Then
                            txtPMAT.Text = "N/A"
                        Else
                            txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
                        End If
                        If ATGainMargin = -1.0 Then
                            txtGMAT.Text = "N/A"
                        Else
                            txtGMAT.Text = Format(ATGainMargin, "##0.0")
                        End If
                    Catch ex As Exception
                    End Try
                End If
        End Select
    End Sub
    Private Sub nudKp_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudKp.ValueChanged
        ' An orange btnBodePlot doubles as a busy flag: it blocks re-entry while this handler
        ' runs, and it is set back to white at the end. Nothing runs before the form has loaded.
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKp()
            ' Kp shown in dB: Kp = 4 gives 20·log10(4) ≈ 12.0 dB.
            lblKp.Text = Format(20 * Log10(Kp), "##0.0") + " dB"
            CheckWarnings()
            ' _loopNumber 0 targets the L0 registers and any other value targets L1. The cached
            ' register receives the raw control value, not the phase-adjusted code.
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KP, Convert.ToInt32(nudKp.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KP, Convert.ToInt32(nudKp.Value))
            End If
            ' The pole-zero view is refreshed from the new register value before the Bode
            ' recalculation below.
            CalculateGainZeroPole()
            ' Hardware is written only with live tuning on and the device's i2cOK equal to 2;
            ' otherwise only the cached register changes. The checkbox text is orange for the
            ' duration of the write.
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadiaR2.L0_KP.Address)
                    Else
                        i2cWriteRegister(AcadiaR2.L1_KP.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If
            ' Reset to -1 so that any result CalculateBodePhaseGain does not set is shown as "---"
            ' or "N/A".
            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                ' Abs keeps the crossover display positive, and dividing by 1000 gives the shown
                ' unit.
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
            btnBodePlot.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Decodes nudKp into the field Kp. The code is shifted down by ModifyKp for the phase count,
    ''' then the first four characters of the six-character binary string are the exponent and the
    ''' last two the mantissa. Kp = (4 + mant) · 2^(exp − 11), so exp 11, mant 0 gives 4, and exp 0,
    ''' mant 3 gives 7/2048.
    ''' </summary>
    Private Sub CalculateKp()
        'Define variables
        Dim exp As Single
        Dim mant As Single
        'Fetch data or modify data
        Dim nudKpValue As Integer = ModifyKp(Convert.ToInt32(nudKp.Value), numberOfPhases)
        Dim binaryString = Int2Bin(nudKpValue, 6)
        exp = Bin2Int(binaryString.Substring(0, 4), False)
        mant = Bin2Int(binaryString.Substring(4, 2), False)
        'Do calculations
        Kp = (4 + mant) * 2 ^ (exp - 11.0)
    End Sub
    ''' <summary>
    ''' Same decoding as the Sub, but for a given code; it returns the gain without touching the
    ''' field Kp, though the phase shift still uses the field numberOfPhases.
    ''' </summary>
    Private Function CalculateKp(ByVal inputKp As Integer) As Single
        'Define variables
        Dim exp As Single
        Dim mant As Single
        'Fetch data or modify data
        Dim nudKpValue As Integer = ModifyKp(inputKp, numberOfPhases)
        Dim binaryString = Int2Bin(nudKpValue, 6)
        exp = Bin2Int(binaryString.Substring(0, 4), False)
        mant = Bin2Int(binaryString.Substring(4, 2), False)
        'Do calculations
        Return (4 + mant) * 2 ^ (exp - 11.0)
    End Function
    Private Sub nudKi_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudKi.ValueChanged
        ' Same flow as nudKp_ValueChanged, but CheckWarnings is not called and the tuning checkbox
        ' colour is left alone during the write.
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKi()
            lblKi.Text = Format(20 * Log10(ki), "##0.0") + " dB"
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KI, Convert.ToInt32(nudKi.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KI, Convert.ToInt32(nudKi.Value))
            End If
            CalculateGainZeroPole()
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadiaR2.L0_KI.Address)
                    Else
                        i2cWriteRegister(AcadiaR2.L1_KI.Address)
                    End If
                End If
            End If
            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
            btnBodePlot.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Ki uses the raw control value with no phase-count shift, and an exponent offset of 21: exp
    ''' 11, mant 0 gives 4 · 2^-10 ≈ 0.0039, shown as about -48.2 dB in lblKi.
    ''' </summary>
    Private Sub CalculateKi()
        'Define variables
        Dim exp As Single
        Dim mant As Single
        'Fetch data or modify data
        Dim nudKiValue As Integer
        nudKiValue = Convert.ToInt32(nudKi.Value)
        Dim binaryString = Int2Bin(nudKiValue, 6)
        exp = Bin2Int(binaryString.Substring(0, 4), False)
        mant = Bin2Int(binaryString.Substring(4, 2), False)
        'Do calculations
        ki = (4 + mant) * 2 ^ (exp - 21.0)
    End Sub
    ''' <summary>
    ''' Returns Ki for a given code; like the Sub it applies no phase shift, and it leaves the field
    ''' ki unchanged.
    ''' </summary>
    Private Function CalculateKi(ByVal inputKi As Integer) As Single
        'Define variables
        Dim exp As Single
        Dim mant As Single
        'Fetch data or modify data
        Dim binaryString = Int2Bin(inputKi, 6)
        exp = Bin2Int(binaryString.Substring(0, 4), False)
        mant = Bin2Int(binaryString.Substring(4, 2), False)
        'Do calculations
        Return (4 + mant) * 2 ^ (exp - 21.0)
    End Function
    Private Sub nudKd_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudKd.ValueChanged
        ' Same flow as the Kp handler, except that CheckWarnings is not called and the checkbox
        ' colour is not changed during the I2C write.
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKd()
            lblKd.Text = Format(20 * Log10(Kd), "##0.0") + " dB"
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KD, Convert.ToInt32(nudKd.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KD, Convert.ToInt32(nudKd.Value))
            End If
            CalculateGainZeroPole()
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadiaR2.L0_KD.Address)
                    Else
                        i2cWriteRegister(AcadiaR2.L1_KD.Address)
                    End If
                End If
            End If
            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
            btnBodePlot.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Kd is shifted down by ModifyKd (by up to 12 for eight phases) and decoded with exponent
    ''' offset 8: exp 15, mant 2 gives 6 · 128 = 768.
    ''' </summary>
    Private Sub CalculateKd()
        'Define variables
        Dim exp As Single
        Dim mant As Single
        'Fetch data or modify data
        Dim nudKdValue As Integer = ModifyKd(Convert.ToInt32(nudKd.Value), numberOfPhases)
        Dim binaryString = Int2Bin(nudKdValue, 6)
        exp = Bin2Int(binaryString.Substring(0, 4), False)
        mant = Bin2Int(binaryString.Substring(4, 2), False)
        'Do calculations
        Kd = (4 + mant) * 2 ^ (exp - 8.0)
    End Sub
    ''' <summary>
    ''' Function form of CalculateKd for an arbitrary code; the field Kd is left unchanged.
    ''' </summary>
    Private Function CalculateKd(ByVal inputKd As Integer) As Single
        'Define variables
        Dim exp As Single
        Dim mant As Single
        'Fetch data or modify data
        Dim nudKdValue As Integer = ModifyKd(inputKd, numberOfPhases)
        Dim binaryString = Int2Bin(nudKdValue, 6)
        exp = Bin2Int(binaryString.Substring(0, 4), False)
        mant = Bin2Int(binaryString.Substring(4, 2), False)
        'Do calculations
        Return (4 + mant) * 2 ^ (exp - 8.0)
    End Function
    Private Sub nudKpole1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudKpole1.ValueChanged
        ' The pole handlers have no busy-colour guard and never touch btnBodePlot, so they run on
        ' every change after load.
        If formLoaded Then
            CalculateKpole1()
            ' lpf1 is in Hz, and dividing by 1000 gives the KHz label: 59918 Hz shows as 59.9 KHz.
            lblKpole1.Text = Format(lpf1 / 1000, "###0.0") + " KHz"
            CheckWarnings()
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KPOLE1, Convert.ToInt32(nudKpole1.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KPOLE1, Convert.ToInt32(nudKpole1.Value))
            End If
            CalculateGainZeroPole()
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadiaR2.L0_KPOLE1.Address)
                    Else
                        i2cWriteRegister(AcadiaR2.L1_KPOLE1.Address)
                    End If
                End If
            End If
            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Kpole1 code is shifted up by ModifyKpoles and split with integer arithmetic (exp = code
    ''' \ 4, mant = code Mod 4), giving K = (4 + mant)·2^(exp − 9). Then lpf1 = K·48,000,000 / (π√(4
    ''' − 4K − K²)), so code 0 gives K = 0.0078125 and lpf1 ≈ 59,918 Hz. Once K passes about 0.83
    ''' the argument of the square root is no longer positive, and lpf1 becomes infinite or not a
    ''' number.
    ''' </summary>
    Private Sub CalculateKpole1()
        Dim nudKpole1Value = ModifyKpoles(Convert.ToInt32(nudKpole1.Value), numberOfPhases)
        Dim binaryString = Int2Bin(nudKpole1Value, 4)
        Dim exp As Single = Floor(nudKpole1Value / 4.0)
        Dim mant As Single = nudKpole1Value Mod 4
        Dim Kpole1 As Single = (4 + mant) * 2 ^ (exp - 9.0)
        lpf1 = Kpole1 * (24000 * 2000) / (PI * (4 - 4 * Kpole1 - Kpole1 ^ 2) ^ 0.5)
    End Sub
    ''' <summary>
    ''' Returns lpf1 for a given code without changing the field.
    ''' </summary>
    Private Function CalculateKpole1(ByVal inputKpole1 As Integer) As Single
        Dim nudKpole1Value = ModifyKpoles(inputKpole1, numberOfPhases)
        Dim binaryString = Int2Bin(nudKpole1Value, 4)
        Dim exp As Single = Floor(nudKpole1Value / 4.0)
        Dim mant As Single = nudKpole1Value Mod 4
        Dim Kpole1 As Single = (4 + mant) * 2 ^ (exp - 9.0)
        Return Kpole1 * (24000 * 2000) / (PI * (4 - 4 * Kpole1 - Kpole1 ^ 2) ^ 0.5)
    End Function
    Private Sub nudKpole2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudKpole2.ValueChanged
        If formLoaded Then
            CalculateKpole2()
            lblKpole2.Text = Format(lpf2 / 1000, "###0.0") + " KHz"
            CheckWarnings()
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L0_KPOLE2, Convert.ToInt32(nudKpole2.Value))
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2.L1_KPOLE2, Convert.ToInt32(nudKpole2.Value))
            End If
            CalculateGainZeroPole()
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then

                    ' As in the Kp handler, the checkbox text is orange only while the register is
                    ' sent.
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadiaR2.L0_KPOLE2.Address)
                    Else
                        i2cWriteRegister(AcadiaR2.L1_KPOLE2.Address)
                    End If
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If


            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as CalculateKpole1 but with exponent offset 8 and a factor of 24,000,000: code 0 gives
    ''' K = 0.015625 and lpf2 ≈ 60,157 Hz. The same limit near K ≈ 0.83 applies.
    ''' </summary>
    Private Sub CalculateKpole2()
        Dim nudKpole2Value = ModifyKpoles(Convert.ToInt32(nudKpole2.Value), numberOfPhases)
        Dim binaryString = Int2Bin(nudKpole2Value, 4)
        Dim exp As Single = Floor(nudKpole2Value / 4.0)
        Dim mant As Single = nudKpole2Value Mod 4
        Dim Kpole2 As Single = (4 + mant) * 2 ^ (exp - 8.0)
        lpf2 = Kpole2 * (24000 * 1000) / (PI * (4 - 4 * Kpole2 - Kpole2 ^ 2) ^ 0.5)
    End Sub
    ''' <summary>
    ''' Returns lpf2 for a given code without changing the field.
    ''' </summary>
    Private Function CalculateKpole2(ByVal inputKpole2 As Integer) As Single
        Dim nudKpole2Value = ModifyKpoles(inputKpole2, numberOfPhases)
        Dim binaryString = Int2Bin(nudKpole2Value, 4)
        Dim exp As Single = Floor(nudKpole2Value / 4.0)
        Dim mant As Single = nudKpole2Value Mod 4
        Dim Kpole2 As Single = (4 + mant) * 2 ^ (exp - 8.0)
        Return Kpole2 * (24000 * 1000) / (PI * (4 - 4 * Kpole2 - Kpole2 ^ 2) ^ 0.5)
    End Function
    ''' <summary>
    ''' Converts a control Kp code into the code decoded for the given phase count. For 1 to 8
    ''' phases it subtracts 0, 2, 3, 4, 5, 5, 6 or 6 and clamps at 0; any other phase count leaves
    ''' the code unchanged. With 4 phases, 30 becomes 26 and 3 becomes 0.
    ''' </summary>
    Private Function ModifyKp(ByVal nudKpValue As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                nudKpValue = nudKpValue
            Case 2
                nudKpValue = nudKpValue - 2
            Case 3
                nudKpValue = nudKpValue - 3
            Case 4
                nudKpValue = nudKpValue - 4
            Case 5
                nudKpValue = nudKpValue - 5
            Case 6
                nudKpValue = nudKpValue - 5
            Case 7
                nudKpValue = nudKpValue - 6
            Case 8
                nudKpValue = nudKpValue - 6
        End Select
        If (nudKpValue < 0) Then nudKpValue = 0
        Return nudKpValue
    End Function
    ''' <summary>
    ''' Same pattern for Kd, with offsets 0, 4, 6, 8, 9, 10, 11 and 12; ScaleUpKd reverses it for
    ''' codes that were not clamped.
    ''' </summary>
    Private Function ModifyKd(ByVal nudKdValue As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                nudKdValue = nudKdValue
            Case 2
                nudKdValue = nudKdValue - 4
            Case 3
                nudKdValue = nudKdValue - 6
            Case 4
                nudKdValue = nudKdValue - 8
            Case 5
                nudKdValue = nudKdValue - 9
            Case 6
                nudKdValue = nudKdValue - 10
            Case 7
                nudKdValue = nudKdValue - 11
            Case 8
                nudKdValue = nudKdValue - 12
        End Select
        If (nudKdValue < 0) Then nudKdValue = 0
        Return nudKdValue
    End Function
    ''' <summary>
    ''' Poles move the other way: the offset is added with no clamp, so with 8 phases a control
    ''' value of 10 decodes as 16, giving exp 4 in CalculateKpole1.
    ''' </summary>
    Private Function ModifyKpoles(ByVal nudKpolesValue As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                nudKpolesValue = nudKpolesValue
            Case 2
                nudKpolesValue = nudKpolesValue + 2
            Case 3
                nudKpolesValue = nudKpolesValue + 3
            Case 4
                nudKpolesValue = nudKpolesValue + 4
            Case 5
                nudKpolesValue = nudKpolesValue + 5
            Case 6
                nudKpolesValue = nudKpolesValue + 5
            Case 7
                nudKpolesValue = nudKpolesValue + 6
            Case 8
                nudKpolesValue = nudKpolesValue + 6
        End Select
        Return nudKpolesValue
    End Function
    Private Sub btnPoleZero2Pid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPoleZero2Pid.Click
        ' Converts the pole-zero entries back into PID codes and writes them to the controls. Kp
        ' is set first because PoleZero2Ki and PoleZero2Kd read nudKp.Value. Ki is written as
        ' found, since it has no phase offset. Any exception silently abandons the remaining
        ' steps.
        Try
            SetValue(nudKp, ScaleUpKp(PoleZero2Kp()))
            SetValue(nudKi, PoleZero2Ki())
            SetValue(nudKd, ScaleUpKd(PoleZero2Kd()))
            SetValue(nudKpole1, ScaleDownKpole(PoleZero2Kpole1(), numberOfPhases))
            SetValue(nudKpole2, ScaleDownKpole(PoleZero2Kpole2(), numberOfPhases))
            ' The Bode results are recomputed once, after all five controls are set.
            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the pole-zero view from the current PID values by running the four conversions in
    ''' turn; each handler calls it after updating the cached register.
    ''' </summary>
    Private Sub CalculateGainZeroPole()
        Pid2Gain()
        Pid2Zero()
        Pid2Pole1()
        Pid2Pole2()
    End Sub
    ''' <summary>
    ''' Turns the dB gain into a linear target (12 dB gives about 3.98) and tries all 64 codes,
    ''' keeping the one whose decoded Kp = (4 + mant)·2^(exp − 11) is closest. The result is a raw
    ''' code before phase shifting, so the caller passes it through ScaleUpKp.
    ''' </summary>
    Private Function PoleZero2Kp() As Integer
        Dim kpLinear As Single = 10 ^ (nudPoleZeroGain.Value / 20)
        Dim expi As Single, manti As Single, kpi As Single
        Dim expam As Single
        Dim deltam As Single = 0
        Dim kp As Integer = 0
        Do
            Dim binaryString = Int2Bin(kp, 6)
            expi = Bin2Int(binaryString.Substring(0, 4), False)
            manti = Bin2Int(binaryString.Substring(4, 2), False)
            kpi = (4 + manti) * 2 ^ (expi - 11.0)
            kpi = Math.Abs(kpi - kpLinear)
            ' Code 0 seeds the best distance. Later codes must be strictly closer, so ties go to
            ' the lower code, and since expam starts at 0, code 0 is returned if nothing beats it.
            If (kp = 0) Then
                deltam = kpi
            End If
            If (kpi < deltam) Then
                deltam = kpi
                expam = kp
            End If
            kp = kp + 1
        Loop Until kp > 63
        Return CInt((expam))
    End Function
    ''' <summary>
    ''' With both zeros in Hz, -b = 1/Zero1 + 1/Zero2, and the target Ki is (1/24e6) · 2π·Kp / -b,
    ''' using Kp decoded from nudKp after ScaleDownKp. For two 10 kHz zeros and Kp = 4, -b = 2e-4
    ''' and the target is about 5.24e-3. The loop matches that target against codes decoded with
    ''' offset 21, using the same nearest-match rule as PoleZero2Kp.
    ''' </summary>
    Private Function PoleZero2Ki() As Integer
        Dim ezero As Single = 1 / 24000000.0
        Dim Zero1 As Single = CSng(nudZero1.Value * 1000)
        Dim Zero2 As Single = CSng(nudZero2.Value * 1000)
        Dim a As Single = 1 / (Zero1 * Zero2)
        Dim b As Single = -a * (Zero1 + Zero2)
        Dim binaryString = Int2Bin(ScaleDownKp(Convert.ToInt32(nudKp.Value), numberOfPhases), 6)
        Dim expp As Single = Bin2Int(binaryString.Substring(0, 4), False)
        Dim mantp As Single = Bin2Int(binaryString.Substring(4, 2), False)
        Dim kp As Single = (4 + mantp) * 2 ^ (expp - 11.0)
        Dim gain As Single = -b / (kp * 2 * PI)
        Dim kzero As Single = ezero / gain
        Dim expi As Single, manti As Single, ki As Single
        Dim deltam As Single = 0
        Dim m As Integer = 0
        Dim kim As Single = 0
        Do
            binaryString = Int2Bin(m, 6)
            expi = Bin2Int(binaryString.Substring(0, 4), False)
            manti = Bin2Int(binaryString.Substring(4, 2), False)
            ki = (4 + manti) * 2 ^ (expi - 21.0)
            ki = Math.Abs(ki - kzero)
            If (m = 0) Then
                deltam = ki
            End If
            If (ki < deltam) Then
                deltam = ki
                kim = m
            End If
            m = m + 1
        Loop Until m > 63
        Return CInt((kim))
    End Function
    ''' <summary>
    ''' The target Kd reduces to Kp / (2π(Zero1 + Zero2)) · 24e6. For two 10 kHz zeros and Kp = 4 it
    ''' is about 764, and the closest code decodes as 6 · 2^7 = 768 (exp 15, mant 2). The caller
    ''' shifts the result with ScaleUpKd.
    ''' </summary>
    Private Function PoleZero2Kd() As Integer
        Dim ezero As Single = 1 / 24000000.0
        Dim Zero1 As Single = CSng(nudZero1.Value * 1000)
        Dim Zero2 As Single = CSng(nudZero2.Value * 1000)
        Dim a As Single = 1 / (Zero1 * Zero2)
        Dim b As Single = -a * (Zero1 + Zero2)
        Dim binaryString = Int2Bin(ScaleDownKp(Convert.ToInt32(nudKp.Value), numberOfPhases), 6)
        Dim expp As Single = Bin2Int(binaryString.Substring(0, 4), False)
        Dim mantp As Single = Bin2Int(binaryString.Substring(4, 2), False)
        Dim kp As Single = (4 + mantp) * 2 ^ (expp - 11.0)
        Dim gain As Single = -(a * kp) / (2 * PI * b)
        Dim kzero As Single = gain / ezero
        Dim expi As Single, manti As Single, kd As Single
        Dim deltam As Single = 0
        Dim m As Integer = 0
        Dim kdm As Single = 0
        Do
            binaryString = Int2Bin(m, 6)
            expi = Bin2Int(binaryString.Substring(0, 4), False)
            manti = Bin2Int(binaryString.Substring(4, 2), False)
            kd = (4 + manti) * 2 ^ (expi - 8.0)
            kd = Math.Abs(kd - kzero)
            If (m = 0) Then
                deltam = kd
            End If
            If (kd < deltam) Then
                deltam = kd
                kdm = m
            End If
            m = m + 1
        Loop Until m > 63
        Return CInt((kdm))
    End Function
    ''' <summary>
    ''' Inverts the lpf1 formula of CalculateKpole1. Squaring p = K·D/(π√(4 − 4K − K²)) gives (D² +
    ''' π²p²)K² + 4π²p²K − 4π²p² = 0 with D = 48,000,000, and the positive root is taken. Only 16
    ''' codes are tried, each split into two exponent and two mantissa characters, so a pole of 59.9
    ''' kHz lands on code 0 (K ≈ 0.0078).
    ''' </summary>
    Private Function PoleZero2Kpole1() As Integer
        Dim epole1 As Single
        Dim p1 As Single = CSng(nudPole1.Value * 1000)
        Const dia As Double = 24000.0 * 2000.0
        Dim vara As Single = dia * dia + PI * PI * p1 * p1
        Dim varb As Single = 4 * PI * PI * p1 * p1
        Dim varc As Single = -varb
        epole1 = (-varb + Math.Sqrt(varb * varb - 4 * vara * varc)) / (2 * vara)
        Dim expi As Single, manti As Single, k1 As Single
        Dim deltam As Single = 0
        Dim m As Integer = 0
        Dim k1m As Single = 0
        Do
            Dim binaryString = Int2Bin(m, 4)
            expi = Bin2Int(binaryString.Substring(0, 2), False)
            manti = Bin2Int(binaryString.Substring(2, 2), False)
            k1 = (4 + manti) * 2 ^ (expi - 9.0)
            k1 = Math.Abs(k1 - epole1)
            If (m = 0) Then
                deltam = k1
            End If
            If (k1 < deltam) Then
                deltam = k1
                k1m = m
            End If
            m = m + 1
        Loop Until m > 15
        Return CInt((k1m))
    End Function
    ''' <summary>
    ''' Same inversion for pole 2, with D = 24,000,000 and exponent offset 8 to match
    ''' CalculateKpole2.
    ''' </summary>
    Private Function PoleZero2Kpole2() As Integer
        Dim epole2 As Single
        Dim p2 As Single = CSng(nudPole2.Value * 1000)
        Const dia As Double = 24000.0 * 1000.0
        Dim vara As Single = dia * dia + PI * PI * p2 * p2
        Dim varb As Single = 4 * PI * PI * p2 * p2
        Dim varc As Single = -varb
        epole2 = (-varb + Math.Sqrt(varb * varb - 4 * vara * varc)) / (2 * vara)
        Dim expi As Single, manti As Single, k2 As Single
        Dim deltam As Single = 0
        Dim m As Integer = 0
        Dim k2m As Single = 0
        Do
            Dim binaryString = Int2Bin(m, 4)
            expi = Bin2Int(binaryString.Substring(0, 2), False)
            manti = Bin2Int(binaryString.Substring(2, 2), False)
            k2 = (4 + manti) * 2 ^ (expi - 8.0)
            k2 = Math.Abs(k2 - epole2)
            If (m = 0) Then
                deltam = k2
            End If
            If (k2 < deltam) Then
                deltam = k2
                k2m = m
            End If
            m = m + 1
        Loop Until m > 15
        Return CInt((k2m))
    End Function
    ''' <summary>
    ''' Adds back the per-phase offsets that ModifyKp subtracts, so a raw code from PoleZero2Kp
    ''' becomes the control value that decodes to it. With 6 phases, raw code 20 becomes 25.
    ''' </summary>
    Private Function ScaleUpKp(ByVal value As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value
            Case 2
                value = value + 2
            Case 3
                value = value + 3
            Case 4
                value = value + 4
            Case 5
                value = value + 5
            Case 6
                value = value + 5
            Case 7
                value = value + 6
            Case 8
                value = value + 6
        End Select
        Return value
    End Function
    ''' <summary>
    ''' Reverses ModifyKd's offsets: with 3 phases a raw Kd code of 40 becomes 46, which ModifyKd
    ''' turns back into 40.
    ''' </summary>
    Private Function ScaleUpKd(ByVal value As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value
            Case 2
                value = value + 4
            Case 3
                value = value + 6
            Case 4
                value = value + 8
            Case 5
                value = value + 9
            Case 6
                value = value + 10
            Case 7
                value = value + 11
            Case 8
                value = value + 12
        End Select
        Return value
    End Function
#End Region


End Class
