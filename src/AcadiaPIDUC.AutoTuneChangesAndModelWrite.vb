' Auto-tune results go to the device and to the in-memory loop model, and the tuning readouts are
' refreshed whenever an auto-tune input changes. The write handler sends switching frequency and
' loadline over PMBus and the five PID coefficients over I2C. When a link's status is not 2, it
' asks whether to update only the model and the main-tab controls instead. The change handler runs
' the Calculate* routines first, then the AT bode margins, f0 and Cout, and finally Pid2ZeroAT,
' which decodes the coefficient codes into gains and solves for the compensator zeros. Several
' results use -1 as a "not found" marker and are reset to -1 before each calculation.
Imports System.Math
Imports ElviNex.UsbCommandModule

Partial Public Class AcadiaPIDUC

    Private Sub btnWriteToModelAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteToModelAT.Click
        Dim error_handler As Integer
        ' The PMBus address is doubled to form the byte sent on the bus, so a stored address of
        ' &H40 is sent as &H80.
        Dim target_address As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim error_string As String = ""
        Dim lb, mb As Byte

        'write Fsw to device
        Dim swFreq As Integer
        ' txtFswAT is read as a frequency in kHz, and the model stores it in Hz.
        swFreq = CType(txtFswAT.Text, Integer)
        ' Only a PMBus status of 2 takes the write path; any other value leads to the model-only
        ' prompt below.
        If Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusOK = 2 Then
            If swFreq > 1023 Then
                ' Above 1023 kHz the word carries bit 11 as a flag and the low bits hold half the
                ' frequency. For example, 1200 gives mb = 8 + 2 = 10 and lb = 600 Mod 256 = 88, so
                ' the word is &H0A58 and &H258 = 600. Odd values lose their lowest bit.
                mb = CType(&H8 + swFreq \ 512, Byte)
                lb = CType((swFreq \ 2) Mod 256, Byte)
            Else
                ' Up to 1023 kHz the word is the frequency itself; for example, 500 gives mb = 1
                ' and lb = 244, which is &H01F4.
                mb = CType(swFreq \ 256, Byte)
                lb = CType(swFreq Mod 256, Byte)
            End If
            ' The low byte is passed before the high byte, and a return of 0 is treated as
            ' success; the model and label change only after a successful write.
            error_handler = pmbWriteWord(target_address, &H33, lb, mb)
            If error_handler = 0 Then
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = CType(txtFswAT.Text, Double) * 1000
                Fsw = CType(txtFswAT.Text, Double) * 1000 ' Hz
                lblFsw.Text = "Fsw : " & Format(CType(txtFswAT.Text, Integer), "0 KHz")
            Else
                ' Failures are gathered into one string so that both PMBus errors can appear
                ' together in the single message box below.
                error_string = "PMBus Write to FREQUENCY_SWITCH failed." & Environment.NewLine
            End If

            ' write loadline value
            Dim lineLoad As Single = CType(txtLoadlineAT.Text, Single)
            ' The loadline is limited to 10 mΩ before encoding, and that limited value is what
            ' gets stored.
            If lineLoad > 10 Then lineLoad = 10.0
            ' Each count is 80/4096 = 0.01953125 mΩ; for example, 1.5 mΩ gives 76.8, which rounds
            ' to 77 (lb = 77, mb = 0), and 10 mΩ gives 512 (lb = 0, mb = 2).
            Dim conversion As Single = 80 / 2 ^ 12
            Dim itemp As Single = Round(lineLoad / conversion)
            lb = itemp Mod 256
            mb = itemp \ 256
            error_handler = pmbWriteWord(target_address, &H28, lb, mb)
            If error_handler = 0 Then
                ' The value is stored in ohms, so 1.5 mΩ becomes 0.0015.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = lineLoad / 1000
                loadline = lineLoad / 1000
                lblLoadline.Text = "Loadline : " & Format(lineLoad, "0.0 mΩ")
            Else
                error_string &= "PMBus Write to VOUT_DROOP failed."
            End If

            If error_string <> "" Then MsgBox(error_string)
        Else
            ' Cancel leaves the whole handler, so the I2C section is skipped; No skips only the
            ' model update and continues to the I2C section.
            Dim result As MsgBoxResult = MsgBox("No PMBus Connection. Update model values for Switching Frequency & Loadline?", MsgBoxStyle.YesNoCancel)
            If result = MsgBoxResult.Yes Then
                ' User chose Yes.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = CType(txtFswAT.Text, Double) * 1000
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = CType(txtLoadlineAT.Text, Double) / 1000
                Fsw = CType(txtFswAT.Text, Double) * 1000
                loadline = CType(txtLoadlineAT.Text, Double) / 1000
                lblFsw.Text = "Fsw : " & Format(CType(txtFswAT.Text, Integer), "0 KHz")
                lblLoadline.Text = "Loadline : " & Format(CType(txtLoadlineAT.Text, Single), "0.0 mΩ")
            ElseIf result = MsgBoxResult.No Then
                ' User chose No.
            ElseIf result = MsgBoxResult.Cancel Then
                Exit Sub

            End If
        End If

        Dim form As AcadiaPID
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ' The device is read first, and the five coefficient registers are changed before
            ' i2cWriteAcadiaDevice writes back to the device.
            i2cReadAcadiaDevice()
            form = Me.Parent

            If form.tssMessage.BackColor <> Color.Orange Then
                form.tssMessage.BackColor = Color.Orange
                ' Only loops 0 and 1 have coefficient registers here; any other loop number
                ' changes nothing but still performs the write.
                Select Case _loopNumber
                    Case Is = 0
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KP, CInt(nudKpAT.Value))
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KI, CInt(nudKiAT.Value))
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KD, CInt(nudKdAT.Value))
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KPOLE1, CInt(nudKpole1AT.Value))
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KPOLE2, CInt(nudKpole2AT.Value))
                    Case Is = 1
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KP, CInt(nudKpAT.Value))
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KI, CInt(nudKiAT.Value))
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KD, CInt(nudKdAT.Value))
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KPOLE1, CInt(nudKpole1AT.Value))
                        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KPOLE2, CInt(nudKpole2AT.Value))
                End Select

                ' A result of 0 means success, -1 points to the USB link, and any other value
                ' points to the device or its I2C connection.
                error_handler = i2cWriteAcadiaDevice()

                If error_handler = 0 Then
                    form.tssMessage.Text = "Ready"
                    form.tssMessage.ForeColor = Color.Black
                    ' The tuned values are copied to the main-tab controls only after a successful
                    ' device write.
                    SetValue(nudKp, CType(nudKpAT.Value, Single))
                    SetValue(nudKi, CType(nudKiAT.Value, Single))
                    SetValue(nudKd, CType(nudKdAT.Value, Single))
                    SetValue(nudKpole1, CType(nudKpole1AT.Value, Single))
                    SetValue(nudKpole2, CType(nudKpole2AT.Value, Single))
                ElseIf error_handler = -1 Then
                    form.tssMessage.Text = "Check USB cable connections"
                    form.tssMessage.ForeColor = Color.Red
                Else
                    form.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    form.tssMessage.ForeColor = Color.Red
                End If

                form.tssMessage.BackColor = Color.White
            End If
        Else
            Dim result As MsgBoxResult = MsgBox("No I2C Connection. Update model values for Kp, Ki, Kd, Kpole1, and Kpole2?", MsgBoxStyle.YesNoCancel)
            If result = MsgBoxResult.Yes Then
                ' User chose Yes.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKp = CType(nudKpAT.Value, Integer)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKi = CType(nudKiAT.Value, Integer)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKd = CType(nudKdAT.Value, Integer)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole1 = CType(nudKpole1AT.Value, Integer)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole2 = CType(nudKpole2AT.Value, Integer)
                SetValue(nudKp, CType(nudKpAT.Value, Single))
                SetValue(nudKi, CType(nudKiAT.Value, Single))
                SetValue(nudKd, CType(nudKdAT.Value, Single))
                SetValue(nudKpole1, CType(nudKpole1AT.Value, Single))
                SetValue(nudKpole2, CType(nudKpole2AT.Value, Single))
            ElseIf result = MsgBoxResult.No Then
                ' User chose No.
            ElseIf result = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' update bode plot tab
    ''' </summary>
    Private Sub UpdateBodePlotTab()

        'update bode plot
        bodeCrossoverFreq = -1
        ' The three results are set to -1 before the calculation, so any result still at -1
        ' afterwards was not found and is shown as "---" or "N/A".
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        picBodePlot.Invalidate()
        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' The crossover frequency is held in Hz and shown in kHz.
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

    Private Sub Pid2ZeroAT()

        Dim temp As String
        Dim exponent, mantissa, Kp, Ki, Kd As Single
        Dim T, temp1, temp2, tempA, tempB, phasePointLow, phasePointHigh As Single

        'Kp  
        temp = Int2Bin(ScaleDownKp(CInt(nudKpAT.Value), CInt(txtNumOfPhasesAT.Text)), 6)
        ' The six-character binary code is split into a 4-bit exponent and a 2-bit mantissa,
        ' giving the value (4 + mantissa) * 2^(exponent - 13). For example, "100101" gives
        ' exponent 9 and mantissa 1, so 5 * 2^-4 = 0.3125.
        exponent = Bin2Int(temp.Substring(0, 4), False)
        mantissa = Bin2Int(temp.Substring(4, 2), False)

        Kp = CType((4 + mantissa) * 2 ^ (exponent - 13), Single)

        'Ki           
        temp = Int2Bin(CInt(nudKiAT.Value), 6)
        exponent = Bin2Int(temp.Substring(0, 4), False)
        mantissa = Bin2Int(temp.Substring(4, 2), False)

        ' Ki is not scaled by the phase count as Kp and Kd are, and it uses a larger negative
        ' offset in its exponent.
        Ki = CType((4 + mantissa) * 2 ^ (exponent - 23), Single)

        'Kd
        temp = Int2Bin(ScaleDownKd(CInt(nudKdAT.Value), CInt(txtNumOfPhasesAT.Text)), 6)
        exponent = Bin2Int(temp.Substring(0, 4), False)
        mantissa = Bin2Int(temp.Substring(4, 2), False)

        Kd = CType((4 + mantissa) * 2 ^ (exponent - 10), Single)

        'calculate Zero Locations
        T = 1 / (24 * 10 ^ 6)
        ' T is the period at 24 MHz, about 41.67 ns, and it scales Ki and Kd into the quadratic's
        ' coefficients.
        temp1 = T / Ki
        temp2 = T * Kd
        tempA = 4 * PI * PI * temp1 * temp2
        tempB = -Kp * temp1 * 2 * PI
        ' The zeros are the roots of tempA*f^2 + tempB*f + 1 = 0, in Hz. A negative or complex
        ' root is shown as "Imaginary".
        phasePointLow = (-tempB - Sqrt(tempB * tempB - 4 * tempA)) / (2 * tempA)
        ' A negative discriminant makes Sqrt return NaN; NaN >= 0 is false, so such a root shows
        ' as "Imaginary".
        phasePointHigh = (-tempB + Sqrt(tempB * tempB - 4 * tempA)) / (2 * tempA)

        'update Zero Values                                    
        'update nud and txt values                  
        If phasePointLow >= 0 Then
            ' The roots are in Hz and are shown in kHz.
            txtZero1AT.Text = Format(phasePointLow / 1000, "##0.0")
        Else
            txtZero1AT.Text = "Imaginary"
        End If
        If phasePointHigh >= 0 Then
            txtZero2AT.Text = Format(phasePointHigh / 1000, "##0.0")
        Else
            txtZero2AT.Text = "Imaginary"
        End If
    End Sub

    ''' <summary>
    ''' The handler runs for each of the ten auto-tune text and numeric inputs.
    ''' </summary>
    Private Sub txtParametersChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoutAT.TextChanged, txtLoutAT.TextChanged, txtNumOfPhasesAT.TextChanged, txtLoadlineAT.TextChanged, txtFswAT.TextChanged, nudKpole2AT.ValueChanged, nudKpole1AT.ValueChanged, nudKdAT.ValueChanged, nudKiAT.ValueChanged, nudKpAT.ValueChanged
        ' Nothing runs until formLoaded is True, so values set while the form is being filled do
        ' not trigger recalculation.
        If formLoaded = True Then
            ' Any exception, such as half-typed non-numeric text, silently stops the remaining
            ' steps, while steps already completed keep their effect.
            Try
                ' ensure loadline value is below 2.1
                If CType(txtLoadlineAT.Text, Single) > MAXLOADLINEVALUE Then
                    ' Returning here leaves the red message in place, and the earlier results stay
                    ' unchanged until a valid loadline is entered.
                    My.Forms.AcadiaPID.tssMessage.Text = "Loadline must be less than " & CStr(MAXLOADLINEVALUE) & "mOhms."
                    My.Forms.AcadiaPID.tssMessage.ForeColor = Color.Red
                    Exit Sub
                End If

                'recalculate pid values
                CalculateKpAT()
                CalculateKiAT()
                CalculateKdAT()
                CalculateKpole1AT()
                CalculateKpole2AT()
                RecalculateRequirements()

                'update bode plot
                ATCrossoverFreq = -1
                ATPhaseMargin = -1
                ATGainMargin = -1
                CalculateBodePhaseGainAT()
                If ATCrossoverFreq = -1 Then
                    txtFcoAT.Text = "---"
                Else
                    txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
                End If
                If ATPhaseMargin = -1 Then
                    txtPMAT.Text = "N/A"
                Else
                    txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
                End If
                If ATGainMargin = -1 Then
                    txtGMAT.Text = "N/A"
                Else
                    txtGMAT.Text = Format(ATGainMargin, "##0.0")
                End If

                'update f0
                txtFoAT.Text = Format(1 / (2 * PI * Sqrt(CType(txtLoutAT.Text, Double) * 10 ^ -9 * CType(txtCoutAT.Text, Double) * 10 ^ -6)), "##0.0")

                ' Cout is the sum of capacitance times quantity over the four banks. Setting it to
                ' a different value raises TextChanged and re-enters this handler, and because f0
                ' above used the previous Cout, that second pass recalculates f0.
                txtCoutAT.Text = Format(nudBank1Cap.Value * nudBank1Quantity.Value + nudBank2Cap.Value * nudBank2Quantity.Value + nudBank3Cap.Value * nudBank3Quantity.Value + nudBank4Cap.Value * nudBank4Quantity.Value, "")
                'update graph
                Pid2ZeroAT()
                ' The status returns to "Ready" only if every step above completed.
                My.Forms.AcadiaPID.tssMessage.Text = "Ready"
                My.Forms.AcadiaPID.tssMessage.ForeColor = Color.Black
            Catch ex As Exception
                'do nothing
            End Try
        End If
    End Sub

End Class
