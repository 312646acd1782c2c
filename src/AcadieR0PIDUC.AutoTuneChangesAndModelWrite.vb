' Computes the AutoTune tab's results and pushes chosen settings to the device or the stored
' model. Any edit to an AutoTune input runs txtParametersChanged, which recomputes the five
' suggested gains, the stability margins, the LC resonance and, through Pid2ZeroAT, the
' compensator zeros. The write button sends switching frequency and loadline over PMBus, then the
' five gains over I2C; if either link is down, it asks whether to update only the model in
' Device(...).LoopNumber(_loopNumber). Status is reported through the parent form's tssMessage
' strip.
Imports System.Math
Imports ElviNex.UtilityModule

Partial Public Class AcadieR0PIDUC
    Inherits System.Windows.Forms.UserControl

    ' Modify to adjust the maximum loadline:

    ' Values for the design automator

Private Sub btnWriteToModelAT_Click(sender As System.Object, e As System.EventArgs) Handles btnWriteToModelAT.Click

    Dim errorCode As Integer
    ' The stored bus address is doubled, i.e. shifted left one bit, before it goes to
    ' pmbWriteWord, and the result must fit in a Byte.
    Dim pmbusAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2S

    Dim temp1 As Byte
    Dim temp2 As Byte
    Dim errorMsg As String = ""

    ' Switching Frequency
    Dim switchFreq As Integer = CInt(txtFswAT.Text)

    ' Loadline
    Dim value As Single
    Dim lsb As Single
    Dim valueInLSB As Single

    ' A PMBusOK value of 2 is treated as a working connection; any other value takes the
    ' model-only prompt below.
    If (Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusOK = 2) Then

        ' Write the switching frequency:

        If (switchFreq > 1023) Then
            ' Above 1023 the frequency is halved and bit 11 of the word is set, so the word is
            ' 0x0800 + f\2 (exponent 1, mantissa f\2 in PMBus LINEAR11 terms). Example: 1200 gives
            ' temp2 = 8 + 2 = 10 and temp1 = 600 Mod 256 = 88, so the word is 0x0A58. An odd
            ' frequency loses its lowest bit.
            temp2 = 8 + (switchFreq \ 512)
            temp1 = (switchFreq \ 2) Mod 256
        Else
            ' Up to 1023 the frequency is written as a plain integer. Example: 500 gives temp2 = 1
            ' and temp1 = 244.
            temp2 = switchFreq \ 256
            temp1 = switchFreq Mod 256
        End If

        ' The frequency and loadline writes are attempted independently. Each failure appends its
        ' own line to errorMsg, and one message box at the end reports all of them.
        errorCode = pmbWriteWord(pmbusAddress, PMBusCommandConst.cmdFREQUENCY_SWITCH, temp1, temp2)
        If errorCode = 0 Then
            ' The text is in kHz. The model and Fsw keep Hz, and they change only when the device
            ' write succeeds.
            Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = txtFswAT.Text * 1000
            Fsw = txtFswAT.Text * 1000
            lblFsw.Text = "Fsw : " & Format(CInt(txtFswAT.Text), "0 KHz")
        Else
            errorMsg = "PMBus Write to FREQUENCY_SWITCH failed." & Environment.NewLine
        End If

        ' Next, write the loadline:

        value = CSng(txtLoadlineAT.Text)
        ' Clamping at 10 keeps the encoded value at or below 512 counts (high byte 2).
        If value > 10 Then ' Make sure loadline value doesn't overflow VOUT_DROOP
            value = 10
        End If
        lsb = 0.01953125
        ' One count is 1/512 mΩ. Example: 1.0 mΩ gives 51.2, which rounds to 51, so temp1 = 51 and
        ' temp2 = 0. Math.Round rounds exact halves to the even neighbour.
        valueInLSB = Math.Round(value / lsb)

        temp1 = valueInLSB Mod 256
        temp2 = valueInLSB \ 256

        errorCode = pmbWriteWord(pmbusAddress, PMBusCommandConst.cmdVOUT_DROOP, temp1, temp2)

        If errorCode = 0 Then
            ' The model and loadline take the text as typed, converted from mΩ to Ω.
            Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = txtLoadlineAT.Text / 1000.0
            loadline = txtLoadlineAT.Text / 1000.0
            lblLoadline.Text = "Loadline : " & Format(CSng(txtLoadlineAT.Text), "0.0 mΩ")
        Else
            errorMsg &= "PMBus Write to VOUT_DROOP failed."
        End If

        If errorMsg <> "" Then
            MsgBox(errorMsg)
        End If

    Else ' pmbOK = NOT OK
        ' Yes updates only the model and labels. No leaves them unchanged but still continues to
        ' the I2C step. Cancel leaves the handler without touching the gains.
        Dim result = MsgBox("No PMBus Connection. Update model values for Switching Frequency & Loadline?", MsgBoxStyle.YesNoCancel)
        If result = MsgBoxResult.Yes Then
            Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).SwitchFrequency = txtFswAT.Text * 1000
            Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).VoutDroop = txtLoadlineAT.Text / 1000.0
            Fsw = txtFswAT.Text * 1000
            loadline = txtLoadlineAT.Text / 1000.0
            lblFsw.Text = "Fsw : " & Format(CInt(txtFswAT.Text), "0 KHz")
            lblLoadline.Text = "Loadline : " & Format(CSng(txtLoadlineAT.Text), "0.0 mΩ")
        ElseIf result = MsgBoxResult.No Then
        ElseIf result = MsgBoxResult.Cancel Then
            Exit Sub
        Else
            MsgBox("How did you select a result that isn't even available?!")
        End If
    End If

    ' Do I2C writes:

    If (Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2) Then
        ' If communication OK, then also update the registers
        i2cReadAcadieR0Device()

        ' i2cReadAcadieR0Device runs before the gain registers are changed and written back. The
        ' orange back colour on the parent's status strip acts as a busy marker, so a click that
        ' arrives while it is orange skips the whole register write.
        Dim AcadiaParent As AcadiaPID = Me.Parent
        If AcadiaParent.tssMessage.BackColor <> Color.Orange Then

            AcadiaParent.tssMessage.BackColor = Color.Orange


            ' Only loops 0 and 1 have gain registers updated. Any other _loopNumber still reaches
            ' i2cWriteAcadiaDevice with no gain changes.
            Select Case _loopNumber
                Case 0
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_KP, nudKpAT.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_KI, nudKiAT.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_KD, nudKdAT.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_KPOLE1, nudKpole1AT.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_KPOLE2, nudKpole2AT.Value)


                Case 1
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_KP, nudKpAT.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_KI, nudKiAT.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_KD, nudKdAT.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_KPOLE1, nudKpole1AT.Value)
                    UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_KPOLE2, nudKpole2AT.Value)
            End Select

            ' 0 means success and -1 is reported as a USB problem. Any other code is reported as a
            ' device power or I2C address problem.
            errorCode = i2cWriteAcadiaDevice()

            If errorCode = 0 Then
                AcadiaParent.tssMessage.Text = "Ready"
                AcadiaParent.tssMessage.ForeColor = Color.Black
                ' The main tab's gain controls copy the AutoTune values only after a successful
                ' write.
                SetValue(nudKp, nudKpAT.Value)
                SetValue(nudKi, nudKiAT.Value)
                SetValue(nudKd, nudKdAT.Value)
                SetValue(nudKpole1, nudKpole1AT.Value)
                SetValue(nudKpole2, nudKpole2AT.Value)

            ElseIf errorCode = -1 Then
                AcadiaParent.tssMessage.Text = "Check USB cable connections"
                AcadiaParent.tssMessage.ForeColor = Color.Red

            Else
                AcadiaParent.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                AcadiaParent.tssMessage.ForeColor = Color.Red
            End If

            ' The busy colour is cleared on every outcome. If this step were skipped, every later
            ' write attempt would be refused.
            AcadiaParent.tssMessage.BackColor = Color.White
        End If


    Else

        ' Here No and Cancel both end the handler. Yes stores the gains in the model and the main
        ' tab without any device access.
        Dim result = MsgBox("No I2C Connection. Update model values for Kp, Ki, Kd, Kpole1, and Kpole2?", MsgBoxStyle.YesNoCancel)
        If result = MsgBoxResult.Yes Then
            Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudKp = nudKpAT.Value
            Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudKi = nudKiAT.Value
            Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudKd = nudKdAT.Value
            Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole1 = nudKpole1AT.Value
            Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudKpole2 = nudKpole2AT.Value
            SetValue(nudKp, nudKpAT.Value)
            SetValue(nudKi, nudKiAT.Value)
            SetValue(nudKd, nudKdAT.Value)
            SetValue(nudKpole1, nudKpole1AT.Value)
            SetValue(nudKpole2, nudKpole2AT.Value)
        ElseIf result = MsgBoxResult.No Then
            Exit Sub
        ElseIf result = MsgBoxResult.Cancel Then
            Exit Sub
        Else
            MsgBox("How did you select a result that isn't even available?!")
        End If
    End If
