''' <summary>
''' Host form of the SVID design wizard (ManhattanSVID SVID parts): the settings page
''' SvidWizardExtendedUC, then, after its warnings are checked, the summary page
''' SvidWizardSummaryUC; Finish stores the settings into the device image and writes it to the
''' chip. Both pages work on Device(SelectedDeviceIndex).LocalBuffer, which the wizard starts from
''' the image. PvidWizard, SvidR1Wizard and PvidR1Wizard are this form with their own pages and
''' register list.
''' </summary>
Public Class SvidWizard
    Inherits System.Windows.Forms.Form

    Friend ucExtended As UserControl
    Friend ucSummary As UserControl
    Friend pnlPage As New Panel
    Friend WithEvents btnBack As New Button With {.Text = "< Back"}
    Friend WithEvents btnNext As New Button With {.Text = "Next >"}
    Friend WithEvents btnFinish As New Button With {.Text = "Finish"}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
    Private summaryMaker As Func(Of UserControl)
    ''' <summary>
    ''' The family's register list object (ManhattanSVID or ManhattanSVIDR1); fields are read by name.
    ''' </summary>
    Protected Registers As Object
    Protected MapLayout As ManhattanSVIDRegisterMapUC.ConfigLayout

    Public Sub New()
        Me.New(Function() New SvidWizardExtendedUC, Function() New SvidWizardSummaryUC, ManhattanSVIDRegisterList.ManhattanSVID, ManhattanSVIDRegisterMapUC.SVIDLayout())
    End Sub

    Protected Sub New(ByVal extendedMaker As Func(Of UserControl), ByVal summaryMaker As Func(Of UserControl), ByVal registerList As Object, ByVal layout As ManhattanSVIDRegisterMapUC.ConfigLayout)
        For i As Integer = 0 To 255
            Device(SelectedDeviceIndex).LocalBuffer(i) = Device(SelectedDeviceIndex).Buffer(i)
        Next
        Me.summaryMaker = summaryMaker
        Registers = registerList
        MapLayout = layout
        ucExtended = extendedMaker()
        Me.Text = "Design Wizard - " & Device(SelectedDeviceIndex).PartNumber
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(800, 510)
        pnlPage.Location = New Point(0, 0)
        pnlPage.Size = New Size(800, 468)
        Dim buttons() As Button = {btnBack, btnNext, btnFinish, btnCancel}
        For i As Integer = 0 To 3
            buttons(i).Size = New Size(75, 25)
            buttons(i).Location = New Point(470 + i * 82, 476)
        Next
        Me.Controls.AddRange(New Control() {pnlPage, btnBack, btnNext, btnFinish, btnCancel})
        Me.CancelButton = btnCancel
        ShowPage(ucExtended)
    End Sub

    Private Sub ShowPage(ByVal page As UserControl)
        pnlPage.Controls.Clear()
        pnlPage.Controls.Add(page)
        btnBack.Enabled = page Is ucSummary
        btnNext.Enabled = page Is ucExtended
        btnFinish.Enabled = page Is ucSummary
    End Sub

    ''' <summary>
    ''' Checks the settings, stores them into LocalBuffer and shows the summary of LocalBuffer.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        CObj(ucExtended).CheckWarnings()
        If Device(SelectedDeviceIndex).WizardError Then
            If MsgBox("Some settings are outside their limits (see the warning icons). Continue anyway?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        StoreSettings()
        If ucSummary Is Nothing Then
            ucSummary = summaryMaker()
        Else
            CObj(ucSummary).UpdateSummary()
        End If
        ShowPage(ucSummary)
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        ShowPage(ucExtended)
    End Sub

    Private Sub btnFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFinish.Click
        Dim status As Integer = WriteDesign()
        If status <> 0 Then MsgBox("Writing the design to the device failed (" & status & ").")
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies LocalBuffer into the device image and writes the image to the chip (offline only
    ''' the image changes). Returns the USB status.
    ''' </summary>
    Public Function WriteDesign() As Integer
        For i As Integer = 0 To 255
            Device(SelectedDeviceIndex).Buffer(i) = Device(SelectedDeviceIndex).LocalBuffer(i)
        Next
        Return ManhattanSVIDRegisterMapUC.WriteAllRegisters(MapLayout)
    End Function

#Region "Settings into LocalBuffer"
    ''' <summary>
    ''' The settings page's control of that name; its public properties are read late-bound.
    ''' </summary>
    Protected Function C(ByVal name As String) As Object
        Return ucExtended.Controls.Find(name, True)(0)
    End Function

    Private Sub Store(ByVal register As Object, ByVal value As Integer)
        UpdateBufferValue(CType(register, stRegisterList), value)
    End Sub

    ''' <summary>
    ''' Writes a PMBus word into LocalBuffer at the address ManhattanAddressDict gives for the
    ''' command: high byte first, as DecodeLinear11Value/DecodeLinear16Value read it.
    ''' </summary>
    Private Sub StoreWord(ByVal pmbusCommand As Integer, ByVal word As Integer)
        If Not ManhattanAddressDict.ContainsKey(CByte(pmbusCommand)) Then Exit Sub
        Dim address As Integer = ManhattanAddressDict(CByte(pmbusCommand))
        Device(SelectedDeviceIndex).LocalBuffer(address) = Hex((word >> 8) And &HFF).PadLeft(2, "0"c)
        Device(SelectedDeviceIndex).LocalBuffer(address + 1) = Hex(word And &HFF).PadLeft(2, "0"c)
    End Sub

    ''' <summary>
    ''' Linear16 with the fixed exponent -8.
    ''' </summary>
    Private Sub StoreLinear16(ByVal pmbusCommand As Integer, ByVal value As Double)
        StoreWord(pmbusCommand, CInt(Math.Round(value * 256)) And &HFFFF)
    End Sub

    ''' <summary>
    ''' Linear11 (5-bit exponent, 11-bit mantissa, both signed); with no exponent given, the
    ''' smallest one whose mantissa fits.
    ''' </summary>
    Public Shared Function Linear11Word(ByVal value As Double, Optional ByVal exponent As Integer = 99) As Integer
        If exponent = 99 Then
            For exponent = -16 To 15
                If Math.Abs(Math.Round(value / 2 ^ exponent)) <= 1023 Then Exit For
            Next
        End If
        Dim mantissa As Integer = CInt(Math.Round(value / 2 ^ exponent))
        Return ((exponent And &H1F) << 11) Or (mantissa And &H7FF)
    End Function

    ''' <summary>
    ''' Stores the settings page into LocalBuffer: the reverse of the page's RestoreSettings.
    ''' </summary>
    Public Sub StoreSettings()
        Dim regs As Object = Registers
        Store(regs.SVID_VID_STEP_SEL, If(C("rad10mV").Checked, 1, 0))
        Store(regs.SVID_VBOOT, CInt(C("nudVboot").Value))
        StoreWord(&H29, Linear11Word(If(C("rad0p5").Checked, 0.5, If(C("rad0p25").Checked, 0.25, If(C("rad0p125").Checked, 0.125, 1)))))
        StoreLinear16(&H24, C("nudVoutMax").Value)
        StoreLinear16(&H25, C("nudMarginHigh").Value)
        StoreLinear16(&H26, C("nudMarginLow").Value)
        StoreWord(&H27, Linear11Word(C("nudTransitionRate").Value, -Math.Max(CInt(C("cboResolution").SelectedIndex), 0)))
        If C("cboFsw").SelectedIndex >= 0 Then StoreWord(&H33, Linear11Word(CDbl(C("cboFsw").SelectedItem)))
        Store(regs.MFR_FCCM, If(C("radFCCM").Checked, 1, 0))
        Store(regs.I2C_ADDRESS, CInt(C("nudI2cAddress").Value))
        If C("nudPMbusAddress").Enabled Then Store(regs.PMBUS_ADDRESS, CInt(C("nudPMbusAddress").Value))
        Store(regs.I2C_DISABLE_ADDR_OFFSET, If(C("chkAddressOffset").Checked, 0, 1))
        Device(SelectedDeviceIndex).UserInputAddrOffset = CByte(Hex2Int(If(C("txtAddrOffset").Text = "", "0", C("txtAddrOffset").Text)) And &HFF)

        ' ON_OFF_CONFIG bits as RestoreSettings reads them: character 3 the power-up control,
        ' 4 the OPERATION command, 5 the EN pin, 7 the EN-pin hard off.
        Dim startup As Integer = C("cboStartupCondition").SelectedIndex
        Dim bits As Char() = Int2Bin(GetBufferValue(CType(regs.ON_OFF_CONFIG, stRegisterList)), 8).ToCharArray
        bits(3) = If(startup > 0, "1"c, "0"c)
        bits(4) = If(startup = 1 Or startup = 3, "1"c, "0"c)
        bits(5) = If(startup = 2 Or startup = 3, "1"c, "0"c)
        bits(7) = If(C("cboENPinBehavior").SelectedIndex = 1, "1"c, "0"c)
        Store(regs.ON_OFF_CONFIG, Bin2Int(New String(bits)))
        Dim operations() As Integer = {0, &H40, &H80, &H94, &H98, &HA4, &HA8}
        If C("cboOperation").SelectedIndex >= 0 Then Store(regs.OPERATION, operations(C("cboOperation").SelectedIndex))

        ' A fault response shown as Shutdown keeps a nonzero stored response, else gets 0x80.
        StoreResponse(regs.VOUT_OV_FAULT_RESPONSE, C("cboOvFaultResponse").SelectedIndex)
        StoreResponse(regs.VOUT_UV_FAULT_RESPONSE, C("cboUvFaultResponse").SelectedIndex)
        Dim otResponses() As Integer = {0, 128, 192}
        If C("cboOtFaultResponse").SelectedIndex >= 0 Then Store(regs.OT_FAULT_RESPONSE, otResponses(C("cboOtFaultResponse").SelectedIndex))
        If C("cboOcFaultResponse").SelectedIndex >= 0 Then Store(regs.IOUT_OC_FAULT_RESPONSE, If(C("cboOcFaultResponse").SelectedIndex = 0, &H80, &HB8))
        If ucExtended.Controls.Find("cboOCPFaultLimit", True).Length > 0 Then StoreOcpFaultLimit(regs)
        StoreExtra(regs)
    End Sub

    ''' <summary>
    ''' The R1 pages' OCP fault limit (IOUT_OC_FAULT_LIMIT_LOW in 0.5 A units): the number box for
    ''' MOUNTAIN, else the chosen list value.
    ''' </summary>
    Private Sub StoreOcpFaultLimit(ByVal regs As Object)
        Dim limit As Double
        If Board.UserLevel = "MOUNTAIN" Then
            limit = C("nudOCPFaultLimit").Value
        ElseIf C("cboOCPFaultLimit").SelectedIndex >= 0 Then
            limit = CDbl(C("cboOCPFaultLimit").SelectedItem)
        Else
            Exit Sub
        End If
        Store(regs.IOUT_OC_FAULT_LIMIT_LOW, CInt(limit * 2))
    End Sub

    Private Sub StoreResponse(ByVal register As Object, ByVal index As Integer)
        If index = 0 Then
            Store(register, 0)
        ElseIf index = 1 AndAlso GetBufferValue(CType(register, stRegisterList)) = 0 Then
            Store(register, &H80)
        End If
    End Sub

    ''' <summary>
    ''' The SVID settings of the SVID pages: TON_RISE, SVID address, all-call addresses, Icc max,
    ''' power-in max (2 W units), temperature max (less 64 °C), alert delay and slew rates.
    ''' </summary>
    Protected Overridable Sub StoreExtra(ByVal regs As Object)
        StoreWord(&H61, Linear11Word(C("nudTonRise").Value))
        Store(regs.SVID_LOCAL_ADDRESS, CInt(C("nudSvidAddress").Value))
        Store(regs.SVID_ALLCALL_ADDR_0E, If(C("chkAllCallE").Checked, 1, 0))
        Store(regs.SVID_ALLCALL_ADDR_0F, If(C("chkAllCallF").Checked, 1, 0))
        Store(regs.SVID_ICC_MAX, CInt(C("nudIccMax").Value))
        Store(regs.SVID_PWR_IN_MAX, CInt(C("nudPinMax").Value) \ 2)
        Store(regs.SVID_TEMP_MAX, Math.Max(CInt(C("nudTempMax").Value) - 64, 0))
        Store(regs.SVID_ALERT_DELAY, CInt(C("nudAlertDelay").Value))
        If C("cboSlewRateFast").SelectedIndex >= 0 Then Store(regs.SVID_SLEW_RATE_FAST, C("cboSlewRateFast").SelectedIndex)
        If C("cboSlewRateSlow").SelectedIndex >= 0 Then Store(regs.SVID_SLEW_RATE_SLOW, C("cboSlewRateSlow").SelectedIndex)
    End Sub

    ''' <summary>
    ''' The PVID settings of the PVID pages: the eight parallel VID codes, the Vboot-to-PVID delay
    ''' and the PVID/PMBus Vout choice.
    ''' </summary>
    Protected Sub StorePvid(ByVal regs As Object)
        Store(regs.PVID_V0, CInt(C("nudPvidVoltage0").Value))
        Store(regs.PVID_V1, CInt(C("nudPvidVoltage1").Value))
        Store(regs.PVID_V2, CInt(C("nudPvidVoltage2").Value))
        Store(regs.PVID_V3, CInt(C("nudPvidVoltage3").Value))
        Store(regs.PVID_V4, CInt(C("nudPvidVoltage4").Value))
        Store(regs.PVID_V5, CInt(C("nudPvidVoltage5").Value))
        Store(regs.PVID_V6, CInt(C("nudPvidVoltage6").Value))
        Store(regs.PVID_V7, CInt(C("nudPvidVoltage7").Value))
        Store(regs.VBOOT_PVID_DELAY_SEL, If(C("rad0Delay").Checked, 1, 0))
        If Device(SelectedDeviceIndex).PartNumber.StartsWith("IR38263") Then Store(regs.SVID_PVID_MODE, If(C("radPvidVout").Checked, 1, 0))
    End Sub
#End Region

End Class
