''' <summary>
''' Dialog that lets the user pick the operating mode of the selected device (Intel, MPOL, GPU or
''' NVIDIA) and, for Intel and MPOL, a VR12 or VR12.5 interface, then turns that choice into
''' register values. On load it shows the stored DeviceMode and VRMode of
''' Device(SelectedDeviceIndex) in the radio buttons, and only afterwards attaches the mode-change
''' handler, which enables or disables the VR group as the mode changes. Apply and OK both run
''' SaveSettings, which records mode strings on the device entry and sets register values through
''' UpdateRegisterValue. They then run UpdateRegister, which sends a block over I2C and reports the
''' result on the main form's status strip. SaveSettings runs first so that the values it sets are
''' in place before the block write.
''' </summary>
Public Class BaxterDeviceMode

    'Load the device mode setting
    Private Sub DeviceModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The stored mode string picks the radio button, so the strings written by SaveSettings
        ' ("Intel", "MPOL", "GPU", "NVIDIA") are the ones this Select Case expects to find on the
        ' next load.
        Select Case Device(SelectedDeviceIndex).DeviceMode

            Case "Intel"
                'Do the Intel setting
                radIntel.Checked = True
                grpVRSVIMode.Enabled = True
                ' A VRMode other than "VR12.0" or "VR12.5", including an empty one, falls through
                ' to VR12, so Intel mode always opens with one VR button checked.
                If Device(SelectedDeviceIndex).VRMode = "VR12.0" Then
                    radVR12.Checked = True
                ElseIf Device(SelectedDeviceIndex).VRMode = "VR12.5" Then
                    radVR125.Checked = True
                Else
                    radVR12.Checked = True
                End If

            Case "MPOL"
                'Check the MPOL device Mode
                radMPOL.Checked = True
                grpVRSVIMode.Enabled = True
                ' Same VRMode mapping as the Intel case, with the same VR12 fallback for unknown
                ' values.
                If Device(SelectedDeviceIndex).VRMode = "VR12.0" Then
                    radVR12.Checked = True
                ElseIf Device(SelectedDeviceIndex).VRMode = "VR12.5" Then
                    radVR125.Checked = True
                Else
                    radVR12.Checked = True
                End If

            Case "GPU"
                'Check the GPU device Mode
                radGPU.Checked = True
                ' GPU and NVIDIA modes offer no VR choice, so the group is disabled and the VR
                ' buttons are left untouched.
                grpVRSVIMode.Enabled = False

            Case "NVIDIA"
                'Check the nVidia device Mode
                radnVidia.Checked = True
                grpVRSVIMode.Enabled = False

            ' An unrecognised mode checks Intel, but unlike the Intel case it leaves grpVRSVIMode
            ' and the VR buttons as they are.
            Case Else
                'Default to Intel
                radIntel.Checked = True
        End Select
        'Add the event handlers
        AddHandlers()
    End Sub

    'Add the event handlers
    Public Sub AddHandlers()
        ' Load calls this only after it has set the buttons, so those initial Checked changes
        ' don't run radDeviceMode_CheckedChanged. Each call adds another subscription, so a second
        ' call would make the handler run twice per change.
        AddHandler radIntel.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radnVidia.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radGPU.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
        AddHandler radMPOL.CheckedChanged, AddressOf radDeviceMode_CheckedChanged
    End Sub

    'The device mode setting changed event
    Private Sub radDeviceMode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Switching radios raises CheckedChanged for both the button being cleared and the one
        ' being set, so this can run twice per click. It reads the current Checked states rather
        ' than sender, so both runs give the same result.
        If radIntel.Checked Then
            grpVRSVIMode.Enabled = True
            radVR12.Text = "VR12 (5mV)"
            radVR125.Text = "VR12.5 (10mV)"
        ElseIf radMPOL.Checked Then
            grpVRSVIMode.Enabled = True
            radVR12.Text = "VR12 (5mV)"
            radVR125.Text = "VR12.5 (10mV)"
        ElseIf radGPU.Checked Then
            grpVRSVIMode.Enabled = False
        ElseIf radnVidia.Checked Then
            ' This is the only branch that writes to the device entry before Apply or OK. The
            ' "nVidia" value stays even if the dialog is left without saving, and SaveSettings
            ' later overwrites it with "NVIDIA".
            Device(SelectedDeviceIndex).DeviceMode = "nVidia"
            grpVRSVIMode.Enabled = False
        Else
            'Don't do anything
        End If
    End Sub

    ''' <summary>
    ''' Apply keeps the dialog open. SaveSettings must come before UpdateRegister so the block write
    ''' carries the new values.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        'Save the settings in the RAM
        SaveSettings()
        'Update the register
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' Same sequence as Apply, followed by closing the form.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Save the settings in the RAM
        SaveSettings()
        'Update the register
        UpdateRegister()
        'Close the form
        Me.Close()
    End Sub

    'Save all the settings in the RAM
    Private Sub SaveSettings()
        'Save the device modes
        If radIntel.Checked Then
            'Update this setting on the device mode
            Device(SelectedDeviceIndex).DeviceMode = "Intel"

            'Set the default register write settings
            'Program Device Personalities to 0
            UpdateRegisterValue(BaxterRegisterList.Baxter.DEVICE_PERSONALITIES, 0)
            ' Each mode sets DEVICE_PERSONALITIES, APPLICATION_MODE, SVI2_MODE and PAD_OUTPUT_MODE
            ' in that order: Intel 0,0,0,0; MPOL 0,1,0,0; GPU 1,1,0,1; NVIDIA 2,0,1,0.
            UpdateRegisterValue(BaxterRegisterList.Baxter.APPLICATION_MODE, 0)

            UpdateRegisterValue(BaxterRegisterList.Baxter.SVI2_MODE, 0)
            UpdateRegisterValue(BaxterRegisterList.Baxter.PAD_OUTPUT_MODE, 0)

            'Enable the frequency, update the display and change the register values
            If radVR12.Checked Then

                ' VR12 sets AMDMode to "SVI1", INTERFACE_MODE to 1, and every other VR-related
                ' register in this block to 0. A later switch to VR12.5 therefore finds known
                ' values rather than leftovers.
                Device(SelectedDeviceIndex).AMDMode = "SVI1"
                'Send the indication of SVI1 and enable the register to do the SVI1 computations.
                UpdateRegisterValue(BaxterRegisterList.Baxter.INTERFACE_MODE, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ENAB_SVI_C_D_PULLUP, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ENAB_SVI_T_PULLUP, 0)

                Device(SelectedDeviceIndex).VRMode = "VR12.0"
                UpdateRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_PIN_SELECT, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_DISABLE_SECOND_LOOP, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_VBOOT_VALUE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_TRANSLATE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_LOOP_2_ADDR_ACTIVE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_MODE_NVM, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_DVID_OR_DECAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_SINGLE_MULTI_OUT, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_ENABLE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR126_MODE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ALERT_ON_0V, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_ALERT_ON_STARTUP, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS3_ISENSE_SHUTDOWN_DISABLE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.DECAY_ALERT_MODE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.DISABLE_PS_IN_DVID, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DVID_DELAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DVID_DELAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.GPU_MAIN_VID_VALUE_1, 0)
            ElseIf radVR125.Checked Then
                ' Compared with VR12, this branch sets AMDMode to "SVI2" and INTERFACE_MODE to 0.
                ' It sets to 1 the two SVI pull-ups, VR125_MODE_NVM, ALERT_ON_0V,
                ' VR125_ALERT_ON_STARTUP, PS3_ISENSE_SHUTDOWN_DISABLE, DECAY_ALERT_MODE and
                ' DISABLE_PS_IN_DVID, and leaves the rest at 0. If neither VR button is checked,
                ' no VR register is written.
                Device(SelectedDeviceIndex).AMDMode = "SVI2"
                'Send the indication of SVI2
                UpdateRegisterValue(BaxterRegisterList.Baxter.INTERFACE_MODE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ENAB_SVI_C_D_PULLUP, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ENAB_SVI_T_PULLUP, 1)
                Device(SelectedDeviceIndex).VRMode = "VR12.5"
                UpdateRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_PIN_SELECT, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_DISABLE_SECOND_LOOP, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_VBOOT_VALUE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_TRANSLATE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_LOOP_2_ADDR_ACTIVE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_MODE_NVM, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_DVID_OR_DECAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_SINGLE_MULTI_OUT, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_ENABLE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR126_MODE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ALERT_ON_0V, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_ALERT_ON_STARTUP, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.DECAY_ALERT_MODE, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.DISABLE_PS_IN_DVID, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DVID_DELAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DVID_DELAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.GPU_MAIN_VID_VALUE_1, 0)
            Else
                'Radio button not selected
            End If

        ElseIf radMPOL.Checked Then
            ' MPOL writes the same VR12 and VR12.5 register sets as Intel. It differs only in
            ' APPLICATION_MODE, which is 1 here.
            Device(SelectedDeviceIndex).DeviceMode = "MPOL"
            'Set the default register write settings
            'Program Device Personalities to 0
            UpdateRegisterValue(BaxterRegisterList.Baxter.DEVICE_PERSONALITIES, 0)
            UpdateRegisterValue(BaxterRegisterList.Baxter.APPLICATION_MODE, 1)

            UpdateRegisterValue(BaxterRegisterList.Baxter.SVI2_MODE, 0)
            UpdateRegisterValue(BaxterRegisterList.Baxter.PAD_OUTPUT_MODE, 0)

            'Enable the frequency, update the display and change the register values
            If radVR12.Checked Then
                'Send the indication of SVI1
                Device(SelectedDeviceIndex).AMDMode = "SVI1"
                UpdateRegisterValue(BaxterRegisterList.Baxter.INTERFACE_MODE, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ENAB_SVI_C_D_PULLUP, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ENAB_SVI_T_PULLUP, 0)
                Device(SelectedDeviceIndex).VRMode = "VR12.0"
                UpdateRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_PIN_SELECT, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_DISABLE_SECOND_LOOP, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_VBOOT_VALUE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_TRANSLATE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_LOOP_2_ADDR_ACTIVE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_MODE_NVM, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_DVID_OR_DECAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_SINGLE_MULTI_OUT, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_ENABLE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR126_MODE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ALERT_ON_0V, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_ALERT_ON_STARTUP, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS3_ISENSE_SHUTDOWN_DISABLE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.DECAY_ALERT_MODE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.DISABLE_PS_IN_DVID, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DVID_DELAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DVID_DELAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.GPU_MAIN_VID_VALUE_1, 0)
            ElseIf radVR125.Checked Then
                'Send the indication of SVI2
                Device(SelectedDeviceIndex).AMDMode = "SVI2"
                UpdateRegisterValue(BaxterRegisterList.Baxter.INTERFACE_MODE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ENAB_SVI_C_D_PULLUP, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ENAB_SVI_T_PULLUP, 1)
                Device(SelectedDeviceIndex).VRMode = "VR12.5"
                UpdateRegisterValue(BaxterRegisterList.Baxter.SECOND_ENABLE_PIN_SELECT, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_DISABLE_SECOND_LOOP, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_VBOOT_VALUE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_TRANSLATE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_LOOP_2_ADDR_ACTIVE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_MODE_NVM, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_DVID_OR_DECAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_SINGLE_MULTI_OUT, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS4_ENABLE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR126_MODE, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.ALERT_ON_0V, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.VR125_ALERT_ON_STARTUP, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.DECAY_ALERT_MODE, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.DISABLE_PS_IN_DVID, 1)
                UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_1_DVID_DELAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_2_DVID_DELAY, 0)
                UpdateRegisterValue(BaxterRegisterList.Baxter.GPU_MAIN_VID_VALUE_1, 0)
            Else
                'Radio button not selected
            End If
        ElseIf radGPU.Checked Then
            ' GPU and NVIDIA write only the four mode registers. VRMode, AMDMode and the
            ' VR-related registers keep whatever values an earlier Intel or MPOL save left.
            Device(SelectedDeviceIndex).DeviceMode = "GPU"

            UpdateRegisterValue(BaxterRegisterList.Baxter.DEVICE_PERSONALITIES, 1)
            UpdateRegisterValue(BaxterRegisterList.Baxter.APPLICATION_MODE, 1)

            UpdateRegisterValue(BaxterRegisterList.Baxter.SVI2_MODE, 0)
            UpdateRegisterValue(BaxterRegisterList.Baxter.PAD_OUTPUT_MODE, 1)
        ElseIf radnVidia.Checked Then
            ' This uppercase spelling is the one the Load Select Case matches, and it replaces the
            ' "nVidia" written by the change handler.
            Device(SelectedDeviceIndex).DeviceMode = "NVIDIA"

            UpdateRegisterValue(BaxterRegisterList.Baxter.DEVICE_PERSONALITIES, 2)
            UpdateRegisterValue(BaxterRegisterList.Baxter.APPLICATION_MODE, 0)

            UpdateRegisterValue(BaxterRegisterList.Baxter.SVI2_MODE, 1)
            UpdateRegisterValue(BaxterRegisterList.Baxter.PAD_OUTPUT_MODE, 0)
        Else
            'Device mode is not selected
        End If

        '' BRIVERIA mode Pin
        If Device(SelectedDeviceIndex).PartNumber = "ASP1257" Then
            'Restore the reading on 1257.
            UpdateRegisterValue(BaxterRegisterList.Baxter.BRIVERIA_MODE, 1)
            ' These three pin registers depend only on PartNumber, not on the mode chosen above.
            ' Any part other than ASP1257, or an empty PartNumber, gets 0 in all three.
            UpdateRegisterValue(BaxterRegisterList.Baxter.ENABLE_PIN_VBOOT, 1)
            UpdateRegisterValue(BaxterRegisterList.Baxter.GAMER_PIN_EN, 1)
        Else
            UpdateRegisterValue(BaxterRegisterList.Baxter.BRIVERIA_MODE, 0)
            UpdateRegisterValue(BaxterRegisterList.Baxter.ENABLE_PIN_VBOOT, 0)
            UpdateRegisterValue(BaxterRegisterList.Baxter.GAMER_PIN_EN, 0)
        End If
    End Sub

    'Update the register with the desired settings
    Private Sub UpdateRegister()
        ' When i2cOK is 0, nothing is sent, although SaveSettings has already changed the device
        ' entry and the register values.
        If Device(SelectedDeviceIndex).i2cOK = 0 Then
            'Exit form
            Exit Sub
        Else
            ' The orange back colour of this form's status label acts as a busy flag. While it is
            ' orange, a repeated call skips the write.
            If Not tssMessage.BackColor = Color.Orange Then
                tssMessage.BackColor = Color.Orange

                ' The block write receives 0 and &H100S (256, typed Short). Its return code picks
                ' the message: 0 means success, -1 points to the USB cable, and any other value
                ' points to device power or the I2C connection or address.
                Dim ErrorCode As Integer = i2cWriteBlockRegister(0, &H100S)
                If ErrorCode = 0 Then
                    ' The result is shown on MainForm's status label, while the busy flag lives on
                    ' this form's label.
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                ElseIf ErrorCode = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else
                    'Display a message to check the device connection and i2c errors
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If
                ' Setting the colour back to white clears the busy flag so the next Apply or OK
                ' can write again.
                tssMessage.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' The handler body is empty, so clicking Cancel saves nothing and sends nothing. Only the
    ''' "nVidia" mode string written by the change handler persists from an unsaved session.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

    End Sub

End Class
