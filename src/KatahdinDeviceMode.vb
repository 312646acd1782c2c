''' <summary>
''' Edits a Katahdin device's VR mode, loop 1 boot voltage and loop 1 VID offset through a dialog.
''' On load it reads the registers for the selected device into the controls and converts the offset
''' index to millivolts. OK writes the mode flags, the raw boot-voltage code and the offset index
''' back through UpdateRegisterValue. When the device's i2cOK flag is 2, OK then sends the block to
''' the device and reports the result on the main form's status bar. The two Translate functions
''' convert between register indexes and millivolts in both directions.
''' </summary>
Public Class KatahdinDeviceMode

    Private Sub PersonalityForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The offset register holds an index, so it is converted to millivolts for the control;
        ' the boot-voltage code is shown as read.
        UtilityModule.SetValue(nudVidOffset, CSng(TranslateValueToVIDOffset(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_VID_OFFSET))))
        UtilityModule.SetValue(nudLoop1Vboot, CSng(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, KatahdinRegisterList.Katahdin.LOOP_1_VBOOT)))

        ' VR126 is tested first, so it wins if both mode flags read 1; VR12 is chosen when neither
        ' flag reads 1.
        If UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, KatahdinRegisterList.Katahdin.VR126_MODE_REG) = 1 Then
            radVR126.Checked = True
            If nudLoop1Vboot.Value = CDec(0) Then
                lblLoop1Vboot.Text = "0.000 V"
            Else
                ' Code 0 reads as 0 V; other codes step 10 mV up from 0.5 V at code 1, e.g. code
                ' 51 gives 0.5 + 50 × 0.01 = 1.000 V.
                lblLoop1Vboot.Text = Format(CDbl(0.5 + (CDbl(nudLoop1Vboot.Value) - CDbl(1)) * 0.01), "0.000") & " V"
            End If
        ElseIf UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedDeviceIndex, KatahdinRegisterList.Katahdin.VR125_MODE_NVM_REG) = 1 Then
            radVR125.Checked = True
            If nudLoop1Vboot.Value = CDec(0) Then
                lblLoop1Vboot.Text = "0.000 V"
            Else
                lblLoop1Vboot.Text = Format(CDbl(0.5 + (CDbl(nudLoop1Vboot.Value) - CDbl(1)) * 0.01), "0.000") & " V"
            End If
        Else
            radVR12.Checked = True
            If nudLoop1Vboot.Value = CDec(0) Then
                lblLoop1Vboot.Text = "0.000 V"
            Else
                ' VR12 steps 5 mV up from 0.25 V, e.g. code 101 gives 0.25 + 100 × 0.005 = 0.750
                ' V.
                lblLoop1Vboot.Text = Format(CDbl(0.25 + (CDbl(nudLoop1Vboot.Value) - CDbl(1)) * 0.005), "0.000") & " V"
            End If
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim retVal As Integer

        ' Each branch sets exactly one mode flag, or neither for VR12, so the flags match the
        ' single checked radio button.
        If radVR12.Checked = True Then
            UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.VR125_MODE_NVM_REG, 0)
            UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.VR126_MODE_REG, 0)
        ElseIf radVR125.Checked = True Then
            UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.VR125_MODE_NVM_REG, 1)
            UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.VR126_MODE_REG, 0)
        Else
            UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.VR125_MODE_NVM_REG, 0)
            UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.VR126_MODE_REG, 1)
        End If

        UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_VBOOT, CInt(nudLoop1Vboot.Value))
        UsbCommandModule.UpdateRegisterValue(KatahdinRegisterList.Katahdin.LOOP_1_VID_OFFSET, TranslateVIDOffsetToValue(CInt(nudVidOffset.Value)))

        ' The block write of 256 registers from address 0 happens only when i2cOK is 2; otherwise
        ' the form closes after the updates alone.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
            ' A return of 0 shows Ready, -1 points to the USB cable, and any other value points to
            ' device power or i2c wiring.
            retVal = UsbCommandModule.i2cWriteBlockRegister(0, 256)
            If retVal = 0 Then
                MainForm.tssMessage.Text = "Ready"
                MainForm.tssMessage.ForeColor = Color.Black
            ElseIf retVal = -1 Then
                MainForm.tssMessage.Text = "Check USB cable connections"
                MainForm.tssMessage.ForeColor = Color.Red
            Else
                MainForm.tssMessage.Text = "Check device 3.3V and i2c connections"
                MainForm.tssMessage.ForeColor = Color.Red
            End If
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub nudLoop1Vboot_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoop1Vboot.ValueChanged
        ' VR125 and VR126 share the 10 mV scale from 0.5 V, so only VR12 needs its own formula.
        If radVR12.Checked = True Then
            If nudLoop1Vboot.Value = CDec(0) Then
                lblLoop1Vboot.Text = "0.000 V"
            Else
                lblLoop1Vboot.Text = Format(CDbl(0.25 + (CDbl(nudLoop1Vboot.Value) - CDbl(1)) * 0.005), "0.000") & " V"
            End If
        Else
            If nudLoop1Vboot.Value = CDec(0) Then
                lblLoop1Vboot.Text = "0.000 V"
            Else
                lblLoop1Vboot.Text = Format(CDbl(0.5 + (CDbl(nudLoop1Vboot.Value) - CDbl(1)) * 0.01), "0.000") & " V"
            End If
        End If
    End Sub

    Private Sub nudVidOffset_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVidOffset.ValueChanged
        lblVidOffset.Text = Format(nudVidOffset.Value, "0") & " mV"
    End Sub

    ''' <summary>
    ''' Inverts TranslateValueToVIDOffset, e.g. -35 mV gives 8, 0 mV gives 15, 5 mV gives 0 and 40
    ''' mV gives 7; CInt rounds inputs that are not multiples of 5 to the nearest index.
    ''' </summary>
    Private Function TranslateVIDOffsetToValue(ByVal inputValue As Integer) As Integer

        If inputValue <= 0 Then
            TranslateVIDOffsetToValue = CInt((inputValue + 35) / 5 + 8)
        Else
            TranslateVIDOffsetToValue = CInt(inputValue / 5 - 1)
        End If
    End Function

    Private Function TranslateValueToVIDOffset(ByVal inputValue As Integer) As Integer

        ' Indexes 0 to 7 hold positive offsets of 5 to 40 mV; indexes from 8 upward start at -35
        ' mV in 5 mV steps, so index 15 gives 0 mV.
        Select Case inputValue
            Case 0 To 7
                TranslateValueToVIDOffset = CInt((inputValue + 1) * 5)
            Case Else
                TranslateValueToVIDOffset = CInt(-35 + (inputValue - 8) * 5)
        End Select
    End Function

End Class
