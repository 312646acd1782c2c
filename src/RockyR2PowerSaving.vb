' A settings form that shows the selected device's power-saving word registers for four lanes
' (register sets L0 to L3, shown as switches A to D) in numeric controls, each with a label giving
' its value in physical units. On Load, RestoreSettings picks the NI threshold step for the
' device's driver type and then fills every control from the register values. Apply and OK both
' run SaveSettings and then UpdateRegister, so the stored register values are changed before the
' device write that sends them. SelectedDeviceIndex and the Device array are shared with the rest
' of the program and select which device every read and write uses.
Imports ElviNex.RockyR2RegisterList
Imports System.Math
Public Class RockyR2PowerSaving
    ''' <summary>
    ''' Amps per count used only by the four NI threshold labels. It stays at the Single default of
    ''' zero until RestoreSettings sets it, so it is assigned there before any control is filled.
    ''' </summary>
    Dim niThreshDelta As Single
    Private Sub RockyR2SystemSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        RestoreSettings()
    End Sub

    Private Sub RestoreSettings()
        ' The step depends on the driver type. For a count of 8 the label reads 0.25 A with the
        ' internal driver (8 × 0.03125) and 2 A otherwise (8 × 0.25).
        If Device(SelectedDeviceIndex).InternalDriver Then
            niThreshDelta = 0.03125!
        Else
            niThreshDelta = 0.25!
        End If
        '------------------- switch A -----------------------
        SetValue(nudSWAOffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_DE_OFF_TIME_ADJ))
        ' Each switch block reads the same five registers in the same order. Register prefix L0
        ' feeds switch A, L1 feeds B, L2 feeds C and L3 feeds D, and SaveSettings writes them back
        ' with the same pairing.
        SetValue(nudSWADePw, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_DIODE_EMU_PW))
        SetValue(nudSWADeThresh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_DIODE_EMU_THRESH))
        SetValue(nudSWANiThresh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_INDUCTOR_NI_THRESH))
        SetValue(nudSWALeTh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_LE_TH))
        '------------------- switch B -----------------------
        SetValue(nudSWBOffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_DE_OFF_TIME_ADJ))
        SetValue(nudSWBDePw, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_DIODE_EMU_PW))
        SetValue(nudSWBDeThresh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_DIODE_EMU_THRESH))
        SetValue(nudSWBNiThresh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_INDUCTOR_NI_THRESH))
        SetValue(nudSWBLeTh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_LE_TH))
        '------------------- switch C -----------------------
        SetValue(nudSWCOffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_DE_OFF_TIME_ADJ))
        SetValue(nudSWCDePw, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_DIODE_EMU_PW))
        SetValue(nudSWCDeThresh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_DIODE_EMU_THRESH))
        SetValue(nudSWCNiThresh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_INDUCTOR_NI_THRESH))
        SetValue(nudSWCLeTh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_LE_TH))
        '------------------- switch D -----------------------
        SetValue(nudSWDOffTimeAdj, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_DE_OFF_TIME_ADJ))
        SetValue(nudSWDDePw, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_DIODE_EMU_PW))
        SetValue(nudSWDDeThresh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_DIODE_EMU_THRESH))
        SetValue(nudSWDNiThresh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_INDUCTOR_NI_THRESH))
        SetValue(nudSWDLeTh, GetWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_LE_TH))
    End Sub

    ''' <summary>
    ''' Apply keeps the form open, so the user can go on editing after the write. The outcome of the
    ''' write shows only in the main form's status text.
    ''' </summary>
    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' OK closes the form whatever the write returns. A failed write is still reported in the main
    ''' form's status text after the close.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel skips SaveSettings, so any edits left in the controls never reach the stored
        ' register values or the device.
        Me.Close()
    End Sub

    Private Sub nudSWADePw_ValueChanged(sender As Object, e As EventArgs) Handles nudSWADePw.ValueChanged
        ' The diode-emulation pulse width is shown at 20.8 ns per count with two decimals. For
        ' example, a count of 5 shows "104.00 ns". The handlers for switches B to D use the same
        ' scale.
        lblSWADePw.Text = Format(Convert.ToDouble(nudSWADePw.Value) * 20.8, "0.00") + " ns"
    End Sub

    Private Sub nudSWBDePw_ValueChanged(sender As Object, e As EventArgs) Handles nudSWBDePw.ValueChanged
        lblSWBDePw.Text = Format(Convert.ToDouble(nudSWBDePw.Value) * 20.8, "0.00") + " ns"
    End Sub

    Private Sub nudSWCDePw_ValueChanged(sender As Object, e As EventArgs) Handles nudSWCDePw.ValueChanged
        lblSWCDePw.Text = Format(Convert.ToDouble(nudSWCDePw.Value) * 20.8, "0.00") + " ns"
    End Sub

    Private Sub nudSWDDePw_ValueChanged(sender As Object, e As EventArgs) Handles nudSWDDePw.ValueChanged
        lblSWDDePw.Text = Format(Convert.ToDouble(nudSWDDePw.Value) * 20.8, "0.00") + " ns"
    End Sub

    Private Sub nudSWAOffTimeAdj_ValueChanged(sender As Object, e As EventArgs) Handles nudSWAOffTimeAdj.ValueChanged
        ' The off-time adjustment is shown at 62.5 ns per count. For example, a count of 3 shows
        ' "187.50 ns".
        lblSWAOffTimeAdj.Text = Format(Convert.ToDouble(nudSWAOffTimeAdj.Value) * 62.5, "0.00") + " ns"
    End Sub

    Private Sub nudSWBOffTimeAdj_ValueChanged(sender As Object, e As EventArgs) Handles nudSWBOffTimeAdj.ValueChanged
        lblSWBOffTimeAdj.Text = Format(Convert.ToDouble(nudSWBOffTimeAdj.Value) * 62.5, "0.00") + " ns"
    End Sub

    Private Sub nudSWCOffTimeAdj_ValueChanged(sender As Object, e As EventArgs) Handles nudSWCOffTimeAdj.ValueChanged
        lblSWCOffTimeAdj.Text = Format(Convert.ToDouble(nudSWCOffTimeAdj.Value) * 62.5, "0.00") + " ns"
    End Sub

    Private Sub nudSWDOffTimeAdj_ValueChanged(sender As Object, e As EventArgs) Handles nudSWDOffTimeAdj.ValueChanged
        lblSWDOffTimeAdj.Text = Format(Convert.ToDouble(nudSWDOffTimeAdj.Value) * 62.5, "0.00") + " ns"
    End Sub

    Private Sub nudSWADeThresh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWADeThresh.ValueChanged
        ' The diode-emulation threshold is shown at 3 mV per count with no fixed format. For
        ' example, a count of 10 shows "30 mV".
        lblSWADeThresh.Text = nudSWADeThresh.Value * 3 & " mV"
    End Sub

    Private Sub nudSWBDeThresh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWBDeThresh.ValueChanged
        lblSWBDeThresh.Text = nudSWBDeThresh.Value * 3 & " mV"
    End Sub

    Private Sub nudSWCDeThresh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWCDeThresh.ValueChanged
        lblSWCDeThresh.Text = nudSWCDeThresh.Value * 3 & " mV"
    End Sub

    Private Sub nudSWDDeThresh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWDDeThresh.ValueChanged
        lblSWDDeThresh.Text = nudSWDDeThresh.Value * 3 & " mV"
    End Sub

    Private Sub nudSWALeTh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWALeTh.ValueChanged
        ' This label adds an offset of 3 counts before scaling by 4 mV, so even zero gives a
        ' nonzero threshold. A count of 0 shows "12mV" and a count of 5 shows "32mV". Unlike the
        ' other labels, there is no space before the unit.
        lblSWALeTh.Text = (nudSWALeTh.Value + 3) * 4 & "mV"
    End Sub

    Private Sub nudSWBLeTh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWBLeTh.ValueChanged
        lblSWBLeTh.Text = (nudSWBLeTh.Value + 3) * 4 & "mV"

    End Sub

    Private Sub nudSWCLeTh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWCLeTh.ValueChanged
        lblSWCLeTh.Text = (nudSWCLeTh.Value + 3) * 4 & "mV"

    End Sub

    Private Sub nudSWDLeTh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWDLeTh.ValueChanged
        lblSWDLeTh.Text = (nudSWDLeTh.Value + 3) * 4 & "mV"
    End Sub

    Private Sub nudSWANiThresh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWANiThresh.ValueChanged
        ' The count is converted to Single and multiplied by niThreshDelta. Both step values are
        ' powers of two, so the product is exact in Single for any count a word register can hold.
        lblSWANiThresh.Text = Format(Convert.ToSingle(nudSWANiThresh.Value) * niThreshDelta, "") + " A"
    End Sub

    Private Sub nudSWBNiThresh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWBNiThresh.ValueChanged
        lblSWBNiThresh.Text = Format(Convert.ToSingle(nudSWBNiThresh.Value) * niThreshDelta, "") + " A"
    End Sub

    Private Sub nudSWCNiThresh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWCNiThresh.ValueChanged
        lblSWCNiThresh.Text = Format(Convert.ToSingle(nudSWCNiThresh.Value) * niThreshDelta, "") + " A"
    End Sub

    Private Sub nudSWDNiThresh_ValueChanged(sender As Object, e As EventArgs) Handles nudSWDNiThresh.ValueChanged
        lblSWDNiThresh.Text = Format(Convert.ToSingle(nudSWDNiThresh.Value) * niThreshDelta, "") + " A"
    End Sub


    Private Sub SaveSettings()
        ' Every control value is stored back under the register it was read from in
        ' RestoreSettings. UpdateRegister then sends the stored values to the device.
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_DE_OFF_TIME_ADJ, nudSWAOffTimeAdj.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_DIODE_EMU_PW, nudSWADePw.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_DIODE_EMU_THRESH, nudSWADeThresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_INDUCTOR_NI_THRESH, nudSWANiThresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L0_LE_TH, nudSWALeTh.Value)

        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_DE_OFF_TIME_ADJ, nudSWBOffTimeAdj.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_DIODE_EMU_PW, nudSWBDePw.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_DIODE_EMU_THRESH, nudSWBDeThresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_INDUCTOR_NI_THRESH, nudSWBNiThresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L1_LE_TH, nudSWBLeTh.Value)

        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_DE_OFF_TIME_ADJ, nudSWCOffTimeAdj.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_DIODE_EMU_PW, nudSWCDePw.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_DIODE_EMU_THRESH, nudSWCDeThresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_INDUCTOR_NI_THRESH, nudSWCNiThresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L2_LE_TH, nudSWCLeTh.Value)

        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_DE_OFF_TIME_ADJ, nudSWDOffTimeAdj.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_DIODE_EMU_PW, nudSWDDePw.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_DIODE_EMU_THRESH, nudSWDDeThresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_INDUCTOR_NI_THRESH, nudSWDNiThresh.Value)
        UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2.L3_LE_TH, nudSWDLeTh.Value)
    End Sub

    Private Sub UpdateRegister()
        ' When the device's I2C link is not marked OK, nothing is written and no message is shown.
        ' The values from SaveSettings stay stored only.
        If Device(SelectedDeviceIndex).i2cOK Then
            ' An orange background on this form's status strip marks a write in progress. A second
            ' call made while it is orange returns without writing, so overlapping writes cannot
            ' start.
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                ' The write result is read as follows: 0 means success, -1 points to the USB link,
                ' and any other value points to device power or the I2C connection or address.
                ' Each message goes to the main form's status strip.
                Dim returnCode As Integer = i2cWriteRockyDevice()
                If returnCode = 0 Then
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                ElseIf returnCode = -1 Then
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If
                ' Resetting the color to white clears the in-progress mark so the next Apply or OK
                ' can write again.
                tssMessage.BackColor = Color.White
            End If
        End If
    End Sub

End Class
