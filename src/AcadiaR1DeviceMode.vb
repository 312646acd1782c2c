''' <summary>
''' Dialog that shows and changes the selected device's VR mode, the VID step size of each of its
''' two loops, and whether each loop's output is set by SVID or PMBus. On load it fills the radio
''' buttons from the stored VRMode string and from register values read with GetWordRegisterValue.
''' Apply and OK call SaveSettings, which writes the choices through UpdateWordRegisterValue, and
''' then UpdateRegister, which sends them to the device with i2cWriteAcadiaDevice. Cancel closes
''' without writing anything. Every read and write uses GlobalVariables.SelectedDeviceIndex, so that
''' index must not change while the form is open.
''' </summary>
Public Class AcadiaR1DeviceMode

    ''' <summary>
    ''' If a stored value matches none of the cases, that group of radio buttons keeps its designer
    ''' default. This applies to a VRMode string outside the four literals, including Nothing, and
    ''' to a register value other than 0 or 1.
    ''' </summary>
    Private Sub DeviceModeForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The strings compared here are the ones SaveVRMode stores, so a literal changed in one
        ' place must be changed in the other too, or the mode will not show on reopen.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode
            Case "VR12.0"
                radVR12.Checked = True
            Case "VR12.5"
                radVR125.Checked = True
            Case "VR13.0"
                radVR13.Checked = True
            Case "IMVP8"
                radIMVP8.Checked = True
        End Select


        ' The register prefix counts loops from 0 and the buttons count from 1, so L0 is Loop1 and
        ' L1 is Loop2. A value of 0 selects the 5 step and 1 selects the 10 step, which is how
        ' SaveVIDStep writes the bit back.
        Select Case GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_VID_STEP_SEL)
            Case 0
                radLoop1VID5.Checked = True
            Case 1
                radLoop1VID10.Checked = True
        End Select

        Select Case GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_VID_STEP_SEL)
            Case 0
                radLoop2VID5.Checked = True
            Case 1
                radLoop2VID10.Checked = True
        End Select


        ' A value of 0 selects SVID and 1 selects PMBus for Loop1, the same mapping
        ' SaveVOUTControl writes from the PMBus button.
        Select Case GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SEL_SVID_OR_PMBUS)
            Case 0
                radSVIDLoop1.Checked = True
            Case 1
                radPMBusLoop1.Checked = True
        End Select

        Select Case GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SEL_SVID_OR_PMBUS)
            Case 0
                radSVIDLoop2.Checked = True
            Case 1
                radPMBusLoop2.Checked = True
        End Select


    End Sub
    ''' <summary>
    ''' Saves and sends the settings but leaves the dialog open, so the user can make more changes
    ''' and apply again.
    ''' </summary>
    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub
    ''' <summary>
    ''' Runs the same steps as Apply, then closes. The form closes even when the i2c write fails,
    ''' and the outcome is shown only in MainForm's status text.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Nothing has been saved before this point, so the device registers and the stored VRMode stay
    ''' as they were before the dialog opened.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The three helpers write separate sets of registers, so their order does not change the
    ''' result. SaveDeviceMode is not part of this sequence.
    ''' </summary>
    Private Sub SaveSettings()
        SaveVRMode()
        SaveVIDStep()
        SaveVOUTControl()
    End Sub
    ''' <summary>
    ''' Does nothing unless radIntel is checked. When it is, it records the "Intel" device mode and
    ''' writes 0 to the MPOL mode and SVID pad output mode registers.
    ''' </summary>
    Private Sub SaveDeviceMode()
        If radIntel.Checked Then

            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "Intel"
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaRegisterList.Acadia.INTEL_MPOL_MODE, 0)
            'to set d2p_svid_pad_output_mode to 0, IOUT pins are in Intel mode 
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)

        End If

    End Sub
    ''' <summary>
    ''' Only the first checked mode button is used, tested in the order VR12, VR12.5, VR13, IMVP8.
    ''' If none is checked, no register is written and VRMode keeps its old value. Every branch
    ''' writes the same 19 registers, so a new mode replaces every flag the previous mode had set.
    ''' </summary>
    Private Sub SaveVRMode()
        If radVR12.Checked Then
            'to set d2p_svid_pad_output_mode to 1, IOUT pins are pulled up for SVID
            'to set d2p_svid_pad_output_mode to 0, IOUT pins are in Intel mode 
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)

            ''to enable SVID_CLK/DATA pull-up
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_CLK_DATA_PULLUP_EN, 0) '' disable
            'to enable SVID_ALERT pull-up
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_PULLUP_EN, 0) '' disable

            ' Load reads this string back to pick the radio button, so it must match the Case
            ' literal exactly.
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.0"
            ' VR12.0 is the case where all three mode bits (VR125_MODE_NVM, VR13_MODE, IMVP8_MODE)
            ' are 0.
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0) 'disable address active for loop2
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 0) 'disable vr12.5 mode
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 0)

            ' In VR12.0 every alert and power-state flag in this group is 0. The other three modes
            ' set six of these eight flags to 1.
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_IN_DECAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 0)

            ' Both loops' DVID delays are set to 0 in every mode.
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0)

        ElseIf radVR125.Checked Then

            'to set d2p_svid_pad_output_mode to 1, IOUT pins are pulled up for SVID
            'to set d2p_svid_pad_output_mode to 0, IOUT pins are in Intel mode 
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)

            'to enable SVID_CLK/DATA pull-up
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_CLK_DATA_PULLUP_EN, 0) '' disable
            'to enable SVID_ALERT pull-up
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_PULLUP_EN, 0) '' disable

            ' VR12.5 sets only VR125_MODE_NVM. The other two mode bits are cleared, so at most one
            ' mode bit is ever 1.
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR12.5"
            ' The loop-2 address-active bit stays 0 even in VR12.5.
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 0)

            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_0V, 0)
            ' VR12.5, VR13.0 and IMVP8 set the same six flags to 1 from here on. Only the two
            ' ALERT_ON_0V flags above stay 0.
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 1)

            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0)

        ElseIf radVR13.Checked Then
            'to set d2p_svid_pad_output_mode to 1, IOUT pins are pulled up for SVID
            'to set d2p_svid_pad_output_mode to 0, IOUT pins are in Intel mode 
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)

            'to enable SVID_CLK/DATA pull-up
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_CLK_DATA_PULLUP_EN, 0)
            'to enable SVID_ALERT pull-up
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_PULLUP_EN, 0)

            ' Load uses this literal to check radVR13.
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "VR13.0"
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0)
            ' VR13_MODE is the only mode bit set in this branch. VR125_MODE_NVM and IMVP8_MODE are
            ' cleared just before and after it.
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 0)

            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 1)


            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0)


        ElseIf radIMVP8.Checked Then
            'to set d2p_svid_pad_output_mode to 1, IOUT pins are pulled up for SVID
            'to set d2p_svid_pad_output_mode to 0, IOUT pins are in Intel mode 
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.D2P_SVID_PAD_OUTPUT_MODE, 0)

            'to enable SVID_CLK/DATA pull-up
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_CLK_DATA_PULLUP_EN, 0)
            'to enable SVID_ALERT pull-up
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_ALERT_PULLUP_EN, 0)

            ' Load uses this literal to check radIMVP8.
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).VRMode = "IMVP8"
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_LOOP_2_ADDR_ACTIVE, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR125_MODE_NVM, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_DVID_OR_DECAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS4_ENABLE, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.VR13_MODE, 0)
            ' IMVP8_MODE is the only mode bit set in this branch.
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.IMVP8_MODE, 1)

            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_0V, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_ON_STARTUP, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_ALERT_IN_DECAY, 1)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.SVID_DISABLE_PS_IN_DVID, 1)

            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_DVID_DELAY, 0)
            UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_DVID_DELAY, 0)


        End If

    End Sub
    ''' <summary>
    ''' Each loop keeps one bit that comes only from the 10 button: checked writes Bln2Int(True),
    ''' unchecked writes Bln2Int(False). The 5 button is never read, so this depends on the two
    ''' buttons forming an exclusive pair.
    ''' </summary>
    Private Sub SaveVIDStep()
        UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SVID_VID_STEP_SEL, Bln2Int(radLoop1VID10.Checked))
        UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SVID_VID_STEP_SEL, Bln2Int(radLoop2VID10.Checked))

    End Sub
    Private Sub SaveVOUTControl()

        ' Only the PMBus button is read. Its state decides the bit, so SVID is taken to be the
        ' unchecked case, matching the 0 = SVID mapping in Load.
        UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_SEL_SVID_OR_PMBUS, Bln2Int(radPMBusLoop1.Checked))
        UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_SEL_SVID_OR_PMBUS, Bln2Int(radPMBusLoop2.Checked))


    End Sub
    ''' <summary>
    ''' When i2cOK is 0, nothing is sent: the saved values are not written to the device and the
    ''' status text is not changed. An orange BackColor on this form's tssMessage marks a write in
    ''' progress, and a call that arrives while it is orange returns without writing. An exception
    ''' from the write would leave it orange, so later calls would also skip the write.
    ''' </summary>
    Private Sub UpdateRegister()
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK <> 0 Then

            If tssMessage.BackColor <> Color.Orange Then

                tssMessage.BackColor = Color.Orange
                ' A result of 0 means success and -1 is reported as a USB problem. Any other value
                ' is reported as a power or i2c address problem.
                Dim i2cResult As Integer = i2cWriteAcadiaDevice()

                If i2cResult = 0 Then
                    ' The result is shown on MainForm's status strip, not on this form's
                    ' tssMessage, which is used only as the busy mark.
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                ElseIf i2cResult = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If

                ' Setting the color back to white clears the busy mark whatever the result was, so
                ' a later Apply can write again.
                tssMessage.BackColor = Color.White

            End If

        End If


    End Sub


End Class
