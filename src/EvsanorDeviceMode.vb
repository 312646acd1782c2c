''' <summary>
''' Lets the user pick a device mode and a VR/SVID mode for the device at SelectedDeviceIndex,
''' stages the choice as register field values, and then writes them to the device over I2C. On
''' load, the stored DeviceMode and VRMode strings in Device(SelectedDeviceIndex) decide which radio
''' buttons start checked. Changing a radio stages nothing. Apply and OK call SaveSettings, which
''' records the mode strings and sets every SVID-related field for the chosen VR mode, and then
''' UpdateRegister sends the staged values to the device. Cancel closes without either step.
''' </summary>
Public Class EvsanorDeviceMode

    ''' <summary>
    ''' Only the exact strings in each Select Case are recognised. Any other DeviceMode or VRMode
    ''' value leaves that radio group with nothing checked, and SaveSettings would then stage
    ''' nothing for that group. Writing DeviceMode back inside each case stores the same value it
    ''' just read.
    ''' </summary>
    Private Sub DeviceModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim DeviceMode As String
        DeviceMode = Device(SelectedDeviceIndex).DeviceMode

        Select Case DeviceMode

            Case "Intel"

                Device(SelectedDeviceIndex).DeviceMode = "Intel"
                radIntel.Checked = True

            Case "MPOL"

                Device(SelectedDeviceIndex).DeviceMode = "MPOL"
                radMPOL.Checked = True

        End Select

        ' MPOL is hidden after its radio may have been checked above. A device stored as MPOL
        ' therefore shows no visible device-mode choice, while radMPOL stays checked underneath.
        radMPOL.Visible = False

        Dim VRMode As String
        VRMode = Device(SelectedDeviceIndex).VRMode

        ' These four strings are the same ones radVR12_CheckedChanged stores into VRMode. That
        ' match is what makes a saved VR mode reappear checked the next time the form loads.
        Select Case VRMode

            Case "VR12.0"
                radVR12.Checked = True

            Case "VR12.5"
                radVR125.Checked = True

            Case "VR13.0"

                radVR13.Checked = True

            Case "IMVP8"

                radIMVP8.Checked = True

        End Select

    End Sub

    ''' <summary>
    ''' Neither device-mode radio has a Handles clause for radDeviceMode_CheckedChanged, so that
    ''' handler runs only after this is called. Each call attaches it again, so calling this twice
    ''' makes the handler run twice per change.
    ''' </summary>
    Public Sub AddHandlers()
        AddHandler radIntel.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radMPOL.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the radio being cleared as well as the one being set, so one switch
    ''' runs this twice. It reads the Checked states rather than the sender, so both runs reach the
    ''' same result. With neither radio checked, the group and labels are left as they are.
    ''' </summary>
    Private Sub radDeviceMode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If radIntel.Checked Then
            grpVRSVIMode.Enabled = True
            radVR12.Text = "VR12 (5mV)"
            radVR125.Text = "VR12.5 (10mV)"

        ElseIf radMPOL.Checked Then
            grpVRSVIMode.Enabled = True
            radVR12.Text = "VR12 (5mV)"

        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this has no event parameters and no Handles clause, and it is called only
    ''' from SaveSettings, so register fields change only on Apply or OK. Each branch writes the
    ''' same 19 fields, setting every one explicitly. A field set to 1 by a previously saved mode is
    ''' therefore cleared when another mode is saved. With no VR radio checked, nothing is written
    ''' and VRMode keeps its old string.
    ''' </summary>
    Private Sub radVR12_CheckedChanged()
        ' VR12 sets all 19 fields to 0, including both pull-up enables.
        If radVR12.Checked = True Then
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_CLK_DATA_PULLUP_EN, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_PULLUP_EN, 0)

            Device(SelectedDeviceIndex).VRMode = "VR12.0"

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0)


        ElseIf radVR125.Checked = True Then
            ' VR12.5 differs from VR13 and IMVP8 by setting VR125_MODE_NVM, both ALERT_ON_STARTUP
            ' fields and SVID_DISABLE_PS_IN_DVID to 1. It leaves VR13_MODE and IMVP8_MODE at 0.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_CLK_DATA_PULLUP_EN, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_PULLUP_EN, 1)

            Device(SelectedDeviceIndex).VRMode = "VR12.5"

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_0V, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0)

        ElseIf radVR13.Checked = True Then
            ' VR13 and IMVP8 write identical values except for the VR13_MODE and IMVP8_MODE pair.
            ' Here VR13_MODE is 1 and IMVP8_MODE is 0, the reverse of the next branch.
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_CLK_DATA_PULLUP_EN, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_PULLUP_EN, 1)

            Device(SelectedDeviceIndex).VRMode = "VR13.0"

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_0V, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0)

        ElseIf radIMVP8.Checked = True Then
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_CLK_DATA_PULLUP_EN, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_PULLUP_EN, 1)

            Device(SelectedDeviceIndex).VRMode = "IMVP8"

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_0V, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0)

        End If

    End Sub

    ''' <summary>
    ''' SaveSettings must run first, because UpdateRegister only sends what is already staged in
    ''' memory. Swapping the two calls would write the previous settings to the device.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' Uses the same save-then-write order as Apply. The form closes even if the write is skipped
    ''' or reports an error, and any message is left on MainForm's status strip.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the Intel choice is recorded here; with radMPOL checked, DeviceMode and INTEL_MPOL_MODE
    ''' are left untouched. The VR fields are staged afterwards in every case.
    ''' D2P_SVID_PAD_OUTPUT_MODE, set to 0 here, is written as 0 again by each VR branch.
    ''' </summary>
    Private Sub SaveSettings()
        If radIntel.Checked = True Then

            Device(SelectedDeviceIndex).DeviceMode = "Intel"

            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.INTEL_MPOL_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)

        End If
        radVR12_CheckedChanged()
    End Sub

    ''' <summary>
    ''' Sends the staged values only when the device's i2cOK flag is set. Otherwise it returns
    ''' without a message, and the changes stay in memory until a later Apply or OK succeeds in
    ''' writing.
    ''' </summary>
    Private Sub UpdateRegister()
        Dim I2CStatus As Integer
        If Device(SelectedDeviceIndex).i2cOK Then
            ' The orange back colour of this form's tssMessage acts as a busy flag, so a call
            ' arriving while it is orange skips the write. The colour is set before the write and
            ' reset to white only after i2cWriteAcadiaDevice returns a status code.
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                I2CStatus = i2cWriteAcadiaDevice()

                ' Status 0 shows Ready, -1 shows the USB-cable message, and any other value shows
                ' the power and I2C-address message. The text goes to MainForm's status strip, not
                ' to this form's.
                If I2CStatus = 0 Then
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                ElseIf I2CStatus = -1 Then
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

    ''' <summary>
    ''' Register fields are staged only inside SaveSettings, so closing here discards any radio
    ''' changes made since the last Apply. Both the device and Device(SelectedDeviceIndex) keep
    ''' their last saved settings.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
