Public Class RockyR2FaultsAndProtection
    Private outputEnabledCheckBox As New List(Of CheckBox)
    Private OCLimitDelta As Single = 1.0
    Dim formLoaded As Boolean = False
    ''' <summary>
    ''' formLoaded is set before RestoreSettings so the scale snapping also runs on restored values.
    ''' </summary>
    Private Sub RockyR2SystemSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        formLoaded = True
        RestoreSettings()
    End Sub


    Private Sub RestoreSettings()

        ' With the internal driver the external sense scale and gain are cleared and locked, and
        ' SaveSettings does not write them.
        If (Device(SelectedDeviceIndex).InternalDriver = True) Then
            ' Configure ECS for the internal driver.
            lblExtCurrentSenseScale.Enabled = True
            txtExtCurrentSenseScaleUnit.Enabled = False
            nudExtCurrentSenseScale.Enabled = False
            SetValue(nudExtCurrentSenseScale, 0)
            OCLimitDelta = 0.125
            cboExtCurrentSenseGain.Enabled = False
            lblExtCurrentSenseGain.Enabled = False
            lblExtCurrentSenseScale.Enabled = False
            cboExtCurrentSenseGain.SelectedIndex = -1

        Else
            txtExtCurrentSenseScaleUnit.Enabled = True
            nudExtCurrentSenseScale.Enabled = True
            ' The ECS_SCALE register counts in steps of 1/1024 A, shown here in mA; a raw value of
            ' 1024 displays as 1000 mA, and 1 step is 0.9765625 mA.
            SetValue(nudExtCurrentSenseScale, GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.ECS_SCALE) * (0.0009765625) * 1000)
            OCLimitDelta = 1.0
            cboExtCurrentSenseGain.Enabled = True
            lblExtCurrentSenseGain.Enabled = True

            ' Each register value is used directly as the list index, so item order in every combo
            ' must match the register encoding; gain codes 5 to 7 show as Reserved.
            cboExtCurrentSenseGain.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_D2A_ECS_GAIN) 'Can be mapped to switcher A gain
        End If

        'Release LSFET
        cboLSFETRelease.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.VCPU_HIGH_RELEASE_EN)


        'Driver UV protection
        cboVdriveUVEn.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.VDRV_UV_EN) 'Check the current setting and display it
        cboVccUVEn.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.VCC_UV_EN) 'Check the current setting and display it


        'Switcher A Fault protection
        'Vin UV flt
        cboSWAVinUVEn.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_VIN_UVP_EN)
        'Fixed OVP Threshold
        cboSWAOVPFixedThr.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_FIXED_OVP_THRESH)


        'Switcher B Fault Protection
        'Vin UV fault
        cboSWBVinUVEn.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_VIN_UVP_EN)
        'Fixed OVP Threshold
        cboSWBOVPFixedThr.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_FIXED_OVP_THRESH)


        'Switcher C Fault Protection
        'Vin UV fault
        cboSWCVinUVEn.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_VIN_UVP_EN)
        'Fixed OVP Threshold
        cboSWCOVPFixedThr.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_FIXED_OVP_THRESH)


        'Switcher D Fault Protection
        'Vin UV fault
        cboSWDVinUVEn.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_VIN_UVP_EN)
        'Fixed OVP Threshold
        cboSWDOVPFixedThr.SelectedIndex = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_FIXED_OVP_THRESH)

    End Sub


    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click

        ' Settings are stored first and then written to the device.
        SaveSettings()
        UpdateRegister()


    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    '---------------------------------------------------------------------------
    ' Save settings that user made.
    Private Sub SaveSettings()

        Dim CScale As Single = 1.0


        If (Device(SelectedDeviceIndex).InternalDriver = True) Then
            CScale = 0.125
        Else
            Dim value As Integer
            ' This is the inverse of the read in RestoreSettings: 1.953125 mA / 1000 * 1024 gives
            ' 2. The up-down maximum of 249.0234375 mA keeps the result at 255 steps or fewer.
            value = (nudExtCurrentSenseScale.Value / 1000) / (0.0009765625)
            UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.ECS_SCALE, value)
            CScale = 1.0
            UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_D2A_ECS_GAIN, cboExtCurrentSenseGain.SelectedIndex) 'direct value 0-7 as per datasheet

        End If

        'Release LSFET
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.VCPU_HIGH_RELEASE_EN, cboLSFETRelease.SelectedIndex)
        'Driver UV protection
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.VDRV_UV_EN, cboVdriveUVEn.SelectedIndex)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.VCC_UV_EN, cboVccUVEn.SelectedIndex)

        'Switcher A fault protection
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_VIN_UVP_EN, cboSWAVinUVEn.SelectedIndex)
        'Fixed OVP Threshold
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_FIXED_OVP_THRESH, cboSWAOVPFixedThr.SelectedIndex)

        'Switcher B fault protection
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_VIN_UVP_EN, cboSWBVinUVEn.SelectedIndex)
        'Fixed OVP Threshold
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_FIXED_OVP_THRESH, cboSWBOVPFixedThr.SelectedIndex)


        'Switcher C fault protection
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_VIN_UVP_EN, cboSWCVinUVEn.SelectedIndex)
        'Fixed OVP Threshold
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_FIXED_OVP_THRESH, cboSWCOVPFixedThr.SelectedIndex)


        'Switcher D fault protection
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_VIN_UVP_EN, cboSWDVinUVEn.SelectedIndex)
        'Fixed OVP Threshold
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_FIXED_OVP_THRESH, cboSWDOVPFixedThr.SelectedIndex)

    End Sub

    '---------------------------------------------------------------------------
    ' Update registers based on the current setting (saved settings).
    Private Sub UpdateRegister()
        Dim retVal As Integer

        ' Without a working I2C link nothing is sent to the device.
        If Device(SelectedDeviceIndex).i2cOK Then
            ' The orange back color serves as a busy flag, so a second click while a write is
            ' running does not start another write.
            If Not tssMessage.BackColor = Color.Orange Then
                tssMessage.BackColor = Color.Orange
                retVal = i2cWriteRockyDevice()         ' Update registers based on the I2C trace

                ' A return of 0 means success and -1 points to the USB link; any other value is
                ' reported as a device or address problem.
                If retVal = 0 Then
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                ElseIf retVal = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If
                tssMessage.BackColor = Color.White
            End If

        End If
    End Sub

    '---------------------------------------------------------------------------
    ' Make sure that the setting is the multiples of 0.9765625mA. 
    ' If that's not, the setting will be changed to the nearest value.

    Private Sub nudExtCurrentSenseScale_ValueChanged(sender As Object, e As EventArgs) Handles nudExtCurrentSenseScale.ValueChanged
        ' Changes made before Load are ignored; values set by RestoreSettings are checked, because
        ' formLoaded is already True by then.
        If formLoaded Then

            ' Check validity of the setting
            If (nudExtCurrentSenseScale.Value / (0.9765625) Mod 1) <> 0 Then
                ' The \ operator rounds both operands to Long before dividing, so this snaps to
                ' the nearest step rather than truncating; 1.5 mA gives 1.536 steps, rounds to 2
                ' and becomes 1.953125 mA. The new value is an exact multiple, so the ValueChanged
                ' it raises does not change it again.
                SetValue(nudExtCurrentSenseScale, ((nudExtCurrentSenseScale.Value / (0.9765625)) \ (1.0)) * (0.9765625))

            End If
        End If
    End Sub
End Class
