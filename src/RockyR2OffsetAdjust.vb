''' <summary>
''' Edits the IIN offset and duty-cycle adjustment for four channels (A to D, registers L0 to L3) of
''' the selected device. On load, RestoreSettings reads eight word registers into numeric controls,
''' and each control's ValueChanged handler shows a scaled reading in its label. Apply and OK copy
''' the control values back into the register store with SaveSettings and then send them to the
''' device through UpdateRegister. OK also closes the form, and Cancel closes without saving. The
''' offset step, iinOffsetDelta, is chosen per device and shared by the four offset handlers.
''' </summary>
Public Class RockyR2OffsetAdjust

    Private Sub RockyR2SystemSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        RestoreSettings()

    End Sub
    ''' <summary>
    ''' Scale from a raw offset step to the displayed value. It stays 0 until RestoreSettings runs,
    ''' so any label computed earlier reads 0.000.
    ''' </summary>
    Private iinOffsetDelta As Single
    Private Sub RestoreSettings()
        ' The step depends on whether the device uses the internal driver. It is set before the
        ' controls are filled so the offset labels use the right scale.
        If Device(SelectedDeviceIndex).InternalDriver Then
            iinOffsetDelta = 0.001953125
        Else
            iinOffsetDelta = 0.015625

        End If

        ' Controls are loaded in register order, from channel A with L0 through channel D with L3.
        ' SaveSettings writes the same pairs back.
        SetValue(nudSWAIinOffset, GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_IIN_OFFSET))
        SetValue(nudSWADutyCycleAdjust, GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_DUTYC_ADJ))
        SetValue(nudSWBIinOffset, GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_IIN_OFFSET))
        SetValue(nudSWBDutyCycleAdjust, GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_DUTYC_ADJ))
        SetValue(nudSWCIinOffset, GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_IIN_OFFSET))
        SetValue(nudSWCDutyCycleAdjust, GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_DUTYC_ADJ))
        SetValue(nudSWDIinOffset, GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_IIN_OFFSET))
        SetValue(nudSWDDutyCycleAdjust, GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_DUTYC_ADJ))
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ' Saving comes first so the device write sends the values just entered. The form stays
        ' open.
        SaveSettings()
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Same save-then-write as Apply, before closing.
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes without calling SaveSettings, so the register values keep what was last saved.
        Me.Close()
    End Sub

    Private Sub nudSWAIinOffset_ValueChanged(sender As Object, e As EventArgs) Handles nudSWAIinOffset.ValueChanged
        ' The raw control value goes through Int2Bin at width 8 and Bin2Int with True, then is
        ' multiplied by the step. For example, a result of 8 shows 0.125 with the external step or
        ' 0.016 with the internal one.
        lblSWAIinOffset.Text = Format(Bin2Int(Int2Bin(Convert.ToInt32(nudSWAIinOffset.Value), 8), True) * iinOffsetDelta, "0.000")
    End Sub

    Private Sub nudSWBIinOffset_ValueChanged(sender As Object, e As EventArgs) Handles nudSWBIinOffset.ValueChanged
        lblSWBIinOffset.Text = Format(Bin2Int(Int2Bin(Convert.ToInt32(nudSWBIinOffset.Value), 8), True) * iinOffsetDelta, "0.000")
    End Sub

    Private Sub nudSWCIinOffset_ValueChanged(sender As Object, e As EventArgs) Handles nudSWCIinOffset.ValueChanged
        lblSWCIinOffset.Text = Format(Bin2Int(Int2Bin(Convert.ToInt32(nudSWCIinOffset.Value), 8), True) * iinOffsetDelta, "0.000")
    End Sub

    Private Sub nudSWDIinOffset_ValueChanged(sender As Object, e As EventArgs) Handles nudSWDIinOffset.ValueChanged
        lblSWDIinOffset.Text = Format(Bin2Int(Int2Bin(Convert.ToInt32(nudSWDIinOffset.Value), 8), True) * iinOffsetDelta, "0.000")
    End Sub

    Private Sub nudSWADutyCycleAdjust_ValueChanged(sender As Object, e As EventArgs) Handles nudSWADutyCycleAdjust.ValueChanged
        ' Same conversion at width 4, shown as a percentage of 256. A result of 16 gives
        ' 16/256*100, shown as 6.250.
        lblSWADutyCycleAdjust.Text = Format(Bin2Int(Int2Bin(Convert.ToInt32(nudSWADutyCycleAdjust.Value), 4), True) / 256 * 100, "0.000")
    End Sub

    Private Sub nudSWBDutyCycleAdjust_ValueChanged(sender As Object, e As EventArgs) Handles nudSWBDutyCycleAdjust.ValueChanged
        lblSWBDutyCycleAdjust.Text = Format(Bin2Int(Int2Bin(Convert.ToInt32(nudSWBDutyCycleAdjust.Value), 4), True) / 256 * 100, "0.000")
    End Sub
    Private Sub nudSWCDutyCycleAdjust_ValueChanged(sender As Object, e As EventArgs) Handles nudSWCDutyCycleAdjust.ValueChanged
        lblSWCDutyCycleAdjust.Text = Format(Bin2Int(Int2Bin(Convert.ToInt32(nudSWCDutyCycleAdjust.Value), 4), True) / 256 * 100, "0.000")
    End Sub
    Private Sub nudSWDDutyCycleAdjust_ValueChanged(sender As Object, e As EventArgs) Handles nudSWDDutyCycleAdjust.ValueChanged
        lblSWDDutyCycleAdjust.Text = Format(Bin2Int(Int2Bin(Convert.ToInt32(nudSWDDutyCycleAdjust.Value), 4), True) / 256 * 100, "0.000")
    End Sub

    Private Sub SaveSettings()
        ' Only the stored register values change here. Nothing reaches the device until
        ' UpdateRegister runs.
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_IIN_OFFSET, Convert.ToInt32(nudSWAIinOffset.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L0_DUTYC_ADJ, Convert.ToInt32(nudSWADutyCycleAdjust.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_IIN_OFFSET, Convert.ToInt32(nudSWBIinOffset.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L1_DUTYC_ADJ, Convert.ToInt32(nudSWBDutyCycleAdjust.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_IIN_OFFSET, Convert.ToInt32(nudSWCIinOffset.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L2_DUTYC_ADJ, Convert.ToInt32(nudSWCDutyCycleAdjust.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_IIN_OFFSET, Convert.ToInt32(nudSWDIinOffset.Value))
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.L3_DUTYC_ADJ, Convert.ToInt32(nudSWDDutyCycleAdjust.Value))

    End Sub
    Private Sub UpdateRegister()
        Dim i As Integer

        ' Writes only when the device's i2cOK is nonzero. Otherwise the saved values stay unsent
        ' and no status changes.
        If Device(SelectedDeviceIndex).i2cOK <> 0 Then
            ' The orange status strip marks a write in progress, so a second click during it
            ' returns at once.
            If tssMessage.BackColor = Color.Orange Then Exit Sub

            tssMessage.BackColor = Color.Orange
            ' Result 0 means success, -1 a USB problem, and any other value an i2c or supply
            ' problem. Each case is reported on the main form's status strip.
            i = i2cWriteRockyDevice()

            If i = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            ElseIf i = -1 Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Color.Red
            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                MainForm.tssMessage.ForeColor = Color.Red
            End If
            ' Clearing the orange marker lets the next Apply or OK write again.
            tssMessage.BackColor = Color.White
        End If

    End Sub

End Class
