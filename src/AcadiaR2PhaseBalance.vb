''' <summary>
''' Lets the user view and edit phase-balance settings for the selected device, with the same six
''' fields for each of two loops. On load, each value is read with GetWordRegisterValue into a
''' checkbox or numeric control, and the unit labels are filled in. Each numeric control's
''' ValueChanged handler keeps its own label current after that. Apply and OK write all twelve
''' control values back with UpdateWordRegisterValue, send them to the device over I2C and report
''' the result in the status strip; OK and Cancel close the form.
''' </summary>
Public Class AcadiaR2PhaseBalance
    ''' <summary>
    ''' Loop 2's group is disabled when the device reports zero phases on that loop and enabled
    ''' otherwise, with both states set explicitly; loop 1 has no such check.
    ''' </summary>
    Private Sub AcadiaR2PhaseBalance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Device(SelectedDeviceIndex).LoopNumber(BuckLoopIndex.Loop2).NumberOfPhases = 0 Then
            grpLoop2HSPB.Enabled = False
        Else
            grpLoop2HSPB.Enabled = True
        End If
        ' This runs after the enable check and fills loop 2's controls even when the group is
        ' disabled, so SaveSettings writes back the values it read.
        RestoreSettings()
    End Sub

    ''' <summary>
    ''' Loads every control from its register value for the selected device, then builds the labels
    ''' from the loaded control values.
    ''' </summary>
    Private Sub RestoreSettings()

        ' LSPB enable registers go through Int2Bln into checkboxes; the numeric registers go
        ' through SetValue into the NumericUpDown controls.
        chkLoop1EnLSPB.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_LSPB_EN))
        SetValue(nudLoop1FreqThr, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_FREQ_TH))
        SetValue(nudLoop1VoutErrThr, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ERR_TH))
        SetValue(nudLoop1CurrentThr, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_THRESH))
        SetValue(nudLoop1EntryDelay, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ENTER_LATENCY))
        SetValue(nudLoop1ExitDelay, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_EXIT_LATENCY))

        chkLoop2EnLSPB.Checked = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_LSPB_EN))
        SetValue(nudLoop2FreqThr, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_FREQ_TH))
        SetValue(nudLoop2VoutErrThr, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_ERR_TH))
        SetValue(nudLoop2CurrentThr, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_THRESH))
        SetValue(nudLoop2EntryDelay, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_ENTER_LATENCY))
        SetValue(nudLoop2ExitDelay, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_EXIT_LATENCY))


        ' Labels are set here directly so they are right even if loading leaves a control's value
        ' unchanged and no ValueChanged fires. The frequency threshold is shown as the value times
        ' 46.9 kHz (10 gives 469 kHz) and the Vout error threshold as the value times 4 mV (25
        ' gives 100 mV). The current threshold is shown as the value in A, and the delays as the
        ' value times 333 ns; the handlers below repeat these factors, so change both places
        ' together.
        lblLoop1FreqThr.Text = CStr((nudLoop1FreqThr.Value) * 46.9) & " kHz"
        lblLoop1VoutErrThr.Text = CStr((nudLoop1VoutErrThr.Value) * 4) & " mV"
        lblLoop1CurrentThr.Text = CStr((nudLoop1CurrentThr.Value)) & " A"
        lblLoop1EntryDelay.Text = CStr((nudLoop1EntryDelay.Value) * 333) & " ns"
        lblLoop1ExitDelay.Text = CStr((nudLoop1ExitDelay.Value) * 333) & " ns"

        lblLoop2FreqThr.Text = CStr((nudLoop2FreqThr.Value) * 46.9) & " kHz"
        lblLoop2VoutErrThr.Text = CStr((nudLoop2VoutErrThr.Value) * 4) & " mV"
        lblLoop2CurrentThr.Text = CStr((nudLoop2CurrentThr.Value)) & " A"
        lblLoop2EntryDelay.Text = CStr((nudLoop2EntryDelay.Value) * 333) & " ns"
        lblLoop2ExitDelay.Text = CStr((nudLoop2ExitDelay.Value) * 333) & " ns"

    End Sub
    ''' <summary>
    ''' Writes every control value into its register for the selected device, then runs the I2C
    ''' device write only when the device's i2cOK state is OK.
    ''' </summary>
    Private Sub SaveSettings()

        ' Stays 0 unless i2cWriteAcadiaDevice runs.
        Dim I2CResult As Integer = 0

        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_LSPB_EN, Bln2Int(chkLoop1EnLSPB.Checked))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_FREQ_TH, nudLoop1FreqThr.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ERR_TH, nudLoop1VoutErrThr.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_THRESH, nudLoop1CurrentThr.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_ENTER_LATENCY, nudLoop1EntryDelay.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L0_HSPB_EXIT_LATENCY, nudLoop1ExitDelay.Value)

        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_LSPB_EN, Bln2Int(chkLoop2EnLSPB.Checked))
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_FREQ_TH, nudLoop2FreqThr.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_ERR_TH, nudLoop2VoutErrThr.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_THRESH, nudLoop2CurrentThr.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_ENTER_LATENCY, nudLoop2EntryDelay.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.L1_HSPB_EXIT_LATENCY, nudLoop2ExitDelay.Value)

        ' A result of 0 shows "Ready" in black, -1 shows the USB message, and any other value
        ' shows the 3.3V/i2c message, both in red.
        If Device(SelectedDeviceIndex).i2cOK = DeviceErrosEnum.OK Then
            I2CResult = i2cWriteAcadiaDevice()
            If I2CResult = 0 Then ' success
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf I2CResult = -1 Then ' usb 
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        ElseIf I2CResult = -1 Then ' usb 
            tssMessage.Text = "Check USB cable connections"
            tssMessage.ForeColor = Color.Red
        Else
            ' Reached when the device is not OK; no I2C write is attempted and I2CResult is still
            ' 0 here.
            tssMessage.Text = "Check device 3.3V and i2c connection/address"
            tssMessage.ForeColor = Color.Red
        End If
        ' The background is set to white for every outcome.
        tssMessage.BackColor = Color.White

    End Sub
    ''' <summary>
    ''' Saves and leaves the form open for further edits.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        SaveSettings()

    End Sub
    ''' <summary>
    ''' Closes without saving; anything already written with Apply stays written.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closes after saving whether or not the I2C write succeeded; failure shows only in the status
    ''' strip.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        SaveSettings()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Each handler reformats only its own label with the same factor RestoreSettings uses; for
    ''' example, 2 gives 93.8 kHz.
    ''' </summary>
    Private Sub nudLoop1FreqThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1FreqThr.ValueChanged
        lblLoop1FreqThr.Text = CStr((nudLoop1FreqThr.Value) * 46.9) & " kHz"
    End Sub

    Private Sub nudLoop1VoutErrThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1VoutErrThr.ValueChanged
        lblLoop1VoutErrThr.Text = CStr((nudLoop1VoutErrThr.Value) * 4) & " mV"
    End Sub

    Private Sub nudLoop1CurrentThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1CurrentThr.ValueChanged
        lblLoop1CurrentThr.Text = CStr((nudLoop1CurrentThr.Value)) & " A"
    End Sub

    Private Sub nudLoop1EntryDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1EntryDelay.ValueChanged
        lblLoop1EntryDelay.Text = CStr((nudLoop1EntryDelay.Value) * 333) & " ns"
    End Sub
    Private Sub nudLoop1ExitDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop1ExitDelay.ValueChanged
        lblLoop1ExitDelay.Text = CStr((nudLoop1ExitDelay.Value) * 333) & " ns"
    End Sub


    ''' <summary>
    ''' Loop 2's handlers mirror loop 1's with the same factors.
    ''' </summary>
    Private Sub nudLoop2FreqThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2FreqThr.ValueChanged
        lblLoop2FreqThr.Text = CStr((nudLoop2FreqThr.Value) * 46.9) & " kHz"
    End Sub

    Private Sub nudLoop2VoutErrThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2VoutErrThr.ValueChanged
        lblLoop2VoutErrThr.Text = CStr((nudLoop2VoutErrThr.Value) * 4) & " mV"
    End Sub

    Private Sub nudLoop2CurrentThr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2CurrentThr.ValueChanged
        lblLoop2CurrentThr.Text = CStr((nudLoop2CurrentThr.Value)) & " A"
    End Sub

    Private Sub nudLoop2EntryDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2EntryDelay.ValueChanged
        lblLoop2EntryDelay.Text = CStr((nudLoop2EntryDelay.Value) * 333) & " ns"
    End Sub
    ''' <summary>
    ''' Entry and exit delays share the 333 ns step, so 4 gives 1332 ns.
    ''' </summary>
    Private Sub nudLoop2ExitDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoop2ExitDelay.ValueChanged
        lblLoop2ExitDelay.Text = CStr((nudLoop2ExitDelay.Value) * 333) & " ns"
    End Sub

End Class
