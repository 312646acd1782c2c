' Shows and edits the selected device's read and write protection settings in a form. On load it
' reads protection registers for the selected device and checks the matching radio buttons. Apply
' and OK call UpdateRegister, which packs the choices into one byte in the device buffer and, when
' the I2C link is ready, writes the buffer block to the device. Enter sends only the try password
' the same way. The orange back color of this form's status strip acts as a busy flag, and the
' CheckedChanged handlers keep the picture, label and override box in step with the radio buttons.
Imports ElviNex.GlobalVariables
Imports ElviNex.UsbCommandModule
Imports ElviNex.SalemRegisterList
Imports System.Drawing

Partial Public Class SalemSecurity


    Private Sub DeviceModeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Load the default screen
        Select Case GetRegisterValue(SelectedDeviceIndex, Salem.READ_PROTECT_SECTION)
            ' A register value outside 0 to 3 leaves the whole group as the designer set it.
            ' Setting Checked raises the CheckedChanged handlers below when the value changes, so
            ' they also update the picture.
            Case 0
                radReadNoProtection.Checked = True
            Case 1
                radReadConfiguration.Checked = True
            Case 2
                radReadAllButTelemetry.Checked = True
            Case 3
                radReadAllRegisters.Checked = True
        End Select

        Select Case GetRegisterValue(SelectedDeviceIndex, Salem.READ_PROTECT_MODE)
            Case 0
                radReadPasswordOnly.Checked = True
            Case 1
                radReadPinOnly.Checked = True
            Case 2
                radReadPinPassword.Checked = True
            Case 3
                radReadLockForever.Checked = True
        End Select

        Select Case GetRegisterValue(SelectedDeviceIndex, Salem.WRITE_PROTECT_SECTION)
            Case 0
                radWriteNoProtection.Checked = True
            Case 1
                radWriteConfiguration.Checked = True
            Case 2
                radWriteNoProtection.Checked = True
            Case 3
                radWriteAllRegisters.Checked = True
        End Select

        ' The override box starts disabled and gray. Only a write mode of 3 enables it and turns
        ' it khaki. The handler below toggles Enabled but never restores the color.
        chkOverwrite.Enabled = False
        chkOverwrite.BackColor = Color.WhiteSmoke
        Select Case GetRegisterValue(SelectedDeviceIndex, Salem.WRITE_PROTECT_MODE)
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

        ' Any stored value other than 1, including 0 or an unexpected number, leaves the box
        ' unchecked.
        If GetRegisterValue(SelectedDeviceIndex, Salem.WRITE_PROTECT_FOREVER_OVERRIDE) = 1 Then
            chkOverwrite.Checked = True
        Else
            chkOverwrite.Checked = False
        End If

        ' The try password boxes are filled straight from the buffer text. The password boxes are
        ' not filled here.
        txtTryPasswordLSB.Text = Device(SelectedDeviceIndex).Buffer(Salem.USR_TRY_PASSWORD_LSB.Address)
        txtTryPasswordMSB.Text = Device(SelectedDeviceIndex).Buffer(Salem.USR_TRY_PASSWORD_MSB.Address)
    End Sub


    Private Sub radWritePinPassword_CheckedChanged(sender As Object, e As EventArgs) Handles radWritePinPassword.CheckedChanged, radWriteLockForever.CheckedChanged, radWritePinOnly.CheckedChanged, radWritePasswordOnly.CheckedChanged
        ' Only the lock-forever choice allows the override box and shows its warning label.
        ' Switching away disables the box but leaves its Checked state, which UpdateRegister still
        ' writes.
        If radWriteLockForever.Checked = True Then
            chkOverwrite.Enabled = True
            lblLockForever.Visible = True
        Else
            chkOverwrite.Enabled = False
            lblLockForever.Visible = False
        End If
    End Sub
    
    Private Sub UpdateRegister()
        Dim yVal As Integer
        Dim iSalem As Integer
        ' The update is skipped while the strip is orange. It turns orange here and back to white
        ' at the end, so one update runs at a time.
        If Not (tssMessage.BackColor = Color.Orange) Then
            tssMessage.BackColor = Color.Orange
            'Update the register values from the screen to the device
            UpdateRegisterValue(SalemRegisterList.Salem.WRITE_PROTECT_FOREVER_OVERRIDE, Bln2Int(chkOverwrite.Checked))
            'Update the hidden buffer so we can validate changes were successful
            Device(SelectedDeviceIndex).Buffer(Salem.USR_PASSWORD_LSB.Address) = txtPasswordLSB.Text
            ' The try password is set equal to the new password, so the buffer holds matching
            ' values after the write.
            Device(SelectedDeviceIndex).Buffer(Salem.USR_TRY_PASSWORD_LSB.Address) = txtPasswordLSB.Text
            Device(SelectedDeviceIndex).Buffer(Salem.USR_PASSWORD_MSB.Address) = txtPasswordMSB.Text
            Device(SelectedDeviceIndex).Buffer(Salem.USR_TRY_PASSWORD_MSB.Address) = txtPasswordMSB.Text

            ' The four groups share one byte. Read section uses bits 0 to 1, write section bits 2
            ' to 3, read mode bits 4 to 5, and write mode bits 6 to 7. For example, read
            ' configuration (1), PIN only (&H10), write configuration (&H4) and PIN plus password
            ' (&H80) add up to &H95.
            If radReadNoProtection.Checked Then
                yVal = &H0
            ElseIf radReadConfiguration.Checked Then
                yVal = &H1
            ElseIf radReadAllButTelemetry.Checked Then
                yVal = &H2
            Else
                yVal = &H3
            End If

            If radReadPasswordOnly.Checked Then
                yVal = yVal + &H0
            ElseIf radReadPinOnly.Checked Then
                yVal = yVal + &H10
            ElseIf radReadPinPassword.Checked Then
                yVal = yVal + &H20
            Else
                yVal = yVal + &H30
            End If

            If radWriteNoProtection.Checked Then
                yVal = yVal + &H0
            ElseIf radWriteConfiguration.Checked Then
                yVal = yVal + &H4
            ElseIf radWriteAllRegisters.Checked Then
                ' All-registers and the fallback case both add &HC, which sets the write section
                ' to 3.
                yVal = yVal + &HC
            Else
                yVal = yVal + &HC
            End If

            If radWritePasswordOnly.Checked Then
                yVal = yVal + &H0
            ElseIf radWritePinOnly.Checked Then
                yVal = yVal + &H40
            ElseIf radWritePinPassword.Checked Then
                yVal = yVal + &H80
            Else
                yVal = yVal + &HC0
            End If

            ' Hex returns upper-case digits without a leading zero, so PadLeft turns &H5 into
            ' "05". The buffer then always holds two characters.
            Device(SelectedDeviceIndex).Buffer(Salem.WRITE_PROTECT_MODE.Address) = Hex(yVal).PadLeft(2, "0"c)
            'Write the configuration to the device
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                ' The return code picks the main form's status text. 0 shows Ready, -1 points to
                ' the USB cable, and any other value points to power or the I2C connection.
                iSalem = UsbCommandModule.i2cWriteBlockRegister(0, 256)
                Select Case iSalem
                    Case 0
                        If iSalem = 0 Then
                            MainForm.tssMessage.Text = "Ready"
                            MainForm.tssMessage.ForeColor = Color.Black
                        ElseIf iSalem = -1 Then
                            MainForm.tssMessage.Text = "Check USB cable connections"
                            MainForm.tssMessage.ForeColor = Color.Red
                        Else
                            MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                            MainForm.tssMessage.ForeColor = Color.Red
                        End If
                    Case -1
                        MainForm.tssMessage.Text = "Check USB cable connections"
                        MainForm.tssMessage.ForeColor = Color.Red
                    Case Else
                        MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        MainForm.tssMessage.ForeColor = Color.Red
                End Select
            End If
            ' Clearing the orange color re-enables later updates from Apply, OK or Enter.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The form closes after the update whatever the write result was. Any error shows only in
        ' the main form's status strip.
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        'i2c WRITE to the salem device
        Dim iSalem As Integer

        ' Uses the same orange busy guard as UpdateRegister, so Enter does nothing while an update
        ' is running.
        If Not (tssMessage.BackColor = Color.Orange) Then
            tssMessage.BackColor = Color.Orange
            'Update the register values from the screen to the device
            'Update the hidden buffer so we can validate changes were successful
            Device(SelectedDeviceIndex).Buffer(Salem.USR_TRY_PASSWORD_LSB.Address) = txtTryPasswordLSB.Text
            Device(SelectedDeviceIndex).Buffer(Salem.USR_TRY_PASSWORD_MSB.Address) = txtTryPasswordMSB.Text
            'Write the configuration to the device
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                ' Status handling matches UpdateRegister: 0 shows Ready, -1 points to USB, and any
                ' other code points to power or the I2C connection.
                iSalem = i2cWriteBlockRegister(0, 256)
                Select Case iSalem
                    Case 0
                        If iSalem = 0 Then
                            MainForm.tssMessage.Text = "Ready"
                            MainForm.tssMessage.ForeColor = Color.Black
                        ElseIf iSalem = -1 Then
                            MainForm.tssMessage.Text = "Check USB cable connections"
                            MainForm.tssMessage.ForeColor = Color.Red
                        Else
                            MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                            MainForm.tssMessage.ForeColor = Color.Red
                        End If
                    Case -1
                        MainForm.tssMessage.Text = "Check USB cable connections"
                        MainForm.tssMessage.ForeColor = Color.Red
                    Case Else
                        MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        MainForm.tssMessage.ForeColor = Color.Red
                End Select
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub


    Private Sub radReadNoProtection_CheckedChanged(sender As Object, e As EventArgs) Handles _
    radReadNoProtection.CheckedChanged, radReadConfiguration.CheckedChanged, radReadAllButTelemetry.CheckedChanged, radReadAllRegisters.CheckedChanged

        ' Each read-section choice has its own image, and the fallback shows full protection. The
        ' write-section handler uses the same picture box, so the group changed last decides what
        ' is shown.
        If radReadNoProtection.Checked Then
            picProtection.Image = My.Resources.SalemNoProtection
        ElseIf radReadConfiguration.Checked Then
            picProtection.Image = My.Resources.SalemProtectConfig
        ElseIf radReadAllButTelemetry.Checked Then
            picProtection.Image = My.Resources.SalemProtectAllButTelemetry
        Else
            picProtection.Image = My.Resources.SalemProtectAll
        End If


    End Sub
    ''' <summary>
    ''' This handler covers only three write-section buttons. Any other state, including none
    ''' checked, shows the full-protection image.
    ''' </summary>
    Private Sub radWriteNoProtection_CheckedChanged(sender As Object, e As EventArgs) Handles _
    radWriteNoProtection.CheckedChanged, radWriteConfiguration.CheckedChanged, radWriteAllRegisters.CheckedChanged

        If radWriteNoProtection.Checked Then
            picProtection.Image = My.Resources.SalemNoProtection
        ElseIf radWriteConfiguration.Checked Then
            picProtection.Image = My.Resources.SalemProtectConfig
        Else
            picProtection.Image = My.Resources.SalemProtectAll
        End If
    End Sub
End Class
