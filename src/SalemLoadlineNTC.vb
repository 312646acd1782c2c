''' <summary>
''' A form for editing loadline and NTC settings on one or two loops of the selected device. On load
''' it builds two SalemLoadlineNTCUC panels, constructed with 0 and 1, and shows one at a time
''' according to the loop combo box. Apply and OK copy both panels into
''' Device(SelectedDeviceIndex).LoopNumber(0) and (1). They then pass each loop's loadline enable
''' and value to UpdateRegisterValue and send a 256-long block through i2cWriteBlockRegister. OK
''' also closes the form, while Cancel closes it without saving anything.
''' </summary>
Public Class SalemLoadlineNTC
    ''' <summary>
    ''' f1 and f2 hold the panels for loop 1 and loop 2. Both are created in Load and both are read
    ''' on save, even when the combo box lists only Loop 1.
    ''' </summary>
    Dim f1 As SalemLoadlineNTCUC
    Dim f2 As SalemLoadlineNTCUC

    Private Sub LoadlineNTC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        f1 = New SalemLoadlineNTCUC(0)
        Me.Controls.Add(f1)
        f1.BackColor = Color.LemonChiffon
        f1.Visible = True
        f2 = New SalemLoadlineNTCUC(1)
        Me.Controls.Add(f2)
        f2.BackColor = Color.PaleGoldenrod
        f2.Visible = False
        AddHandler cboLoop.SelectedIndexChanged, AddressOf cboLoop_SelectedIndexChanged
        cboLoop.Items.Clear()
        cboLoop.Items.Add("Loop 1")
        ' Loop 2 is offered only when the LOOPS_CONFIGURATION value is greater than 7. For
        ' example, 8 adds the second item and 7 leaves just Loop 1.
        If GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.LOOPS_CONFIGURATION) > 7 Then
            cboLoop.Items.Add("Loop 2")
        End If
        ' Setting the index raises SelectedIndexChanged, which shows the loop 1 panel and hides
        ' the loop 2 panel.
        cboLoop.SelectedIndex = 0
    End Sub

    Private Sub cboLoop_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoop.SelectedIndexChanged
        ' Index 0 shows the loop 1 panel. Any other index, which can only be 1, shows the loop 2
        ' panel.
        If cboLoop.SelectedIndex = 0 Then
            f1.Visible = True
            f2.Visible = False
        Else
            f1.Visible = False
            f2.Visible = True
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Combo boxes are stored as SelectedIndex, so an empty selection is saved as -1. Loop 2 values
    ''' are copied even when only one loop is listed.
    ''' </summary>
    Private Sub SaveSettings()
        Device(SelectedDeviceIndex).LoopNumber(0).nudBetaConst = f1.nudBetaConst.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRth = f1.nudRth.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRseries = f1.nudRseries.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRcs = f1.nudRcs.Value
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
        'loop2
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
        ' The enable field gets the inverse of the disable checkbox, so a checked box passes
        ' Bln2Int(False).
        UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_LL_EN, Bln2Int(Not f1.chkDisableLoadline.Checked))
        UpdateRegisterValue(SalemRegisterList.Salem.LOOP_1_LL_REG, f1.nudLoadline.Value)
        UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_LL_EN, Bln2Int(Not f2.chkDisableLoadline.Checked))
        UpdateRegisterValue(SalemRegisterList.Salem.LOOP_2_LL_REG, f2.nudLoadline.Value)
        ' An orange back color marks a write in progress. If it is already orange, the block write
        ' is skipped. It is reset to white once the status text is set.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Dim result As Integer = i2cWriteBlockRegister(0, 256)
            ' A result of 0 means success, and -1 points to the USB link. Any other value points
            ' to device power or the I2C connection or address.
            If (result = 0) Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf (result = -1) Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Apply runs the same save and write as OK but leaves the form open for further edits.
        SaveSettings()
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        SalemLoadlineNTCHelp.Show()
    End Sub

End Class
