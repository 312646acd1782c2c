' Copies the values shown in this form's controls into the selected device's loop-0 record and
' writes the loop gains to device registers. OK and Apply both call SaveSettings and then
' UpdateRegister. OK then closes the form, while Cancel closes it without saving anything.
' UpdateRegister uses the status label's orange background as a busy marker, so a second update
' returns at once while one is marked. Loading calls InitializeMosfet, then RestoreSettings, and
' only then sets formLoaded.
Partial Public Class KatahdinPID
    Inherits System.Windows.Forms.Form

    Public WithEvents nudBank1ESL As System.Windows.Forms.NumericUpDown
    Public WithEvents nudBank1ESR As System.Windows.Forms.NumericUpDown
    Public WithEvents nudBank1Cap As System.Windows.Forms.NumericUpDown

    Private Sub PidForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click

        ' Settings are saved before the register update, so they are kept even when UpdateRegister
        ' returns early because the status label is already orange.
        SaveSettings()

        UpdateRegister()

        Close()


    End Sub

    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click


        ' Closing here skips SaveSettings and UpdateRegister, so edits made on the form are
        ' neither stored in the device record nor written to the device.
        Close()

    End Sub

    Private Sub SaveSettings()

        ' Each control's value goes to the field of the same name in loop 0 of the device at
        ' SelectedDeviceIndex. Numeric boxes supply their Value, combo boxes their SelectedIndex
        ' (-1 when nothing is chosen) and the tuning check box its Checked state.
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Cap = nudBank1Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESR = nudBank1ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1ESL = nudBank1ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank1Quantity = nudBank1Quantity.Value

        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Cap = nudBank2Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESR = nudBank2ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2ESL = nudBank2ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank2Quantity = nudBank2Quantity.Value

        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Cap = nudBank3Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESR = nudBank3ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3ESL = nudBank3ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank3Quantity = nudBank3Quantity.Value

        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Cap = nudBank4Cap.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESR = nudBank4ESR.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4ESL = nudBank4ESL.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudBank4Quantity = nudBank4Quantity.Value

        Device(SelectedDeviceIndex).LoopNumber(0).nudLpcb = nudLpcb.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudRpcb = nudRpcb.Value

        Device(SelectedDeviceIndex).LoopNumber(0).nudVin = nudVin.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudVout = nudVout.Value
        Device(SelectedDeviceIndex).LoopNumber(0).cboHsMosfet = cboHsMosfet.SelectedIndex
        Device(SelectedDeviceIndex).LoopNumber(0).cboLsMosfet = cboLsMosfet.SelectedIndex

        Device(SelectedDeviceIndex).LoopNumber(0).chkPIDTuningOn = chkTuningOn.Checked
        Device(SelectedDeviceIndex).LoopNumber(0).nudPoleZeroGain = nudPoleZeroGain.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole1 = nudPole1.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudPole2 = nudPole2.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero1 = nudZero1.Value
        Device(SelectedDeviceIndex).LoopNumber(0).nudZero2 = nudZero2.Value

    End Sub
    Private Sub UpdateRegister()

        ' An orange background means an update is already marked as running, so this call writes
        ' nothing and leaves the label as it is.
        If tssMessage.BackColor = Color.Orange Then

            Return

        Else

            tssMessage.BackColor = Color.Orange

        End If

        ' The five gains are read straight from their controls, not from the device record that
        ' SaveSettings fills.
        UpdateRegisterValue(Katahdin.LOOP_1_KP, nudKp.Value)
        UpdateRegisterValue(Katahdin.LOOP_1_KI, nudKi.Value)
        UpdateRegisterValue(Katahdin.LOOP_1_KD, nudKd.Value)
        UpdateRegisterValue(Katahdin.LOOP_1_KPOLE1, nudKpole1.Value)
        UpdateRegisterValue(Katahdin.LOOP_1_KPOLE2, nudKpole2.Value)

        ' The block write and its status text happen only when i2cOK equals 2. Any other value
        ' skips them, but the background is still reset to white below.
        If (Device(SelectedDeviceIndex).i2cOK = 2) Then

            Dim i As Integer = i2cWriteBlockRegister(0, &H100)

            ' Only 0 counts as success. A result of -1 points to the USB link, and any other
            ' value, such as 3, falls to the device-side message.
            If i = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf i = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If

        End If

        ' Resetting to white clears the busy marker so the next Apply or OK can update again.
        tssMessage.BackColor = Color.White

    End Sub
    Private Sub btnApply_Click(sender As Object, e As System.EventArgs) Handles btnApply.Click

        ' Apply does the same work as OK but keeps the form open.
        SaveSettings()

        UpdateRegister()

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As System.EventArgs) Handles btnHelp.Click

        ' The help window closes itself once it has opened the document, so a closed one is
        ' made again.
        If helpBodePlot1 Is Nothing OrElse helpBodePlot1.IsDisposed Then
            helpBodePlot1 = New HelpBodePlot
        End If
        helpBodePlot1.Show()

    End Sub

    Private Sub PIDForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        InitializeMosfet()

        RestoreSettings()

        ' The flag becomes True only after both setup calls return, so it stays False while they
        ' run.
        formLoaded = True

    End Sub

End Class
