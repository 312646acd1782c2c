' Manages the presets and auto-tune tab of the PID control. It saves and recalls per-loop preset
' coefficients and register values, copies model parameters into the auto-tune fields, and writes
' switching frequency and loadline over PMBus and the PID coefficients over I2C. It also refreshes
' the Bode summary boxes and computes the compensator zeros. All handlers share
' Device(SelectedDeviceIndex).LoopNumber(_loopNumber), the Fsw and loadline fields, and the preset
' slot chosen by trkPreset. The auto-tune text boxes and spinners are filled by the
' load-from-model handler, then read by the write handler and by Pid2ZeroAT.
Imports System.Math

Partial Public Class EvsanorPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Copies the five coefficient spinners into the chosen preset slot, then captures six register
    ''' values through GetRegisterValue. trkPreset is 1-based, so track position 3 selects slot
    ''' index 2.
    ''' </summary>
    Private Sub btnSavePID_Click(sender As System.Object, e As System.EventArgs) Handles btnSavePID.Click
        'save in model
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp = nudKp.Value
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki = nudKi.Value
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd = nudKd.Value
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1 = nudKpole1.Value
        Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2 = nudKpole2.Value

        ' Only loops 0 and 1 have register sets here; any other _loopNumber stores only the
        ' coefficients into the preset.
        Select Case _loopNumber
            Case 0
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_P)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_D)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_HTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_ERR_LTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_SHAPE)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_DIODE_BRAKE)
            Case 1
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_P)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_D)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_HTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_ERR_LTH)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_SHAPE)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake = GetRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_DIODE_BRAKE)
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the save handler: puts the preset coefficients back into the spinners through
    ''' SetValue, then pushes the six stored register values back through UpdateWordRegisterValue
    ''' for the same loop and slot.
    ''' </summary>
    Private Sub btnLoadPID_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadPID.Click
        SetValue(nudKp, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kp)
        SetValue(nudKi, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Ki)
        SetValue(nudKd, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kd)
        SetValue(nudKpole1, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole1)
        SetValue(nudKpole2, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetPIDs(trkPreset.Value - 1).Kpole2)

        'now load ATAs into device
        Select Case _loopNumber
            Case 0
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_P, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_D, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_HTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_ERR_LTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_FC_SHAPE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_DIODE_BRAKE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake)
            Case 1
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_P, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).P)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_D, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).D)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_HTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Hth)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_ERR_LTH, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Lth)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_FC_SHAPE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).Shape)
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_DIODE_BRAKE, Device(SelectedDeviceIndex).LoopNumber(_loopNumber).PresetATAs(trkPreset.Value - 1).DiodeBrake)
        End Select
    End Sub

    ''' <summary>
    ''' Fills the auto-tune boxes with converted units: Fsw goes from Hz to kHz and loadline from
    ''' ohms to milliohms. For example, 500000 becomes "500" and 0.0008 becomes "0.8".
    ''' </summary>
    Private Sub btnLoadFromModelAT_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadFromModelAT.Click
        txtFswAT.Text = Fsw / 1000
        txtLoadlineAT.Text = loadline * 1000
        txtNumOfPhasesAT.Text = numberOfPhases
        txtLoutAT.Text = Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor.ToString

        Dim Bank1Cap As Single
        Dim Bank2Cap As Single
        Dim Bank3Cap As Single
        Dim Bank4Cap As Single
        Dim Bank1ESR As Single
        Dim Bank2ESR As Single
        Dim Bank3ESR As Single
        Dim Bank4ESR As Single
        Dim Bank1ESL As Single
        Dim Bank2ESL As Single
        Dim Bank3ESL As Single
        Dim Bank4ESL As Single

        Dim Bank1Cnt As Single = CSng(nudBank1Quantity.Value)
        Dim Bank2Cnt As Single = CSng(nudBank2Quantity.Value)
        Dim Bank3Cnt As Single = CSng(nudBank3Quantity.Value)
        Dim Bank4Cnt As Single = CSng(nudBank4Quantity.Value)

        ' An empty bank gets 1e-10 F (0.0001 µF) instead of zero capacitance, with zero ESL and
        ' ESR. Each empty bank therefore adds 0.0001 to the displayed total.
        If Bank1Cnt = 0 Then
            Bank1Cap = 0.0000000001
            Bank1ESL = 0
            Bank1ESR = 0
        Else
            ' Parts in a bank are treated as parallel: capacitance multiplies by the count, while
            ' ESL and ESR divide by it. Spinner units µF, pH and mΩ are scaled to F, H and Ω. For
            ' example, four 22 µF parts at 3 mΩ give 88e-6 F and 0.00075 Ω.
            Bank1Cap = CSng(((nudBank1Cap.Value * 0.000001) * Bank1Cnt))
            Bank1ESL = CSng(((nudBank1ESL.Value * 0.000000000001) / Bank1Cnt))
            Bank1ESR = CSng(((nudBank1ESR.Value * 0.001) / Bank1Cnt))
        End If

        If Bank2Cnt = 0 Then
            Bank2Cap = 0.0000000001
            Bank2ESL = 0
            Bank2ESR = 0
        Else
            Bank2Cap = CSng(((nudBank2Cap.Value * 0.000001) * Bank2Cnt))
            Bank2ESL = CSng(((nudBank2ESL.Value * 0.000000000001) / Bank2Cnt))
            Bank2ESR = CSng(((nudBank2ESR.Value * 0.001) / Bank2Cnt))
        End If

        If Bank3Cnt = 0 Then
            Bank3Cap = 0.0000000001
            Bank3ESL = 0
            Bank3ESR = 0
        Else
            Bank3Cap = CSng(((nudBank3Cap.Value * 0.000001) * Bank3Cnt))
            Bank3ESL = CSng(((nudBank3ESL.Value * 0.000000000001) / Bank3Cnt))
            Bank3ESR = CSng(((nudBank3ESR.Value * 0.001) / Bank3Cnt))
        End If

        If Bank4Cnt = 0 Then
            Bank4Cap = 0.0000000001
            Bank4ESL = 0
            Bank4ESR = 0
        Else
            Bank4Cap = CSng(((nudBank4Cap.Value * 0.000001) * Bank4Cnt))
            Bank4ESL = CSng(((nudBank4ESL.Value * 0.000000000001) / Bank4Cnt))
            Bank4ESR = CSng(((nudBank4ESR.Value * 0.001) / Bank4Cnt))
        End If

        ' The total goes back to µF for display. One bank of 88 µF plus three empty banks shows
        ' about 88.0003.
        txtCoutAT.Text = CStr((Bank1Cap + Bank2Cap + Bank3Cap + Bank4Cap) * 1000000)
        ' Seeds the auto-tune coefficient spinners from the current main spinners, so auto-tune
        ' starts from the values in use.
        SetValue(nudKpAT, nudKp.Value)
        SetValue(nudKiAT, nudKi.Value)
        SetValue(nudKdAT, nudKd.Value)
        SetValue(nudKpole1AT, nudKpole1.Value)
        SetValue(nudKpole2AT, nudKpole2.Value)
    End Sub

    ''' <summary>
    ''' Works in two stages. When PMBusOK is 2, it writes Fsw and loadline over PMBus; otherwise it
    ''' offers to update only the model. Then, when i2cOK is 2, it writes the five coefficients over
    ''' I2C; otherwise it again offers a model-only update.
    ''' </summary>
    Private Sub btnWriteToModelAT_Click(sender As System.Object, e As System.EventArgs) Handles btnWriteToModelAT.Click
        'write FSW and Loadline over PMBus
        Dim result As Integer
        Dim mfrCmd As Byte
        Dim msbCmd As Byte
        Dim lsbCmd As Byte
        Dim strError As String = ""

        ' The stored address is shifted left one bit into the 8-bit bus form, e.g. 0x40 becomes
        ' 0x80. An address above 127 does not fit in a Byte.
        Dim deviceAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        'FSW
        Dim deviceValue As Integer = CInt(txtFswAT.Text)
        If Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusOK = 2 Then
            ' Frequencies up to 1023 kHz go as a plain 16-bit word. Larger values set 0x08 in the
            ' high byte and are sent halved. For 1200: msb = 8 + 2 = 0x0A and lsb = 600 Mod 256 =
            ' 0x58, so the word 0x0A58 carries the flag plus 0x258 = 600. For 500: msb 0x01, lsb
            ' 0xF4.
            If deviceValue > 1023 Then
                msbCmd = &H8 + deviceValue \ &H200
                lsbCmd = (deviceValue \ 2) Mod &H100
            Else
                msbCmd = deviceValue \ &H100
                lsbCmd = deviceValue Mod &H100
            End If
            mfrCmd = &H33
            result = pmbWriteWord(deviceAddress, mfrCmd, lsbCmd, msbCmd)
            ' The model, the Fsw field and the label change only when the write returns 0.
            ' Failures are collected in strError and shown together after both writes.
            If result = 0 Then
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = CDbl(txtFswAT.Text) * 1000
                Fsw = CDbl(txtFswAT.Text) * 1000
                lblFsw.Text = "Fsw : " + Format(CInt(txtFswAT.Text), "0 KHz")
            Else
                strError = "PMBus Write to FREQUENCY_SWITCH failed." & Environment.NewLine
            End If
            'Loadline
            Dim tempNum As Single
            Dim droopValue As Single
            Dim lsb As Single
            tempNum = CSng(txtLoadlineAT.Text)
            ' Loadline is capped at 10 mΩ and encoded in steps of 1/51.2 mΩ, so the code is
            ' round(mΩ × 51.2). For example, 0.8 gives 40.96, rounded to 41 (lsb 41, msb 0), and
            ' 10 gives 512 (lsb 0, msb 2). Math.Round rounds halves to even.
            If tempNum > 10 Then tempNum = 10
            lsb = 1 / 51.2
            droopValue = Round(tempNum / lsb)
            lsbCmd = droopValue Mod &H100
            msbCmd = droopValue \ &H100
            mfrCmd = &H28   'VOUT_DROOP
            result = pmbWriteWord(deviceAddress, mfrCmd, lsbCmd, msbCmd)
            If result = 0 Then
                ' Converts milliohms from the text box back to ohms for the model and the shared
                ' loadline field.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = CDbl(txtLoadlineAT.Text) / 1000
                loadline = CDbl(txtLoadlineAT.Text) / 1000
                lblLoadline.Text = "Loadline : " + Format(CSng(txtLoadlineAT.Text), "0.0 mΩ")
            Else
                strError &= "PMBus Write to VOUT_DROOP failed."
            End If
            If strError <> "" Then MsgBox(strError)
        Else
            Dim result2 As MsgBoxResult
            ' Without PMBus, Yes updates only the model values and labels. No and Cancel leave
            ' everything unchanged.
            result2 = MsgBox("No PMBus Connection. Update model values for Switching Frequency & Loadline?", MsgBoxStyle.YesNoCancel)
            If result2 = MsgBoxResult.Yes Then
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = CDbl(txtFswAT.Text) * 1000
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = CDbl(txtLoadlineAT.Text) / 1000
                Fsw = CDbl(txtFswAT.Text) * 1000
                loadline = CDbl(txtLoadlineAT.Text) / 1000
                lblFsw.Text = "Fsw : " + Format(CInt(txtFswAT.Text), "0 KHz")
                lblLoadline.Text = "Loadline : " + Format(CSng(txtLoadlineAT.Text), "0.0 mΩ")
            ElseIf result2 = MsgBoxResult.No OrElse result2 = MsgBoxResult.Cancel Then
            Else
                MsgBox("How did you select a result that isn't even available?!")
            End If
        End If

        ' i2cReadAcadiaR1Device is called before the coefficient registers are changed, and
        ' i2cWriteAcadiaDevice afterwards. An orange status background acts as a busy marker: if
        ' it is already orange, the whole block is skipped. It is reset to white once the write
        ' finishes, whatever the result.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            i2cReadAcadiaR1Device()
            ' The control's Parent must be an AcadiaPID; otherwise DirectCast throws
            ' InvalidCastException.
            Dim myParent As AcadiaPID = DirectCast(Parent, AcadiaPID)
            If myParent.tssMessage.BackColor <> Color.Orange Then
                myParent.tssMessage.BackColor = Color.Orange

                Select Case _loopNumber
                    Case 0
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KP, nudKpAT.Value)
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KI, nudKiAT.Value)
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KD, nudKdAT.Value)
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KPOLE1, nudKpole1AT.Value)
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KPOLE2, nudKpole2AT.Value)
                    Case 1
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KP, nudKpAT.Value)
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KI, nudKiAT.Value)
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KD, nudKdAT.Value)
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KPOLE1, nudKpole1AT.Value)
                        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KPOLE2, nudKpole2AT.Value)
                End Select

                'Write updated Acadia registers
                result = i2cWriteAcadiaDevice()

                ' A result of 0 means success, -1 is reported as a USB problem, and any other
                ' value as a device power or I2C address problem. Only on success are the main
                ' spinners updated to match.
                If result = 0 Then
                    myParent.tssMessage.Text = "Ready"
                    myParent.tssMessage.ForeColor = Color.Black

                    'reload data from model on screen
                    SetValue(nudKp, nudKpAT.Value)
                    SetValue(nudKi, nudKiAT.Value)
                    SetValue(nudKd, nudKdAT.Value)
                    SetValue(nudKpole1, nudKpole1AT.Value)
                    SetValue(nudKpole2, nudKpole2AT.Value)
                ElseIf result = -1 Then
                    myParent.tssMessage.Text = "Check USB cable connections"
                    myParent.tssMessage.ForeColor = Color.Red
                Else
                    myParent.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    myParent.tssMessage.ForeColor = Color.Red
                End If
                myParent.tssMessage.BackColor = Color.White

            End If
        Else
            Dim result2 As MsgBoxResult
            result2 = MsgBox("No I2C Connection. Update model values for Kp, Ki, Kd, Kpole1, and Kpole2?", MsgBoxStyle.YesNoCancel)
            If result2 = MsgBoxResult.Yes Then
                ' Without I2C, Yes stores the auto-tune coefficients into the loop model fields
                ' and mirrors them onto the main spinners. No and Cancel change nothing.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKp = nudKpAT.Value
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKi = nudKiAT.Value
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKd = nudKdAT.Value
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole1 = nudKpole1AT.Value
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole2 = nudKpole2AT.Value

                'reload data from model on screen
                SetValue(nudKp, nudKpAT.Value)
                SetValue(nudKi, nudKiAT.Value)
                SetValue(nudKd, nudKdAT.Value)
                SetValue(nudKpole1, nudKpole1AT.Value)
                SetValue(nudKpole2, nudKpole2AT.Value)
            ElseIf result2 = MsgBoxResult.No OrElse result2 = MsgBoxResult.Cancel Then
            Else
                MsgBox("How did you select a result that isn't even available?!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the three Bode results to -1 before CalculateBodePhaseGain runs. Any result still at
    ''' -1 afterwards is shown as "---" or "N/A". Invalidate makes picBodePlot repaint with the new
    ''' data. Crossover is shown in kHz as an absolute value.
    ''' </summary>
    Private Sub UpdateBodePlotTab()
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
    ''' Turns the auto-tune coefficient codes into two zero frequencies. Each code becomes a
    ''' 6-character binary string: the first four characters give the mantissa and the last two the
    ''' exponent, and the coefficient is (4 + exponent) × 2^(mantissa − offset). The offsets are 13
    ''' for Kp, 23 for Ki and 10 for Kd. Kp and Kd are first passed through ScaleDownKp and
    ''' ScaleDownKd with the phase count; Ki is not.
    ''' </summary>
    Private Sub Pid2ZeroAT()
        Dim z1R, z2R As Single
        Dim binKp As String
        Dim mantissa, exponent As Single
        Dim z0 As Single
        Dim z1 As Single
        Dim z2 As Single
        'These are the inverse PID factors
        Dim Ts As Single
        Dim TWaZero As Single       'calculated using Ts
        Dim TwdZeroRP As Single     'calculated using Ts
        Dim C1 As Single            'calculated using Ts
        Dim C2 As Single            'calculated using Ts

        ' CInt on txtNumOfPhasesAT.Text throws if the box holds non-numeric text, so the
        ' load-from-model handler should fill it first.
        binKp = Int2Bin(ScaleDownKp(CInt(nudKpAT.Value), CInt(txtNumOfPhasesAT.Text)), 6)
        mantissa = Bin2Int(binKp.Substring(0, 4), False)
        exponent = Bin2Int(binKp.Substring(4, 2), False)
        z0 = (4 + exponent) * 2 ^ (mantissa - 13)
        binKp = Int2Bin(CInt(nudKiAT.Value), 6)
        mantissa = Bin2Int(binKp.Substring(0, 4), False)
        exponent = Bin2Int(binKp.Substring(4, 2), False)
        ' For the string "101101", the mantissa is parsed from "1011" and the exponent from "01";
        ' read as 11 and 1, that gives z1 = 5 × 2^−12. The smallest possible z1 is 4 × 2^−23, so
        ' it is never zero and C2 never divides by zero.
        z1 = (4 + exponent) * 2 ^ (mantissa - 23)
        binKp = Int2Bin(ScaleDownKd(CInt(nudKdAT.Value), CInt(txtNumOfPhasesAT.Text)), 6)
        mantissa = Bin2Int(binKp.Substring(0, 4), False)
        exponent = Bin2Int(binKp.Substring(4, 2), False)
        z2 = (4 + exponent) * 2 ^ (mantissa - 10)

        ' Ts is the period of a 24 MHz clock. The zeros are the roots of TWaZero·f² + TwdZeroRP·f
        ' + 1 = 0, found with the quadratic formula, where a = TWaZero, b = TwdZeroRP and c = 1.
        Ts = 1 / 24000000 'sec
        C2 = Ts / z1
        C1 = Ts * z2
        TWaZero = 4 * Pi * Pi * C2 * C1
        TwdZeroRP = -z0 * C2 * 2 * Pi
        ' A negative discriminant makes Sqrt return NaN. NaN fails the >= 0 test below, so complex
        ' roots display as "Imaginary", as do negative real roots.
        z1R = (-TwdZeroRP - Sqrt(TwdZeroRP * TwdZeroRP - 4 * TWaZero)) / (2 * TWaZero)
        z2R = (-TwdZeroRP + Sqrt(TwdZeroRP * TwdZeroRP - 4 * TWaZero)) / (2 * TWaZero)

        If z1R >= 0 Then
            ' Divided by 1000 for display, in the same scale as the kHz fields on this tab.
            txtZero1AT.Text = Format(z1R / 1000, "##0.0")
        Else
            txtZero1AT.Text = "Imaginary"
        End If

        If z2R >= 0 Then
            txtZero2AT.Text = Format(z2R / 1000, "##0.0")
        Else
            txtZero2AT.Text = "Imaginary"
        End If

    End Sub

End Class
