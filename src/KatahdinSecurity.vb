''' <summary>
''' Shows the selected device's read and write protection settings as radio buttons and a checkbox,
''' then packs the user's choices into one byte of that device's register buffer and sends the whole
''' buffer over i2c. On load, each protection field comes from UsbCommandModule.GetRegisterValue and
''' is mapped from 0 to 3 onto a radio group, while the try-password boxes come straight from the
''' buffer. Apply, OK and Enter edit Device(SelectedDeviceIndex).Buffer and send the block only when
''' i2cOK equals 2, reporting the result in MainForm's status strip. The form's own tssMessage
''' background colour acts as a busy flag: orange while a write runs, white afterwards. A picture
''' box tracks the chosen protection coverage.
''' </summary>
Public Class KatahdinSecurity

    Private Sub DeviceModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each field is read as 0 to 3; any other value leaves every radio in that group
        ' unchecked.
        Select Case UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.READ_PROTECT_SECTION)
            Case 0
                radReadNoProtection.Checked = True
            Case 1
                radReadConfiguration.Checked = True
            Case 2
                radReadAllButTelemetry.Checked = True
            Case 3
                radReadAllRegisters.Checked = True
        End Select

        Select Case UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.READ_PROTECT_MODE)
            Case 0
                radReadPasswordOnly.Checked = True
            Case 1
                radReadPinOnly.Checked = True
            Case 2
                radReadPinPassword.Checked = True
            Case 3
                radReadLockForever.Checked = True
        End Select

        Select Case UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.WRITE_PROTECT_SECTION)
            Case 0
                radWriteNoProtection.Checked = True
            Case 1
                radWriteConfiguration.Checked = True
            Case 2
                radWriteNoProtection.Checked = True
            Case 3
                radWriteAllRegisters.Checked = True
        End Select

        ' The overwrite checkbox starts disabled and greyed, and only write mode 3 (lock forever)
        ' enables it, the same rule the write-mode CheckedChanged handler keeps.
        chkOverwrite.Enabled = False
        chkOverwrite.BackColor = Color.WhiteSmoke
        Select Case UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.WRITE_PROTECT_MODE)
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

        ' Any value other than 1 clears the box.
        If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, KatahdinRegisterList.Katahdin.WRITE_PROTECT_FOREVER_OVERRIDE) = 1 Then
            chkOverwrite.Checked = True
        Else
            chkOverwrite.Checked = False
        End If

        ' The try-password boxes show the buffer text as it is; the password boxes are not filled
        ' on load.
        txtTryPasswordLSB.Text = Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.USR_TRY_PASSWORD_LSB.Address)
        txtTryPasswordMSB.Text = Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.USR_TRY_PASSWORD_MSB.Address)
    End Sub

    ''' <summary>
    ''' Runs on every change in the write-mode group, so the overwrite checkbox is usable exactly
    ''' while lock forever is selected.
    ''' </summary>
    Private Sub radWritePinPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radWriteLockForever.CheckedChanged, radWritePinPassword.CheckedChanged, radWritePinOnly.CheckedChanged, radWritePasswordOnly.CheckedChanged
        If radWriteLockForever.Checked = True Then
            chkOverwrite.Enabled = True
            chkOverwrite.BackColor = Color.Khaki
        Else
            chkOverwrite.Enabled = False
            chkOverwrite.BackColor = Color.WhiteSmoke
        End If
    End Sub

    ''' <summary>
    ''' Builds the packed protection byte from the four radio groups and stores it and the password
    ''' text in the buffer, then sends the buffer if the i2c state allows.
    ''' </summary>
    Private Sub UpdateRegister()
        ' Orange marks a write in progress, so a second call while orange does nothing; the colour
        ' returns to white at the end.
        If Not tssMessage.BackColor = Color.Orange Then
            tssMessage.BackColor = Color.Orange

            ' The override flag goes through UpdateRegisterValue rather than through the buffer
            ' edits below, converted from the checkbox by Bln2Int.
            UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.WRITE_PROTECT_FOREVER_OVERRIDE, Bln2Int(chkOverwrite.Checked))

            ' The entered password text is copied into both the password registers and the
            ' try-password registers.
            Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.USR_PASSWORD_LSB.Address) = txtPasswordLSB.Text
            Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.USR_TRY_PASSWORD_LSB.Address) = txtPasswordLSB.Text
            Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.USR_PASSWORD_MSB.Address) = txtPasswordMSB.Text
            Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.USR_TRY_PASSWORD_MSB.Address) = txtPasswordMSB.Text

            Dim value As Integer

            ' Read section fills the low two bits (0 to 3), and the Else covers all registers.
            If radReadNoProtection.Checked Then
                value = 0
            ElseIf radReadConfiguration.Checked Then
                value = 1
            ElseIf radReadAllButTelemetry.Checked Then
                value = 2
            Else
                value = 3
            End If

            ' Read mode occupies bits 4 and 5, 16 per step.
            If radReadPasswordOnly.Checked Then
                value += 0
            ElseIf radReadPinOnly.Checked Then
                value += 16
            ElseIf radReadPinPassword.Checked Then
                value += 32
            Else
                value += 48
            End If

            ' Write section uses bits 2 and 3; any choice other than none or configuration sets
            ' both bits (12).
            If radWriteNoProtection.Checked Then
                value += 0
            ElseIf radWriteConfiguration.Checked Then
                value += 4
            Else
                value += 12
            End If

            ' Write mode occupies bits 6 and 7, 64 per step. Example: read configuration (1), read
            ' pin only (16), write all (12) and lock forever (192) sum to 221, stored as "DD".
            If radWritePasswordOnly.Checked Then
                value += 0
            ElseIf radWritePinOnly.Checked Then
                value += 64
            ElseIf radWritePinPassword.Checked Then
                value += 128
            Else
                value += 192
            End If

            ' The packed byte is stored at the WRITE_PROTECT_MODE address. Hex adds no leading
            ' zero, so PadLeft keeps two digits: 5 becomes "05".
            Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.WRITE_PROTECT_MODE.Address) = Hex(value).PadLeft(2, "0"c)

            ' When i2cOK is not 2, only the buffer changes and nothing is sent to the device.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                ' Sends the block from address 0 with length 256. A result of 0 means success, -1
                ' points to the USB link, and any other value points to the device power or i2c
                ' side.
                Dim result As Integer = UsbCommandModule.i2cWriteBlockRegister(0, 256)

                If result = 0 Then
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                ElseIf result = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If
            End If


            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The form closes after UpdateRegister returns, whether or not the block was sent.
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Submits only the try-password fields and leaves the protection bits untouched, then sends
    ''' the same full block as UpdateRegister under the same busy guard.
    ''' </summary>
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        If Not tssMessage.BackColor = Color.Orange Then
            tssMessage.BackColor = Color.Orange

            Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.USR_TRY_PASSWORD_LSB.Address) = txtTryPasswordLSB.Text
            Device(SelectedDeviceIndex).Buffer(KatahdinRegisterList.Katahdin.USR_TRY_PASSWORD_MSB.Address) = txtTryPasswordMSB.Text

            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                Dim result As Integer = UsbCommandModule.i2cWriteBlockRegister(0, 256)

                If result = 0 Then
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                ElseIf result = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If
            End If

            tssMessage.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Shared by all four read-section radios; the image follows whichever one is checked, with the
    ''' all-registers image as the fallback.
    ''' </summary>
    Private Sub radReadNoProtection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReadAllButTelemetry.CheckedChanged, radReadConfiguration.CheckedChanged, radReadAllRegisters.CheckedChanged, radReadNoProtection.CheckedChanged

        If radReadNoProtection.Checked Then
            picProtection.Image = My.Resources.Katahdin_Protection_No
        ElseIf radReadConfiguration.Checked Then
            picProtection.Image = My.Resources.Katahdin_Protection_Configuration
        ElseIf radReadAllButTelemetry.Checked Then
            picProtection.Image = My.Resources.Katahdin_Protection_Telemetry
        Else
            picProtection.Image = My.Resources.Katahdin_Protection_All
        End If

    End Sub

    ''' <summary>
    ''' Write-section changes drive the same picture box, so the image shows whichever group changed
    ''' last; this group has no telemetry image.
    ''' </summary>
    Private Sub radWriteNoProtection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radWriteNoProtection.CheckedChanged, radWriteConfiguration.CheckedChanged, radWriteAllRegisters.CheckedChanged
        If radWriteNoProtection.Checked Then
            picProtection.Image = My.Resources.Katahdin_Protection_No
        ElseIf radWriteConfiguration.Checked Then
            picProtection.Image = My.Resources.Katahdin_Protection_Configuration
        Else
            picProtection.Image = My.Resources.Katahdin_Protection_All
        End If
    End Sub
End Class
