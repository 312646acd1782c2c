''' <summary>
''' Lets the user edit loadline and current-sense settings for up to two loops of the selected
''' device, with one EvsanorLoadlineNtcUC panel per loop and a combo box choosing which panel is
''' visible. Apply and OK both call SaveSettings and then UpdateRegister. SaveSettings copies every
''' panel value into Device(SelectedDeviceIndex).LoopNumber(0) and LoopNumber(1). UpdateRegister
''' then reads the panels directly, turns each loadline into a droop register word and writes the
''' device over I2C. OK also closes the form.
''' </summary>
Public Class EvsanorLoadlineNTC
    ''' <summary>
    ''' f1 edits loop 1 and is saved to LoopNumber(0), and f2 edits loop 2 and is saved to
    ''' LoopNumber(1). Both are created in the Load handler, and every other handler uses them.
    ''' </summary>
    Dim f1 As EvsanorLoadlineNtcUC
    Dim f2 As EvsanorLoadlineNtcUC
    Private Sub LoadlineNTC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        f1 = New EvsanorLoadlineNtcUC(1)
        Me.Controls.Add(f1)
        f1.BackColor = Color.LemonChiffon
        f1.Visible = True

        ' The loop 2 panel is always created, so its values are saved and written even when Loop 2
        ' is not offered in the combo box.
        f2 = New EvsanorLoadlineNtcUC(2)
        Me.Controls.Add(f2)
        f2.BackColor = Color.PaleGoldenrod
        f2.Visible = False

        AddHandler cboLoop.SelectedIndexChanged, AddressOf cboLoop_SelectedIndexChanged
        cboLoop.Items.Clear()
        cboLoop.Items.Add("Loop 1")
        ' LoopNumber(1) is the second loop. When it has no phases, the combo box holds only "Loop
        ' 1", so f2 can never be shown.
        If Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases > 0 Then
            cboLoop.Items.Add("Loop 2")
        End If
        ' Setting the index raises SelectedIndexChanged, which makes f1 the visible panel.
        cboLoop.SelectedIndex = 0

    End Sub

    Private Sub cboLoop_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoop.SelectedIndexChanged
        ' Index 0 shows the loop 1 panel, and any other index shows the loop 2 panel.
        If (cboLoop.SelectedIndex = 0) Then
            f1.Visible = True
            f2.Visible = False
        Else
            f1.Visible = False
            f2.Visible = True
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub SaveSettings()
        ' The combo boxes are stored as their SelectedIndex, not as their text.
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudBetaConst = f1.nudBetaConst.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudRth = f1.nudRth.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudRseries = f1.nudRseries.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudRcs = f1.nudRcs.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).cboCcs = f1.cboCcs.SelectedIndex
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).cboCsen = f1.cboCsen.SelectedIndex
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).chkEnableR2 = f1.chkEnableR2.Checked
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudRdsOnR1 = f1.nudRdsOnR1.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudRdsOnR2 = f1.nudRdsOnR2.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudInductor = f1.nudInductor.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudDCR = f1.nudDCR.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).AVPBW = f1.LLAvpBW
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).radDcr = f1.radDcr.Checked
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).radRdsOn = f1.radRdsOn.Checked
        ' The loadline is stored multiplied by 1000. For example, 0.75 is stored as 750.
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).VoutDroop = (f1.nudLoadline.Value * 1000)
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudBetaConst = f2.nudBetaConst.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudRth = f2.nudRth.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudRseries = f2.nudRseries.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudRcs = f2.nudRcs.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).cboCcs = f2.cboCcs.SelectedIndex
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).cboCsen = f2.cboCsen.SelectedIndex
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).chkEnableR2 = f2.chkEnableR2.Checked
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudRdsOnR1 = f2.nudRdsOnR1.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudRdsOnR2 = f2.nudRdsOnR2.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudInductor = f2.nudInductor.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudDCR = f2.nudDCR.Value
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).AVPBW = f2.LLAvpBW
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).radDcr = f2.radDcr.Checked
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).radRdsOn = f2.radRdsOn.Checked
        Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).VoutDroop = (f2.nudLoadline.Value * 1000)
    End Sub

    Private Sub UpdateRegister()
        'Load Line
        UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_CMD_VOUT_DROOP, f1.nudLoadline.Value / 5 * 256)
        ' Both droop words are loadline / 5 * 256, so 1.25 gives 64 and 2.5 gives 128. They are
        ' staged per register, and the write call below sends them to the device.
        UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_CMD_VOUT_DROOP, f2.nudLoadline.Value / 5 * 256)

        'Write to I2C Module
        If tssMessage.BackColor <> Color.Orange Then
            ' An orange background marks a write in progress. While it is orange, a repeated call
            ' skips the write and leaves the message unchanged.
            tssMessage.BackColor = Color.Orange
            Dim ret As Integer = UsbCommandModule.i2cWriteAcadiaDevice()
            ' The return code selects the message: 0 means success, -1 means a USB problem, and
            ' any other value means a device or I2C problem.
            If ret = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf ret = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
            ' Setting the background back to white lets the next UpdateRegister call write again.
            tssMessage.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Apply saves and writes but keeps the form open for more edits.
    ''' </summary>
    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' The form closes whatever the write result was, so an error message is not seen here.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        ' The help form is shown modelessly, so this form stays usable.
        AcadiaLoadlineNTCHelp.Show()
    End Sub
End Class
