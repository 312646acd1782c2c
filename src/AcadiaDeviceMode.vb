''' <summary>
''' A settings form shows and edits, for the device at SelectedDeviceIndex, its Intel/MPOL mode, its
''' VR protocol mode, and a VID step size and VOUT control source for each of two loops. On load,
''' the radio buttons are set from the DeviceMode and VRMode strings in Device(SelectedDeviceIndex)
''' and from four register fields read with GetWordRegisterValue. Apply and OK first run
''' SaveSettings, which writes the strings and register fields back through UpdateWordRegisterValue,
''' and then run UpdateRegister, which starts an I2C write with i2cWriteAcadiaDevice. Because every
''' step uses the shared SelectedDeviceIndex, that index must not change while the form is open.
''' </summary>
Public Class AcadiaDeviceMode
    Private Sub DeviceModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The match is on the exact stored string. A value that matches none of the cases checks
        ' no button in this group, so the designer's default state remains.
        Select Case Device(SelectedDeviceIndex).DeviceMode
            Case Is = "Intel"
                radIntel.Checked = True
            Case Is = "MPOL"
                radMPOL.Checked = True
        End Select

        Select Case Device(SelectedDeviceIndex).VRMode
            Case Is = "VR12.0"
                radVR12.Checked = True
            Case Is = "VR12.5"
                radVR125.Checked = True
            Case Is = "VR13.0"
                radVR13.Checked = True
            Case Is = "IMVP8"
                radIMVP8.Checked = True
        End Select

        ' Loop 1 buttons read the L0 fields and Loop 2 buttons read the L1 fields. A field value
        ' of 0 checks the 5 button and 1 checks the 10 button; any other value leaves both buttons
        ' as they were.
        Select Case GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_VID_STEP_SEL)
            Case Is = 0
                radLoop1VID5.Checked = True
            Case Is = 1
                radLoop1VID10.Checked = True
        End Select

        Select Case GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_VID_STEP_SEL)
            Case Is = 0
                radLoop2VID5.Checked = True
            Case Is = 1
                radLoop2VID10.Checked = True
        End Select

        ' For the VOUT control source, a field value of 0 selects SVID and 1 selects PMBus. Any
        ' other value leaves both buttons unchanged.
        Select Case GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SEL_SVID_OR_PMBUS)
            Case Is = 0
                radSVIDLoop1.Checked = True
            Case Is = 1
                radPMBusLoop1.Checked = True
        End Select

        Select Case GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SEL_SVID_OR_PMBUS)
            Case Is = 0
                radSVIDLoop2.Checked = True
            Case Is = 1
                radPMBusLoop2.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Apply runs the same save and write as OK but keeps the form open, so the user can change
    ''' settings and write again.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel writes nothing, because no register field or mode string is changed until
    ''' SaveSettings runs.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SaveDeviceMode and SaveVRMode both write D2P_SVID_PAD_OUTPUT_MODE, and the later write wins.
    ''' Today both write 0, so the order has no effect. If either value changes, SaveVRMode's value
    ''' will be the one that stays.
    ''' </summary>
    Private Sub SaveSettings()
        SaveDeviceMode()
        SaveVRMode()
        SaveVIDStep()
        SaveVOUTControl()
    End Sub

    ''' <summary>
    ''' The Intel and MPOL branches differ only in INTEL_MPOL_MODE, 0 for Intel and 1 for MPOL. If
    ''' neither button is checked, no field or string is touched.
    ''' </summary>
    Private Sub SaveDeviceMode()
        If radIntel.Checked Then
            Device(SelectedDeviceIndex).DeviceMode = "Intel"
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.INTEL_MPOL_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.MPOL_INTERFACE_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0)
        ElseIf radMPOL.Checked Then
            Device(SelectedDeviceIndex).DeviceMode = "MPOL"
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.INTEL_MPOL_MODE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.MPOL_INTERFACE_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0)
        End If

    End Sub

    ''' <summary>
    ''' Every branch writes the same 19 fields. A mode switch therefore overwrites every flag the
    ''' previous mode set, and no stale 1 is left behind. At most one of VR125_MODE_NVM, VR13_MODE
    ''' and IMVP8_MODE ends up as 1.
    ''' </summary>
    Private Sub SaveVRMode()

        ' VR12.0 writes 0 to all 19 fields, including the six alert, decay and power-state flags
        ' that the other three modes set to 1.
        If radVR12.Checked Then
            Device(SelectedDeviceIndex).VRMode = "VR12.0"
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_CLK_DATA_PULLUP_EN, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_ALERT_PULLUP_EN, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR125_MODE_NVM, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS4_ENABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR13_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.IMVP8_MODE, 0)

            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_DISABLE_PS_IN_DVID, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_DVID_DELAY, 0)

        ElseIf radVR125.Checked Then
            ' VR12.5 sets VR125_MODE_NVM to 1. It also sets L0 and L1 SVID_ALERT_ON_STARTUP,
            ' PS3_ISENSE_SHUTDOWN_DISABLE, L0 and L1 SVID_ALERT_IN_DECAY and
            ' SVID_DISABLE_PS_IN_DVID to 1. The DVID delays and the pull-up and PS4 fields stay at
            ' 0.
            Device(SelectedDeviceIndex).VRMode = "VR12.5"
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_CLK_DATA_PULLUP_EN, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_ALERT_PULLUP_EN, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR125_MODE_NVM, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS4_ENABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR13_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.IMVP8_MODE, 0)

            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_DISABLE_PS_IN_DVID, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_DVID_DELAY, 0)


        ElseIf radVR13.Checked Then
            ' VR13.0 writes the same values as VR12.5, except that VR13_MODE is 1 in place of
            ' VR125_MODE_NVM.
            Device(SelectedDeviceIndex).VRMode = "VR13.0"
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_CLK_DATA_PULLUP_EN, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_ALERT_PULLUP_EN, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR125_MODE_NVM, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS4_ENABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR13_MODE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.IMVP8_MODE, 0)

            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_DISABLE_PS_IN_DVID, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_DVID_DELAY, 0)

        ElseIf radIMVP8.Checked Then
            ' IMVP8 also matches VR12.5, except that IMVP8_MODE is the single mode flag set to 1.
            Device(SelectedDeviceIndex).VRMode = "IMVP8"
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.D2P_SVID_PAD_OUTPUT_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_CLK_DATA_PULLUP_EN, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_ALERT_PULLUP_EN, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR125_MODE_NVM, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS4_ENABLE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.VR13_MODE, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.IMVP8_MODE, 1)

            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.SVID_DISABLE_PS_IN_DVID, 1)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_DVID_DELAY, 0)

        End If

    End Sub

    ''' <summary>
    ''' Each field is taken from the VID10 button alone, which is the reverse of the load side,
    ''' where 1 checks VID10. The VID5 button is never read, because the two buttons are a pair.
    ''' </summary>
    Private Sub SaveVIDStep()
        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SVID_VID_STEP_SEL, Bln2Int(radLoop1VID10.Checked))
        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SVID_VID_STEP_SEL, Bln2Int(radLoop2VID10.Checked))
    End Sub

    ''' <summary>
    ''' Only the PMBus button of each loop is read. This matches load, where 1 selects PMBus and 0
    ''' selects SVID.
    ''' </summary>
    Private Sub SaveVOUTControl()
        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_SEL_SVID_OR_PMBUS, Bln2Int(radPMBusLoop1.Checked))
        UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_SEL_SVID_OR_PMBUS, Bln2Int(radPMBusLoop2.Checked))
    End Sub

    ''' <summary>
    ''' The hardware write happens after the in-memory save. If the write is skipped or fails, the
    ''' new settings stay stored, and a later Apply can send them again.
    ''' </summary>
    Private Sub UpdateRegister()
        Dim numBytesToWrite As Integer

        ' When i2cOK is 0, the write is skipped with no status update, and the saved values remain
        ' only in memory.
        If Device(SelectedDeviceIndex).i2cOK = 0 Then
            Exit Sub
        End If

        ' This form's status strip background works as a busy marker. Orange means a write is in
        ' progress, so a second call returns without writing. If i2cWriteAcadiaDevice throws, the
        ' colour stays orange and later writes from this form are skipped.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            ' The return code decides the message. 0 means success, -1 means a USB link problem,
            ' and any other value, positive or negative, is reported as a device power or address
            ' problem.
            numBytesToWrite = i2cWriteAcadiaDevice()

            If numBytesToWrite = 0 Then
                ' Results appear on MainForm's status strip, not on this form's strip, which only
                ' shows the busy colour.
                My.Forms.MainForm.tssMessage.Text = "Ready"
                My.Forms.MainForm.tssMessage.ForeColor = Color.Black
            ElseIf numBytesToWrite = -1 Then
                My.Forms.MainForm.tssMessage.Text = "Check USB cable connections"
                My.Forms.MainForm.tssMessage.ForeColor = Color.Red
            Else
                My.Forms.MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                My.Forms.MainForm.tssMessage.ForeColor = Color.Red
            End If

            ' Resetting the colour to white clears the busy marker so the next Apply or OK can
            ' write again.
            tssMessage.BackColor = Color.White
        End If
    End Sub

End Class
