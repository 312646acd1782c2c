' Drives the auto-tune tab of this user control: edits to the tab's inputs recompute the
' compensator gains, the crossover and margins, the corner frequency and the PID zeros, and a
' button sends the results to the hardware. The write handler first sends switching frequency and
' loadline to the selected loop over PMBus. It then refreshes the device over I2C, loads the five
' coefficients into the register list for loop 0 or 1, writes them back and, on success, copies
' them to the main tab. If either bus is not connected, it asks whether to update only the model.
' The parent form's status strip reports the outcome.
Partial Public Class AcadiaR2PIDUC
    Inherits System.Windows.Forms.UserControl

    ' When Write to Model button is pressed
    Private Sub btnWriteToModelAT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteToModelAT.Click
        Dim result As Int32
        ' The stored bus address is doubled, which shifts it left one bit, before being passed to
        ' each PMBus write.
        Dim PMBusAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim fswLowerByte As Byte
        Dim fswUpperByte As Byte
        Dim s As String = ""
        Dim freqNumber As Double
        Dim loadlineNumber As Double
        ' Both fields are checked up front, so the later CDbl and CSng conversions of the same
        ' text in this handler cannot fail on non-numeric input.
        If Not Double.TryParse(txtFswAT.Text, freqNumber) OrElse Not Double.TryParse(txtLoadlineAT.Text, loadlineNumber) Then
            MsgBox("Switching frequency and loadline must be numeric.")
            Exit Sub
        End If
        Dim freqValue As Integer = CInt(freqNumber)

        ' A PMBusOK value of 2 is the only one treated as connected. Any other value falls through
        ' to the offer to update the model only.
        If Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusOK = 2 Then
            ' If frequency value is above 1023 khz, need to use different formula
            If freqValue > 1023 Then
                ' Above 1023 kHz the word holds half the frequency with the 8 added to the upper
                ' byte as a flag. For example, 1200 kHz gives upper 8 + 1200\512 = 10 and lower
                ' 600 Mod 256 = 88, which is word 0x0A58: the 0x0800 flag plus 600. Below that
                ' limit, 800 kHz is sent as upper 3 and lower 32.
                fswUpperByte = 8 + freqValue \ 512
                fswLowerByte = CByte((freqValue \ 2) Mod (256))
            Else
                fswUpperByte = freqValue \ 256
                fswLowerByte = freqValue Mod 256
            End If
            ' To write frequency
            result = pmbWriteWord(PMBusAddress, &H33, fswLowerByte, fswUpperByte)
            ' Model and labels change only when the write succeeds. The model keeps the frequency
            ' in Hz, which is why the kHz text is multiplied by 1000.
            If result = 0 Then
                ' If no errors, reflect new value in model and labels
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = CDbl(txtFswAT.Text) * 1000
                Fsw = CDbl(txtFswAT.Text) * 1000
                lblFsw.Text = "Fsw : " & Format(CInt(txtFswAT.Text), "0 KHz")
            Else
                s = "PMBus Write to FREQUENCY_SWITCH failed." & Environment.NewLine
            End If


            Dim loadlineValue As Single = CSng(txtLoadlineAT.Text)  ' Max value is 10mOhm
            ' The value sent to the device is clamped, and the model and label below take the
            ' same clamped value.
            If loadlineValue > 10 Then
                loadlineValue = 10
            End If
            Dim lsbs As Single
            Dim n As Single
            Dim lowerByte As Byte
            Dim upperByte As Byte
            ' This is the size of one count in mΩ. For example, 0.5 mΩ / 0.01953125 = 25.6, which
            ' rounds to 26 and is sent as lower 26, upper 0. The 10 mΩ cap gives 512, sent as
            ' lower 0, upper 2.
            lsbs = 0.01953125
            ' Math.Round defaults to banker's rounding, so an exact half goes to the even count.
            n = Math.Round(loadlineValue / lsbs)
            lowerByte = n Mod 256
            upperByte = n \ 256

            result = pmbWriteWord(PMBusAddress, &H28, lowerByte, upperByte)
            If result = 0 Then
                ' If no errors, reflect new value in model and labels
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = CDbl(loadlineValue) / 1000
                loadline = CDbl(loadlineValue) / 1000
                lblLoadline.Text = "Loadline : " & Format(loadlineValue, "0.0 mΩ")
            Else
                s = s & "PMBus Write to VOUT_DROOP failed."
            End If

            ' Both failure messages are gathered in s, so a single box reports either or both
            ' PMBus writes.
            If s <> "" Then
                MsgBox(s)
            End If

        Else    ' OK = 1 or 0, If no PMBus connection, will ask to write to model instead.
            Dim mbr As MsgBoxResult = MsgBox("No PMBus Connection. Update model values for Switching Frequency & Loadline?", MsgBoxStyle.YesNoCancel)
            ' Yes updates the model without touching the bus. No leaves the model alone but still
            ' goes on to the I2C step. Cancel leaves the handler entirely.
            If mbr = MsgBoxResult.Yes Then
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = CDbl(txtFswAT.Text) * 1000
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = CDbl(txtLoadlineAT.Text) / 1000
                Fsw = CDbl(txtFswAT.Text) * 1000
                loadline = CDbl(txtLoadlineAT.Text) / 1000
                lblFsw.Text = "Fsw : " & Format(CInt(txtFswAT.Text), "0 KHz")
                lblLoadline.Text = "Loadline : " & Format(CSng(txtLoadlineAT.Text), "0.0 mΩ")
            ElseIf mbr = MsgBoxResult.No Then
            Else
                Exit Sub
            End If
        End If

        ' As with PMBus, only the value 2 counts as connected.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            'Read all registers to update the parent form
            i2cReadAcadiaR2Device()

            'Update status message
            With DirectCast(Me.Parent, AcadiaPID)
                ' An orange background marks a write in progress. The block is skipped while it is
                ' orange and restored to white at the end, so an overlapping click does not start
                ' a second write.
                If .tssMessage.BackColor <> Color.Orange Then
                    .tssMessage.BackColor = Color.Orange
                    'Load the device object's values to the register list to be written to the device
                    'If your i2c communications are set up such that you can write whole blocks of data (a station address, a command, and a bunch of register values), you could build and send the complete block here. 
                    'Sending the whole block is much faster than writing each register in its own communication, especially if each communication requires its own I2C bus handshaking.
                    Select Case _loopNumber
                        Case 0
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_KP, CInt(nudKpAT.Value))
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_KI, CInt(nudKiAT.Value))
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_KD, CInt(nudKdAT.Value))
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_KPOLE1, CInt(nudKpole1AT.Value))
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_KPOLE2, CInt(nudKpole2AT.Value))
                        Case 1
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_KP, CInt(nudKpAT.Value))
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_KI, CInt(nudKiAT.Value))
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_KD, CInt(nudKdAT.Value))
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_KPOLE1, CInt(nudKpole1AT.Value))
                            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_KPOLE2, CInt(nudKpole2AT.Value))
                    End Select

                    ' A result of 0 means success, -1 points to the USB link, and any other value
                    ' points to the device side.
                    result = i2cWriteAcadiaDevice()
                    If result = 0 Then
                        .tssMessage.Text = "Ready"
                        .tssMessage.ForeColor = Color.Black
                        ' The main tab's controls are updated only after a successful write, so
                        ' they show what the device now holds.
                        SetValue(nudKp, CSng(nudKpAT.Value))
                        SetValue(nudKi, CSng(nudKiAT.Value))
                        SetValue(nudKd, CSng(nudKdAT.Value))
                        SetValue(nudKpole1, CSng(nudKpole1AT.Value))
                        SetValue(nudKpole2, CSng(nudKpole2AT.Value))
                    ElseIf result = -1 Then
                        .tssMessage.Text = "Check USB cable connections"
                        .tssMessage.ForeColor = Color.Red
                    Else
                        .tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        .tssMessage.ForeColor = Color.Red
                    End If
                    .tssMessage.BackColor = Color.White
                End If
            End With
        Else
            Dim mbr As MsgBoxResult = MsgBox("No I2C Connection. Update model values for Kp, Ki, Kd, Kpole1, and Kpole2?", MsgBoxStyle.YesNoCancel)
            If mbr = MsgBoxResult.Yes Then
                ' Without I2C the five values go only into the loop's model fields as integers,
                ' and the main tab controls are then matched to them.
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKp = CInt(nudKpAT.Value)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKi = CInt(nudKiAT.Value)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKd = CInt(nudKdAT.Value)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole1 = CInt(nudKpole1AT.Value)
                Device(SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole2 = CInt(nudKpole2AT.Value)
                SetValue(nudKp, CSng(nudKpAT.Value))
                SetValue(nudKi, CSng(nudKiAT.Value))
                SetValue(nudKd, CSng(nudKdAT.Value))
                SetValue(nudKpole1, CSng(nudKpole1AT.Value))
                SetValue(nudKpole2, CSng(nudKpole2AT.Value))
            ElseIf mbr = MsgBoxResult.No Then
            Else
                Exit Sub
            End If
        End If
    End Sub

#Region "Original Tab"

    Private Const MAXLOADLINEVALUE As Single = 2.1

    Private Sub UpdateBodePlotTab()

        ' The -1 values are sentinels: anything CalculateBodePhaseGain leaves unset is shown below
        ' as "---" or "N/A" instead of a stale number.
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1

        ' Returns bodeCrossoverFreq, bodePhaseMargin, bodeGainMargin and bode phase and gain array for plotting
        CalculateBodePhaseGain()
        'calls Paint in Picturebox control
        picBodePlot.Invalidate()

        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' Crossover is shown in kHz as an absolute value.
            txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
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
#End Region

#Region " Auto-Tune Tab"



    ''' <summary>
    ''' Decodes the Kp, Ki and Kd register codes back to continuous gains and finds the two PID
    ''' zeros. Kp and Kd codes are first scaled down by the phase count; Ki is not.
    ''' </summary>
    Private Sub Pid2ZeroAT()
        Dim kp0 As Single, ki0 As Single, kd0 As Single, kd0_t As Single

        Dim strBinDig As String
        Dim hex_mantissa As Single
        Dim hex_exponent As Single

        ' Gets Kp0.
        ' Reverses kp = (4 + 2.mantissa1.exponent) . 2 ^(exponentC - 13 )
        strBinDig = Int2Bin(ScaleDownKp(nudKpAT.Value, CInt(txtNumOfPhasesAT.Text)), 6)
        ' The first four characters of the 6-digit string set the power of two and the last two
        ' are added to 4. For example, "101101" gives 11 and 1, so kp0 = 5 × 2^(11 − 13) = 1.25.
        hex_mantissa = Bin2Int(strBinDig.Substring(0, 4), False)
        hex_exponent = Bin2Int(strBinDig.Substring(4, 2), False)
        kp0 = (4 + hex_exponent) * (2 ^ (hex_mantissa - 13))

        ' Gets Ki0.
        ' Reverses ki = (4 + 2.mantissa2.exponent) . 2 ^(exponentC - 23)
        strBinDig = Int2Bin(nudKiAT.Value, 6)
        hex_mantissa = Bin2Int(strBinDig.Substring(0, 4), False)
        hex_exponent = Bin2Int(strBinDig.Substring(4, 2), False)
        ki0 = (4 + hex_exponent) * (2 ^ (hex_mantissa - 23))

        ' Gets Kd0.
        ' Reverses kd = (4 + 2.mantissa2.exponent) . 2 ^(exponentC - 10 )
        strBinDig = Int2Bin(ScaleDownKd(nudKdAT.Value, CInt(txtNumOfPhasesAT.Text)), 6)
        hex_mantissa = Bin2Int(strBinDig.Substring(0, 4), False)
        hex_exponent = Bin2Int(strBinDig.Substring(4, 2), False)
        kd0 = (4 + hex_exponent) * (2 ^ (hex_mantissa - 10))

        ' Sample period.
        Dim tsamp As Single = 4.1666667E-08

        'Computes the zeros using Ki0 and Kd0.
        Dim w0_t As Single = tsamp / ki0
        kd0_t = tsamp * kd0
        ' The zeros are the roots of A·f² + B·f + 1 = 0, so the results are in Hz. When A is
        ' positive, zero1 is the smaller root.
        Dim A As Single = 4 * Math.PI * Math.PI * w0_t * kd0_t
        Dim B As Single = -kp0 * w0_t * 2 * Math.PI
        Dim zero1 As Single = (-B - Math.Sqrt((B * B - 4 * A))) / (2 * A)
        Dim zero2 As Single = (-B + Math.Sqrt((B * B - 4 * A))) / (2 * A)

        ' A negative root, or the NaN left by a negative discriminant, is shown as "Imaginary";
        ' otherwise it is shown in kHz.
        If zero1 >= 0 Then
            txtZero1AT.Text = Format(zero1 / 1000, "##0.0")
        Else
            txtZero1AT.Text = "Imaginary"
        End If
        If zero2 >= 0 Then
            txtZero2AT.Text = Format(zero2 / 1000, "##0.0")
        Else
            txtZero2AT.Text = "Imaginary"
        End If
    End Sub

    Private Sub txtParametersChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoutAT.TextChanged, txtLoutAT.TextChanged, txtNumOfPhasesAT.TextChanged, txtLoadlineAT.TextChanged, txtFswAT.TextChanged, nudKpole2AT.ValueChanged, nudKpole1AT.ValueChanged, nudKdAT.ValueChanged, nudKiAT.ValueChanged, nudKpAT.ValueChanged
        ' formLoaded stops this running while controls are still being initialised.
        If formLoaded Then
            Try
                ' Input is rejected above MAXLOADLINEVALUE before any calculation runs, and the
                ' status stays red until a valid value is entered.
                If CSng(txtLoadlineAT.Text) > MAXLOADLINEVALUE Then
                    AcadiaPID.tssMessage.Text = "Loadline must be less than " & MAXLOADLINEVALUE & "mOhms."
                    AcadiaPID.tssMessage.ForeColor = Color.Red
                    Exit Sub
                End If

                ' The gains are computed before the requirements and Bode results, which come next
                ' and use them.
                CalculateKpAT()
                CalculateKiAT()
                CalculateKdAT()
                CalculateKpole1AT()
                CalculateKpole2AT()

                RecalculateRequirements()

                ' Compensator loop design.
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

                ' Calculating compensator corner frequencies
                txtFoAT.Text = Format(1 / (2 * Math.PI * Math.Sqrt(CDbl(txtLoutAT.Text) * 0.000000001 * CDbl(txtCoutAT.Text) * 0.000001)), "##0.0")
                ' Output capacitance is the sum of capacity × quantity over the four banks.
                ' Writing it raises TextChanged, which this handler also handles, so a changed sum
                ' runs the whole calculation again with the new value.
                txtCoutAT.Text = Format(nudBank1Cap.Value * nudBank1Quantity.Value + nudBank2Cap.Value * nudBank2Quantity.Value + nudBank3Cap.Value * nudBank3Quantity.Value + nudBank4Cap.Value * nudBank4Quantity.Value, "")
                Pid2ZeroAT()
                ' The empty Catch below means any conversion failure, such as an empty box while
                ' typing, abandons the update silently, and the status is not reset to Ready.
                AcadiaPID.tssMessage.Text = "Ready"
                AcadiaPID.tssMessage.ForeColor = Color.Black

            Catch ex As Exception
            End Try
        End If
    End Sub
#End Region

End Class
