''' <summary>
''' Hosts two copies of one loadline/NTC user control, one per loop, and shows only the copy picked
''' in the loop combo box. Apply and OK both copy every control's value into the shared Device
''' record of the selected device first. They then write each loop's loadline enable and level into
''' the register image and push a block to the device over I2C, reporting the outcome in the status
''' strip. OK then closes the form, while Cancel closes it without saving anything. SaveSettings
''' must run before UpdateRegister, and every handler relies on Load having created f1 and f2.
''' </summary>
Public Class BaxterLoadlineNTC
    Dim f1 As BaxterLoadlineNtcUC
    Dim f2 As BaxterLoadlineNtcUC
    Private Sub LoadlineNTC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        f1 = New BaxterLoadlineNtcUC(1)
        Me.Controls.Add(f1)
        f1.BackColor = Color.LemonChiffon
        f1.Visible = True
        f2 = New BaxterLoadlineNtcUC(2)
        Me.Controls.Add(f2)
        f2.BackColor = Color.PaleGoldenrod
        ' Loop 2's control starts hidden, so only loop 1's settings show until the combo box picks
        ' another loop.
        f2.Visible = False

        AddHandler cboLoop.SelectedIndexChanged, AddressOf cboLoop_SelectedIndexChanged
        cboLoop.Items.Clear()
        cboLoop.Items.Add("Loop 1")
        ' Loop 2 is offered only when the loops configuration register reads above 7. For example,
        ' 8 adds the entry, while 7 leaves only Loop 1.
        If GetRegisterValue(SelectedDeviceIndex, Baxter.LOOPS_CONFIGURATION) > 7 Then cboLoop.Items.Add("Loop 2")
        ' Setting the index raises SelectedIndexChanged, which applies the initial visibility.
        cboLoop.SelectedIndex = 0

    End Sub

    Private Sub cboLoop_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoop.SelectedIndexChanged
        ' Index 0 means loop 1, and any other index shows loop 2's control.
        If cboLoop.SelectedIndex = 0 Then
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

    ''' <summary>
    ''' Both loops are stored even when Loop 2 was never offered, so f2's default values also reach
    ''' LoopNumber(1).
    ''' </summary>
    Private Sub SaveSettings()   ' current user controls data--> Global Device Variables
        Device(SelectedDeviceIndex).LoopNumber(0).nudBetaConst = f1.nudBetaConst.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRth = f1.nudRth.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRseries = f1.nudRseries.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRcs = f1.nudRcs.Value
        ' Combo boxes are saved as positions, so an empty selection is stored as -1.
        Device(SelectedDeviceIndex).LoopNumber(0).cboCcs = f1.cboCcs.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).cboCsen = f1.cboCsen.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).chkEnableR2 = f1.chkEnableR2.Checked
        Device(SelectedDeviceIndex).LoopNumber(0).nudRdsOnR1 = f1.nudRdsOnR1.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRdsOnR2 = f1.nudRdsOnR2.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudInductor = f1.nudInductor.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudDCR = f1.nudDCR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).AVPBW = f1.LLAvpBW
        Device(SelectedDeviceIndex).LoopNumber(0).radDcr = f1.radDcr.Checked
        Device(SelectedDeviceIndex).LoopNumber(0).radRdsOn = f1.radRdsOn.Checked

        Device(SelectedDeviceIndex).LoopNumber(1).nudBetaConst = f2.nudBetaConst.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudRth = f2.nudRth.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudRseries = f2.nudRseries.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudRcs = f2.nudRcs.Value
        Device(SelectedDeviceIndex).LoopNumber(1).cboCcs = f2.cboCcs.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(1).cboCsen = f2.cboCsen.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(1).chkEnableR2 = f2.chkEnableR2.Checked
        Device(SelectedDeviceIndex).LoopNumber(1).nudRdsOnR1 = f2.nudRdsOnR1.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudRdsOnR2 = f2.nudRdsOnR2.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudInductor = f2.nudInductor.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudDCR = f2.nudDCR.Value
        Device(SelectedDeviceIndex).LoopNumber(1).AVPBW = f2.LLAvpBW
        Device(SelectedDeviceIndex).LoopNumber(1).radDcr = f2.radDcr.Checked
        Device(SelectedDeviceIndex).LoopNumber(1).radRdsOn = f2.radRdsOn.Checked
    End Sub

    Private Sub UpdateRegister()
        ' The enable field gets the inverse of the Disable check box, so a checked box clears
        ' loadline enable.
        UpdateRegisterValue(Baxter.LOOP_1_LL_EN, Bln2Int(Not f1.chkDisableLoadline.Checked))
        UpdateRegisterValue(Baxter.LOOP_1_LL_REG, f1.nudLoadline.Value)
        UpdateRegisterValue(Baxter.LOOP_2_LL_EN, Bln2Int(Not f2.chkDisableLoadline.Checked))
        UpdateRegisterValue(Baxter.LOOP_2_LL_REG, f2.nudLoadline.Value)             'copy User setting to register   
        ' An orange background doubles as a busy marker: while a write is running, another call
        ' skips the device write but still updates the register image.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Dim IOStatus As Integer
            ' A status of 0 is success, -1 is reported as a USB problem, and any other value as a
            ' device power or I2C problem.
            IOStatus = i2cWriteBlockRegister(0, 256)                                         ' --> Update Register to Device
            If IOStatus = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf IOStatus = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
            ' Returning to white clears the busy marker so the next Apply can write again.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        ' The form closes whatever the write status was.
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        BaxterLoadlineNTCHelp.Show()
    End Sub
End Class
