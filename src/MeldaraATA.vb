''' <summary>
''' Provides a dialog for editing one or two control-loop parameter sets of the selected device and
''' writing them to it. On load it creates one MeldaraATAUC panel per loop, fills a loop selector
''' that switches which panel is visible, and snapshots the current register values into the LoopN
''' fields. Apply and OK stage each panel's controls into the family's register map, send one block
''' write and record each loop's tuning-on flag on the device object. Restore Default copies the
''' snapshot back into the panels only, so nothing reaches the device until Apply or OK runs again.
''' </summary>
Public Class MeldaraATA

    ''' <summary>
    ''' f1 edits loop 1 and always exists after load; f2 edits loop 2 and stays Nothing unless
    ''' NumberOfLoops is 2, so every use of f2 must sit behind a loop-count check.
    ''' </summary>
    Dim f1 As MeldaraATAUC
    Dim f2 As MeldaraATAUC

    ''' <summary>
    ''' These twenty fields hold the values read when the form opened. SaveDefaults fills them and
    ''' btnRestoreDefault_Click reads them; nothing else touches them.
    ''' </summary>
    Dim Loop1EnableDiodeBrake As Boolean
    Dim Loop1TuningOn As Boolean
    Dim Loop1ErrLth As Integer
    Dim Loop1FcP As Integer
    Dim Loop1FcHth As Integer
    Dim Loop1FcShape As Integer
    Dim Loop1FcSlopeTh As Integer
    Dim Loop1FcD As Integer
    Dim Loop1TruncEN As Boolean
    Dim Loop1VliftErrThr As Integer

    Dim Loop2EnableDiodeBrake As Boolean
    Dim Loop2TuningOn As Boolean
    Dim Loop2ErrLth As Integer
    Dim Loop2FcP As Integer
    Dim Loop2FcHth As Integer
    Dim Loop2FcShape As Integer
    Dim Loop2FcSlopeTh As Integer
    Dim Loop2FcD As Integer
    Dim Loop2TruncEN As Boolean
    Dim Loop2VliftErrThr As Integer

    Private Sub AtaForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The constructor argument is the zero-based loop index: 0 for this panel and 1 for f2.
        f1 = New MeldaraATAUC(0)
        Me.Controls.Add(f1)
        f1.BackColor = Color.LemonChiffon
        f1.Show()

        ' Creating f2 depends only on NumberOfLoops. Whether Loop 2 appears in the selector is
        ' decided separately below from LOOPS_CONFIGURATION.
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            f2 = New MeldaraATAUC(1)
            Me.Controls.Add(f2)
            f2.BackColor = Color.LemonChiffon
            f2.Show()
        End If

        ' The handler is attached before the items are filled and index 0 is selected. This order
        ' lets that selection run the visibility switch on a two-loop device.
        AddHandler cboLoop.SelectedIndexChanged, AddressOf Me.cboLoop_SelectedIndexChanged
        cboLoop.Items.Clear()
        cboLoop.Items.Add("Loop 1")

        Dim loopConfig As Integer
        If (Device(SelectedDeviceIndex).NumberOfLoops = 2) Then
            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                loopConfig = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOPS_CONFIGURATION)
            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                loopConfig = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOPS_CONFIGURATION)
            End If
            ' Loop 2 is listed only when LOOPS_CONFIGURATION exceeds 7. For a family other than
            ' Meldara or MeldaraB, loopConfig stays 0, so Loop 2 is never listed. f2 is still created
            ' and still written by UpdateRegister whenever NumberOfLoops is 2.
            If (loopConfig > 7) Then cboLoop.Items.Add("Loop 2")
        End If
        ' Worked case on a two-loop device: the index moves from -1 to 0 and the handler runs. It
        ' keeps f1 visible and hides f2, which Show had made visible above.
        cboLoop.SelectedIndex = 0

        ' SaveDefaults runs only here, so the snapshot always reflects the registers as they were
        ' when the form opened, not after any Apply.
        Call SaveDefaults()

    End Sub

    ''' <summary>
    ''' On a device with other than two loops this does nothing, and f1 stays the only panel. With
    ''' two loops, index 0 shows f1 and any other index shows f2.
    ''' </summary>
    Private Sub cboLoop_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoop.SelectedIndexChanged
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

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' This works in two phases. First each control value is staged through UpdateRegisterValue
    ''' under the family's register names, with check boxes converted by Bln2Int. Then one block
    ''' write sends the registers to the device. For a family other than Meldara or MeldaraB nothing
    ''' is staged, but the block write below still runs.
    ''' </summary>
    Private Sub UpdateRegister()
        If Device(SelectedDeviceIndex).Family = "Meldara" Then

            ' The Meldara and MeldaraB branches write the same nine fields in the same order and
            ' differ only in the register enumeration used.
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE, Bln2Int(f1.chkEnableDiodeBrake.Checked))
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_TRUNC_EN, Bln2Int(f1.chkTruncEn.Checked))
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH, f1.nudErrLth.Value)
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_HTH, f1.nudFcHth.Value)
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE, f1.nudFcShape.Value)
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH, f1.nudFcSlopeTh.Value)
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_P_BOOST, f1.nudFcP.Value)
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_D_BOOST, f1.nudFcD.Value)
            UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_V_LIFT_ERR_TH, f1.nudVliftErrThr.Value)

            ' Loop 2 registers are staged only when f2 exists, matching the condition under which
            ' the load handler created it.
            If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_DIODE_BRAKE, Bln2Int(f2.chkEnableDiodeBrake.Checked))
                UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_TRUNC_EN, Bln2Int(f2.chkTruncEn.Checked))
                UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_ERR_LTH, f2.nudErrLth.Value)
                UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_FC_HTH, f2.nudFcHth.Value)
                UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_FC_SHAPE, f2.nudFcShape.Value)
                UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_FC_SLOPE_TH, f2.nudFcSlopeTh.Value)
                UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_P_BOOST, f2.nudFcP.Value)
                UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_D_BOOST, f2.nudFcD.Value)
                UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_V_LIFT_ERR_TH, f2.nudVliftErrThr.Value)
            End If

        ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then

            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_DIODE_BRAKE, Bln2Int(f1.chkEnableDiodeBrake.Checked))
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_TRUNC_EN, Bln2Int(f1.chkTruncEn.Checked))
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_ERR_LTH, f1.nudErrLth.Value)
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_HTH, f1.nudFcHth.Value)
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SHAPE, f1.nudFcShape.Value)
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SLOPE_TH, f1.nudFcSlopeTh.Value)
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_P_BOOST, f1.nudFcP.Value)
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_D_BOOST, f1.nudFcD.Value)
            UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_V_LIFT_ERR_TH, f1.nudVliftErrThr.Value)

            If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_DIODE_BRAKE, Bln2Int(f2.chkEnableDiodeBrake.Checked))
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_TRUNC_EN, Bln2Int(f2.chkTruncEn.Checked))
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_ERR_LTH, f2.nudErrLth.Value)
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_HTH, f2.nudFcHth.Value)
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SHAPE, f2.nudFcShape.Value)
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SLOPE_TH, f2.nudFcSlopeTh.Value)
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_P_BOOST, f2.nudFcP.Value)
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_D_BOOST, f2.nudFcD.Value)
                UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_V_LIFT_ERR_TH, f2.nudVliftErrThr.Value)
            End If
        End If

        'Update register
        If tssMessage.BackColor <> Color.Orange Then
            ' An orange status background marks a write in progress, and the enclosing check skips
            ' this write while it is set. The background is set back to white after the status
            ' text is chosen, whatever the write returned.
            tssMessage.BackColor = Color.Orange
            ' The return code picks the message: 0 shows Ready, -1 points to the USB connection,
            ' and any other value points to device power or the I2C link.
            Dim returnStatus As Integer = i2cWriteBlockRegister(0, 256)
            If returnStatus = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf returnStatus = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
            ' This reset runs on every outcome, including failure, so the next Apply or OK is
            ' never blocked by a stale orange state.
            tssMessage.BackColor = Color.White
        End If
    End Sub


    ''' <summary>
    ''' The tuning-on flags are stored on the device object rather than in a register. They are
    ''' copied after the write even if the write reported an error.
    ''' </summary>
    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Call UpdateRegister()
        Device(SelectedDeviceIndex).LoopNumber(0).chkATATuningOn = f1.chkTuningOn.Checked
        ' This checks NumberOfLoops > 1, while f2 was created only for exactly 2.
        If (Device(SelectedDeviceIndex).NumberOfLoops > 1) Then
            Device(SelectedDeviceIndex).LoopNumber(1).chkATATuningOn = f2.chkTuningOn.Checked
        End If
    End Sub

    ''' <summary>
    ''' This does the same as Apply and then closes the form. A failed write still closes it, so the
    ''' status message may be seen only briefly.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Call UpdateRegister()
        Device(SelectedDeviceIndex).LoopNumber(0).chkATATuningOn = f1.chkTuningOn.Checked
        If (Device(SelectedDeviceIndex).NumberOfLoops > 1) Then
            Device(SelectedDeviceIndex).LoopNumber(1).chkATATuningOn = f2.chkTuningOn.Checked
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reads the register values for the selected family. For a family other than Meldara or MeldaraB,
    ''' every saved value stays False or 0. The tuning-on state comes from the device object, not
    ''' from a register.
    ''' </summary>
    Private Sub SaveDefaults()
        ' Values come back through GetRegisterValue as integers. Int2Bln turns the two flag
        ' registers into the Boolean snapshot used by the check boxes.
        If Device(SelectedDeviceIndex).Family = "Meldara" Then

            Loop1EnableDiodeBrake = Int2Bln(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_DIODE_BRAKE))
            Loop1ErrLth = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_ERR_LTH)
            Loop1FcP = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_P_BOOST)
            Loop1FcHth = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_FC_HTH)
            Loop1FcShape = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_FC_SHAPE)
            Loop1FcSlopeTh = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH)
            Loop1FcD = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_D_BOOST)
            Loop1TruncEN = Int2Bln(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_TRUNC_EN))
            Loop1VliftErrThr = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_V_LIFT_ERR_TH)
            ' Tuning-on is read from the device object that btnApply_Click and btnOK_Click write.
            ' This keeps the snapshot consistent with what those handlers store.
            Loop1TuningOn = Device(SelectedDeviceIndex).LoopNumber(0).chkATATuningOn

            ' On a single-loop device the Loop2 fields keep their default False or 0. They are
            ' never read, because btnRestoreDefault_Click checks the same condition.
            If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                Loop2EnableDiodeBrake = Int2Bln(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_DIODE_BRAKE))
                Loop2ErrLth = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_ERR_LTH)
                Loop2FcP = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_P_BOOST)
                Loop2FcHth = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_FC_HTH)
                Loop2FcShape = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_FC_SHAPE)
                Loop2FcSlopeTh = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_FC_SLOPE_TH)
                Loop2FcD = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_D_BOOST)
                Loop2TruncEN = Int2Bln(GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_TRUNC_EN))
                Loop2VliftErrThr = GetRegisterValue(SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_V_LIFT_ERR_TH)
                Loop2TuningOn = Device(SelectedDeviceIndex).LoopNumber(1).chkATATuningOn
            End If

        ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then

            Loop1EnableDiodeBrake = Int2Bln(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_DIODE_BRAKE))
            Loop1ErrLth = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_ERR_LTH)
            Loop1FcP = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_P_BOOST)
            Loop1FcHth = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_FC_HTH)
            Loop1FcShape = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SHAPE)
            Loop1FcSlopeTh = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_FC_SLOPE_TH)
            Loop1FcD = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_D_BOOST)
            Loop1TruncEN = Int2Bln(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_TRUNC_EN))
            Loop1VliftErrThr = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_V_LIFT_ERR_TH)
            Loop1TuningOn = Device(SelectedDeviceIndex).LoopNumber(0).chkATATuningOn

            If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                ' Meldara_b Loop_2_diode_Brake register
                Loop2EnableDiodeBrake = Int2Bln(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_DIODE_BRAKE))
                Loop2ErrLth = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_ERR_LTH)
                Loop2FcP = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_P_BOOST)
                Loop2FcHth = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_FC_HTH)
                Loop2FcShape = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SHAPE)
                Loop2FcSlopeTh = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_FC_SLOPE_TH)
                Loop2FcD = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_D_BOOST)
                Loop2TruncEN = Int2Bln(GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_TRUNC_EN))
                Loop2VliftErrThr = GetRegisterValue(SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_V_LIFT_ERR_TH)
                Loop2TuningOn = Device(SelectedDeviceIndex).LoopNumber(1).chkATATuningOn
            End If
        End If
    End Sub

    ''' <summary>
    ''' This only resets the controls from the open-time snapshot. The device and the stored
    ''' tuning-on flags change only when Apply or OK is pressed afterwards.
    ''' </summary>
    Private Sub btnRestoreDefault_Click(sender As Object, e As EventArgs) Handles btnRestoreDefault.Click
        f1.chkEnableDiodeBrake.Checked = Loop1EnableDiodeBrake
        ' Numeric controls go through SetValue while check boxes are assigned directly, so any
        ' range handling for the up-down controls lives in SetValue.
        SetValue(f1.nudErrLth, Loop1ErrLth)
        SetValue(f1.nudFcP, Loop1FcP)
        SetValue(f1.nudFcHth, Loop1FcHth)
        SetValue(f1.nudFcShape, Loop1FcShape)
        SetValue(f1.nudFcSlopeTh, Loop1FcSlopeTh)
        SetValue(f1.nudFcD, Loop1FcD)
        f1.chkTuningOn.Checked = Loop1TuningOn
        f1.chkTruncEn.Checked = Loop1TruncEN
        SetValue(f1.nudVliftErrThr, Loop1VliftErrThr)

        ' This uses the same two-loop test that created f2, so f2 is never touched when it was not
        ' built.
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            f2.chkEnableDiodeBrake.Checked = Loop2EnableDiodeBrake
            SetValue(f2.nudErrLth, Loop2ErrLth)
            SetValue(f2.nudFcP, Loop2FcP)
            SetValue(f2.nudFcHth, Loop2FcHth)
            SetValue(f2.nudFcShape, Loop2FcShape)
            SetValue(f2.nudFcSlopeTh, Loop2FcSlopeTh)
            SetValue(f2.nudFcD, Loop2FcD)
            f2.chkTuningOn.Checked = Loop2TuningOn
            f2.chkTruncEn.Checked = Loop2TruncEN
            SetValue(f2.nudVliftErrThr, Loop2VliftErrThr)
        End If
    End Sub


End Class
