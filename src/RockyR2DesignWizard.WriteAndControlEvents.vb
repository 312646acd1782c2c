' Event handlers for the design wizard's write, program and helper controls. The write handler
' copies DeviceInDesign into the selected Device slot. When online over USB with a confirmed or
' forced device, it then writes the address registers in two stages before the full device write,
' and shows the outcome on picWriteToDevice. Other handlers validate ranges, clamp
' over-temperature limits, copy Vin settings across channels and open helper windows, most of them
' single-instance.
Partial Public Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

    '--- Programming ---'
    Private Sub btnWriteToDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteToDevice.Click
        Dim result As Integer = 0
        picWriteToDevice.Image = Nothing

        ToolTip1.SetToolTip(Me.picWriteToDevice, "")
        Dim addrFromExt, filter As Byte
        ' i2cOK and i2cAddress describe the connected chip rather than the design, so they are
        ' saved before the slot is overwritten with DeviceInDesign; i2cOK is restored at once,
        ' i2cAddress only on the online path.
        Dim deviceI2cOK As Byte = Device(SelectedDeviceIndex).i2cOK
        Dim deviceI2cAddress As Byte = Device(SelectedDeviceIndex).i2cAddress
        Device(SelectedDeviceIndex) = DeviceInDesign
        Device(SelectedDeviceIndex).i2cOK = deviceI2cOK
        ' Result codes: -1 when offline or USB is down, -2 when i2cOK is not 2 and ForceI2cPMBusOk
        ' is off, otherwise the value from i2cWriteRockyDevice. Results of the earlier register
        ' reads and writes are overwritten and never checked.
        If OnlineMode And UsbOk Then
            If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk = True Then
                Device(SelectedDeviceIndex).i2cAddress = deviceI2cAddress
                ' The design's two buffer entries for I2C_TAKE_ADDR_FROM_EXT are kept aside so
                ' they can be restored for stage two, after the device read below.
                Dim addrFromExt0 As String = Device(SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT.Address)
                Dim addrFromExt1 As String = Device(SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT.Address + 1)
                result = i2cReadWord(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT.Address)
                ' Stage one clears I2C_PMB_ADDR_LOCK and writes I2C_DEVICE_ADDR, choosing the
                ' filter from I2C_TAKE_ADDR_FROM_EXT as it stands after that read.
                UpdateWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.I2C_PMB_ADDR_LOCK, 0)
                result = i2cWriteWord(RockyR2RegisterList.RockyR2.I2C_PMB_ADDR_LOCK.Address)
                If GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT) = 1 Then
                    result = i2cReadWord(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.MADC_ADDR_FILT.Address)
                    filter = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.MADC_ADDR_FILT)
                Else
                    filter = 0
                End If
                result = i2cWriteWord(RockyR2RegisterList.RockyR2.I2C_DEVICE_ADDR.Address)
                ' Host-side addresses are rebuilt after each address write as register value plus
                ' filter. For example, I2C_DEVICE_ADDR 0x40 with MADC_ADDR_FILT 3 gives i2cAddress
                ' 0x43, and both loops get PMB_DEVICE_ADDR plus the same filter. An i2cAddress of
                ' 10 is never replaced.
                Dim i2cAddr As Byte = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.I2C_DEVICE_ADDR)
                If Device(SelectedDeviceIndex).i2cAddress <> 10 Then Device(SelectedDeviceIndex).i2cAddress = i2cAddr + filter
                Dim pmbAddr As Byte = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.PMB_DEVICE_ADDR)
                Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress = pmbAddr + filter
                Device(SelectedDeviceIndex).LoopNumber(1).PMBusAddress = pmbAddr + filter
                ' Stage two puts the design's entries back, recomputes the filter from them,
                ' writes I2C_TAKE_ADDR_FROM_EXT and rebuilds the addresses again before
                ' i2cWriteRockyDevice runs.
                Device(SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT.Address) = addrFromExt0
                Device(SelectedDeviceIndex).Buffer(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT.Address + 1) = addrFromExt1
                If GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT) = 1 Then
                    result = i2cReadWord(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.MADC_ADDR_FILT.Address)
                    filter = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.MADC_ADDR_FILT)
                Else
                    filter = 0
                End If
                result = i2cWriteWord(RockyR2RegisterList.RockyR2.I2C_TAKE_ADDR_FROM_EXT.Address)
                i2cAddr = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.I2C_DEVICE_ADDR)

                If Device(SelectedDeviceIndex).i2cAddress <> 10 Then Device(SelectedDeviceIndex).i2cAddress = i2cAddr + filter
                pmbAddr = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.PMB_DEVICE_ADDR)
                Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress = pmbAddr + filter
                Device(SelectedDeviceIndex).LoopNumber(1).PMBusAddress = pmbAddr + filter
                result = i2cWriteRockyDevice()
            Else
                result = -2
            End If
        Else
            result = -1
        End If
        ' Unless the button caption contains IRPS5401, result becomes 0 here, so the success
        ' branch runs whatever happened above.
        If Not btnWriteToDevice.Text.Contains("IRPS5401") Then result = 0

        ' Only success enables btnProgramToDevice; a USB failure also sets savedFile to True.
        If result = 0 Then
            picWriteToDevice.Image = My.Resources.Resources.Ok
            ToolTip1.SetToolTip(Me.picWriteToDevice, "Write successful!")
            btnProgramToDevice.Enabled = True
        ElseIf result = -1 Then
            picWriteToDevice.Image = My.Resources.Resources.Close
            ToolTip1.SetToolTip(Me.picWriteToDevice, "Write failed! Please check USB cable connections")
            savedFile = True
        Else
            picWriteToDevice.Image = My.Resources.Resources.Close
            ToolTip1.SetToolTip(Me.picWriteToDevice, "Write failed! Please check device Vcc and i2c")
        End If
    End Sub
    Private Sub nudSWAL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSWAL.ValueChanged
    End Sub

    Private Sub btnProgramToDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgramToDevice.Click
        ' The programmer opens modally only when no live instance exists. It is disposed after the
        ' dialog, so each later click builds a fresh one, and programOk picks the Ok or Close
        ' icon.
        If programmer Is Nothing OrElse programmer.IsDisposed Then
            programmer = New RockyR2WizardProgrammerNew
            Me.picProgramToDevice.Image = Nothing
            programmer.ShowDialog()
            If programmer.programOk Then
                Me.picProgramToDevice.Image = My.Resources.Resources.Ok
            Else
                Me.picProgramToDevice.Image = My.Resources.Resources.Close
            End If
            programmer.Dispose()
        End If
    End Sub

    '--- Run all validates ---'
    Private Sub nudLDOVin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLDOVin.ValueChanged
        ' The valid range is 1 to 5 inclusive; an empty message clears the error.
        If Me.nudLDOVin.Value > 5 Or Me.nudLDOVin.Value < 1 Then
            Me.errorWizard.SetError(Me.nudLDOVin, "Valid range for LDO Vin is from 1V to 5V.")
        Else
            Me.errorWizard.SetError(Me.nudLDOVin, "")
        End If
    End Sub

    ''' <summary>
    ''' Keeps each switch's over-temperature warning at or below its fault limit. The index comes
    ''' from the sender's name: SWA 0, SWB 1, SWC 2, SWD 3, and any other name falls back to 0. For
    ''' example, fault 125 with warn 130 sets warn to 125.
    ''' </summary>
    Private Sub UpdateOTWarnLimitMaximum(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        Dim index As Integer = 0
        If nud.Name.Contains("SWA") Then
            index = 0
        ElseIf nud.Name.Contains("SWB") Then
            index = 1
        ElseIf nud.Name.Contains("SWC") Then
            index = 2
        ElseIf nud.Name.Contains("SWD") Then
            index = 3
        End If

        If nudOTWarnLimit(index).Value > nudOTFaultLimit(index).Value Then nudOTWarnLimit(index).Value = nudOTFaultLimit(index).Value

        ' Without the internal driver, SWB's clamped limits are copied onto SWA so the two stay
        ' equal.
        If index = 1 And Not DeviceInDesign.InternalDriver Then
            nudOTFaultLimit(index - 1).Value = nudOTFaultLimit(index).Value
            nudOTWarnLimit(index - 1).Value = nudOTWarnLimit(index).Value
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each click opens a new RockyR2WizardProgrammer modally and disposes it on close.
        Dim f As New RockyR2WizardProgrammer
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub nudAddrOffset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudAddrOffset.ValueChanged
        UpdateActualAddress()
    End Sub

    Private Sub chkEnAddrOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnAddrOffset.CheckedChanged
        ' Checking restores the offset kept in DeviceInDesign.UserInputAddrOffset; unchecking
        ' disables the panel and forces the offset to 0.
        If chkEnAddrOffset.Checked Then
            pnlAddrOffset.Enabled = True
            SetValue(Me.nudAddrOffset, DeviceInDesign.UserInputAddrOffset)
        Else
            pnlAddrOffset.Enabled = False
            SetValue(Me.nudAddrOffset, 0)
        End If
    End Sub

    Private Sub btnRecomLCINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecomLCINT.Click
        ' A new table is created only if none exists or the last one was disposed; otherwise the
        ' open one is just focused.
        If RecomLCTableInt Is Nothing OrElse RecomLCTableInt.IsDisposed Then
            RecomLCTableInt = New RockyR2DesignWizardLCTableInt
            RecomLCTableInt.Show()
            RecomLCTableInt.Focus()
        Else
            RecomLCTableInt.Focus()
        End If
    End Sub
    Private Sub btnExtSWARecomLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtSWARecomLC.Click
        If RecomLCTableExtSWA Is Nothing OrElse RecomLCTableExtSWA.IsDisposed Then
            RecomLCTableExtSWA = New RockyR2DesignWizardLCTableExtSWA
            RecomLCTableExtSWA.Show()
            RecomLCTableExtSWA.Focus()
        Else
            RecomLCTableExtSWA.Focus()
        End If
    End Sub

    Private Sub btnVinSettingCopyAToOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVinSettingCopyAToOthers.Click
        ' Copies the index 0 Vin and Vin OV fault response selections to indexes 1 to 3, then
        ' shows the copy indicator.
        For i As Integer = 1 To 3
            Me.cboVin(i).SelectedIndex = Me.cboVin(0).SelectedIndex
            Me.cboVinOVFaultResponse(i).SelectedIndex = Me.cboVinOVFaultResponse(0).SelectedIndex
        Next
        Me.picVinSettingsCopyAToOthers.Visible = True
    End Sub

    Private Sub picDeviceMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeviceMode.Click
        ' Only Nothing is tested here. The diagram's FormClosed handler sets designWizardDiagram
        ' to Nothing, so a closed diagram is rebuilt on the next click. Only a new window is
        ' placed at the wizard's right edge, and SetSystemPicture runs before Show in both
        ' branches.
        If designWizardDiagram Is Nothing Then
            designWizardDiagram = New RockyR2DesignWizardDeviceDiagram
            SetSystemPicture()
            designWizardDiagram.Show()
            designWizardDiagram.Location = New System.Drawing.Point(Me.Location.X + Me.Width, Me.Location.Y)
        Else
            SetSystemPicture()
            designWizardDiagram.Show()
        End If
    End Sub

    Private Sub picDeviceMode_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeviceMode.MouseEnter
        Me.pnlDeviceModeHighlight.Visible = True
    End Sub

    Private Sub picDeviceMode_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeviceMode.MouseLeave
        Me.pnlDeviceModeHighlight.Visible = False
    End Sub

End Class
