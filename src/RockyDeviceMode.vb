''' <summary>
''' Shows and edits two settings of the selected device: whether it uses an external driver and
''' whether outputs C and D are combined. On load it reads both word registers into the checkboxes
''' and the device's flags. OK and Apply run SaveSettings, which stores the checkbox states in the
''' flags and registers, then UpdateRegister, which sends both register addresses over PMBus or I2C.
''' Cancel closes the form without sending anything.
''' </summary>
Public Class RockyDeviceMode

  Private Sub RockyDeviceMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim reg As Integer

    ' Get external driven mode
    reg = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyRegisterList.Rocky.L0_INTERNAL_DRIVER)
    ' The checkbox is inverted: a register value of 0 means the external driver, so the box is
    ' checked.
    If (reg = 0) Then
      GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).InternalDriver = False
      chkExternalDriver.Checked = True
    Else
      GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).InternalDriver = True
      chkExternalDriver.Checked = False
    End If

    ' Get CD_COMBINE value
    reg = UsbCommandModule.GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyRegisterList.Rocky.COMBINE_OUTPUTS_C_D)
    ' Any nonzero value, not only 1, counts as combined.
    If (reg = 0) Then
      GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).CombinedCD = False
      chkCombineCD.Checked = False
    Else
      GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).CombinedCD = True
      chkCombineCD.Checked = True
    End If
  End Sub

  ''' <summary>
  ''' This only changes device state and register values. Nothing reaches the bus until
  ''' UpdateRegister runs. The external driver box is stored inverted: checked writes 0 to
  ''' L0_INTERNAL_DRIVER.
  ''' </summary>
  Private Sub SaveSettings()

    ' Combine C+D loop
    If (chkCombineCD.Checked = True) Then
      GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).CombinedCD = True
      UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyRegisterList.Rocky.COMBINE_OUTPUTS_C_D, 1)
    Else
      GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).CombinedCD = False
      UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyRegisterList.Rocky.COMBINE_OUTPUTS_C_D, 0)
    End If

    ' External driver
    If (chkExternalDriver.Checked = True) Then
      GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).InternalDriver = False
      UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyRegisterList.Rocky.L0_INTERNAL_DRIVER, 0)
    Else
      GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).InternalDriver = True
      UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyRegisterList.Rocky.L0_INTERNAL_DRIVER, 1)
    End If

  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    SaveSettings()
    ' SaveSettings must run first, because UpdateRegister passes only addresses and sends whatever
    ' values were just stored.
    UpdateRegister()
    Me.Close()
  End Sub

  Private Sub UpdateRegister()
    Dim response As Integer

    ' PMBus is used when loop 0 reports 2. When ForceI2cPMBusOk is set, this branch is always
    ' taken, so I2C is used only when i2cOK is 2 and the force flag is off. If neither is ready,
    ' nothing is sent, but the stored values stay changed.
    If ((GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusOK = 2) Or (UsbCommandModule.ForceI2cPMBusOk = True)) Then
      response = UsbCommandModule.pmbWriteRegister(RockyRegisterList.Rocky.L0_INTERNAL_DRIVER.Address)
      response = UsbCommandModule.pmbWriteRegister(RockyRegisterList.Rocky.COMBINE_OUTPUTS_C_D.Address)
    ElseIf ((GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2) Or (UsbCommandModule.ForceI2cPMBusOk = True)) Then
      response = UsbCommandModule.i2cWriteWord(RockyRegisterList.Rocky.L0_INTERNAL_DRIVER.Address)
      response = UsbCommandModule.i2cWriteWord(RockyRegisterList.Rocky.COMBINE_OUTPUTS_C_D.Address)
    Else
      'Do Nothing
    End If
  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    ' Changes already sent with Apply stay in place.
    Me.Close()
  End Sub

  Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
    SaveSettings()
    UpdateRegister()
  End Sub

  ''' <summary>
  ''' Empty handler: toggling the box takes effect only on OK or Apply.
  ''' </summary>
  Private Sub chkCombineCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCombineCD.CheckedChanged
  End Sub
End Class
