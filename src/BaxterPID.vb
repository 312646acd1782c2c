' Hosts two BaxterPIDUC user controls, one for each control loop, and a combo box that decides
' which one is visible. Loading builds both controls, but Loop 2 is offered in the combo only when
' the device's loops configuration register reads above 7. OK and Apply first copy the screen
' values of both controls into the Device entry at SelectedDeviceIndex, then send their gain
' values through UpdateRegister; OK then closes the form. Cancel only closes, so nothing on screen
' is kept. The help button keeps at most one help window open and reuses it.
Imports System.Array
Imports System.Math

Public Class BaxterPID
    ''' <summary>
    ''' f1 always maps to LoopNumber(0) and the LOOP_1 registers, and f2 to LoopNumber(1) and the
    ''' LOOP_2 registers; both are created in Load and must exist before SaveSettings or
    ''' UpdateRegister runs.
    ''' </summary>
    Dim f1, f2 As BaxterPIDUC

    Private Sub PidGuiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '*************************************************************
        '*** Initializes all screen variables                      ***
        '*************************************************************
        '**** Add Loop 1 User Control ****
        f1 = New BaxterPIDUC(1)
        ' Both loop controls sit on the form at once and only their Visible flags change, so the
        ' values entered in a hidden loop survive switching between loops.
        Me.Controls.Add(f1)
        f1.BackColor = Color.LemonChiffon
        f1.tabBodePlot.BackColor = Color.LemonChiffon
        f1.tabLoadModel.BackColor = Color.LemonChiffon
        ' Loop 1 starts visible and Loop 2 hidden, which matches the combo index 0 chosen at the
        ' end of Load.
        f1.Visible = True


        '**** Add Loop 2 User Control ****
        f2 = New BaxterPIDUC(2)
        Me.Controls.Add(f2)
        f2.BackColor = Color.PaleGoldenrod
        f2.tabBodePlot.BackColor = Color.PaleGoldenrod
        f2.tabLoadModel.BackColor = Color.PaleGoldenrod
        f2.Visible = False


        AddHandler cboLoop.SelectedIndexChanged, AddressOf cboLoop_SelectedIndexChanged

        cboLoop.Items.Clear()
        cboLoop.Items.Add("Loop 1")
        ' A register value of 7 or less lists only Loop 1, while 8 or more also lists Loop 2; f2
        ' is still created either way and is still saved and written by OK and Apply.
        If GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.LOOPS_CONFIGURATION) > 7 Then
            cboLoop.Items.Add("Loop 2")
        End If

        ' Setting the index raises SelectedIndexChanged, so the visibility rule in the handler
        ' below is applied once the list is filled.
        cboLoop.SelectedIndex = 0

    End Sub


   
    Private Sub cboLoop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoop.SelectedIndexChanged

        ' Index 0 shows Loop 1; any other index, which can only be the Loop 2 entry, shows Loop 2
        ' instead.
        If cboLoop.SelectedIndex = 0 Then
            f1.Visible = True
            f2.Visible = False
        Else
            f1.Visible = False
            f2.Visible = True
        End If


    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Settings are stored before the register write so the Device entry matches what was sent;
        ' the form closes even when the write reports an error.
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click
        ' Same save-then-write order as OK, but the form stays open for more changes.
        SaveSettings()
        UpdateRegister()
    End Sub


    '*************************************************************
    '*** Save current screen values in df.Device array         ***
    '*************************************************************
    Private Sub SaveSettings()
        '*****************************************************
        ' save screen tab variables - see Public Class definition
        '*****************************************************
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Cap = f1.nudBank1Cap.Value
        ' Each numeric field is copied from the control's current Value; no range check happens
        ' here beyond whatever limits the controls themselves enforce.
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESR = f1.nudBank1ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESL = f1.nudBank1ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Quantity = f1.nudBank1Quantity.Value
        'Bank 2
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Cap = f1.nudBank2Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESR = f1.nudBank2ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESL = f1.nudBank2ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Quantity = f1.nudBank2Quantity.Value
        'Bank 3
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Cap = f1.nudBank3Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESR = f1.nudBank3ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESL = f1.nudBank3ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Quantity = f1.nudBank3Quantity.Value
        'Bank 4
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Cap = f1.nudBank4Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESR = f1.nudBank4ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESL = f1.nudBank4ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Quantity = f1.nudBank4Quantity.Value

        Device(SelectedDeviceIndex).LoopNumber(0).nudLpcb = f1.nudLpcb.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRpcb = f1.nudRpcb.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudVin = f1.nudVin.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudVout = f1.nudVout.Value
        ' The MOSFET choices are kept as list positions rather than text, so a combo with no
        ' selection stores -1.
        Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet = f1.cboHsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet = f1.cboLsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).chkPIDTuningOn = f1.chkTuningOn.Checked

        Device(SelectedDeviceIndex).LoopNumber(0).nudPoleZeroGain = f1.nudPoleZeroGain.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole1 = f1.nudPole1.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole2 = f1.nudPole2.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero1 = f1.nudZero1.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero2 = f1.nudZero2.Value

        ' The Loop 2 block mirrors the Loop 1 block field for field but reads from f2 into
        ' LoopNumber(1), and runs even when Loop 2 was never offered in the combo.
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Cap = f2.nudBank1Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESR = f2.nudBank1ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1ESL = f2.nudBank1ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank1Quantity = f2.nudBank1Quantity.Value
        'Bank 2
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Cap = f2.nudBank2Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESR = f2.nudBank2ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2ESL = f2.nudBank2ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank2Quantity = f2.nudBank2Quantity.Value
        'Bank 3
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Cap = f2.nudBank3Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESR = f2.nudBank3ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3ESL = f2.nudBank3ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(1).nudBank3Quantity = f2.nudBank3Quantity.Value
        'Bank 4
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

    Private Sub UpdateRegister()
        Dim ReturnValue As Integer
        '***************************
        '**** Sends i2c command ****
        '***************************
        If tssMessage.BackColor = Color.Orange Then Exit Sub 'just in case - try to block double click
        ' Orange marks a write in progress; it is set before any register update and reset to
        ' white at the end on every path, including when no block write happens.
        tssMessage.BackColor = Color.Orange

        ' Add Loop 1 value
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_1_KP, f1.nudKp.Value)
        ' Five values from each loop control (Kp, Ki, Kd and the two pole gains) go to their
        ' LOOP_1 or LOOP_2 registers before the single block write below, so both loops are
        ' updated together whichever one is visible.
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_1_KI, f1.nudKi.Value)
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_1_KD, f1.nudKd.Value)
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_1_KPOLE1, f1.nudKpole1.Value)
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_1_KPOLE2, f1.nudKpole2.Value)
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_2_KP, f2.nudKp.Value)
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_2_KI, f2.nudKi.Value)
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_2_KD, f2.nudKd.Value)
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_2_KPOLE1, f2.nudKpole1.Value)
        UpdateRegisterValue(BaxterRegisterList.Baxter.LOOP_2_KPOLE2, f2.nudKpole2.Value)

        ' The block write is attempted only when i2cOK equals 2; for any other value the register
        ' updates above are made but nothing is sent, and the status text stays as it was.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then
            ' The return code picks the status message below: 0 means success, -1 points to the
            ' USB link, and any other value points to device power or the i2c connection and
            ' address.
            ReturnValue = i2cWriteBlockRegister(0, 256)

            ' Success resets the text colour to black, so a red error from an earlier attempt is
            ' cleared.
            If ReturnValue = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf ReturnValue = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        End If
        tssMessage.BackColor = System.Drawing.Color.White
    End Sub


    ''' <summary>
    ''' Holds the one help window this form may open; it is kept after the window closes, so
    ''' IsDisposed is checked before reuse.
    ''' </summary>
    Dim helpBodePlot1 As HelpBodePlot
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        ' A new window is made when none has been opened yet or the previous one was closed;
        ' otherwise the open window is only brought to the front.
        If helpBodePlot1 Is Nothing OrElse helpBodePlot1.IsDisposed Then
            helpBodePlot1 = New HelpBodePlot()
            helpBodePlot1.Show()
            helpBodePlot1.Focus()
        Else
            helpBodePlot1.Focus()
        End If
    End Sub

End Class
