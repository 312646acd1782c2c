''' <summary>
''' Dialog that shows and edits the selected device's read and write protection settings and its
''' passwords. On load it reads each protection field and the override flag through
''' UsbCommandModule.GetRegisterValue and checks the matching radio buttons. It fills the
''' try-password boxes from Device(SelectedDeviceIndex).Buffer. Apply and OK pack the radio choices
''' into one byte, copy the passwords into that same buffer, and push the buffer to the device over
''' I2C when i2cOK is 2. Enter sends only the try-password. An orange status strip marks a write in
''' progress and blocks a second write until it turns white again.
''' </summary>
Public Class ComancheSecurity

    ''' <summary>
    ''' Each Select maps a register value from 0 to 3 onto one radio button. A value outside that
    ''' range leaves the group at its designer default.
    ''' </summary>
    Private Sub DeviceModeForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Select Case UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.READ_PROTECT_SECTION)
            Case 0
                Me.radReadNoProtection.Checked = True

            Case 1
                Me.radReadConfiguration.Checked = True

            Case 2
                Me.radReadAllButTelemetry.Checked = True

            Case 3
                Me.radReadAllRegisters.Checked = True

        End Select

        'display read protection mode
        Select Case UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.READ_PROTECT_MODE)
            Case 0
                Me.radReadPasswordOnly.Checked = True

            Case 1
                Me.radReadPinOnly.Checked = True

            Case 2
                Me.radReadPinPassword.Checked = True

            Case 3
                Me.radReadLockForever.Checked = True
        End Select

        'display write protection 
        Select Case UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.WRITE_PROTECT_SECTION)
            Case 0
                Me.radWriteNoProtection.Checked = True

            Case 1
                Me.radWriteConfiguration.Checked = True

            Case 2
                Me.radWriteNoProtection.Checked = True

            Case 3
                Me.radWriteAllRegisters.Checked = True

        End Select

        ' The override checkbox starts disabled and grey. It is enabled, in khaki, only when the
        ' write mode read below is 3.
        Me.chkOverwrite.Enabled = False
        Me.chkOverwrite.BackColor = Color.WhiteSmoke

        Select Case UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.WRITE_PROTECT_MODE)
            Case 0
                Me.radWritePasswordOnly.Checked = True

            Case 1
                Me.radWritePinOnly.Checked = True

            Case 2
                Me.radWritePinPassword.Checked = True


            Case 3
                Me.radWriteLockForever.Checked = True
                Me.chkOverwrite.Enabled = True
                Me.chkOverwrite.BackColor = Color.Khaki


        End Select

        ' Any override value other than 1 leaves the checkbox cleared.
        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.WRITE_PROTECT_FOREVER_OVERRIDE) = 1 Then
            Me.chkOverwrite.Checked = True
        Else
            Me.chkOverwrite.Checked = False
        End If


        ' These values come straight from the buffer entries at the register addresses rather than
        ' through GetRegisterValue.
        Me.txtTryPasswordLSB.Text = Device(SelectedDeviceIndex).Buffer(ComancheRegisterList.Comanche.USR_TRY_PASSWORD_LSB.Address)
        Me.txtTryPasswordMSB.Text = Device(SelectedDeviceIndex).Buffer(ComancheRegisterList.Comanche.USR_TRY_PASSWORD_MSB.Address)

    End Sub


    ''' <summary>
    ''' All four write-mode buttons share this handler. The override checkbox and the lock-forever
    ''' label are active only while lock forever is selected.
    ''' </summary>
    Private Sub radWritePinPassword_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radWritePinPassword.CheckedChanged, radWritePinOnly.CheckedChanged, radWritePasswordOnly.CheckedChanged, radWriteLockForever.CheckedChanged
        If Me.radWriteLockForever.Checked Then
            Me.chkOverwrite.Enabled = True
            Me.lblLockForever.Visible = True

        Else 
            Me.chkOverwrite.Enabled = False
            Me.lblLockForever.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the form's settings into the device buffer and, when the link is ready, writes them
    ''' to the device. Apply and OK both call it.
    ''' </summary>
    Private Sub UpdateRegister()


        ' The orange status strip acts as a busy flag, so a second call made while a write runs
        ' does nothing. It is set back to white at the end.
        If Not (Me.tssMessage.BackColor = Color.Orange) Then

            Me.tssMessage.BackColor = Color.Orange

            ' The override flag goes through UpdateRegisterValue, while the other settings are
            ' written directly into the buffer below.
            UsbCommandModule.UpdateRegisterValue(ComancheRegisterList.Comanche.WRITE_PROTECT_FOREVER_OVERRIDE, Bln2Int(Me.chkOverwrite.Checked))

            ' The new password text is written to both the password and the try-password entries,
            ' so each pair holds the same value after this.
            Device(SelectedDeviceIndex).Buffer(ComancheRegisterList.Comanche.USR_PASSWORD_LSB.Address) = Me.txtPasswordLSB.Text
            Device(SelectedDeviceIndex).Buffer(ComancheRegisterList.Comanche.USR_TRY_PASSWORD_LSB.Address) = Me.txtPasswordLSB.Text

            Device(SelectedDeviceIndex).Buffer(ComancheRegisterList.Comanche.USR_PASSWORD_MSB.Address) = Me.txtPasswordMSB.Text
            Device(SelectedDeviceIndex).Buffer(ComancheRegisterList.Comanche.USR_TRY_PASSWORD_MSB.Address) = Me.txtPasswordMSB.Text

            ' The four radio groups are packed into one byte. The read section uses bits 0-1, the
            ' write section bits 2-3, the read mode bits 4-5 and the write mode bits 6-7.
            Dim result As Integer


            ' If no read-section button is checked, the Else branch treats it as all registers
            ' (3). The groups below fall back to their last option in the same way.
            If Me.radReadNoProtection.Checked = True Then
                result = 0
            ElseIf Me.radReadConfiguration.Checked = True Then
                result = 1
            ElseIf Me.radReadAllButTelemetry.Checked = True Then
                result = 2
            Else : result = 3
            End If

            If Me.radReadPasswordOnly.Checked = True Then
                result = result
            ElseIf Me.radReadPinOnly.Checked = True Then
                result = result + 16
            ElseIf Me.radReadPinPassword.Checked = True Then
                result = result + 32
            Else : result = result + 48
            End If

            ' The write section adds only 0, 4 or 12, so a section value of 2 (bits 2-3 equal to
            ' 8) is never produced here.
            If Me.radWriteNoProtection.Checked = True Then
                result = result
            ElseIf Me.radWriteConfiguration.Checked = True Then
                result = result + 4
            Else : result = result + 12
            End If
            If Me.radWritePasswordOnly.Checked = True Then
                result = result
            ElseIf Me.radWritePinOnly.Checked Then
                result = result + 64
            ElseIf Me.radWritePinPassword.Checked Then
                result = result + 128
            Else : result = result + 192
            End If

            ' The whole byte is stored at the WRITE_PROTECT_MODE address as hex text. For example,
            ' read configuration (1), read PIN only (16), write configuration (4) and write PIN
            ' and password (128) give 149, stored as "95". PadLeft keeps small values two
            ' characters wide, so 5 becomes "05".
            Device(SelectedDeviceIndex).Buffer(ComancheRegisterList.Comanche.WRITE_PROTECT_MODE.Address) = Hex(result).PadLeft(2, "0")

            ' The device is written only when i2cOK is 2. Otherwise only the buffer changes.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then

                Dim ret As Integer
                ' The call sends the buffer block rather than single registers. Its return code
                ' sets the main form's status: 0 gives Ready, -1 points to the USB cable, and any
                ' other value points to power or the I2C connection.
                ret = UsbCommandModule.i2cWriteBlockRegister(0, 256)

                If ret = 0 Then
                    If ret = 0 Then
                        MainForm.tssMessage.Text = "Ready"
                        MainForm.tssMessage.ForeColor = Color.Black
                    ElseIf ret = -1 Then
                        MainForm.tssMessage.Text = "Check USB cable connections"
                        MainForm.tssMessage.ForeColor = Color.Red
                    Else : MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        MainForm.tssMessage.ForeColor = Color.Red
                    End If
                ElseIf ret = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else : MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If
            End If

            Me.tssMessage.BackColor = Color.White

        End If


    End Sub

  
    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' OK applies and then closes. Cancel closes without writing anything, so the buffer changes
    ''' only through Apply, OK or Enter.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        UpdateRegister()
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sends only the typed try-password to the device. It uses the same busy flag, i2cOK check and
    ''' status messages as UpdateRegister.
    ''' </summary>
    Private Sub btnEnter_Click(sender As System.Object, e As System.EventArgs) Handles btnEnter.Click


        If Not (Me.tssMessage.BackColor = Color.Orange) Then

            Me.tssMessage.BackColor = Color.Orange
            Device(SelectedDeviceIndex).Buffer(ComancheRegisterList.Comanche.USR_TRY_PASSWORD_LSB.Address) = Me.txtTryPasswordLSB.Text
            Device(SelectedDeviceIndex).Buffer(ComancheRegisterList.Comanche.USR_TRY_PASSWORD_MSB.Address) = Me.txtTryPasswordMSB.Text

            If Device(SelectedDeviceIndex).i2cOK = 2 Then

                Dim ret As Integer
                ret = UsbCommandModule.i2cWriteBlockRegister(0, 256)

                If ret = 0 Then
                    If ret = 0 Then
                        MainForm.tssMessage.Text = "Ready"
                        MainForm.tssMessage.ForeColor = Color.Black
                    ElseIf ret = -1 Then
                        MainForm.tssMessage.Text = "Check USB cable connections"
                        MainForm.tssMessage.ForeColor = Color.Red
                    Else : MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        MainForm.tssMessage.ForeColor = Color.Red
                    End If
                ElseIf ret = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else : MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If


            End If

            Me.tssMessage.BackColor = Color.White

        End If

    End Sub

    ''' <summary>
    ''' Shows the picture for the selected read section. The write-section handler below sets the
    ''' same picture box, so whichever group changed last decides the picture.
    ''' </summary>
    Private Sub radReadNoProtection_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radReadNoProtection.CheckedChanged, radReadConfiguration.CheckedChanged, radReadAllButTelemetry.CheckedChanged, radReadAllRegisters.CheckedChanged
        If Me.radReadNoProtection.Checked = True Then
            Me.picProtection.Image = My.Resources.ComancheNoProtection

        ElseIf Me.radReadConfiguration.Checked = True Then
            Me.picProtection.Image = My.Resources.ComancheProtectConfiguration

        ElseIf Me.radReadAllButTelemetry.Checked = True Then
            Me.picProtection.Image = My.Resources.ComancheAllButTelemetry

        Else : Me.picProtection.Image = My.Resources.ComancheReadProtectAll
        End If


    End Sub

   
    ''' <summary>
    ''' Any selection other than no protection or configuration, including all registers, shows the
    ''' read-protect-all picture.
    ''' </summary>
    Private Sub radWriteNoProtection_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radWriteNoProtection.CheckedChanged, radWriteAllRegisters.CheckedChanged, radWriteConfiguration.CheckedChanged
        If Me.radWriteNoProtection.Checked = True Then
            Me.picProtection.Image = My.Resources.ComancheNoProtection

        ElseIf Me.radWriteConfiguration.Checked = True Then
            Me.picProtection.Image = My.Resources.ComancheProtectConfiguration
        Else : Me.picProtection.Image = My.Resources.ComancheReadProtectAll

        End If
    End Sub

End Class
