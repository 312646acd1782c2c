' Holds a settings form for two current-synthesis loops. On load it reads each loop's word
' registers for the selected device into numeric controls and checkboxes, and shows each raw value
' as a scaled figure in a label. Apply and OK store the control values back into the same
' registers and then try to write them to the device over I2C. The label formulas appear in both
' RestoreSettings and the ValueChanged handlers, so a change to one must be matched in the other.
' Device and SelectedDeviceIndex are shared globals, and every register call uses that index.
Imports ElviNex.GlobalVariables

Public Class AcadiaR2CurrentSynthesis

    Private Sub AcadiaR2CurrentSynthesis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loop index 1 with no phases disables the loop 2 controls, but RestoreSettings still
        ' fills them, and SaveSettings still writes their values to the L1 registers.
        If (Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases = 0) Then
            grpLoop2HSPB.Enabled = False
        Else
            grpLoop2HSPB.Enabled = True
        End If

        RestoreSettings()
    End Sub

    Private Sub RestoreSettings()
        '============ LOOP 1 ============================
        ' Restore settings
        Dim hexValue As Integer
        Dim value As Integer

        hexValue = UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_INDUCTANCE_RECIPROCAL)
        ' The register stores a reciprocal of the inductance, so dividing the constant by it gives
        ' the value in the control. For example, 142 gives 150.23, and CInt rounds this to 150.
        ' That is the inverse of the rounding done in SaveSettings.
        value = CInt(21332.992 / hexValue)
        ' The value is kept in the device record as well as the control, so the rest of the
        ' program sees the loaded inductance even if the form is closed without saving.
        Device(SelectedDeviceIndex).LoopNumber(0).nudInductor = value
        SetValue(nudLoop1Inductor, value)

        SetValue(nudLoop1PTerm, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_ISYN_P))
        SetValue(nudLoop1ITerm, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_ISYN_I))
        SetValue(nudLoop1IgnoreADCOutput, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_ISYN_IG_WINDOW))

        SetValue(nudLoop1DriverFallEdgeDelay, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_PWM_NEG_DLY))
        SetValue(nudLoop1DriverRisingEdgeDelay, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_PWM_POS_DLY))

        ' The blade-mode register is turned into the checkbox state here. SaveSettings turns it
        ' back with Bln2Int.
        chkLoop1EnableDrBladeMode.Checked = Int2Bln(UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_DR_BLADE_MODE))

        '============ LOOP 2 ============================
        ' Restore settings
        hexValue = UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_INDUCTANCE_RECIPROCAL)
        ' This is the same reciprocal conversion as loop 1, applied to the L1 register.
        value = CInt(21332.992 / hexValue)
        Device(SelectedDeviceIndex).LoopNumber(1).nudInductor = value
        SetValue(nudLoop2Inductor, value)
        SetValue(nudLoop2Inductor, Device(SelectedDeviceIndex).LoopNumber(1).nudInductor)
        SetValue(nudLoop2PTerm, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_ISYN_P))
        SetValue(nudLoop2ITerm, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_ISYN_I))
        SetValue(nudLoop2IgnoreADCOutput, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_ISYN_IG_WINDOW))

        SetValue(nudLoop2DriverFallEdgeDelay, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_PWM_NEG_DLY))
        SetValue(nudLoop2DriverRisingEdgeDelay, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_PWM_POS_DLY))

        chkLoop2EnableDrBladeMode.Checked = Int2Bln(UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_DR_BLADE_MODE))

        ' Update labels
        lblLoop1PTerm.Text = Format(2 ^ (nudLoop1PTerm.Value - 8), "0.0000")
        lblLoop1ITerm.Text = Format(2 ^ (nudLoop1ITerm.Value - 14), "0.0000")
        ' Each step of the ignore window is 160 ns, so 2 shows as 320 ns.
        lblLoop1IgnoreADCOutput.Text = (nudLoop1IgnoreADCOutput.Value * 160) & " ns"
        ' The fall delay has a 10 ns offset plus 10 ns per step, so 2 shows as 30 ns.
        lblLoop1DriverFallEdgeDelay.Text = 10 + (nudLoop1DriverFallEdgeDelay.Value * 10) & " ns"
        ' The rise delay has a 20 ns offset plus 10 ns per step, so 5 shows as 70 ns.
        lblLoop1DriverRisingEdgeDelay.Text = 20 + (nudLoop1DriverRisingEdgeDelay.Value * 10) & " ns"


        lblLoop2PTerm.Text = Format(2 ^ (nudLoop2PTerm.Value - 8), "0.0000")
        lblLoop2ITerm.Text = Format(2 ^ (nudLoop2ITerm.Value - 14), "0.0000")
        lblLoop2IgnoreADCOutput.Text = (nudLoop2IgnoreADCOutput.Value * 160) & " ns"
        lblLoop2DriverFallEdgeDelay.Text = 10 + (nudLoop2DriverFallEdgeDelay.Value * 10) & " ns"
        lblLoop2DriverRisingEdgeDelay.Text = 20 + (nudLoop2DriverRisingEdgeDelay.Value * 10) & " ns"

    End Sub

    ''' <summary>
    ''' Sends each control value to its register for both loops, then attempts the device write. The
    ''' status strip reports the outcome. Apply and OK both come here, and OK closes the form
    ''' whatever the result.
    ''' </summary>
    Private Sub SaveSettings()
        Dim i2cResult As Integer = 0
        Dim value As Integer

        '============ LOOP 1 ============================
        ' Save settings
        Device(SelectedDeviceIndex).LoopNumber(0).nudInductor = CSng(nudLoop1Inductor.Value)
        ' This is the inverse of the conversion in RestoreSettings, rounded to nearest. Example: 150 nH
        ' gives 142.22, stored as 142, which reads back as 150. Minimum 1 on the control keeps the
        ' divisor nonzero, so results run from 21333 at 1 nH down to 11 at 2000 nH.
        value = CInt(Math.Round(21332.992 / CDbl(nudLoop1Inductor.Value)))
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_INDUCTANCE_RECIPROCAL, value)
        ' CInt rounds the Decimal control values. These registers take the raw step counts, not
        ' the scaled figures shown in the labels.
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_ISYN_P, CInt(nudLoop1PTerm.Value))
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_ISYN_I, CInt(nudLoop1ITerm.Value))
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_ISYN_IG_WINDOW, CInt(nudLoop1IgnoreADCOutput.Value))

        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_PWM_NEG_DLY, CInt(nudLoop1DriverFallEdgeDelay.Value))
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_PWM_POS_DLY, CInt(nudLoop1DriverRisingEdgeDelay.Value))

        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_DR_BLADE_MODE, Bln2Int(chkLoop1EnableDrBladeMode.Checked))


        '============ LOOP 2 ============================
        ' Save settings
        Device(SelectedDeviceIndex).LoopNumber(1).nudInductor = CSng(nudLoop2Inductor.Value)
        ' Loop 2 is written even when its group is disabled, so it keeps whatever values were
        ' loaded or last set.
        value = CInt(Math.Round(21332.992 / CDbl(nudLoop2Inductor.Value)))
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_INDUCTANCE_RECIPROCAL, value)
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_ISYN_P, CInt(nudLoop2PTerm.Value))
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_ISYN_I, CInt(nudLoop2ITerm.Value))
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_ISYN_IG_WINDOW, CInt(nudLoop2IgnoreADCOutput.Value))

        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_PWM_NEG_DLY, CInt(nudLoop2DriverFallEdgeDelay.Value))
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_PWM_POS_DLY, CInt(nudLoop2DriverRisingEdgeDelay.Value))

        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_DR_BLADE_MODE, Bln2Int(chkLoop2EnableDrBladeMode.Checked))



        'Save settings to device
        If (Device(SelectedDeviceIndex).i2cOK = enuActiveStatus.Active) Then
            ' The result is sorted into three cases: no error, a USB error, and any other code,
            ' which is treated as a device power or I2C address problem.
            i2cResult = UsbCommandModule.i2cWriteAcadiaDevice()
            If (i2cResult = enuI2cAdressResult.No_Error) Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf (i2cResult = enuI2cAdressResult.USB_Error) Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        Else
            ' No write was attempted, so i2cResult still holds its initial 0. The message shown
            ' therefore depends on which enum member has the value 0.
            If (i2cResult = enuI2cAdressResult.USB_Error) Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        End If
        ' The background is reset on every path, so only the text and foreground color vary with
        ' the outcome.
        tssMessage.BackColor = Color.White
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Saves without closing, so the user can adjust the values and apply them again.
        SaveSettings()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without saving. Values already written by an earlier Apply stay in place.
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The save runs fully before Close, including the I2C write and the status update.
        SaveSettings()
        Me.Close()
    End Sub
    '===========================
    ' Loop 1
    '===========================
    Private Sub nudLoop1PTerm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1PTerm.ValueChanged
        ' This formula must match the one in RestoreSettings. Each step doubles the shown gain,
        ' and a value of 8 shows 1.0000.
        lblLoop1PTerm.Text = Format(2 ^ (nudLoop1PTerm.Value - 8), "0.0000")
    End Sub
    Private Sub nudLoop1ITerm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1ITerm.ValueChanged
        ' With an offset of 14, small step counts show as very small gains. For example, 10 gives
        ' 0.0625.
        lblLoop1ITerm.Text = Format(2 ^ (nudLoop1ITerm.Value - 14), "0.0000")
    End Sub
    Private Sub nudLoop1IgnoreADCOutput_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1IgnoreADCOutput.ValueChanged
        ' This is the same 160 ns-per-step scaling as in RestoreSettings.
        lblLoop1IgnoreADCOutput.Text = (nudLoop1IgnoreADCOutput.Value * 160) & " ns"
    End Sub
    Private Sub nudLoop1DriverFallEdgeDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1DriverFallEdgeDelay.ValueChanged
        ' The fall delay is 10 ns plus 10 ns per step, so 0 shows as 10 ns.
        lblLoop1DriverFallEdgeDelay.Text = 10 + (nudLoop1DriverFallEdgeDelay.Value * 10) & " ns"
    End Sub
    Private Sub nudLoop1DriverRisingEdgeDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1DriverRisingEdgeDelay.ValueChanged
        ' The rise delay is 20 ns plus 10 ns per step, so 0 shows as 20 ns.
        lblLoop1DriverRisingEdgeDelay.Text = 20 + (nudLoop1DriverRisingEdgeDelay.Value * 10) & " ns"
    End Sub

    '===========================
    ' Loop 2
    '===========================
    Private Sub nudLoop2PTerm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2PTerm.ValueChanged
        ' Loop 2 uses the same P-term scaling as loop 1.
        lblLoop2PTerm.Text = Format(2 ^ (nudLoop2PTerm.Value - 8), "0.0000")
    End Sub
    Private Sub nudLoop2ITerm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2ITerm.ValueChanged
        ' Loop 2 uses the same I-term scaling, with its offset of 14.
        lblLoop2ITerm.Text = Format(2 ^ (nudLoop2ITerm.Value - 14), "0.0000")
    End Sub
    Private Sub nudLoop2IgnoreADCOutput_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2IgnoreADCOutput.ValueChanged
        ' Loop 2 uses the same ignore-window scaling of 160 ns per step.
        lblLoop2IgnoreADCOutput.Text = (nudLoop2IgnoreADCOutput.Value * 160) & " ns"
    End Sub
    Private Sub nudLoop2DriverFallEdgeDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2DriverFallEdgeDelay.ValueChanged
        ' Loop 2 uses the same fall-delay formula, 10 ns plus 10 ns per step.
        lblLoop2DriverFallEdgeDelay.Text = 10 + (nudLoop2DriverFallEdgeDelay.Value * 10) & " ns"
    End Sub
    Private Sub nudLoop2DriverRisingEdgeDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2DriverRisingEdgeDelay.ValueChanged
        ' Loop 2 uses the same rise-delay formula, 20 ns plus 10 ns per step.
        lblLoop2DriverRisingEdgeDelay.Text = 20 + (nudLoop2DriverRisingEdgeDelay.Value * 10) & " ns"
    End Sub

    ''' <summary>
    ''' Only the controls change here. Nothing reaches the registers or the device until Apply or
    ''' OK, and the inductor values are left as they are.
    ''' </summary>
    Private Sub btnUseRecommendedSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUseRecommendedSettings.Click
        'Loop 1
        SetValue(nudLoop1PTerm, 6)
        SetValue(nudLoop1ITerm, 0)
        SetValue(nudLoop1IgnoreADCOutput, 2)
        SetValue(nudLoop1DriverFallEdgeDelay, 2)
        SetValue(nudLoop1DriverRisingEdgeDelay, 5)
        ' Blade mode is cleared, so SaveSettings will write 0 through Bln2Int.
        chkLoop1EnableDrBladeMode.Checked = False

        'Loop 2
        SetValue(nudLoop2PTerm, 6)
        ' Loop 2 gets the same preset values as loop 1.
        SetValue(nudLoop2ITerm, 0)
        SetValue(nudLoop2IgnoreADCOutput, 2)
        SetValue(nudLoop2DriverFallEdgeDelay, 2)
        SetValue(nudLoop2DriverRisingEdgeDelay, 5)
        ' Blade mode is cleared for loop 2 as well, so both loops save the same preset.
        chkLoop2EnableDrBladeMode.Checked = False

    End Sub
End Class
