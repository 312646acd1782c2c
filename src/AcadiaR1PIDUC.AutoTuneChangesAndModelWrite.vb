' Applies the auto-tune tab's results and keeps its derived readouts current. The write button
' sends switching frequency and loadline over PMBus, then the five compensator gains over I2C.
' When either link is not ready, the user can instead store the values in the `Device` model only.
' A change to any auto-tune input recomputes the gains, the Bode margins and the compensator
' zeros, in that order. These steps share the `Device`/`SelectedDeviceIndex`/`_loopNumber` model,
' the `Fsw` and `loadline` fields, and the form's status strip.
Partial Public Class AcadiaR1PIDUC
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Runs two independent stages, PMBus first and then I2C, so a failure or No in the first stage
    ''' still lets the gain stage run.
    ''' </summary>
    Private Sub btnWriteToModelAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteToModelAT.Click
        Dim returnValue As Integer
        Dim pmbaddress As Byte
        Dim DataLowByte As Byte
        Dim DataHiByte As Byte
        Dim errormsg As String = ""

        Dim switchFreq As Integer
        Dim newDROOP As Single
        Dim loadlineLSB As Single
        Dim loadlineDroopVoltage As Single

        Dim retval As MsgBoxResult

        ' Multiplying by 2 shifts the address left one bit, the 8-bit form expected by
        ' pmbWriteWord. The address comes from `SelectedLoopIndex`, while the model updates below
        ' use `_loopNumber`.
        pmbaddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        ' A non-numeric Fsw entry throws here, before anything is written, and nothing in this
        ' method catches it.
        switchFreq = CInt(txtFswAT.Text)

        ' Only a PMBusOK of 2 takes the device-write path; any other value offers a model-only
        ' update.
        If (Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusOK = 2) Then
            ' Write Fsw
            If switchFreq > 1023 Then
                ' Since we're using Direct Format where Fsw resolution is 0.5 Khz
                DataHiByte = 8 + switchFreq \ 512
                ' Integer division drops the .5 of an odd Fsw: 1501 gives 750, stored as 238.
                DataLowByte = (switchFreq \ 2) Mod 256
            Else
                ' Below 1024 kHz the value is sent whole, so 500 becomes high byte 1 and low byte
                ' 244.
                DataHiByte = switchFreq \ 256
                DataLowByte = switchFreq Mod 256
            End If

            ' Command 0x33 is written low byte first. On success the model keeps Fsw in Hz, the
            ' text in kHz × 1000.
            returnValue = pmbWriteWord(pmbaddress, &H33, DataLowByte, DataHiByte)
            If (returnValue = 0) Then
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = CDbl(txtFswAT.Text) * 1000
                Fsw = CDbl(txtFswAT.Text) * 1000
                ' Save switching freq to the form
                lblFsw.Text = "Fsw : " + Format(CInt(txtFswAT.Text), "0 KHz")
            Else
                ' Starts the error text that the droop stage may append to, so a single message
                ' box reports both failures.
                errormsg = "PMBus Write to FREQUENCY_SWITCH failed." & Environment.NewLine
            End If

            ' Write DROOP - Loadline
            newDROOP = CSng(txtLoadlineAT.Text)
            ' The clamp limits the register code, and the model, the loadline field and the label
            ' below take the clamped value.
            If newDROOP > 10 Then newDROOP = 10
            ' One register step is 0.01953125 mOhm.
            loadlineLSB = 1.953125 / 100.0

            ' Math.Round rounds half to even. For example, 1.0 mOhm / 0.01953125 = 51.2 → 51, and
            ' the 10 mOhm clamp gives 512.
            loadlineDroopVoltage = Math.Round(newDROOP / loadlineLSB)

            ' A code of 512 splits into low byte 0 and high byte 2.
            DataLowByte = loadlineDroopVoltage Mod 256
            DataHiByte = loadlineDroopVoltage \ 256

            ' Command 0x28 is attempted even if the Fsw write failed.
            returnValue = pmbWriteWord(pmbaddress, &H28, DataLowByte, DataHiByte)
            If returnValue = 0 Then
                ' The droop is stored in ohms, as the clamped mOhm / 1000.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = newDROOP / 1000.0
                ' The `loadline` field, like `VoutDroop`, holds ohms.
                loadline = newDROOP / 1000.0
                ' Save loadline to the form (in mOhms)
                lblLoadline.Text = "Loadline : " + Format(newDROOP, "0.0 mΩ")
            Else
                errormsg &= "PMBus Write to VOUT_DROOP failed."
            End If
            ' The box shows only when at least one of the two writes returned non-zero.
            If errormsg <> "" Then MsgBox(errormsg, MsgBoxStyle.OkOnly)
        Else
            ' Cancel ends the method here; Yes and No both go on to the gain section below.
            retval = MsgBox("No PMBus Connection. Update model values for Switching Frequency & Loadline?", MsgBoxStyle.YesNoCancel)
            Select Case retval
                Case MsgBoxResult.Yes
                    ' The model-only path converts the same way as the device path, but it does
                    ' not apply the 10 mOhm clamp.
                    Device(SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = CDbl(txtFswAT.Text) * 1000
                    Device(SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = CDbl(txtLoadlineAT.Text) / 1000.0
                    Fsw = CDbl(txtFswAT.Text) * 1000
                    loadline = CDbl(txtLoadlineAT.Text) / 1000.0
                    ' Save switching freq to the form
                    lblFsw.Text = "Fsw : " + Format(CInt(txtFswAT.Text), "0 KHz")
                    ' Save loadline to the form (in mOhms)
                    lblLoadline.Text = "Loadline : " + Format(CSng(txtLoadlineAT.Text), "0.0 mΩ")
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case Else
                    ' A YesNoCancel box returns only the three results above.
                    MsgBox("How did you select a result that isn't even available?!")
            End Select
        End If

        ' Ready to write Kp, Ki, Kd, Kpole1, Kpole2
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ' The device is read before the busy check and before the gain registers are updated
            ' and written.
            i2cReadAcadiaR1Device()
            With CType(Me.Parent, AcadiaPID)
                ' An orange status background marks a write in progress; if it is already orange,
                ' the whole gain update is skipped.
                If .tssMessage.BackColor <> Color.Orange Then
                    .tssMessage.BackColor = Color.Orange

                    ' Only loops 0 and 1 have register updates; any other `_loopNumber` still
                    ' reaches the device write with no gains changed.
                    Select Case _loopNumber
                        Case 0
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KP, nudKpAT.Value)
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KI, nudKiAT.Value)
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KD, nudKdAT.Value)
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KPOLE1, nudKpole1AT.Value)
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KPOLE2, nudKpole2AT.Value)

                        Case 1
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KP, nudKpAT.Value)
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KI, nudKiAT.Value)
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KD, nudKdAT.Value)
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KPOLE1, nudKpole1AT.Value)
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KPOLE2, nudKpole2AT.Value)
                    End Select

                    ' A return of 0 is success, -1 points to the USB link, and anything else to
                    ' the device side.
                    returnValue = i2cWriteAcadiaDevice()

                    If returnValue = 0 Then
                        .tssMessage.Text = "Ready"
                        .tssMessage.ForeColor = Color.Black

                        ' The main-tab gain controls take the new values only after a successful
                        ' write.
                        SetValue(nudKp, nudKpAT.Value)
                        SetValue(nudKi, nudKiAT.Value)
                        SetValue(nudKd, nudKdAT.Value)
                        SetValue(nudKpole1, nudKpole1AT.Value)
                        SetValue(nudKpole2, nudKpole2AT.Value)
                    ElseIf returnValue = -1 Then
                        .tssMessage.Text = "Check USB cable connections"
                        .tssMessage.ForeColor = Color.Red
                    Else
                        .tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        .tssMessage.ForeColor = Color.Red
                    End If

                    ' Restores white after every outcome, which clears the busy mark for the next
                    ' click.
                    .tssMessage.BackColor = Color.White

                End If
            End With
        Else
            ' Here No and Cancel both leave everything unchanged, because this is the method's
            ' last step.
            retval = MsgBox("No I2C Connection. Update model values for Kp, Ki, Kd, Kpole1, and Kpole2?", MsgBoxStyle.YesNoCancel)
            Select Case retval
                Case MsgBoxResult.Yes
                    ' Stores the gains in the model without touching any device.
                    Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKp = nudKpAT.Value
                    Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKi = nudKiAT.Value
                    Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKd = nudKdAT.Value
                    Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole1 = nudKpole1AT.Value
                    Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole2 = nudKpole2AT.Value

                    SetValue(nudKp, nudKpAT.Value)
                    SetValue(nudKi, nudKiAT.Value)
                    SetValue(nudKd, nudKdAT.Value)
                    SetValue(nudKpole1, nudKpole1AT.Value)
                    SetValue(nudKpole2, nudKpole2AT.Value)

                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                Case Else
                    MsgBox("How did you select a result that isn't even available?!")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Each result is reset to -1 before recalculating. CalculateBodePhaseGain overwrites a result
    ''' only when it finds one, so any value still at -1 is shown as "---" or "N/A". Invalidate
    ''' queues a repaint of the plot.
    ''' </summary>
    Private Sub UpdateBodePlotTab()
        ' reset margins
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        ' calculate phase and gain
        CalculateBodePhaseGain()
        picBodePlot.Invalidate()
        ' update new crossover freq and margins
        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' Shown in kHz, so 25000 Hz becomes "25.0".
            txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
        End If
        If bodePhaseMargin = -1 Then txtPhaseMargin.Text = "N/A" Else txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
        If bodeGainMargin = -1 Then txtGainMargin.Text = "N/A" Else txtGainMargin.Text = Format(bodeGainMargin, "##0.0")

    End Sub

    ''' <summary>
    ''' Turns each 6-bit gain code into a real gain, taking the first four characters as exponent
    ''' and the last two as mantissa, as (4 + mant) × 2^(exp − offset). For example, exp 11 and mant
    ''' 1 with Kp's offset 13 gives 5 × 2^-2 = 1.25. It then solves for the two zeros.
    ''' </summary>
    Private Sub Pid2ZeroAT()
        Dim binKp As String
        Dim expKp As Single, mantKp As Single
        Dim Kpactual As Single
        Dim qA As Single
        Dim Lactual As Single

        Dim binKi As String
        Dim expKi As Single, mantKi As Single
        Dim Kiactual As Single

        Dim binKd As String
        Dim expKd As Single, mantKd As Single
        Dim Kdactual As Single

        Dim tempSingle As Single
        Dim cl_int As Single
        Dim cl_lin As Single

        Dim LRoot1 As Single, LRoot2 As Single

        ' Calculate Kp's actual value
        binKp = Int2Bin(ScaleDownKp(nudKpAT.Value, CInt(txtNumOfPhasesAT.Text)), 6)
        ' Kp and Kd are scaled by the phase count before decoding; Ki is not.
        expKp = Bin2Int(binKp.Substring(0, 4), False)
        mantKp = Bin2Int(binKp.Substring(4, 2), False)
        Kpactual = (4 + mantKp) * (2 ^ (expKp - 13))

        ' Calculate Ki's actual value
        binKi = Int2Bin(nudKiAT.Value, 6) ' this doesn't need to be scaled down.
        expKi = Bin2Int(binKi.Substring(0, 4), False)
        mantKi = Bin2Int(binKi.Substring(4, 2), False)
        ' Ki's offset is 23 and Kd's is 10, against Kp's 13.
        Kiactual = (4 + mantKi) * (2 ^ (expKi - 23))

        ' Calculate Kd's actual value
        binKd = Int2Bin(ScaleDownKd(nudKdAT.Value, CInt(txtNumOfPhasesAT.Text)), 6)
        expKd = Bin2Int(binKd.Substring(0, 4), False)
        mantKd = Bin2Int(binKd.Substring(4, 2), False)
        Kdactual = (4 + mantKd) * (2 ^ (expKd - 10))

        ' qA is one period of 24 MHz, about 41.7 ns. The integrator gain becomes `Lactual` = qA /
        ' Ki, and the derivative gain becomes qA × Kd.
        qA = (1.0F / 24000000)
        Lactual = qA / Kiactual
        tempSingle = qA * Kdactual

        ' Now solve for the zeros of the compensator
        cl_int = ((2 * Math.PI) ^ 2) * Lactual * tempSingle
        cl_lin = -Kpactual * Lactual * 2 * Math.PI
        ' The zeros solve cl_int·f² + cl_lin·f + 1 = 0. A negative discriminant makes Sqrt return
        ' NaN, and a zero cl_int gives Infinity or NaN; NaN fails the >= 0 test and shows
        ' "Imaginary".
        LRoot1 = (-cl_lin - Math.Sqrt(cl_lin * cl_lin - 4 * cl_int)) / (2 * cl_int) ' in Hz
        LRoot2 = (-cl_lin + Math.Sqrt(cl_lin * cl_lin - 4 * cl_int)) / (2 * cl_int) ' in Hz

        ' The roots are in Hz and are shown in kHz with one decimal.
        If (LRoot1 >= 0) Then
            txtZero1AT.Text = Format(LRoot1 / 1000, "##0.0")
        Else
            txtZero1AT.Text = "Imaginary"
        End If
        If (LRoot2 >= 0) Then
            txtZero2AT.Text = Format(LRoot2 / 1000, "##0.0")
        Else
            txtZero2AT.Text = "Imaginary"
        End If
    End Sub

    ''' <summary>
    ''' Nothing runs until `formLoaded` is set. The empty catch swallows every error, such as
    ''' non-numeric text, leaving earlier results on screen.
    ''' </summary>
    Private Sub txtParametersChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoutAT.TextChanged, txtLoutAT.TextChanged, txtNumOfPhasesAT.TextChanged, txtLoadlineAT.TextChanged, txtFswAT.TextChanged, nudKpole2AT.ValueChanged, nudKpole1AT.ValueChanged, nudKdAT.ValueChanged, nudKiAT.ValueChanged, nudKpAT.ValueChanged
        If formLoaded Then
            Try
                ' A loadline above MAXLOADLINEVALUE only shows a red message and skips every
                ' recalculation.
                If CSng(txtLoadlineAT.Text) > MAXLOADLINEVALUE Then
                    AcadiaPID.tssMessage.Text = "Loadline must be less than " & MAXLOADLINEVALUE & "mOhms."
                    AcadiaPID.tssMessage.ForeColor = Color.Red
                Else
                    ' The gains are computed before the requirements and the Bode margins that
                    ' depend on them.
                    CalculateKpAT()
                    CalculateKiAT()
                    CalculateKdAT()
                    CalculateKpole1AT()
                    CalculateKpole2AT()
                    RecalculateRequirements()

                    ' Uses the same -1 "not found" convention as UpdateBodePlotTab.
                    ATCrossoverFreq = -1
                    ATPhaseMargin = -1
                    ATGainMargin = -1
                    CalculateBodePhaseGainAT()
                    If ATCrossoverFreq = -1 Then
                        txtFcoAT.Text = "---"
                    Else
                        txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
                    End If
                    If ATPhaseMargin = -1 Then txtPMAT.Text = "N/A" Else txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
                    If ATGainMargin = -1 Then txtGMAT.Text = "N/A" Else txtGMAT.Text = Format(ATGainMargin, "##0.0")

                    ' Lout is taken in nH and Cout in µF. For example, 100 nH and 1000 µF give
                    ' sqrt(1e-10) = 1e-5, and 1 / (2π × 1e-5) ≈ 15915.5 Hz.
                    txtFoAT.Text = Format(1.0 / (2 * Math.PI * Math.Sqrt(CDbl(txtLoutAT.Text) * 10 ^ -9 * CDbl(txtCoutAT.Text) * 10 ^ -6)), "##0.0")

                    'AT amnt of capacitors to coutput
                    txtCoutAT.Text = Format(nudBank1Cap.Value * nudBank1Quantity.Value + nudBank2Cap.Value * nudBank2Quantity.Value + nudBank3Cap.Value * nudBank3Quantity.Value + nudBank4Cap.Value * nudBank4Quantity.Value, "")

                    ' When the Cout total written just above differs from the old text,
                    ' TextChanged re-enters this handler before this call runs.
                    Pid2ZeroAT()
                    AcadiaPID.tssMessage.Text = "Ready"
                    AcadiaPID.tssMessage.ForeColor = Color.Black

                End If
            Catch ex As Exception
            End Try

        End If
    End Sub
End Class
