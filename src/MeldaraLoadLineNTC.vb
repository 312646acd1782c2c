''' <summary>
''' Edits loadline and loop settings for up to two regulation loops of the selected device, using
''' two MeldaraLoadlineNTCUC panels that share the form and are shown one at a time. On load both
''' panels are built, and the loop selector is filled from the loops configuration register; picking
''' an entry swaps the visible panel. Apply and OK copy the panel values into the shared
''' Device(SelectedDeviceIndex) record, then write the loadline enable and value registers and push
''' a block of registers over I2C, reporting the result in tssMessage. OK and Cancel close the form,
''' and Cancel saves nothing.
''' </summary>
Public Class MeldaraLoadLineNTC
    ''' <summary>
    ''' f1 holds loop index 0 and f2 loop index 1; both are created in Load, and every handler below
    ''' uses them.
    ''' </summary>
    Dim f1 As MeldaraLoadlineNTCUC
    Dim f2 As MeldaraLoadlineNTCUC
    Private Sub LoadlineNTC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Instantiate first loop user control
        f1 = New MeldaraLoadlineNTCUC(0)
        ' Both panels go into the same Controls collection, so only their visibility decides which
        ' loop the user sees.
        Me.Controls.Add(f1)
        f1.BackColor = Color.LemonChiffon
        f1.Show()

        'Instantiate second loop user control
        f2 = New MeldaraLoadlineNTCUC(1)
        Me.Controls.Add(f2)
        f2.BackColor = Color.PaleGoldenrod
        f2.Show()

        'Add an event handler to combo box and add items to combo box
        AddHandler cboLoop.SelectedIndexChanged, AddressOf cboLoop_SelectedIndexChanged
        cboLoop.Items.Add("Loop 1")
        'Determine device family and read the loops configuration register
        Dim NumberConfig As Integer
        If Device(SelectedDeviceIndex).Family = "Meldara" Then
            NumberConfig = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOPS_CONFIGURATION)
        ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
            NumberConfig = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOPS_CONFIGURATION)
        End If
        ' If the family is neither "Meldara" nor "MeldaraB", NumberConfig stays 0, so only Loop 1 is
        ' offered.
        If NumberConfig > 7 Then
            ' Loop 2 is offered only when the register value is above 7, so 7 gives one entry and
            ' 8 gives two.
            cboLoop.Items.Add("Loop 2")
        End If
        ' Setting index 0 raises SelectedIndexChanged, which hides f2, so only f1 is visible even
        ' though both panels were shown above.
        cboLoop.SelectedIndex = 0
    End Sub

    Private Sub cboLoop_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoop.SelectedIndexChanged
        ' Any index other than 0 shows f2, and the list never holds more than two entries.
        If cboLoop.SelectedIndex = 0 Then
            f2.Hide()
            f1.Show()
        Else
            f1.Hide()
            f2.Show()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here leaves the device record and registers as they were after the last Apply.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Convert.ToInt32 on a Decimal rounds half to even, so a value of 2.5 is stored as 2; inductor
    ''' and DCR are kept as Single and keep their fractions.
    ''' </summary>
    Private Sub SaveSettings()
        'First Loop
        Device(SelectedDeviceIndex).LoopNumber(0).nudBetaConst = Convert.ToInt32(f1.nudBetaConst.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudRth = Convert.ToInt32(f1.nudRth.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudRseries = Convert.ToInt32(f1.nudRseries.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudRcs = Convert.ToInt32(f1.nudRcs.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).cboCcs = f1.cboCcs.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).cboCsen = f1.cboCsen.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).chkEnableR2 = f1.chkEnableR2.Checked
        Device(SelectedDeviceIndex).LoopNumber(0).nudRdsOnR1 = Convert.ToInt32(f1.nudRdsOnR1.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudRdsOnR2 = Convert.ToInt32(f1.nudRdsOnR2.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudInductor = Convert.ToSingle(f1.nudInductor.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudDCR = Convert.ToSingle(f1.nudDCR.Value)
        ' AVPBW is read from the panel's AvpBW property, not from a control on the panel.
        Device(SelectedDeviceIndex).LoopNumber(0).AVPBW = f1.AvpBW
        Device(SelectedDeviceIndex).LoopNumber(0).radDcr = f1.radDcr.Checked
        Device(SelectedDeviceIndex).LoopNumber(0).radRdsOn = f1.radRdsOn.Checked


        'Second Loop
        If Device(SelectedDeviceIndex).NumberOfLoops > 1 Then
            ' The second loop is stored only when the device record reports more than one loop, so
            ' edits made in f2 are not stored otherwise.
            Device(SelectedDeviceIndex).LoopNumber(1).nudBetaConst = Convert.ToInt32(f2.nudBetaConst.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).nudRth = Convert.ToInt32(f2.nudRth.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).nudRseries = Convert.ToInt32(f2.nudRseries.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).nudRcs = Convert.ToInt32(f2.nudRcs.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).cboCcs = f2.cboCcs.SelectedIndex
            Device(SelectedDeviceIndex).LoopNumber(1).cboCsen = f2.cboCsen.SelectedIndex
            Device(SelectedDeviceIndex).LoopNumber(1).chkEnableR2 = f2.chkEnableR2.Checked
            Device(SelectedDeviceIndex).LoopNumber(1).nudRdsOnR1 = Convert.ToInt32(f2.nudRdsOnR1.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).nudRdsOnR2 = Convert.ToInt32(f2.nudRdsOnR2.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).nudInductor = Convert.ToSingle(f2.nudInductor.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).nudDCR = Convert.ToSingle(f2.nudDCR.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).AVPBW = f2.AvpBW
            Device(SelectedDeviceIndex).LoopNumber(1).radDcr = f2.radDcr.Checked
            Device(SelectedDeviceIndex).LoopNumber(1).radRdsOn = f2.radRdsOn.Checked
        End If
    End Sub

    ''' <summary>
    ''' Register values come straight from the panel controls, not from the device record, and both
    ''' loops are written whatever the loop count.
    ''' </summary>
    Private Sub UpdateRegister()
        'Loadline enable and loadline value for each loop
        If Device(SelectedDeviceIndex).Family = "Meldara" Then
            ' The enable register receives the negated disable checkbox, so a checked box writes
            ' the disabled state.
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_LL_EN, Bln2Int(Not f1.chkDisableLoadline.Checked))
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_LL_REG, Convert.ToInt32(f1.nudLoadline.Value))
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_LL_EN, Bln2Int(Not f2.chkDisableLoadline.Checked))
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_LL_REG, Convert.ToInt32(f2.nudLoadline.Value))
        ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_LL_EN, Bln2Int(Not f1.chkDisableLoadline.Checked))
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_LL_REG, Convert.ToInt32(f1.nudLoadline.Value))
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_LL_EN, Bln2Int(Not f2.chkDisableLoadline.Checked))
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_LL_REG, Convert.ToInt32(f2.nudLoadline.Value))
        End If

        ' The orange background marks a write in progress; a call made while it is orange skips
        ' the block write entirely.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            ' Response 0 means success, -1 is reported as a USB problem, and any other value as a
            ' supply or I2C problem.
            Dim Response As Integer = i2cWriteBlockRegister(0, 256) 'update registers in USB peripherial
            If Response = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf Response = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
            ' The background goes back to white in every branch, which clears the busy marker for
            ' the next call.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Apply keeps the form open, so the user can change values and apply them again.
        SaveSettings()
        UpdateRegister()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        ' The form closes only after the block write has returned and the status text is set.
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Show opens the help form without blocking, so this form stays usable while help is open.
        MeldaraLoadlineNTCHelp.Show()
    End Sub
End Class
