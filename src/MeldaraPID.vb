''' <summary>
''' Hosts one or two MeldaraPIDUC panels, one for each control loop of the selected device, and a
''' combo box chooses which panel is visible. Load builds the panels and fills the combo box. OK and
''' Apply both run SaveSettings first, which copies each panel's inputs into
''' Device(SelectedDeviceIndex).LoopNumber. They then run UpdateRegister, which passes the panels'
''' coefficients to UsbCommandModule and performs a block write. The second panel, f2, is created
''' only when the device reports two loops, and every method that touches f2 checks NumberOfLoops =
''' 2 first so it never uses Nothing. The status strip's back colour also serves as a busy flag
''' while a write runs.
''' </summary>
Public Class MeldaraPID

    ''' <summary>
    ''' Panel for loop 1 (constructed with 0). It is always created in Load and shown first.
    ''' </summary>
    Dim f1 As MeldaraPIDUC
    ''' <summary>
    ''' Panel for loop 2 (constructed with 1). It stays Nothing unless the device has two loops, so
    ''' any use must sit behind the same NumberOfLoops check.
    ''' </summary>
    Dim f2 As MeldaraPIDUC
    ''' <summary>
    ''' Holds one help window, which btnHelp_Click reuses while it is still open.
    ''' </summary>
    Dim helpBodePlot1 As HelpBodePlot

    Private Sub PidGuiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The constructor argument picks the loop index the panel works on. The two panels get
        ' different background colours so the user can tell which loop is showing.
        f1 = New MeldaraPIDUC(0)
        Me.Controls.Add(f1)
        f1.BackColor = Color.LemonChiffon
        f1.tabBodePlot.BackColor = Color.LemonChiffon
        f1.tabLoadModel.BackColor = Color.LemonChiffon

        f1.Visible = True

        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            f2 = New MeldaraPIDUC(1)
            Me.Controls.Add(f2)
            f2.BackColor = Color.PaleGoldenrod
            f2.tabBodePlot.BackColor = Color.PaleGoldenrod
            f2.tabLoadModel.BackColor = Color.PaleGoldenrod

            ' Added to the form but hidden; cboLoop_SelectedIndexChanged shows it when the second
            ' combo entry is picked.
            f2.Visible = False
        End If

        AddHandler cboLoop.SelectedIndexChanged, AddressOf cboLoop_SelectedIndexChanged
        cboLoop.Items.Clear()
        cboLoop.Items.Add("Loop 1")
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            ' "Loop 2" is offered only when the LOOPS_CONFIGURATION register reads above 7. At 7
            ' or less, f2 still exists and is still saved and written, but the user cannot select
            ' it.
            If UsbCommandModule.GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOPS_CONFIGURATION) > 7 Then
                cboLoop.Items.Add("Loop 2")
            End If
        End If
        ' Setting the index raises SelectedIndexChanged, which on a two-loop device shows f1 and
        ' hides f2, so the form opens on loop 1.
        cboLoop.SelectedIndex = 0
    End Sub

    Private Sub cboLoop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoop.SelectedIndexChanged
        ' On a single-loop device f2 does not exist, so nothing switches and f1 stays visible.
        ' Index 0 shows loop 1, and any other index (only 1 can occur) shows loop 2.
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            If cboLoop.SelectedIndex = 0 Then
                f1.Visible = True
                f2.Visible = False
            Else
                f1.Visible = False
                f2.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Settings are stored before the registers are written, and the form closes only after
    ''' UpdateRegister returns.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same sequence as OK, but the form stays open for further edits.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' Copies panel inputs into the device's loop records and writes nothing to hardware. Numeric
    ''' up-down values are Decimal, and Convert.ToInt32 rounds to the nearest integer with ties
    ''' going to the even value, so 2.5 becomes 2 and 3.5 becomes 4. Convert.ToSingle keeps the
    ''' fraction for the ESR, ESL, Rpcb, Vin and Vout fields. Combo boxes are stored as
    ''' SelectedIndex, which is -1 when nothing is selected.
    ''' </summary>
    Private Sub SaveSettings()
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
        Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet = f1.cboHsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet = f1.cboLsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).chkPIDTuningOn = f1.chkTuningOn.Checked
        Device(SelectedDeviceIndex).LoopNumber(0).nudPoleZeroGain = Convert.ToInt32(f1.nudPoleZeroGain.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole1 = Convert.ToInt32(f1.nudPole1.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole2 = Convert.ToInt32(f1.nudPole2.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero1 = Convert.ToInt32(f1.nudZero1.Value)
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero2 = Convert.ToInt32(f1.nudZero2.Value)

        ' Loop 2 is saved whenever the device has two loops, whether or not "Loop 2" was offered
        ' in cboLoop.
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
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
            Device(SelectedDeviceIndex).LoopNumber(1).nudPoleZeroGain = CInt(f2.nudPoleZeroGain.Value.ToString)
            Device(SelectedDeviceIndex).LoopNumber(1).nudPole1 = Convert.ToInt32(f2.nudPole1.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).nudPole2 = Convert.ToInt32(f2.nudPole2.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).nudZero1 = Convert.ToInt32(f2.nudZero1.Value)
            Device(SelectedDeviceIndex).LoopNumber(1).nudZero2 = Convert.ToInt32(f2.nudZero2.Value)
        End If
    End Sub

    Private Sub UpdateRegister()

        ' An orange back colour marks a write in progress, so a call that arrives while it is
        ' orange does nothing. Coefficients are passed to UpdateRegisterValue before
        ' i2cWriteBlockRegister runs.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Dim status As Integer
            ' Families other than "Meldara" and "MeldaraB" get no coefficient updates, but the block
            ' write below still runs.
            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                'Loop 1 coefficients
                UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KP, Convert.ToInt32(f1.nudKp.Value))
                UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KI, Convert.ToInt32(f1.nudKi.Value))
                UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KD, Convert.ToInt32(f1.nudKd.Value))
                UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KPOLE1, Convert.ToInt32(f1.nudKpole1.Value))
                UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KPOLE2, Convert.ToInt32(f1.nudKpole2.Value))
                'Loop 2 coefficients
                If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                    ' Loop 2 coefficients are sent only for two-loop devices, which matches the
                    ' check that created f2.
                    UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KP, Convert.ToInt32(f2.nudKp.Value))
                    UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KI, Convert.ToInt32(f2.nudKi.Value))
                    UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KD, Convert.ToInt32(f2.nudKd.Value))
                    UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KPOLE1, Convert.ToInt32(f2.nudKpole1.Value))
                    UsbCommandModule.UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KPOLE2, Convert.ToInt32(f2.nudKpole2.Value))
                End If
            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                'Loop 1 coefficients
                UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KP, Convert.ToInt32(f1.nudKp.Value))
                UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KI, Convert.ToInt32(f1.nudKi.Value))
                UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KD, Convert.ToInt32(f1.nudKd.Value))
                UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE1, Convert.ToInt32(f1.nudKpole1.Value))
                UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE2, Convert.ToInt32(f1.nudKpole2.Value))
                'Loop 2 coefficients
                If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                    UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KP, Convert.ToInt32(f2.nudKp.Value))
                    UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KI, Convert.ToInt32(f2.nudKi.Value))
                    UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KD, Convert.ToInt32(f2.nudKd.Value))
                    UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE1, Convert.ToInt32(f2.nudKpole1.Value))
                    UsbCommandModule.UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE2, Convert.ToInt32(f2.nudKpole2.Value))
                End If
            End If
            ' The block write, called with 0 and 256, happens only when i2cOK equals 2. Otherwise
            ' the status text keeps its previous value and only the back colour is reset.
            If Device(SelectedDeviceIndex).i2cOK = 2 Then
                status = UsbCommandModule.i2cWriteBlockRegister(0, 256)
                ' Status 0 counts as success, -1 is reported as a USB cable problem, and any other
                ' value as a supply or i2c problem. For example, a status of -2 shows the i2c
                ' message in red.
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
            ' Reset on every path through the guarded block so the next Apply or OK is not locked
            ' out by the orange flag.
            tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' A new help window is created only when none exists yet or the last one was closed, since
        ' a closed modeless form is disposed. Otherwise the existing window is focused instead of
        ' opening a duplicate.
        If helpBodePlot1 Is Nothing OrElse helpBodePlot1.IsDisposed Then
            helpBodePlot1 = New HelpBodePlot
            helpBodePlot1.Show()
            helpBodePlot1.Focus()
        Else
            helpBodePlot1.Focus()
        End If
    End Sub

End Class
