' Picks the PMBus command table and its count for a loop from the device family, sets how many
' SMBAlert mask entries apply, and handles two buttons. SetPMBusList always writes NoPMBusCommand
' and pmbusCommandSet as a matched pair. For Rocky and RockyR2 it also checks the loop's switcher
' type. Any family not listed in a Select leaves the earlier field values untouched. The
' PVID/PMBus button stops Timer1, updates the mode field and writes that register over I2C, then
' restarts the timer.
Partial Public Class PMBusLoopUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' loopIndex only matters for Rocky and RockyR2, where it selects which loop's SwitcherType
    ''' decides between the switcher table and the LDO table.
    ''' </summary>
    Private Sub SetPMBusList(ByVal deviceIndex As Integer, ByVal loopIndex As Integer)
        Select Case GlobalVariables.Device(deviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0"
                NoPMBusCommand = NoAcadiaPMBusCommandSwitcher
                pmbusCommandSet = AcadiaPMBusCommandSwitcher
            Case "AcadieR0"
                NoPMBusCommand = NoAcadieR0PMBusCommandSwitcher
                pmbusCommandSet = AcadieR0PMBusCommandSwitcher
            Case "Evsanor"
                NoPMBusCommand = NoEvsanorPMBusCommandSwitcher
                pmbusCommandSet = EvsanorPMBusCommandSwitcher
            Case "Baxter"
                NoPMBusCommand = NoBaxterPMBusCommand
                pmbusCommandSet = BaxterPMBusCommand
            Case "Comanche"
                NoPMBusCommand = NoComanchePMBusCommand
                pmbusCommandSet = ComanchePMBusCommand
            Case "M2"
                NoPMBusCommand = NoM2PMBusCommand
                pmbusCommandSet = M2PMBusCommand
            Case "Manhattan", "ManhattanSVID"
                NoPMBusCommand = NoManhattanPMBusCommand
                pmbusCommandSet = ManhattanPMBusCommand
            Case "ManhattanSVIDR1"
                NoPMBusCommand = NoManhattanSVIDR1PMBusCommand
                pmbusCommandSet = ManhattanSVIDR1PMBusCommand
            Case "Rocky"
                ' The loop type is read from the device given by deviceIndex. Any type other than
                ' switcher takes the LDO table.
                If GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                    NoPMBusCommand = NoRockyPMBusCommandSwitcher
                    pmbusCommandSet = RockyPMBusCommandSwitcher
                Else
                    NoPMBusCommand = NoRockyPMBusCommandLDO
                    pmbusCommandSet = RockyPMBusCommandLDO
                End If
            Case "RockyR2"
                ' This is the same switcher/LDO split as Rocky, but it uses the R2 tables.
                If GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).SwitcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER Then
                    NoPMBusCommand = NoRockyR2PMBusCommandSwitcher
                    pmbusCommandSet = RockyR2PMBusCommandSwitcher
                Else
                    NoPMBusCommand = NoRockyR2PMBusCommandLDO
                    pmbusCommandSet = RockyR2PMBusCommandLDO
                End If
            Case "Salem"
                NoPMBusCommand = NoSalemPMBusCommand
                pmbusCommandSet = SalemPMBusCommand
        End Select
    End Sub

    ''' <summary>
    ''' Acadia-type parts and Baxter get 6 mask entries, and the Manhattan, Evsanor, Rocky and Salem
    ''' families get 5. Comanche and M2 match no case, so NoSMBAlertMask keeps its prior value.
    ''' </summary>
    Private Sub SetSMBAlertMaskNumber(ByVal deviceIndex As Integer)
        Select Case GlobalVariables.Device(deviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0"
                NoSMBAlertMask = 6
            Case "Baxter"
                NoSMBAlertMask = 6
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1", "Evsanor", "Rocky", "RockyR2", "Salem"
                NoSMBAlertMask = 5
        End Select
    End Sub

    Private Sub btnCompareConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompareConfig.Click
        Dim frm As New Form
        frm = New PMBusConfigComparison
        ' Show opens the window modeless, so each click opens another PMBusConfigComparison
        ' window.
        frm.Show()
    End Sub

    Private Sub btnPVIDPMBusMode_Click(sender As Object, e As EventArgs) Handles btnPVIDPMBusMode.Click
        ' Stopping the timer keeps Tick from running during the update and write. It is restarted
        ' at the end for every part number, including ones that match no case.
        Timer1.Stop()
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "IR38263"
                ' The button text picks the value. If it reads PVID, the field is set to 0 and the
                ' label becomes PMBus; otherwise the field is set to 1 and the label becomes PVID.
                If btnPVIDPMBusMode.Text = "PVID" Then
                    btnPVIDPMBusMode.Text = "PMBus"
                    Call UpdateRegisterValue(ManhattanSVID.SVID_PVID_MODE, 0)
                Else
                    btnPVIDPMBusMode.Text = "PVID"
                    Call UpdateRegisterValue(ManhattanSVID.SVID_PVID_MODE, 1)
                End If
                ' The write comes after UpdateRegisterValue, so the register at this address is
                ' sent once the new mode value is set.
                Call i2cWriteRegister(ManhattanSVID.SVID_PVID_MODE.Address)
            ' The R1 part uses the same toggle against the ManhattanSVIDR1 register map.
            Case "IR38263R1"
                If btnPVIDPMBusMode.Text = "PVID" Then
                    btnPVIDPMBusMode.Text = "PMBus"
                    Call UpdateRegisterValue(ManhattanSVIDR1.SVID_PVID_MODE, 0)
                Else
                    btnPVIDPMBusMode.Text = "PVID"
                    Call UpdateRegisterValue(ManhattanSVIDR1.SVID_PVID_MODE, 1)
                End If
                Call i2cWriteRegister(ManhattanSVIDR1.SVID_PVID_MODE.Address)
        End Select
        Timer1.Start()
    End Sub

End Class
