''' <summary>
''' Edits the two slew-rate register values for loop 1 and shows the rates they give in mV/us. On
''' load, both values are read into the controls. The change handlers recompute the labels from the
''' slewRate table. OK stores both values with UpdateRegisterValue and pushes them to the device
''' over i2c only when i2cOK is 2, reporting the result on the main form's status bar.
''' </summary>
Public Class KatahdinDVID
    Public LoopNumber As Integer

    ''' <summary>
    ''' Indexed by the nudSrFast value, so only indices 0 to 15 are valid; for example, index 2
    ''' gives 20 mV/us.
    ''' </summary>
    Private slewRate As Integer() = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 95}

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_SR_FAST, Convert.ToInt32(nudSrFast.Value))
        UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_SR_SLOW, cboSrSlow.SelectedIndex)

        ' When i2cOK is not 2, the values are only stored through UpdateRegisterValue and nothing
        ' is sent to the device.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
            'Write VID Register to device
            Dim returnValue As Integer = UsbCommandModule.i2cWriteBlockRegister(0, 256)
            ' Show connectivity status of the updated or reverted value 
            Select Case returnValue
                Case 0
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                ' A return of -1 is reported as a USB fault, and any other nonzero value as a
                ' power or i2c fault.
                Case -1
                    MainForm.tssMessage.Text = "Check USB cable connections"
                    MainForm.tssMessage.ForeColor = Color.Red
                Case Else
                    MainForm.tssMessage.Text = "Check device 3.3V and i2c connections"
                    MainForm.tssMessage.ForeColor = Color.Red
            End Select
        End If

        ' The form closes whether or not the write succeeded.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without storing any register value.
        Me.Close()
    End Sub

    Private Sub OffsetClass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Update numbers in the form with register value
        SetValue(nudSrFast, GetRegisterValue(GlobalVariables.SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_SR_FAST))
        ' The register value is used directly as the list index, so it must lie within the item
        ' count; setting it raises SelectedIndexChanged, which refreshes lblSrSlow.
        cboSrSlow.SelectedIndex = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_SR_SLOW)
    End Sub


    Private Sub nudSrFast_ValueChanged(sender As Object, e As EventArgs) Handles nudSrFast.ValueChanged
        lblSrFast.Text = slewRate(Convert.ToInt32(nudSrFast.Value)).ToString() + " mV/us"
        ' The slow rate halves the fast rate SelectedIndex + 1 times; for example, fast index 2
        ' (20) with slow index 1 gives 20 * 2^-2 = 5 mV/us.
        lblSrSlow.Text = (slewRate(Convert.ToInt32(nudSrFast.Value)) * Math.Pow(2, -cboSrSlow.SelectedIndex - 1)).ToString() + " mV/us"

    End Sub

    Private Sub cboSrSlow_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSrSlow.SelectedIndexChanged
        ' Uses the same formula as the fast handler; with no selection (-1) the exponent is 0, so
        ' the slow label shows the fast rate.
        lblSrSlow.Text = (slewRate(Convert.ToInt32(nudSrFast.Value)) * Math.Pow(2, -cboSrSlow.SelectedIndex - 1)).ToString() + " mV/us"

    End Sub
End Class
