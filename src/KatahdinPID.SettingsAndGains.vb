' Keeps the PID compensator controls in step with the first loop of the selected device.
' RestoreSettings reads gain and filter registers and stored loop settings into the controls, and
' the Calculate methods turn each register code into a gain or corner frequency for its label.
' Those methods store results in form fields rather than return values, so each must run before
' its label or the Bode results are refreshed. Each change handler recalculates, updates its
' label, optionally updates and writes the register, then resets, recomputes and shows the Bode
' crossover and margins. The Bode button's orange back colour is checked and set by the handlers
' as a busy marker.
Option Explicit On
Imports System.Math
Partial Public Class KatahdinPID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the controls from device registers and loop 0's stored settings, then recomputes every
    ''' coefficient. numberOfPhases is set partway through, before the Calculate calls, because the
    ''' Modify functions that those calls use depend on it. If any step throws, the remaining steps
    ''' are skipped and both MOSFET lists fall back to index 0.
    ''' </summary>
    Private Sub RestoreSettings()
        Try
            ' The checkbox holds the inverse of the register flag, so a register value that
            ' converts to True leaves pole 2 unchecked.
            chkBypassPole2.Checked = Not Int2Bln(GetRegisterValue(SelectedDeviceIndex, Katahdin.BYPASS_POLE2))
            SetValue(nudKp, GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_KP))
            SetValue(nudKi, GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_KI))
            SetValue(nudKd, GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_KD))
            ' Only register values 0 and 1 select a radio button; any other value leaves both as
            ' they were.
            Select Case (GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_KPOLE0))
                Case 0
                    radKpole00.Checked = True
                Case 1
                    radKpole01.Checked = True
            End Select
            SetValue(nudKpole1, GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_KPOLE1))
            SetValue(nudKpole2, GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_KPOLE2))

            numberOfPhases = Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases
            ' Fsw is kept in hertz; the label multiplies by 0.001 and rounds to a whole number, so
            ' 500000 is shown as "Fsw : 500 KHz".
            Fsw = SwitchingFrequencyKatahdin(GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_SW_PERIOD))
            lblFsw.Text = "Fsw : " & Format(Fsw * 0.001, "#000") & " KHz"
            lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString
            lblInductor.Text = "L : " & Device(SelectedDeviceIndex).LoopNumber(0).nudInductor.ToString & " nH"
            lblDCR.Text = "DCR : " & Device(SelectedDeviceIndex).LoopNumber(0).nudDCR.ToString & " mΩ"

            ' Pole-zero and output-tab values come from the stored loop settings, not from device
            ' registers.
            SetValue(nudPoleZeroGain, Device(SelectedDeviceIndex).LoopNumber(0).nudPoleZeroGain)
            SetValue(nudPole1, Device(SelectedDeviceIndex).LoopNumber(0).nudPole1)
            SetValue(nudPole2, Device(SelectedDeviceIndex).LoopNumber(0).nudPole2)
            SetValue(nudZero1, Device(SelectedDeviceIndex).LoopNumber(0).nudZero1)
            SetValue(nudZero2, Device(SelectedDeviceIndex).LoopNumber(0).nudZero2)
            chkTuningOn.Checked = Device(SelectedDeviceIndex).LoopNumber(0).chkPIDTuningOn

            'Output Tab
            SetValue(nudBank1Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Cap)
            SetValue(nudBank1ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESR)
            SetValue(nudBank1ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESL)
            SetValue(nudBank1Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Quantity)

            SetValue(nudBank2Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Cap)
            SetValue(nudBank2ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESR)
            SetValue(nudBank2ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESL)
            SetValue(nudBank2Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Quantity)

            SetValue(nudBank3Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Cap)
            SetValue(nudBank3ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESR)
            SetValue(nudBank3ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESL)
            SetValue(nudBank3Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Quantity)

            SetValue(nudBank4Cap, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Cap)
            SetValue(nudBank4ESR, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESR)
            SetValue(nudBank4ESL, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESL)
            SetValue(nudBank4Quantity, Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Quantity)

            SetValue(nudLpcb, Device(SelectedDeviceIndex).LoopNumber(0).nudLpcb)
            SetValue(nudRpcb, Device(SelectedDeviceIndex).LoopNumber(0).nudRpcb)
            SetValue(nudVin, Device(SelectedDeviceIndex).LoopNumber(0).nudVin)
            SetValue(nudVout, Device(SelectedDeviceIndex).LoopNumber(0).nudVout)

            Dim cboHsMosfetIndex As Integer = Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet
            cboHsMosfet.SelectedIndex = cboHsMosfetIndex
            ' List indexes below mosfetCount are treated as discrete MOSFET entries; any index at
            ' or above it gets the alternate label.
            If cboHsMosfetIndex < mosfetCount Then
                lblHsMosfet.Text = "HS MOSFET"
            Else
                lblHsMosfet.Text = "PowIRstage"
            End If

            Dim cboLsMosfetIndex As Integer = Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet
            cboLsMosfet.SelectedIndex = cboLsMosfetIndex
            If cboLsMosfetIndex < mosfetCount Then
                lblLsMosfet.Text = "LS MOSFET"
            Else
                lblLsMosfet.Text = "PowIRstage"
            End If
            ' The loadline is the raw register value scaled by 0.000025.
            loadline = GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_LL_REG) * 0.000025

            ' Gains are shown as 20·log10 of the linear value, so Kp = 1 shows "0.0 dB" and Kp =
            ' 0.046875 shows "-26.6 dB".
            CalculateKp()
            lblKp.Text = Format(20 * Log10(Kp), "##0.0") & " dB"
            CalculateKi()
            lblKi.Text = Format(20 * Log10(ki), "##0.0") & " dB"
            CalculateKd()
            lblKd.Text = Format(20 * Log10(Kd), "##0.0") & " dB"
            CalculateKpole1()
            lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
            CalculateKpole2()
            lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"
            ' lpf0 comes only from the radio choice: 1.1·10^6 for the first button and 2.2·10^6
            ' otherwise.
            If radKpole00.Checked = True Then
                lpf0 = 1.1 * 10 ^ 6
            Else
                lpf0 = 2.2 * 10 ^ 6
            End If

            ' These calls run again after lpf0 has been set from the radio buttons.
            CalculateKpole1()
            CalculateKpole2()

        Catch ex As Exception
            ' Index 0 keeps both lists on a valid entry after a failed restore.
            cboHsMosfet.SelectedIndex = 0
            cboLsMosfet.SelectedIndex = 0
        End Try
    End Sub


    ''' <summary>
    ''' Handles both pole-0 radio buttons. The register gets 1 when the second button is checked and
    ''' 0 otherwise.
    ''' </summary>
    Private Sub radKpole0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radKpole00.CheckedChanged, radKpole01.CheckedChanged
        ' Work runs only once the form is loaded and no other handler has turned the button
        ' orange. While it is orange, change events that other handlers trigger do nothing, and
        ' the colour goes back to white at the end.
        If formLoaded = True And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange

            If chkTuningOn.Checked = True Then
                ' The register is updated only when tuning is on. The I2C write follows only when
                ' the device's i2cOK equals 2, and the checkbox text is orange for the duration of
                ' the write.
                UpdateRegisterValue(Katahdin.LOOP_1_KPOLE0, Bln2Int(radKpole01.Checked)) 'Update register value

                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    i2cWriteRegister(Katahdin.LOOP_1_KPOLE0.Address)
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If

            ' Any value still -1 after the calculation is shown as "---" or "N/A". The reset keeps
            ' an earlier result from showing up again. The crossover is shown without sign.
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            ' The results are refreshed before the plot is invalidated, so the repaint and the
            ' text boxes use the same calculation.
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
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
            btnBodePlot.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the pole-0 handler, with the Kp code as the changed value.
    ''' </summary>
    Private Sub nudKp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKp.ValueChanged
        If formLoaded = True And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            ' CalculateKp must run first, because the label reads the Kp field it sets.
            CalculateKp()

            lblKp.Text = Format(20 * Log10(Kp), "##0.0") & " dB"

            If chkTuningOn.Checked = True Then
                ' The register gets the raw control value, not the phase-adjusted code that
                ' CalculateKp uses.
                UpdateRegisterValue(Katahdin.LOOP_1_KP, nudKp.Value) 'Update register value

                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    i2cWriteRegister(Katahdin.LOOP_1_KP.Address)
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If

            ' This reset has the same purpose as the one in the pole-0 handler.
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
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
            btnBodePlot.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Turns the Kp control value into a linear gain. The value is first adjusted for the phase
    ''' count, then its six-character text form is split into a four-character Ml field and a
    ''' two-character J field.
    ''' </summary>
    Private Sub CalculateKp()
        Dim P_Z As Integer = ModifyKp(nudKp.Value)
        Dim temp As String = Int2Bin(P_Z, 6)
        Dim Ml As Single = Bin2Int(temp.Substring(0, 4), False)
        Dim J As Single = Bin2Int(temp.Substring(4, 2), False)
        ' Kp = (4 + J) · 2^(Ml − 12). With Ml = 5 and J = 2 this gives 6 · 2^−7 = 0.046875.
        Kp = (4 + J) * 2 ^ (Ml - 12)
    End Sub

    Private Sub nudKi_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKi.ValueChanged
        If formLoaded = True And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKi()

            lblKi.Text = Format(20 * Log10(ki), "##0.0") & " dB"
            If chkTuningOn.Checked = True Then
                UpdateRegisterValue(Katahdin.LOOP_1_KI, nudKi.Value) 'Update register value

                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    i2cWriteRegister(Katahdin.LOOP_1_KI.Address)
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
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
            btnBodePlot.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Same decoding as CalculateKp, but the Ki code is used without any phase-count adjustment,
    ''' and the result goes to the field ki.
    ''' </summary>
    Private Sub CalculateKi()
        Dim M_J As Integer = nudKi.Value
        Dim temp As String = Int2Bin(M_J, 6)
        Dim Ml As Single = Bin2Int(temp.Substring(0, 4), False)
        Dim J As Single = Bin2Int(temp.Substring(4, 2), False)
        ' The exponent offset is 22, so Ml = 15 and J = 0 give 4 · 2^−7 = 0.03125.
        ki = (4 + J) * 2 ^ (Ml - 22)
    End Sub

    ''' <summary>
    ''' Same sequence as the Kp handler, for Kd.
    ''' </summary>
    Private Sub nudKd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKd.ValueChanged
        If formLoaded = True And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKd()

            lblKd.Text = Format(20 * Log10(Kd), "##0.0") & " dB"
            If chkTuningOn.Checked = True Then
                UpdateRegisterValue(Katahdin.LOOP_1_KD, nudKd.Value) 'Update register value

                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    i2cWriteRegister(Katahdin.LOOP_1_KD.Address)
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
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
            btnBodePlot.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Kd uses the same field split, with the code adjusted by ModifyKd.
    ''' </summary>
    Private Sub CalculateKd()
        Dim D_Z As Integer = ModifyKd(nudKd.Value)
        Dim temp As String = Int2Bin(D_Z, 6)
        Dim Ml As Single = Bin2Int(temp.Substring(0, 4), False)
        Dim J As Single = Bin2Int(temp.Substring(4, 2), False)
        ' The exponent offset is 9, so Ml = 9 and J = 0 give Kd = 4, shown as 12.0 dB.
        Kd = (4 + J) * 2 ^ (Ml - 9)
    End Sub

    ''' <summary>
    ''' Same sequence as the Kp handler, with the result shown as a frequency in kHz.
    ''' </summary>
    Private Sub nudKpole1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole1.ValueChanged
        If formLoaded = True And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKpole1()
            lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
            If chkTuningOn.Checked = True Then
                UpdateRegisterValue(Katahdin.LOOP_1_KPOLE1, nudKpole1.Value) 'Update register value

                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    i2cWriteRegister(Katahdin.LOOP_1_KPOLE1.Address)
                    chkTuningOn.ForeColor = Color.Black
                End If

            End If


            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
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
            btnBodePlot.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Decodes the phase-adjusted pole-1 code into a coefficient, then turns it into a corner
    ''' frequency lpf1 in hertz.
    ''' </summary>
    Private Sub CalculateKpole1()
        Dim KPOLE1 As Integer = ModifyKpoles(nudKpole1.Value)
        Dim temp As String = Int2Bin(KPOLE1, 4)
        ' A is the code divided by 4 and rounded down, and B is the remainder. Code 8 gives A = 2
        ' and B = 0, so Kpole_1 = 4 · 2^−6 = 0.0625.
        Dim A As Single = Math.Floor(KPOLE1 / 4)
        Dim B As Single = KPOLE1 Mod 4
        Dim Kpole_1 As Single = ((4 + B) * 2 ^ (A - 8))

        ' For Kpole_1 = 0.0625 the square-root term is about 1.9355, so lpf1 ≈ 1.5·10^6 / 6.0805 ≈
        ' 246 690 Hz, shown as "246.7 KHz". The term under the root reaches zero near Kpole_1 =
        ' 0.83, and above that ^ 0.5 yields NaN.
        lpf1 = Kpole_1 * 24000000.0F / (PI * ((4 - 4 * Kpole_1 - Kpole_1 ^ 2) ^ 0.5))
    End Sub

    ''' <summary>
    ''' Same sequence as the pole-1 handler, for pole 2.
    ''' </summary>
    Private Sub nudKpole2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole2.ValueChanged
        If formLoaded = True And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKpole2()
            lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"
            If chkTuningOn.Checked = True Then
                UpdateRegisterValue(Katahdin.LOOP_1_KPOLE2, nudKpole2.Value) 'Update register value

                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    i2cWriteRegister(Katahdin.LOOP_1_KPOLE2.Address)
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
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
            btnBodePlot.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Uses the same decoding as pole 1, but with a 12·10^6 factor, which is half that of pole 1.
    ''' </summary>
    Private Sub CalculateKpole2()
        Dim KPOLE2 As Integer = ModifyKpoles(nudKpole2.Value)
        Dim temp As String = Int2Bin(KPOLE2, 4)
        Dim A As Single = Math.Floor(KPOLE2 / 4)
        Dim B As Single = KPOLE2 Mod 4
        Dim Kpole_2 As Single = ((4 + B) * 2 ^ (A - 8))
        ' The frequency is computed only when the pole-2 checkbox is checked.
        If chkBypassPole2.Checked Then
            lpf2 = Kpole_2 * 12000000.0F / (PI * ((4 - 4 * Kpole_2 - Kpole_2 ^ 2) ^ 0.5))
        Else
            ' An unchecked box fixes lpf2 at 1 Hz, which the label shows as "0.0 KHz".
            lpf2 = 1
        End If
    End Sub


#Region "First order Kp Ki Kd filters"

    ''' <summary>
    ''' Lowers the Kp code by an amount that grows with the phase count, from 0 for one phase to 6
    ''' for eight. For example, four phases turn a control value of 10 into 6.
    ''' </summary>
    Private Function ModifyKp(nudKpValue As Integer) As Integer
        ' A phase count outside 1 to 8 matches no case, so the value passes through unchanged.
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
                nudKpValue = nudKpValue - 4
            Case 6
                nudKpValue = nudKpValue - 5
            Case 7
                nudKpValue = nudKpValue - 5
            Case 8
                nudKpValue = nudKpValue - 6
        End Select
        ' Negative results are clamped to 0, so small control values with many phases all decode
        ' as code 0.
        If nudKpValue < 0 Then
            nudKpValue = 0
        End If
        Return nudKpValue
    End Function

    ''' <summary>
    ''' Works like ModifyKp but with larger steps, up to 12 for eight phases. For example, three
    ''' phases turn 10 into 4.
    ''' </summary>
    Private Function ModifyKd(nudKdValue As Integer) As Integer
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
        If nudKdValue < 0 Then
            nudKdValue = 0
        End If
        Return nudKdValue
    End Function

    ''' <summary>
    ''' Raises the pole codes by the same amounts that ModifyKp subtracts. There is no clamp here,
    ''' so results can go past the control's own range.
    ''' </summary>
    Private Function ModifyKpoles(nudKpolesValue As Integer) As Integer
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
                nudKpolesValue = nudKpolesValue + 4
            Case 6
                nudKpolesValue = nudKpolesValue + 5
            Case 7
                nudKpolesValue = nudKpolesValue + 5
            Case 8
                nudKpolesValue = nudKpolesValue + 6
        End Select
        Return nudKpolesValue
    End Function

    ''' <summary>
    ''' Converts the pole-zero entries to register codes and loads them into the PID controls. When
    ''' tuning is on, each SetValue that changes a value may trigger that control's handler,
    ''' including its register write.
    ''' </summary>
    Private Sub btnPoleZero2Pid_Click(sender As System.Object, e As System.EventArgs) Handles btnPoleZero2Pid.Click
        ' Kp and Kd codes go through the ScaleUp functions. Ki is used as PoleZero2Ki returns it.
        SetValue(nudKp, ScaleUpKp(PoleZero2Kp))
        SetValue(nudKi, PoleZero2Ki)
        SetValue(nudKd, ScaleUpKd(PoleZero2Kd))
        SetValue(nudKpole1, ScaleUpKpole(PoleZero2Kpole1))
        SetValue(nudKpole2, ScaleUpKpole(PoleZero2Kpole2))

        ' Unlike the change handlers, this method does not set the orange busy colour before
        ' recomputing the Bode results.
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        picBodePlot.Invalidate()
        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
        End If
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
    ''' Runs the reverse conversion from PID codes to gain, zero and two poles, in that order.
    ''' </summary>
    Private Sub btnPid2PoleZero_Click(sender As System.Object, e As System.EventArgs) Handles btnPid2PoleZero.Click
        Pid2Gain()
        Pid2Zero()
        Pid2Pole1()
        Pid2Pole2()
    End Sub

    ''' <summary>
    ''' Finds the Kp code from 0 to 63 whose decoded gain best matches the pole-zero gain. The gain
    ''' is entered in dB and converted to linear.
    ''' </summary>
    Private Function PoleZero2Kp() As Integer
        ' 0 dB gives gain = 1, and 6 dB gives about 1.995.
        Dim gain As Single = 10 ^ (nudPoleZeroGain.Value / 20)
        Dim Kptemp As Integer
        Dim Ml, J, Kp_value, diff As Single
        ' Kp_close starts at 1 so that the sign test in the first pass checks only the sign of
        ' diff.
        Dim Kp_close As Single = 1

        For Kptemp = 0 To 63
            Dim temp As String = Int2Bin(Kptemp, 6)
            Ml = Bin2Int(temp.Substring(0, 4), False)
            J = Bin2Int(temp.Substring(4, 2), False)
            Kp_value = (4 + J) * 2 ^ (Ml - 12)
            diff = (gain - Kp_value)
            ' The loop stops at the first entry where diff is zero or has the opposite sign to the
            ' previous diff. For gain 1, the entry with Ml = 10 and J = 0 decodes to exactly 1, so
            ' diff = 0 stops the loop there.
            If diff * Kp_close <= 0 Then
                Exit For
            Else
                Kp_close = diff
            End If
        Next
        ' If no sign change was found, Kptemp ends at 64 and 63 is returned. Otherwise the
        ' previous code is returned when its distance from the gain was smaller. Stopping at code
        ' 0 always returns 0, because Kp_close is still 1 and the check compares against it.
        If Kptemp > 63 OrElse Abs(diff) > Abs(Kp_close) Then
            Return Kptemp - 1
        Else
            Return Kptemp
        End If

    End Function

#End Region

End Class
