''' <summary>
''' Edits the read and write protection settings and the user password of the selected Meldara or
''' MeldaraB device. It works on that device's shared Buffer, which holds register values as text
''' indexed by register Address. On load, the four protection fields and the stored try-password are
''' read from the buffer into radio buttons and text boxes, and radio CheckedChanged handlers keep
''' the preview picture, the lock-forever label and the override checkbox in step with the choices.
''' Apply and OK pack the choices into one byte, write it and the passwords back into the buffer
''' and, when i2cOK is 2, push the buffer to the device, reporting the outcome on MainForm's status
''' strip. The form's own tssMessage back colour serves as a busy flag: orange while a write runs,
''' white after.
''' </summary>
Public Class MeldaraSecurity

#Region "Form Load"
    Private Sub DeviceModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each of the four fields is expected to be 0 to 3; a value outside that range matches no
        ' Case below, so that radio group keeps whatever state the designer gave it.
        Dim ReadSection As Integer
        Dim ReadMode As Integer
        Dim WriteSection As Integer
        Dim WriteMode As Integer

        ' For a family other than Meldara or MeldaraB, all four values stay 0 and the try-password
        ' boxes keep "FF".
        If Device(SelectedDeviceIndex).Family = "Meldara" Then

            ' GetRegisterValue takes the device index and a register descriptor from the family's
            ' own register list, so each family reads the same field from its own location.
            ReadSection = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.READ_PROTECT_SECTION)
            ReadMode = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.READ_PROTECT_MODE)
            WriteSection = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.WRITE_PROTECT_SECTION)
            WriteMode = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.WRITE_PROTECT_MODE)

            ' The try-password is shown exactly as the text stored in the buffer, with no
            ' conversion or validation.
            txtTryPasswordLSB.Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.USR_TRY_PASSWORD_LSB.Address)
            txtTryPasswordMSB.Text = Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.USR_TRY_PASSWORD_MSB.Address)

        ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then

            ' MeldaraB uses the same field names as Meldara but its own register list, so the two
            ' branches differ only in which list supplies the descriptors.
            ReadSection = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.READ_PROTECT_SECTION)
            ReadMode = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.READ_PROTECT_MODE)
            WriteSection = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.WRITE_PROTECT_SECTION)
            WriteMode = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.WRITE_PROTECT_MODE)

            txtTryPasswordLSB.Text = Device(SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.USR_TRY_PASSWORD_LSB.Address)
            txtTryPasswordMSB.Text = Device(SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.USR_TRY_PASSWORD_MSB.Address)

        End If

        'Populate Read Protection Section
        Select Case ReadSection
            ' Setting Checked raises the read-section CheckedChanged handler, so the preview
            ' picture is already set when the form opens.
            Case 0
                radReadNoProtection.Checked = True
            Case 1
                radReadConfiguration.Checked = True
            Case 2
                radReadAllButTelemetry.Checked = True
            Case 3
                radReadAllRegisters.Checked = True
        End Select


        'Populate Read Protection Mode
        Select Case ReadMode
            Case 0
                radReadPasswordOnly.Checked = True
            Case 1
                radReadPinOnly.Checked = True
            Case 2
                radReadPinPassword.Checked = True
            Case 3
                radReadLockForever.Checked = True
        End Select

        'Populate Write Protection Section
        Select Case WriteSection
            ' Both 0 and 2 select the no-protection radio, since this form offers only three
            ' write-section choices.
            Case 0
                radWriteNoProtection.Checked = True
            Case 1
                radWriteConfiguration.Checked = True
            Case 2
                radWriteNoProtection.Checked = True
            Case 3
                radWriteAllRegisters.Checked = True
        End Select

        'Populate Write Protection Mode
        chkOverwrite.Enabled = False
        ' The override checkbox starts disabled and grey; only write mode 3 below enables it.
        chkOverwrite.BackColor = Color.WhiteSmoke

        Select Case WriteMode
            Case 0
                radWritePasswordOnly.Checked = True
            Case 1
                radWritePinOnly.Checked = True
            Case 2
                radWritePinPassword.Checked = True
            Case 3
                ' Checking this radio also fires radWritePinPassword_CheckedChanged, which enables
                ' chkOverwrite and shows lblLockForever; the Khaki colour is set only here, not by
                ' that handler.
                radWriteLockForever.Checked = True
                chkOverwrite.Enabled = True
                chkOverwrite.BackColor = Color.Khaki
        End Select

        'Check Lock Forever Override
        Dim lockForeverOverride As Integer = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.WRITE_PROTECT_FOREVER_OVERRIDE)
        ' Only an exact 1 ticks the checkbox; any other register value clears it.
        If lockForeverOverride = 1 Then
            chkOverwrite.Checked = True
        Else : chkOverwrite.Checked = False
        End If

    End Sub
#End Region

#Region "Occurs on a change of write protection mode"
    ''' <summary>
    ''' Handles all four write-mode radios and fires for both the radio being cleared and the one
    ''' being set, but it reads only the current state, so the outcome is the same either way. The
    ''' checkbox's Checked value is left alone, so a tick from an earlier lock-forever selection
    ''' survives switching modes.
    ''' </summary>
    Private Sub radWritePinPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radWritePinPassword.CheckedChanged, radWritePasswordOnly.CheckedChanged, radWritePinOnly.CheckedChanged, radWriteLockForever.CheckedChanged

        If radWriteLockForever.Checked Then
            chkOverwrite.Enabled = True
            lblLockForever.Visible = True
        Else
            chkOverwrite.Enabled = False
            lblLockForever.Visible = False
        End If

    End Sub

#End Region

#Region "Applies given settings to the selected device program buffer"
    Private Sub UpdateRegister()

        Dim RegisterValue As Integer
        Dim result As Integer

        ' A call that finds the flag already orange does nothing, so a second Apply, OK or Enter
        ' during a write is ignored.
        If tssMessage.BackColor <> Color.Orange Then

            tssMessage.BackColor = Color.Orange

            ' The override flag and passwords are written first and the packed byte after, so the
            ' single block write below sends all of them together; for a family other than Meldara
            ' or MeldaraB, nothing reaches the buffer.
            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                'Update other controls
                UpdateRegisterValue(MeldaraRegisterList.Meldara.WRITE_PROTECT_FOREVER_OVERRIDE, Bln2Int(chkOverwrite.Checked))

                'Set Buffer values for Password LSB and MSB
                Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.USR_PASSWORD_LSB.Address) = txtPasswordLSB.Text
                ' Each password box goes to both the password and the try-password locations, so
                ' after applying, the try-password in the buffer matches the new password.
                Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.USR_TRY_PASSWORD_LSB.Address) = txtPasswordLSB.Text
                Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.USR_PASSWORD_MSB.Address) = txtPasswordMSB.Text
                Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.USR_TRY_PASSWORD_MSB.Address) = txtPasswordMSB.Text
            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                'Update other controls
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.WRITE_PROTECT_FOREVER_OVERRIDE, Bln2Int(chkOverwrite.Checked))

                'Set Buffer values for MeldaraB Password LSB
                Device(SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_LSB.Address) = txtPasswordLSB.Text
                Device(SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.USR_TRY_PASSWORD_LSB.Address) = txtPasswordLSB.Text

                'Set Buffer values for MeldaraB Password MSB
                Device(SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.USR_PASSWORD_MSB.Address) = txtPasswordMSB.Text
                Device(SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.USR_TRY_PASSWORD_MSB.Address) = txtPasswordMSB.Text
            End If


            'Set Buffer  values for Control Register
            If radReadNoProtection.Checked Then
                ' The packed byte holds four two-bit fields: bits 0-1 read section, bits 2-3 write
                ' section, bits 4-5 read mode, bits 6-7 write mode. In each group, the final Else
                ' gives the value 3 when no earlier radio is checked.
                RegisterValue = &H0
            ElseIf radReadConfiguration.Checked Then
                RegisterValue = &H1
            ElseIf radReadAllButTelemetry.Checked Then
                RegisterValue = &H2
            Else
                RegisterValue = &H3
            End If


            If radReadPasswordOnly.Checked Then
                'Do nothing
            ElseIf radReadPinOnly.Checked = True Then
                RegisterValue += &H10
            ElseIf radReadPinPassword.Checked = True Then
                RegisterValue += &H20
            Else
                RegisterValue += &H30
            End If

            If radWriteNoProtection.Checked Then
                'Do nothing
            ElseIf radWriteConfiguration.Checked Then
                ' Write sections use only the values 0, 1 and 3 in bits 2-3, and the Else branch
                ' also gives 3 when no write-section radio is checked.
                RegisterValue += &H4
            ElseIf radWriteAllRegisters.Checked Then
                RegisterValue += &HC
            Else
                RegisterValue += &HC
            End If

            If radWritePasswordOnly.Checked Then
                'Do nothing
            ElseIf radWritePinOnly.Checked Then
                RegisterValue += &H40
            ElseIf radWritePinPassword.Checked Then
                RegisterValue += &H80
            Else
                ' Here write mode 3 (&HC0) is chosen whenever none of the other three write-mode
                ' radios is checked.
                RegisterValue += &HC0
            End If

            'Set Buffer values for Write protection mode
            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                ' Hex gives digits without leading zeros, so PadLeft keeps two characters. For
                ' example, read configuration (1) plus read pin only (&H10) plus write
                ' configuration (&H4) plus pin and password (&H80) gives &H95, stored as "95",
                ' while all-zero choices give 0, stored as "00".
                Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.WRITE_PROTECT_MODE.Address) = Hex(RegisterValue).PadLeft(2, "0"c)
            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                Device(SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.WRITE_PROTECT_MODE.Address) = Hex(RegisterValue).PadLeft(2, "0"c)
            End If


            ' The buffer is sent only when i2cOK is 2; otherwise the edits stay in the buffer and
            ' the status text is unchanged. i2cWriteBlockRegister is called with 0 and 256, and
            ' its result maps to MainForm's status strip: 0 shows Ready, -1 points to USB, and any
            ' other value points to device power or address.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                result = i2cWriteBlockRegister(0, 256)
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

            ' Clearing the orange flag lets the next Apply, OK or Enter run.
            tssMessage.BackColor = Color.White
        End If


    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        UpdateRegister()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Close runs whatever the write result was, so an error remains visible only on MainForm.
        UpdateRegister()
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without touching the buffer, but try-password values already sent with Enter stay
        ' in the buffer.
        Close()
    End Sub

#End Region

#Region "Subroutine to handle entries of passwords"

    ''' <summary>
    ''' Writes only the two try-password boxes into the buffer and, when i2cOK is 2, pushes the
    ''' whole buffer, using the same orange busy flag as UpdateRegister. The protection byte and
    ''' stored password go out as they currently are in the buffer, even if the radios were changed
    ''' without Apply.
    ''' </summary>
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click

        If tssMessage.BackColor <> Color.Orange Then

            tssMessage.BackColor = Color.Orange

            'Set Buffer values for Password LSB and MSB
            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.USR_TRY_PASSWORD_LSB.Address) = txtTryPasswordLSB.Text
                Device(SelectedDeviceIndex).Buffer(MeldaraRegisterList.Meldara.USR_TRY_PASSWORD_MSB.Address) = txtTryPasswordMSB.Text
            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                Device(SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.USR_TRY_PASSWORD_LSB.Address) = txtTryPasswordLSB.Text
                Device(SelectedDeviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.USR_TRY_PASSWORD_MSB.Address) = txtTryPasswordMSB.Text
            End If


            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                ' The result codes are reported with the same three messages as in UpdateRegister.
                Dim result As Integer = i2cWriteBlockRegister(0, 256)
                If result = 0 Then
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

#End Region

#Region "Occurs on a change to read protection section"

    ''' <summary>
    ''' Runs for both the cleared and the newly checked radio, and picks the image from whichever is
    ''' now checked; when none of the first three is checked, it shows the all-registers image.
    ''' </summary>
    Private Sub radReadNoProtection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReadNoProtection.CheckedChanged, radReadConfiguration.CheckedChanged, radReadAllButTelemetry.CheckedChanged, radReadAllRegisters.CheckedChanged

        If radReadNoProtection.Checked Then
            'no protection
            picProtection.Image = My.Resources.MeldaraNoProtection
        ElseIf radReadConfiguration.Checked Then
            'configuration
            picProtection.Image = My.Resources.MeldaraProtectConfig
        ElseIf radReadAllButTelemetry.Checked Then
            'all but telemetry
            picProtection.Image = My.Resources.MeldaraProtectAllButTelemetry
        Else
            'all registers
            picProtection.Image = My.Resources.MeldaraProtectAll
        End If
    End Sub

#End Region

#Region "Occurs on a change to write protection section"

    ''' <summary>
    ''' Shares picProtection with the read-section handler, so the picture reflects whichever
    ''' section group changed last; this group has no all-but-telemetry image.
    ''' </summary>
    Private Sub radWriteNoProtection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radWriteNoProtection.CheckedChanged, radWriteConfiguration.CheckedChanged, radWriteAllRegisters.CheckedChanged
        If radWriteNoProtection.Checked Then
            'no protection
            picProtection.Image = My.Resources.MeldaraNoProtection
        ElseIf radWriteConfiguration.Checked Then
            'configuration
            picProtection.Image = My.Resources.MeldaraProtectConfig
        Else
            'all registers
            picProtection.Image = My.Resources.MeldaraProtectAll
        End If
    End Sub

#End Region

End Class
