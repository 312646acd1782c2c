''' <summary>
''' Shows and edits the selected device's read and write protection and password settings. On load,
''' device register values are mapped onto the radio buttons and the override check box.
''' UpdateRegister does the reverse: it packs the four radio groups into one byte, puts it and the
''' password text into the device's shared buffer, then sends the USER register block over i2c.
''' Apply and OK both go through UpdateRegister, Enter sends only the try-password, and Cancel
''' closes without touching the buffer. UpdateRegister and btnEnter_Click do nothing while the
''' status item's back colour is orange, which serves as a busy flag.
''' </summary>
Public Class BaxterSecurity

    ''' <summary>
    ''' Each Select Case has no Case Else, so a register value outside 0–3 leaves that group's radio
    ''' buttons in their designer state.
    ''' </summary>
    Private Sub DeviceModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' display security settings

        ' set READ PROTECTION radio buttons based on read protection register value
        Select Case UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.READ_PROTECT_SECTION)
            Case 0
                radReadNoProtection.Checked = True
            Case 1
                radReadConfiguration.Checked = True
            Case 2
                radReadAllButTelemetry.Checked = True
            Case 3
                radReadAllRegisters.Checked = True
        End Select
        Select Case UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.READ_PROTECT_MODE)
            Case 0
                radReadPasswordOnly.Checked = True
            Case 1
                radReadPinOnly.Checked = True
            Case 2
                radReadPinPassword.Checked = True
            Case 3
                radReadLockForever.Checked = True
        End Select

        ' set WRITE PROTECTION radio buttons based on write protection register value
        Select Case UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.WRITE_PROTECT_SECTION)
            Case 0
                radWriteNoProtection.Checked = True
            Case 1
                radWriteConfiguration.Checked = True
            Case 2
                radWriteNoProtection.Checked = True
            Case 3
                radWriteAllRegisters.Checked = True
        End Select
        ' The override check box starts disabled and grey. Only write-protect mode 3 (lock
        ' forever) below enables it and colours it khaki.
        chkOverwrite.Enabled = False
        chkOverwrite.BackColor = Color.WhiteSmoke

        Select Case UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.WRITE_PROTECT_MODE)
            Case 0
                radWritePasswordOnly.Checked = True
            Case 1
                radWritePinOnly.Checked = True
            Case 2
                radWritePinPassword.Checked = True
            Case 3
                radWriteLockForever.Checked = True
                chkOverwrite.Enabled = True
                chkOverwrite.BackColor = Color.Khaki
        End Select
        ' set WRITE PROTECTION FOREVER OVERRIDE
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, BaxterRegisterList.Baxter.WRITE_PROTECT_FOREVER_OVERRIDE) = 1 Then
            chkOverwrite.Checked = True
        Else
            chkOverwrite.Checked = False
        End If

        ' display last tried password to avoid accidental change during reading
        txtTryPasswordLSB.Text = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(BaxterRegisterList.Baxter.USR_TRY_PASSWORD_LSB.Address)
        txtTryPasswordMSB.Text = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(BaxterRegisterList.Baxter.USR_TRY_PASSWORD_MSB.Address)

    End Sub

    ''' <summary>
    ''' Shared by all four write-mode buttons. It changes only whether the override box is enabled
    ''' and whether the lock-forever label shows. It does not clear the box or recolour it, so a
    ''' checked but disabled override is still written by UpdateRegister.
    ''' </summary>
    Private Sub radWritePinPassword_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radWritePinPassword.CheckedChanged, radWritePinOnly.CheckedChanged, radWriteLockForever.CheckedChanged, radWritePasswordOnly.CheckedChanged
        ' lock forever may or may not allow password usage - lable visibility and change override checkbox visibility only here
        If radWriteLockForever.Checked Then
            chkOverwrite.Enabled = True
            lblLockForever.Visible = True
        Else
            chkOverwrite.Enabled = False
            lblLockForever.Visible = False
        End If
        
    End Sub

    Private Sub UpdateRegister()
        ' update register through form data

        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            ' read protection password
            UsbCommandModule.UpdateRegisterValue(BaxterRegisterList.Baxter.WRITE_PROTECT_FOREVER_OVERRIDE, UtilityModule.Bln2Int(chkOverwrite.Checked))
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(BaxterRegisterList.Baxter.USR_PASSWORD_LSB.Address) = txtPasswordLSB.Text
            ' The try-password is set equal to the new password, so the block written to the
            ' device carries matching password and try-password values.
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(BaxterRegisterList.Baxter.USR_TRY_PASSWORD_LSB.Address) = txtPasswordLSB.Text
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(BaxterRegisterList.Baxter.USR_PASSWORD_MSB.Address) = txtPasswordMSB.Text
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(BaxterRegisterList.Baxter.USR_TRY_PASSWORD_MSB.Address) = txtPasswordMSB.Text

            ' read protection section --- set 0 1 2 3 bits
            Dim newProtectionRegisterValue As Integer
            ' Read section fills bits 0–1 with 0 to 3. The chain assumes one button in the group
            ' is checked, and any other case falls to the last value.
            If radReadNoProtection.Checked Then newProtectionRegisterValue = &H0 _
                                   Else If radReadConfiguration.Checked Then newProtectionRegisterValue = &H1 _
                                   Else If radReadAllButTelemetry.Checked Then newProtectionRegisterValue = &H2 _
                                   Else newProtectionRegisterValue = &H3

            ' Read mode is added into bits 4–5 as 0x00, 0x10, 0x20 or 0x30.
            If radReadPasswordOnly.Checked Then newProtectionRegisterValue = newProtectionRegisterValue _
                                   Else If radReadPinOnly.Checked Then newProtectionRegisterValue = newProtectionRegisterValue + &H10 _
                                   Else If radReadPinPassword.Checked Then newProtectionRegisterValue = newProtectionRegisterValue + &H20 _
                                   Else newProtectionRegisterValue = newProtectionRegisterValue + &H30

            ' Write section fills bits 2–3. Only three buttons exist, so this adds 0x0, 0x4 or 0xC
            ' and never 0x8.
            If radWriteNoProtection.Checked Then newProtectionRegisterValue = newProtectionRegisterValue _
                                   Else If radWriteConfiguration.Checked Then newProtectionRegisterValue = newProtectionRegisterValue + &H4 _
                                   Else newProtectionRegisterValue = newProtectionRegisterValue + &HC

            ' Write mode fills bits 6–7. Example: read configuration (1) + read PIN only (0x10) +
            ' write all registers (0xC) + write PIN and password (0x80) gives 0x9D.
            If radWritePasswordOnly.Checked Then newProtectionRegisterValue = newProtectionRegisterValue _
                                   Else If radWritePinOnly.Checked Then newProtectionRegisterValue = newProtectionRegisterValue + &H40 _
                                   Else If radWritePinPassword.Checked Then newProtectionRegisterValue = newProtectionRegisterValue + &H80 _
                                   Else newProtectionRegisterValue = newProtectionRegisterValue + &HC0

            ' The combined byte is stored as two uppercase hex digits at the WRITE_PROTECT_MODE
            ' buffer address. PadLeft turns a value like 5 into "05".
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(BaxterRegisterList.Baxter.WRITE_PROTECT_MODE.Address) = Hex(newProtectionRegisterValue).PadLeft(2, "0"c)

            ' write to register on device
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
                ' The USER register set is written with 256 as the size argument. The result sets
                ' the main form's status text: 0 means ready, -1 points to the USB cable, and any
                ' other value points to device power or the i2c connection.
                Dim usbResponse As Integer = UsbCommandModule.i2cWriteBlockRegister(RegisterSet.USER, 256)
                If usbResponse = 0 Then
                    If usbResponse = 0 Then
                        MainForm.tssMessage.Text = "Ready"
                        MainForm.tssMessage.ForeColor = System.Drawing.Color.Black
                    ElseIf usbResponse = -1 Then
                        MainForm.tssMessage.Text = "Check USB cable connections"
                        MainForm.tssMessage.ForeColor = System.Drawing.Color.Red
                    Else
                        MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        MainForm.tssMessage.ForeColor = System.Drawing.Color.Red
                    End If
                ElseIf usbResponse = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = System.Drawing.Color.Red
                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = System.Drawing.Color.Red
                End If
            End If

            ' Clearing the busy colour here runs whether or not the block was sent.
            tssMessage.BackColor = Color.White
        End If

    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' Writes first, then closes, so OK behaves like Apply followed by Cancel.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without calling UpdateRegister. Edits made on the form are neither buffered nor sent.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same orange busy flag as UpdateRegister.
    ''' </summary>
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            ' change try password value in buffer without updating current password value
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(BaxterRegisterList.Baxter.USR_TRY_PASSWORD_LSB.Address) = txtTryPasswordLSB.Text
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(BaxterRegisterList.Baxter.USR_TRY_PASSWORD_MSB.Address) = txtTryPasswordMSB.Text

            ' write to register on device
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
                Dim usbResponse As Integer = UsbCommandModule.i2cWriteBlockRegister(RegisterSet.USER, 256)
                If usbResponse = 0 Then
                    If usbResponse = 0 Then
                        MainForm.tssMessage.Text = "Ready"
                        MainForm.tssMessage.ForeColor = System.Drawing.Color.Black
                    ElseIf usbResponse = -1 Then
                        MainForm.tssMessage.Text = "Check USB cable connections"
                        MainForm.tssMessage.ForeColor = System.Drawing.Color.Red
                    Else
                        MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        MainForm.tssMessage.ForeColor = System.Drawing.Color.Red
                    End If
                ElseIf usbResponse = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = System.Drawing.Color.Red
                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = System.Drawing.Color.Red
                End If
            End If
            tssMessage.BackColor = Color.White

        End If
    End Sub

    ''' <summary>
    ''' The read and write image handlers share picProtection, so the image follows whichever group
    ''' changed last.
    ''' </summary>
    Private Sub radReadNoProtection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReadNoProtection.CheckedChanged, radReadConfiguration.CheckedChanged, radReadAllButTelemetry.CheckedChanged, radReadAllRegisters.CheckedChanged
        ' change image based on selected protection level
        If radReadNoProtection.Checked Then picProtection.Image = My.Resources.BaxterNoProtection _
        Else If radReadConfiguration.Checked Then picProtection.Image = My.Resources.BaxterProtectConfiguration _
        Else If radReadAllButTelemetry.Checked Then picProtection.Image = My.Resources.BaxterAllButTelemetry _
        Else picProtection.Image = My.Resources.BaxterReadProtectAll
    End Sub

    ''' <summary>
    ''' The write group has no telemetry image. Any choice other than none or configuration shows
    ''' the write-protect-all picture.
    ''' </summary>
    Private Sub radWriteNoProtection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radWriteNoProtection.CheckedChanged, radWriteConfiguration.CheckedChanged, radWriteAllRegisters.CheckedChanged
        ' change image based on selected protection level
        If radWriteNoProtection.Checked Then picProtection.Image = My.Resources.BaxterNoProtection _
        Else If radWriteConfiguration.Checked Then picProtection.Image = My.Resources.BaxterProtectConfiguration _
        Else picProtection.Image = My.Resources.BaxterWriteProtectAll
    End Sub
End Class
