''' <summary>
''' Form that edits two control loops through two SalemPIDUC panels, showing one at a time according
''' to the cboLoop selection. On load it builds both panels in different colours and offers "Loop 2"
''' only when the LOOPS_CONFIGURATION register read for the selected device is above 7. OK and Apply
''' first copy every panel input into Device(SelectedDeviceIndex).LoopNumber(0) and (1) and then
''' push the gain values through UpdateRegister; OK also closes the form. Help keeps a single
''' HelpBodePlot window open.
''' </summary>
Public Class SalemPID

    ''' <summary>
    ''' f1 edits loop 1 and f2 edits loop 2. Both are created on every load, even when only one loop
    ''' is listed, so SaveSettings and UpdateRegister can always read from both.
    ''' </summary>
    Dim f1 As SalemPIDUC
    Dim f2 As SalemPIDUC
    ''' <summary>
    ''' Stays Nothing until Help is first clicked, and is then reused so that repeated clicks do not
    ''' open more than one help window.
    ''' </summary>
    Dim helpBodePlot1 As HelpBodePlot

    Private Sub PidGuiForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The constructor argument 0 for f1 and 1 for f2 matches the LoopNumber index that
        ' SaveSettings writes each panel into.
        f1 = New SalemPIDUC(0)
        Me.Controls.Add(f1)
        f1.BackColor = Color.LemonChiffon
        f1.tabBodePlot.BackColor = Color.LemonChiffon
        f1.tabLoadModel.BackColor = Color.LemonChiffon
        ' Loop 1 starts visible and loop 2 hidden, which agrees with index 0 being selected at the
        ' end of Load.
        f1.Visible = True

        f2 = New SalemPIDUC(1)
        Me.Controls.Add(f2)
        f2.BackColor = Color.PaleGoldenrod
        f2.tabBodePlot.BackColor = Color.PaleGoldenrod
        f2.tabLoadModel.BackColor = Color.PaleGoldenrod
        f2.Visible = False

        ' when the selected loop is changed 
        AddHandler cboLoop.SelectedIndexChanged, AddressOf cboLoop_SelectedIndexChanged

        ' The list is rebuilt from scratch, so "Loop 1" is always item 0 and "Loop 2", when
        ' present, is item 1.
        cboLoop.Items.Clear()
        cboLoop.Items.Add("Loop 1")
        ' A register value of 8 or more adds the second entry, while 7 or less leaves only "Loop
        ' 1", so f2 can never be shown.
        If GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOPS_CONFIGURATION) > 7 Then
            cboLoop.Items.Add("Loop 2")
        End If

        ' This must follow the Items.Add calls because index 0 does not exist in an empty list.
        ' Setting it raises SelectedIndexChanged, which sets the panel visibility.
        cboLoop.SelectedIndex = 0
    End Sub

    Private Sub cboLoop_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoop.SelectedIndexChanged
        ' Any index other than 0 shows f2. With at most two items, that can only be "Loop 2".
        If cboLoop.SelectedIndex = 0 Then
            f1.Visible = True
            f2.Visible = False
        Else
            f1.Visible = False
            f2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Settings are saved before the registers are written, then the form closes. Apply does the
    ''' same two steps without closing.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without calling SaveSettings, so edits in the panels are not copied into Device.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' Copies both panels into the selected device's loop records, f1 into LoopNumber(0) and f2
    ''' into LoopNumber(1), no matter which loop is showing or how many loops are listed.
    ''' </summary>
    Private Sub SaveSettings()
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Cap = f1.nudBank1Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESR = f1.nudBank1ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESL = f1.nudBank1ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Quantity = f1.nudBank1Quantity.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Cap = f1.nudBank2Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESR = f1.nudBank2ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESL = f1.nudBank2ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Quantity = f1.nudBank2Quantity.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Cap = f1.nudBank3Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESR = f1.nudBank3ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESL = f1.nudBank3ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Quantity = f1.nudBank3Quantity.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Cap = f1.nudBank4Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESR = f1.nudBank4ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESL = f1.nudBank4ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Quantity = f1.nudBank4Quantity.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudLpcb = f1.nudLpcb.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRpcb = f1.nudRpcb.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudVin = f1.nudVin.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudVout = f1.nudVout.Value
        ' The MOSFET choices are stored as list positions rather than text. A combo box with
        ' nothing selected gives -1.
        Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet = f1.cboHsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet = f1.cboLsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).chkPIDTuningOn = f1.chkTuningOn.Checked

        Device(SelectedDeviceIndex).LoopNumber(0).nudPoleZeroGain = f1.nudPoleZeroGain.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole1 = f1.nudPole1.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole2 = f1.nudPole2.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero1 = f1.nudZero1.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero2 = f1.nudZero2.Value

        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Cap = f2.nudBank1Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESR = f2.nudBank1ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESL = f2.nudBank1ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Quantity = f2.nudBank1Quantity.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Cap = f2.nudBank2Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESR = f2.nudBank2ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESL = f2.nudBank2ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Quantity = f2.nudBank2Quantity.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Cap = f2.nudBank3Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESR = f2.nudBank3ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESL = f2.nudBank3ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Quantity = f2.nudBank3Quantity.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank4Cap = f2.nudBank4Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank4ESR = f2.nudBank4ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank4ESL = f2.nudBank4ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank4Quantity = f2.nudBank4Quantity.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudLpcb = f2.nudLpcb.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudRpcb = f2.nudRpcb.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudVin = f2.nudVin.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudVout = f2.nudVout.Value
        Device(SelectedDeviceIndex).LoopNumber(1).cboHsMosfet = f2.cboHsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(1).cboLsMosfet = f2.cboLsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(1).chkPIDTuningOn = f2.chkTuningOn.Checked

        Device(SelectedDeviceIndex).LoopNumber(1).nudPoleZeroGain = f2.nudPoleZeroGain.Value.ToString
        Device(SelectedDeviceIndex).LoopNumber(1).nudPole1 = f2.nudPole1.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudPole2 = f2.nudPole2.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudZero1 = f2.nudZero1.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudZero2 = f2.nudZero2.Value
    End Sub

    ''' <summary>
    ''' The orange status-strip background serves as a busy flag. If it is already orange, the whole
    ''' write is skipped, which stops a second click from starting an overlapping write.
    ''' </summary>
    Private Sub UpdateRegister()
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            ' Writes ten gain values through UpdateRegisterValue, loop 1 first and then loop 2.
            ' These come from the nudK fields, not from the pole/zero fields that SaveSettings
            ' stores.
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_KP, f1.nudKp.Value)
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_KI, f1.nudKi.Value)
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_KD, f1.nudKd.Value)
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_KPOLE1, f1.nudKpole1.Value)
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_KPOLE2, f1.nudKpole2.Value)
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_KP, f2.nudKp.Value)
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_KI, f2.nudKi.Value)
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_KD, f2.nudKd.Value)
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_KPOLE1, f2.nudKpole1.Value)
            UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_KPOLE2, f2.nudKpole2.Value)

            ' The block write runs only when i2cOK is exactly 2. Otherwise no device write happens
            ' and the status text stays as it was.
            If GlobalVariables.Device(SelectedDeviceIndex).i2cOK = 2 Then
                Dim test As Integer = i2cWriteBlockRegister(0, &H100)
                ' A result of 0 shows "Ready", -1 points to the USB cable, and any other value
                ' points to the device supply or the i2c connection.
                If test = 0 Then
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf test = -1 Then
                    tssMessage.Text = "Check USB cable connections"
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "Check device 3.3V and i2c connection/address"
                    tssMessage.ForeColor = Color.Red
                End If
            End If
            ' The background returns to white whether or not the block write ran, which clears the
            ' busy flag for the next call.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Creates a new window only if none exists yet or the previous one was closed and
        ' disposed. Otherwise it brings the open one forward.
        If helpBodePlot1 Is Nothing OrElse helpBodePlot1.IsDisposed Then
            helpBodePlot1 = New HelpBodePlot
            helpBodePlot1.Show()
            helpBodePlot1.Focus()
        Else
            helpBodePlot1.Focus()
        End If

    End Sub
End Class