End Sub

    ''' <summary>
    ''' Sets the three results to -1 before the calculation, so any result the calculation leaves at
    ''' -1 is shown as "---" or "N/A" rather than a stale number. Invalidate only queues a repaint,
    ''' so the plot is redrawn after the text boxes are filled.
    ''' </summary>
    Private Sub UpdateBodePlotTab()


        ' Calculate and plot the (predicted) open loop Bode plot
        ' First, initialize the results
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1

        ' Calculate the magnitude and phase of each point in the Bode plot.
        CalculateBodePhaseGain()

        ' Update the plot
        picBodePlot.Invalidate()

        ' Display crossover/PM/GM results
        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' Crossover is shown in kHz. Abs shows the magnitude even when the stored value is
            ' negative.
            txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000.0F), "##0.0")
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
    ''' Decodes the AutoTune gain codes into real gains, builds a quadratic in frequency from them,
    ''' and shows its roots in kHz as the compensator zeros.
    ''' </summary>
    Private Sub Pid2ZeroAT() ' Updates the AutoTune tab zero labels

        ' Variable Declarations:

        ' Temporary string for conversions
        Dim tempString As String

        ' PID Gains
        Dim Kp As Single
        Dim Ki As Single
        Dim Kd As Single

        Dim KpMantissa As Single
        Dim KpExponent As Single

        Dim KiMantissa As Single
        Dim KiExponent As Single

        Dim KdMantissa As Single
        Dim KdExponent As Single

        ' Modeling Components
        Dim Rs As Single
        Dim Lo As Single
        Dim Co As Single

        ' Constants
        Dim Pi As Double

        ' Variables for the system's transfer function
        Dim ACoeff As Single
        Dim BCoeff As Single
        Dim CCoeff As Single

        ' Variables for solving the quadratic equation
        Dim aTerm As Single
        Dim bTerm As Single
        Dim cTerm As Single
        Dim operand As Single ' b^2 - 4ac
        Dim NegBSqrt4AC As Double ' sqrt(operand)

        ' Roots of the quadratic equation
        Dim zero1 As Single
        Dim zero2 As Single

        ' Convert the gains
        tempString = Int2Bin(ScaleDownKp(nudKpAT.Value, txtNumOfPhasesAT.Text), 6)
        ' The first four characters of the six-character string set a power of two, and the last
        ' two pick a multiplier from 4 to 7. Example: "100101" gives 9 and 1, so Kp = 5 × 2^(9 −
        ' 13) = 0.3125.
        KpMantissa = Bin2Int(tempString.Substring(0, 4), False)
        KpExponent = Bin2Int(tempString.Substring(4, 2), False)
        Kp = (4 + KpExponent) * 2 ^ (KpMantissa - 13)

        tempString = Int2Bin(nudKiAT.Value, 6)
        KiMantissa = Bin2Int(tempString.Substring(0, 4), False)
        KiExponent = Bin2Int(tempString.Substring(4, 2), False)
        ' Ki uses its code directly, while Kp and Kd first pass through the phase-count scale-down
        ' functions. The offsets also differ: −13 for Kp, −23 for Ki and −10 for Kd.
        Ki = (4 + KiExponent) * 2 ^ (KiMantissa - 23)

        tempString = Int2Bin(ScaleDownKd(nudKdAT.Value, txtNumOfPhasesAT.Text), 6)
        KdMantissa = Bin2Int(tempString.Substring(0, 4), False)
        KdExponent = Bin2Int(tempString.Substring(4, 2), False)
        Kd = (4 + KdExponent) * 2 ^ (KdMantissa - 10)

        ' Initialize variables:
        Rs = 4.1666667E-08F

        ' Lo and Co are derived from Ki and Kd through the fixed Rs constant. A Ki of zero would
        ' make Lo infinite.
        Lo = Rs / Ki
        Co = Rs * Kd

        Pi = 4 * Math.Atan(1) ' Evaluates to ~3.14159

        ' Coefficients for the quadratic equation:
        ACoeff = ((2.0 * Pi) ^ 2.0) * Lo * Co
        ' The roots solve a·f² + b·f + 1 = 0, with f in Hz.
        BCoeff = -Kp * Lo * 2.0 * Pi
        CCoeff = 1

        ' QUADRATIC FORMULA COMPUTATION:
        '  X1,X2 = ( (-b(+/-)sqrt(b^2-4ac)) / (2a) )

        ' Substitutions:
        aTerm = ACoeff
        ' With positive gains, a is positive and b is negative. Real roots then have a positive
        ' sum (−b/a) and a positive product (1/a), so both are positive. The sign test below
        ' matters only when the operand is negative or a gain is not positive.
        bTerm = BCoeff
        cTerm = CCoeff

        ' Operand:
        operand = bTerm * bTerm - 4 * aTerm * cTerm

        ' Inner term:
        NegBSqrt4AC = Sqrt(Abs(operand))

        ' Choose the + or - sign
        zero1 = (-bTerm - NegBSqrt4AC) / (2 * aTerm)
        ' When operand is negative, Abs still yields two real numbers. The sign of operand and of
        ' each root decide its label below.
        zero2 = (-bTerm + NegBSqrt4AC) / (2 * aTerm)

        ' Display zeros in kHz and only if they're real
        If zero1 >= 0 AndAlso operand >= 0 Then
            ' A root is shown only when the operand is non-negative, because otherwise
            ' Sqrt(Abs(...)) produces values that are not the true roots.
            txtZero1AT.Text = Format(zero1 / 1000.0F, "##0.0")
        Else
            txtZero1AT.Text = "Imaginary"
        End If

        If zero2 >= 0 AndAlso operand >= 0 Then
            txtZero2AT.Text = Format(zero2 / 1000.0F, "##0.0")
        Else
            txtZero2AT.Text = "Imaginary"
        End If
    End Sub

    ''' <summary>
    ''' Runs for every AutoTune input. An empty or non-numeric field throws inside the Try, and
    ''' the status shows an error in red.
    ''' </summary>
    Private Sub txtParametersChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoutAT.TextChanged, txtLoutAT.TextChanged, txtNumOfPhasesAT.TextChanged, txtLoadlineAT.TextChanged, txtFswAT.TextChanged, nudKpole2AT.ValueChanged, nudKpole1AT.ValueChanged, nudKdAT.ValueChanged, nudKiAT.ValueChanged, nudKpAT.ValueChanged
        ' formLoaded stops these calculations from running while controls are being initialised,
        ' when inputs may still be empty.
        If formLoaded Then
            Try
                ' Make sure the loadline value isn't too high.
                If CSng(txtLoadlineAT.Text) > MAXLOADLINEVALUE Then
                    ' A loadline above the limit skips every recalculation, so the previous
                    ' results stay on screen.
                    AcadiaPID.tssMessage.Text = "Loadline must be less than " & MAXLOADLINEVALUE & "mOhms."
                    AcadiaPID.tssMessage.ForeColor = Color.Red
                Else
                    ' Calculate the results for the designer and automatic tunning:
                    CalculateKpAT()
                    CalculateKiAT()
                    CalculateKdAT()
                    CalculateKpole1AT()
                    CalculateKpole2AT()

                    RecalculateRequirements()

                    ' Initialize the results
                    ATCrossoverFreq = -1
                    ATPhaseMargin = -1
                    ATGainMargin = -1

                    ' Calculate the Phase Margin and Gain Margin
                    CalculateBodePhaseGainAT()

                    ' Display crossover/PM/GM/GBW results
                    If ATCrossoverFreq = -1 Then
                        ' A -1 left by CalculateBodePhaseGainAT means that result was not found.
                        txtFcoAT.Text = "---"
                    Else
                        txtFcoAT.Text = Format(ATCrossoverFreq / 1000.0F, "##0.0")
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

                    ' This is the LC resonance 1/(2π√(LC)), with L in nH and C in µF, shown in Hz.
                    ' Example: 100 nH and 1000 µF give LC = 1e-10, so Fo ≈ 15915.5.
                    txtFoAT.Text = Format(1 / (2.0F * PI * Sqrt(CDbl(txtLoutAT.Text) * 10 ^ -9 * CDbl(txtCoutAT.Text) * 10 ^ -6)), "##0.0")

                    ' Writing txtCoutAT.Text raises TextChanged again, and this handler re-runs.
                    ' It stops once the summed bank capacitance equals the current text, because
                    ' an unchanged Text raises no event. Fo above was computed from the old text,
                    ' and the re-run recomputes it.
                    txtCoutAT.Text = Format(nudBank1Cap.Value * nudBank1Quantity.Value + nudBank2Cap.Value * nudBank2Quantity.Value + _
                                            nudBank3Cap.Value * nudBank3Quantity.Value + nudBank4Cap.Value * nudBank4Quantity.Value, "")

                    Pid2ZeroAT()
                    AcadiaPID.tssMessage.Text = "Ready"
                    AcadiaPID.tssMessage.ForeColor = Color.Black
                End If

            Catch ex As Exception
                ' Any exception from parsing or from the calculators lands here, and the results
                ' already written stay as they are.
                AcadiaPID.tssMessage.Text = "Check AutoTune input values: " & ex.Message
                AcadiaPID.tssMessage.ForeColor = Color.Red
            End Try


        End If

    End Sub
End Class
