''' <summary>
''' Edits four LDO word registers for the selected device. On load, each control is filled from
''' GetWordRegisterValue. Apply and OK copy the controls back with UpdateWordRegisterValue and then
''' call i2cWriteRockyDevice; OK also closes the dialog, while Cancel closes without writing. The
''' write result is shown in MainForm's status strip. Checking tracking mode locks the
''' target-voltage entry.
''' </summary>
Public Class RockyR2LDOOutput
    Dim iinOffsetDelta As Single

    Private Sub RockyR2SystemSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RestoreSettings()
    End Sub

    Private Sub RestoreSettings()
        ' A nonzero register value sets the box to checked. Assigning Checked also raises
        ' CheckedChanged, which enables or disables the target-voltage controls.
        chkTrackingMode.Checked = UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_TRACK_CONFIG)
        SetValue(nudLDOTargetVout, UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_TARGET_VOUT))
        chkDisableLDO.Checked = UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_DISABLE)
        chkDisableIReporting.Checked = UsbCommandModule.GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_IREPORT_DISABLE)
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The values must be stored before UpdateRegister runs, so the device write includes the
        ' edits.
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub SaveSettings()
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_TRACK_CONFIG, Bln2Int(chkTrackingMode.Checked))
        ' The numeric box holds the raw register code, not volts. The code is saved even when
        ' tracking mode has the box disabled.
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_TARGET_VOUT, nudLDOTargetVout.Value)
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_DISABLE, Bln2Int(chkDisableLDO.Checked))
        UsbCommandModule.UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.LDO_IREPORT_DISABLE, Bln2Int(chkDisableIReporting.Checked))
    End Sub
    Private Sub UpdateRegister()
        Dim i2cStatus As Integer
        ' When i2cOK is 0, nothing is written to the device.
        If Device(SelectedDeviceIndex).i2cOK = 0 Then
            Exit Sub
        End If
        ' An orange back colour marks a write in progress, so a second click returns early. The
        ' colour is set to white again once the result has been shown.
        If tssMessage.BackColor = System.Drawing.Color.Orange Then
            Exit Sub
        Else
            tssMessage.BackColor = System.Drawing.Color.Orange
        End If

        i2cStatus = UsbCommandModule.i2cWriteRockyDevice()
        ' A status of 0 means success and -1 points to USB. Any other value points to device power
        ' or i2c.
        If i2cStatus = 0 Then
            MainForm.tssMessage.Text = "Ready"
            MainForm.tssMessage.ForeColor = Color.Black
        ElseIf i2cStatus = -1 Then
            MainForm.tssMessage.Text = "Check USB cable connections"
            MainForm.tssMessage.ForeColor = Color.Red
        Else
            MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
            MainForm.tssMessage.ForeColor = Color.Red
        End If
        tssMessage.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub nudLDOTargetVout_ValueChanged(sender As Object, e As EventArgs) Handles nudLDOTargetVout.ValueChanged
        ' Each step is 1/64 V; for example, code 100 gives 100 × 0.015625 = 1.562500.
        lblLDOTargetVout.Text = Format(nudLDOTargetVout.Value * 0.015625, "0.000000")
    End Sub

    Private Sub chkTrackingMode_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrackingMode.CheckedChanged
        If chkTrackingMode.Checked Then
            nudLDOTargetVout.Enabled = False
            lblLDOTargetVout.Enabled = False
        Else
            nudLDOTargetVout.Enabled = True
            lblLDOTargetVout.Enabled = True
        End If
    End Sub

End Class
