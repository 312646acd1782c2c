' Provides a dialog for editing the PID compensation of up to two control loops on the selected
' device. On load it builds two ComanchePIDUC panels, one for loop index 0 and one for loop index
' 1, and adds both to the form. Only one panel is visible at a time, and cboLoop switches between
' them. Apply and OK first copy both panels' load-model inputs into
' Device(SelectedDeviceIndex).LoopNumber(0) and LoopNumber(1). They then store each panel's
' coefficient values in registers and write the PID register block over I2C. OK also closes the
' form.
Imports ElviNex.ComancheRegisterList.Comanche

Public Class ComanchePID

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' f1 holds loop index 0 and f2 holds loop index 1. Both are created in Load and live as long
    ''' as the form, so SaveSettings and UpdateRegister can read f2 even when the list offers only
    ''' Loop 1.
    ''' </summary>
    Private f1 As ComanchePIDUC
    Private f2 As ComanchePIDUC
    Private helpBodePlot1 As HelpBodePlot

    ''' <summary>
    ''' i2cOK value of a device that answers on I2C.
    ''' </summary>
    Private Enum DeviceStatus
        ''' <summary>
        ''' UpdateRegister writes to the device only when i2cOK equals this value. For any other
        ''' value it skips the block write and leaves the status text as it was.
        ''' </summary>
        Normal = 2
    End Enum

    Private Sub PidGuiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'add the uc1 to the form's controls
        f1 = New ComanchePIDUC(0)
        Me.Controls.Add(f1)
        f1.BackColor = Color.LemonChiffon
        f1.tabBodePlot.BackColor = Color.LemonChiffon
        f1.tabLoadModel.BackColor = Color.LemonChiffon
        f1.Visible = True

        f2 = New ComanchePIDUC(1)
        Me.Controls.Add(f2)
        f2.BackColor = Color.PaleGoldenrod
        f2.tabBodePlot.BackColor = Color.PaleGoldenrod
        f2.tabLoadModel.BackColor = Color.PaleGoldenrod
        f2.Visible = False

        AddHandler cboLoop.SelectedIndexChanged, AddressOf cboLoop_SelectedIndexChanged
        ' The list is rebuilt from scratch, so Loop 2 is offered only when the LOOPS_CONFIGURATION
        ' register reads above 7. For example, a value of 8 adds Loop 2, while 7 leaves only Loop
        ' 1.
        cboLoop.Items.Clear()
        cboLoop.Items.Add("Loop 1")
        If GetRegisterValue(SelectedDeviceIndex, Comanche.LOOPS_CONFIGURATION) > 7 Then
            cboLoop.Items.Add("Loop 2")
        End If

        ' Setting the index after the items are filled raises SelectedIndexChanged. That handler
        ' shows f1 and hides f2, so the visible panel matches the selection from the start.
        cboLoop.SelectedIndex = 0
    End Sub

    Private Sub cboLoop_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoop.SelectedIndexChanged
        ' Any index other than 0 shows f2. With at most two items, that only happens when Loop 2
        ' is selected.
        If cboLoop.SelectedIndex = 0 Then
            f1.Visible = True
            f2.Visible = False
        Else
            f1.Visible = False
            f2.Visible = True
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Settings are stored before the registers are written, and the form closes only after the
        ' write attempt has finished.
        SaveSettings()
        UpdateRegister()
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without saving, so the panel edits are discarded and the device's loop records
        ' keep their previous values.
        Close()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        SaveSettings()
        UpdateRegister()
    End Sub

    Private Sub SaveSettings()

        ' NumericUpDown values are Decimal. Convert.ToInt32 rounds half to even, so 2.5 is stored
        ' as 2 and 3.5 as 4. Convert.ToSingle keeps the fraction for ESR, ESL, Rpcb, Vin and Vout.
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Cap = Convert.ToInt32(f1.nudBank1Cap.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESR = Convert.ToSingle(f1.nudBank1ESR.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESL = Convert.ToSingle(f1.nudBank1ESL.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Quantity = Convert.ToInt32(f1.nudBank1Quantity.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Cap = Convert.ToInt32(f1.nudBank2Cap.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESR = Convert.ToSingle(f1.nudBank2ESR.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESL = Convert.ToSingle(f1.nudBank2ESL.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Quantity = Convert.ToInt32(f1.nudBank2Quantity.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Cap = Convert.ToInt32(f1.nudBank3Cap.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESR = Convert.ToSingle(f1.nudBank3ESR.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESL = Convert.ToSingle(f1.nudBank3ESL.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Quantity = Convert.ToInt32(f1.nudBank3Quantity.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Cap = Convert.ToInt32(f1.nudBank4Cap.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESR = Convert.ToSingle(f1.nudBank4ESR.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESL = Convert.ToSingle(f1.nudBank4ESL.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Quantity = Convert.ToInt32(f1.nudBank4Quantity.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudLpcb = Convert.ToInt32(f1.nudLpcb.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudRpcb = Convert.ToSingle(f1.nudRpcb.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudVin = Convert.ToSingle(f1.nudVin.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudVout = Convert.ToSingle(f1.nudVout.Value)
        ' SelectedIndex is stored rather than the item text, so it is -1 when no MOSFET is
        ' selected.
        Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet = f1.cboHsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet = f1.cboLsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).chkPIDTuningOn = f1.chkTuningOn.Checked
        Device(SelectedDeviceIndex).LoopNumber(0).nudPoleZeroGain = Convert.ToInt32(f1.nudPoleZeroGain.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole1 = Convert.ToInt32(f1.nudPole1.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole2 = Convert.ToInt32(f1.nudPole2.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero1 = Convert.ToInt32(f1.nudZero1.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero2 = Convert.ToInt32(f1.nudZero2.Value)


        ' Loop index 1 is filled from f2 every time, whether or not Loop 2 is listed or visible.
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Cap = Convert.ToInt32(f2.nudBank1Cap.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESR = Convert.ToSingle(f2.nudBank1ESR.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESL = Convert.ToSingle(f2.nudBank1ESL.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Quantity = Convert.ToInt32(f2.nudBank1Quantity.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Cap = Convert.ToInt32(f2.nudBank2Cap.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESR = Convert.ToSingle(f2.nudBank2ESR.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESL = Convert.ToSingle(f2.nudBank2ESL.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Quantity = Convert.ToInt32(f2.nudBank2Quantity.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Cap = Convert.ToInt32(f2.nudBank3Cap.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESR = Convert.ToSingle(f2.nudBank3ESR.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESL = Convert.ToSingle(f2.nudBank3ESL.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Quantity = Convert.ToInt32(f2.nudBank3Quantity.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank4Cap = Convert.ToInt32(f2.nudBank4Cap.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank4ESR = Convert.ToSingle(f2.nudBank4ESR.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank4ESL = Convert.ToSingle(f2.nudBank4ESL.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank4Quantity = Convert.ToInt32(f2.nudBank4Quantity.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudLpcb = Convert.ToInt32(f2.nudLpcb.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudRpcb = Convert.ToSingle(f2.nudRpcb.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudVin = Convert.ToSingle(f2.nudVin.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudVout = Convert.ToSingle(f2.nudVout.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).cboHsMosfet = f2.cboHsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(1).cboLsMosfet = f2.cboLsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(1).chkPIDTuningOn = f2.chkTuningOn.Checked
        Device(SelectedDeviceIndex).LoopNumber(1).nudPoleZeroGain = f2.nudPoleZeroGain.Value.ToString
        Device(SelectedDeviceIndex).LoopNumber(1).nudPole1 = Convert.ToInt32(f2.nudPole1.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudPole2 = Convert.ToInt32(f2.nudPole2.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudZero1 = Convert.ToInt32(f2.nudZero1.Value)
        Device(SelectedDeviceIndex).LoopNumber(1).nudZero2 = Convert.ToInt32(f2.nudZero2.Value)

    End Sub

    Private Sub UpdateRegister()
        ' The status strip's orange background acts as a busy marker. A call made while it is
        ' orange does nothing, so the registers and the I2C block are not written twice at the
        ' same time.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            ' The coefficient values are first stored through UpdateRegisterValue. The single
            ' block write below then sends them to the device together.
            UpdateRegisterValue(Comanche.LOOP_1_KP, f1.nudKp.Value)
            UpdateRegisterValue(Comanche.LOOP_1_KI, f1.nudKi.Value)
            UpdateRegisterValue(Comanche.LOOP_1_KD, f1.nudKd.Value)
            UpdateRegisterValue(Comanche.LOOP_1_KPOLE1, f1.nudKpole1.Value)
            UpdateRegisterValue(Comanche.LOOP_1_KPOLE2, f1.nudKpole2.Value)
            ' Loop 2 coefficients are stored even when the device offers only one loop.
            UpdateRegisterValue(Comanche.LOOP_2_KP, f2.nudKp.Value)
            UpdateRegisterValue(Comanche.LOOP_2_KI, f2.nudKi.Value)
            UpdateRegisterValue(Comanche.LOOP_2_KD, f2.nudKd.Value)
            UpdateRegisterValue(Comanche.LOOP_2_KPOLE1, f2.nudKpole1.Value)
            UpdateRegisterValue(Comanche.LOOP_2_KPOLE2, f2.nudKpole2.Value)

            If Device(SelectedDeviceIndex).i2cOK = DeviceStatus.Normal Then
                Dim status As Integer
                ' The result code picks the status message. 0 means success, -1 points to the USB
                ' link, and any other value points to device power or the I2C address.
                status = i2cWriteBlockRegister(0, ComancheBlock.PID)

                If status = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf status = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            End If
            ' The background is reset to white whether or not the block write ran, which lets
            ' later Apply or OK clicks through the busy check.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Only one help window is kept. A new one is created only when none exists yet or the
        ' previous one was closed and disposed. Otherwise the existing window is just brought to
        ' the front.
        If helpBodePlot1 Is Nothing OrElse helpBodePlot1.IsDisposed Then
            helpBodePlot1 = New HelpBodePlot
            helpBodePlot1.Show()
            helpBodePlot1.Focus()
        Else
            helpBodePlot1.Focus()
        End If
    End Sub


End Class
