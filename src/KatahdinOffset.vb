' Loads the loop 1 output current, Iin fixed, Iin per phase, temperature and Vout offset registers
' into numeric controls, converting register counts to amps, degrees or millivolts with a
' resolution per field. OK converts each control back with the same resolution and flag and
' updates the register values. When the device's i2cOK is 2 it then sends the register block and
' reports the result on the main form's status bar. The resolution field carries the Vout step
' size from Load to OK.
Option Strict On
Option Explicit On
Option Infer Off

Public Class KatahdinOffset

    ''' <summary>
    ''' Millivolts per Vout offset count. Load sets it to 5 or 10, and OK reuses it so the register
    ''' is written back on the same scale it was read with.
    ''' </summary>
    Private resolution As Integer = 5

    Private Sub OffsetClass_Load(sender As System.Object, _
                                 e As System.EventArgs) _
            Handles Me.Load
        'The output current sensing signal offset resolution is 0.5 A.
        SetValue(nudIoutOffset, RegisterValueToActualValue(Katahdin.LOOP_1_CURRENT_OFFSET, 0.5F, True))

        'The Iin sensing fixed signal offset resolution is 0.03125 A.
        SetValue(nudIinOffset, RegisterValueToActualValue(Katahdin.LOOP_1_IIN_FIXED_OFFSET, 0.03125F, False))

        'The Iin sensing per phase signal offset resolution is 0.03125 A.
        SetValue(nudIinPerPhaseOffset, RegisterValueToActualValue(Katahdin.LOOP_1_IIN_PER_PHASE_OFFSET, 0.03125F, False))

        'The temperature offset resolution is 1 C; OK writes it back, so it is read here too.
        SetValue(nudTemperatureOffset, RegisterValueToActualValue(Katahdin.LOOP_1_TEMP_OFFSET, 1, True))

        'Set up Vout offset resolution.
        If Device(SelectedDeviceIndex).VRMode = "VR12.0" Then
            ' In VR12.0 mode one count is 5 mV. The control's Increment matches, so stepping moves
            ' exactly one register count.
            resolution = 5
            nudVoutOffset.Increment = 5D
        Else
            resolution = 10
            nudVoutOffset.Increment = 10D
        End If

        'Set the Vout offset limits.
        nudVoutOffset.Minimum = -128 * resolution
        ' The limits span counts -128 to 127, scaled by resolution. For example, at 10 mV the
        ' range is -1280 to 1270 mV.
        nudVoutOffset.Maximum = 127 * resolution

        'Set voltage resolution to 10 mV in non VR12.0 mode.
        'Get default VOUT offset value.
        SetValue(nudVoutOffset, RegisterValueToActualValue(Katahdin.LOOP_1_VOUT_OFFSET, resolution, True))
    End Sub

    ''' <summary>
    ''' Each write repeats the resolution and trailing flag used for that register in Load. If a
    ''' pair is changed in only one place, values will drift on every OK.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, _
                            e As System.EventArgs) _
            Handles btnOK.Click
        'Update the Katahdin's offset registers.
        UpdateRegisterValue(Katahdin.LOOP_1_CURRENT_OFFSET, _
                            ActualValueToRegisterValue(nudIoutOffset.Value, Katahdin.LOOP_1_CURRENT_OFFSET, 0.5F, True))

        UpdateRegisterValue(Katahdin.LOOP_1_IIN_FIXED_OFFSET, _
                            ActualValueToRegisterValue(nudIinOffset.Value, Katahdin.LOOP_1_IIN_FIXED_OFFSET, 0.03125F, False))

        UpdateRegisterValue(Katahdin.LOOP_1_IIN_PER_PHASE_OFFSET, _
                            ActualValueToRegisterValue(nudIinPerPhaseOffset.Value, Katahdin.LOOP_1_IIN_PER_PHASE_OFFSET, 0.03125F, False))

        'Update the temperature offset register.
        UpdateRegisterValue(Katahdin.LOOP_1_TEMP_OFFSET, _
                            ActualValueToRegisterValue(nudTemperatureOffset.Value, Katahdin.LOOP_1_TEMP_OFFSET, 1, True))

        'Update the Vout offset register.
        UpdateRegisterValue(Katahdin.LOOP_1_VOUT_OFFSET, _
                             ActualValueToRegisterValue(nudVoutOffset.Value, Katahdin.LOOP_1_VOUT_OFFSET, resolution, True))

        ' The block is sent only when i2cOK is 2. Otherwise no block write is attempted and the
        ' status bar is left unchanged.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            'Send the i2c register block to Katahdin.
            Dim js As Integer = UsbCommandModule.i2cWriteBlockRegister(0, 256)

            ' A return of 0 is treated as success, -1 as a USB fault, and any other value as a
            ' power or i2c fault.
            If js = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black

            ElseIf js = -1 Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Color.Red

            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connections"
                MainForm.tssMessage.ForeColor = Color.Red
            End If
        End If

        ' The form closes whatever the send result was. Only the status bar message reports
        ' failure.
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, _
                                e As System.EventArgs) _
            Handles btnCancel.Click
        ' Cancel writes nothing, so edits made in the controls are discarded.
        Close()
    End Sub

    Private Sub nudIoutOffset_ValueChanged(sender As System.Object, _
                                           e As System.EventArgs) _
            Handles nudIoutOffset.ValueChanged
        ' One decimal is enough because the current offset moves in 0.5 A steps.
        lblIoutOffset.Text = Format(nudIoutOffset.Value, "0.0") + " A"
    End Sub

    Private Sub nudIinOffset_ValueChanged(sender As System.Object, _
                                          e As System.EventArgs) _
            Handles nudIinOffset.ValueChanged
        ' Three decimals round the 0.03125 A steps. For example, one step shows as 0.031 A and two
        ' steps as 0.063 A.
        lblIinOffset.Text = Format(nudIinOffset.Value, "0.000") + " A"
    End Sub

    Private Sub nudIinPerPhaseOffset_ValueChanged(sender As System.Object, _
                                                  e As System.EventArgs) _
            Handles nudIinPerPhaseOffset.ValueChanged
        lblIinPerPhaseOffset.Text = Format(nudIinPerPhaseOffset.Value, "0.000") + " A"
    End Sub

    Private Sub nudVoutOffset_ValueChanged(sender As System.Object, _
                                           e As System.EventArgs) _
            Handles nudVoutOffset.ValueChanged
        ' Vout steps are whole millivolts (5 or 10), so no decimals are shown.
        lblVoutOffset.Text = Format(nudVoutOffset.Value, "0") + " mV"
    End Sub

    Private Sub nudTemperatureOffset_ValueChanged(sender As System.Object, _
                                                  e As System.EventArgs) _
            Handles nudTemperatureOffset.ValueChanged
        lblTemperatureOffset.Text = Format(nudTemperatureOffset.Value, "0") + " °C"
    End Sub
End Class
