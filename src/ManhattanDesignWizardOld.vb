''' <summary>
''' A three-page setup wizard collects design values for one device, shows the settings it will
''' program, and then writes them to that device over PMBus. Each page is a user control created
''' once and swapped in and out of a single layout cell. currentPage selects what the Next and
''' Previous buttons do. The fields below are filled only when Next leaves a page without errors.
''' The final Next therefore reads values captured on both earlier pages, so the pages must be
''' passed in order before any register is written.
''' </summary>
Public Class ManhattanDesignWizardOld

    'Declare UserInputs Page
    Dim newUserInputs As UserInputs
    Dim newUserSetup As UserSetup
    Dim newUserValidation As UserValidation

    ' Declare Page Formatting Properties
    Dim CONST_COLUMN_SPAN As Integer = 7
    ''' <summary>
    ''' Every page is added at the start cell with these column and row spans, so each page swap
    ''' reuses the same layout region.
    ''' </summary>
    Dim CONST_ROW_SPAN As Integer = 11
    Dim CONST_START_COLUMN As Integer = 0
    Dim CONST_START_ROW As Integer = 0

    ''' <summary>
    ''' Holds 0, 1 or 2, matching the page constants below. Both button handlers step it by exactly
    ''' one, which works only while the constants stay consecutive.
    ''' </summary>
    Dim currentPage As Integer = 0
    ' Declare Pages
    Const CONST_PAGE_USER_INPUTS = 0
    Const CONST_PAGE_USER_SETUP = 1
    Const CONST_PAGE_USER_VALIDATION = 2


    ''' <summary>
    ''' Sizes the form to the primary screen's working area and rescales the fonts. It then builds
    ''' the three pages and shows only the inputs page.
    ''' </summary>
    Private Sub ManhattanDesignWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height

        Me.Location = New Drawing.Point(0, 0)

        ' FONT BLOCK
        For Each ctl In Me.Controls(0).Controls
            ' Only direct children of the form's first control are rescaled; controls nested
            ' deeper, including those inside the pages, keep their fonts.
            Select Case ctl.GetType.Name
                Case "Label", "Button", "TextBox"
                    ctl.Font = FontSizeCalculator.CalculateFontSize(ctl.Font)
            End Select
        Next

        ' Each page is created once and the same instance is re-added on every swap, so text
        ' already entered survives moving back and forth.
        newUserInputs = New UserInputs
        newUserInputs.BackColor = Color.White
        newUserSetup = New UserSetup
        newUserSetup.BackColor = Color.White
        newUserValidation = New UserValidation
        newUserValidation.BackColor = Color.White

        tlpDesignWizardLayout.Controls.Add(newUserInputs, CONST_START_COLUMN, CONST_START_ROW)
        tlpDesignWizardLayout.SetColumnSpan(newUserInputs, CONST_COLUMN_SPAN)
        tlpDesignWizardLayout.SetRowSpan(newUserInputs, CONST_ROW_SPAN)

        currentPage = CONST_PAGE_USER_INPUTS

    End Sub

    ''' <summary>
    ''' Vout words are written as value divided by 2^-8, so the value times 256, floored. For
    ''' example, 1.2 V gives 307.2, which floors to 307.
    ''' </summary>
    Const CONST_MANHATTAN_VOUT_EXPONENT = -8

    ''' <summary>
    ''' These values are copied from the pages on a successful Next and read later both by the
    ''' validation display and by the register writes.
    ''' </summary>
    Dim inputVoltage As Single
    Dim outputVoltage As Single
    Dim outputCurrent As Integer
    Dim scaleLoopDenominator As Integer
    Dim switchingFrequency As Integer
    Dim newPMBusAddress As Byte
    Dim newI2CAddress As Byte
    Dim startupCondition As Integer
    Dim enablePolarity As Integer
    ''' <summary>
    ''' Next advances from inputs to setup, then from setup to validation. On the validation page it
    ''' writes every register and closes the wizard.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click


        Select Case currentPage
            Case CONST_PAGE_USER_INPUTS

                ' The conversions below run only when the page reports no error. Otherwise
                ' MarkUserErrors is called and the wizard stays on this page.
                If Not newUserInputs.ErrorStatusForm Then
                    inputVoltage = CSng(newUserInputs.txtVin.Text)
                    outputVoltage = CSng(newUserInputs.txtVout.Text)
                    outputCurrent = CInt(newUserInputs.txtIout.Text)
                    ' Combo index 0, 1, 2 and 3 gives denominators 1, 2, 4 and 8. The write step
                    ' maps these back to its own scale byte.
                    scaleLoopDenominator = 2 ^ newUserInputs.cboVoutScaleLoop.SelectedIndex

                    ' Swapping pages means hiding and removing the current control, then adding
                    ' the next one at the same cell with the same spans.
                    newUserInputs.Hide() : tlpDesignWizardLayout.Controls.Remove(newUserInputs)
                    tlpDesignWizardLayout.Controls.Add(newUserSetup, CONST_START_COLUMN, CONST_START_ROW)
                    tlpDesignWizardLayout.SetColumnSpan(newUserSetup, CONST_COLUMN_SPAN)
                    tlpDesignWizardLayout.SetRowSpan(newUserSetup, CONST_ROW_SPAN)

                    newUserSetup.Show()

                    ' Previous becomes usable only once the wizard is past the first page.
                    btnPrevious.Enabled = True
                    currentPage += 1
                Else
                    newUserInputs.MarkUserErrors()
                End If
            Case CONST_PAGE_USER_SETUP

                If Not newUserSetup.ErrorStatusForm Then

                    ' The text is converted implicitly to Integer, and only after the page has
                    ' reported no errors.
                    switchingFrequency = newUserSetup.txtFsw.Text
                    ' The address text is parsed as hex, and CByte limits the result to the 0–255
                    ' range.
                    newPMBusAddress = CByte(Hex2Int(newUserSetup.txtPMBusAddress.Text))
                    newI2CAddress = CByte(Hex2Int(newUserSetup.txtI2CAddress.Text))
                    startupCondition = newUserSetup.cboStartupCondition.SelectedIndex
                    ' Polarity is fixed at 0. That shows "High" on the validation page and sets
                    ' the 0x02 bit in the OPERATION byte written later.
                    enablePolarity = 0

                    newUserSetup.Hide() : tlpDesignWizardLayout.Controls.Remove(newUserSetup)
                    tlpDesignWizardLayout.Controls.Add(newUserValidation, CONST_START_COLUMN, CONST_START_ROW)
                    tlpDesignWizardLayout.SetColumnSpan(newUserValidation, CONST_COLUMN_SPAN)
                    tlpDesignWizardLayout.SetRowSpan(newUserValidation, CONST_ROW_SPAN)

                    newUserValidation.Show()
                    ' Setup page is validated and complete, initialize the settings page.
                    newUserValidation.lblPMBusAddress.Text = "0x" & Hex$(newPMBusAddress).PadLeft(2, "0")
                    newUserValidation.lblI2CAddress.Text = "0x" & Hex$(newI2CAddress).PadLeft(2, "0")
                    newUserValidation.lblFCCM.Text = "Yes"
                    newUserValidation.lblVinSupply.Text = Format(inputVoltage, "0.0")
                    newUserValidation.lblIoutPeak.Text = Format(outputCurrent, "0")
                    ' In a WinForms label "&&" displays as a single ampersand, so case 3 reads
                    ' "OPERATION & Enable Pin".
                    Select Case startupCondition
                        Case 0
                            newUserValidation.lblStartupConditions.Text = "Vin is Valid"
                        Case 1
                            newUserValidation.lblStartupConditions.Text = "OPERATION = On"
                        Case 2
                            newUserValidation.lblStartupConditions.Text = "Enable Pin = On"
                        Case 3
                            newUserValidation.lblStartupConditions.Text = "OPERATION && Enable Pin"
                    End Select
                    Select Case enablePolarity
                        Case 0
                            newUserValidation.lblEnablePinPolarity.Text = "High"
                        Case 1
                            newUserValidation.lblEnablePinPolarity.Text = "Low"
                    End Select
                    newUserValidation.lblTON_DELAY.Text = "0"
                    newUserValidation.lblTON_RISE.Text = "1"
                    newUserValidation.lblTOFF_DELAY.Text = "0"
                    newUserValidation.lblTOFF_FALL.Text = "1"
                    newUserValidation.lblEnablePinBehavior.Text = "Follow Shutdown Time"
                    ' Vout limits are fixed multiples of Vout, and the write step uses the same
                    ' multipliers. For 1.0 V this shows OV fault 1.200, OV warn 1.100, UV warn
                    ' 0.900 and UV fault 0.800.
                    newUserValidation.lblVOUT_OV_FAULT_LIMIT.Text = Format(outputVoltage * 1.2, "0.000")
                    newUserValidation.lblVOUT_OV_FAULT_RESPONSE.Text = "Shutdown"
                    newUserValidation.lblVOUT_OV_WARN_LIMIT.Text = Format(outputVoltage * 1.1, "0.000")
                    newUserValidation.lblVOUT_UV_WARN_LIMIT.Text = Format(outputVoltage * 0.9, "0.000")
                    newUserValidation.lblVOUT_UV_FAULT_LIMIT.Text = Format(outputVoltage * 0.8, "0.000")
                    newUserValidation.lblVOUT_UV_FAULT_RESPONSE.Text = "Shutdown"
                    ' Current limits are 1.2 and 1.1 times the current, formatted as whole
                    ' numbers; 30 A shows 36 and 33.
                    newUserValidation.lblIOUT_OC_FAULT_LIMIT.Text = Format(outputCurrent * 1.2, "0")
                    newUserValidation.lblIOUT_OC_FAULT_RESPONSE.Text = "Shutdown"
                    newUserValidation.lblIOUT_OC_WARN_LIMIT.Text = Format(outputCurrent * 1.1, "0")
                    newUserValidation.lblOT_FAULT_LIMIT.Text = "100"
                    newUserValidation.lblOT_FAULT_RESPONSE.Text = "Shutdown"
                    newUserValidation.lblOT_WARN_LIMIT.Text = "90"
                    ' Vin values scale the same way; 12 V shows OV fault 14.4, VIN_ON 10.8 and
                    ' VIN_OFF 9.6.
                    newUserValidation.lblVIN_OV_FAULT_LIMIT.Text = Format(inputVoltage * 1.2, "0.0")
                    newUserValidation.lblVIN_OV_FAULT_RESPONSE.Text = "Shutdown"
                    newUserValidation.lblVIN_ON.Text = Format(inputVoltage * 0.9, "0.0")
                    newUserValidation.lblVIN_OFF.Text = Format(inputVoltage * 0.8, "0.0")
                    newUserValidation.lblVOUT_COMMAND.Text = Format(outputVoltage, "0.000")
                    ' A denominator of 1 shows as "1"; any other shows as a fraction, so combo
                    ' index 2 displays "1/4".
                    If scaleLoopDenominator = 1 Then
                        newUserValidation.lblVOUT_SCALE_LOOP.Text = scaleLoopDenominator
                    Else
                        newUserValidation.lblVOUT_SCALE_LOOP.Text = "1/" & scaleLoopDenominator
                    End If
                    newUserValidation.lblVOUT_MARGIN_HIGH.Text = Format(outputVoltage * 1.05, "0.000")
                    newUserValidation.lblVOUT_MARGIN_LOW.Text = Format(outputVoltage * 0.95, "0.000")
                    newUserValidation.lblVOUT_TRANSITION_RATE.Text = "1"
                    newUserValidation.lblFREQUENCY_SWITCH.Text = Format(switchingFrequency, "0")

                    ' The button now reads "Close". Pressing it again enters the write branch
                    ' below instead of changing pages.
                    btnNext.Text = "Close"
                    currentPage += 1


                Else
                    newUserSetup.MarkUserErrors()
                End If
            Case CONST_PAGE_USER_VALIDATION
                ' The wait dialog is centred on the form's client area in screen coordinates. A
                ' 1000-pixel-wide client at screen x 0 and a 300-pixel dialog give X = 350.
                PleaseWait.Show()
                Dim r As Rectangle = Me.RectangleToScreen(Me.ClientRectangle)
                Dim X As Integer = r.Left + (r.Width - PleaseWait.Width) \ 2
                Dim Y As Integer = r.Top + (r.Height - PleaseWait.Height) \ 2
                PleaseWait.Location = New Point(X, Y)
                Dim tmpPMBusAddress = CByte(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2)
                pmbReadRegister(Manhattan.PMBUS_ADDRESS.Address)
                ' The cached register value becomes an 8-character binary string. Its first
                ' character is kept and the other seven are replaced by the new address. For
                ' "10010000" and new address 32, this gives "1" & "0100000".
                Dim tmpByte As String = Int2Bin(GetRegisterValue(GlobalVariables.SelectedDeviceIndex, Manhattan.PMBUS_ADDRESS), 8)
                tmpByte = tmpByte.Substring(0, 1) + Int2Bin(newPMBusAddress, 7)
                Dim newRegisterByte As Byte = Bin2Int(tmpByte, False)
                UpdateRegisterValue(Manhattan.PMBUS_ADDRESS, newRegisterByte)
                ' Only after this register write does the code switch tmpPMBusAddress and the
                ' stored loop-0 address to the new value, and every later write in this branch is
                ' sent to that new doubled address.
                pmbWriteRegister(Manhattan.PMBUS_ADDRESS.Address)
                ' Each write below is followed by one progress step on the wait dialog's bar.
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' Write the new address to the device
                tmpPMBusAddress = CByte(newPMBusAddress * 2)
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress = newPMBusAddress

                ' The new I2C address is sent to command 0xD6 at the new PMBus address.
                pmbWriteByte(tmpPMBusAddress, (&HD6), newI2CAddress)
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' Write the new I2C address to the device
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = newI2CAddress

                pmbWriteByte(tmpPMBusAddress, &HD9, 1)
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' Update text for the parent node and all child nodes
                MainForm.trvDeviceMgr.Nodes(0).Nodes(GlobalVariables.SelectedDeviceIndex).Text = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceText & "::i2c x" & Hex(newI2CAddress).ToString.PadLeft(2, "0")
                ' The device node shows the new I2C address, and every loop node is relabelled
                ' with the one new PMBus address, each as two hex digits.
                For iLoop As Integer = 0 To GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).NumberOfLoops - 1
                    MainForm.trvDeviceMgr.Nodes(0).Nodes(GlobalVariables.SelectedDeviceIndex).Nodes(iLoop).Text = _
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(iLoop).LoopText & "::pmb x" & Hex(newPMBusAddress).ToString.PadLeft(2, "0")
                Next

                ' OPERATION -> 00100xy0, x = enable time, y = enable polarity
                Dim tmpValue As Integer
                Dim shiftedValue As String
                Dim hexValue As String
                Dim newOperationValue As Byte = 0
                ' The startup choice selects the base byte 0x00, 0x18, 0x14 or 0x1C. Polarity 0
                ' then ORs in 0x02, so choice 3 gives 0x1E.
                Select Case startupCondition
                    Case 0
                        newOperationValue = 0

                    Case 1
                        newOperationValue = &H18


                    Case 2
                        newOperationValue = &H14

                    Case 3
                        newOperationValue = &H1C
                End Select

                ' Polarity 1 leaves the 0x02 bit clear.
                Select Case enablePolarity
                    Case 0
                        newOperationValue = newOperationValue Or &H2

                    Case 1
                End Select
                ' The finished OPERATION byte is written to command 0x02.
                pmbWriteByte(tmpPMBusAddress, &H2, newOperationValue)
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' TON_DELAY = 0, TON_RISE = 1, TOFF_DELAY = 0, TOFF_FALL = 1
                Dim regValue = Hex2Int(Int2Bin(0, 8))
                pmbWriteWord(tmpPMBusAddress, &H60, 0, CByte(regValue))
                PleaseWait.pgbWriteRegisters.PerformStep()

                pmbWriteWord(tmpPMBusAddress, &H61, 1, CByte(regValue))
                PleaseWait.pgbWriteRegisters.PerformStep()

                pmbWriteWord(tmpPMBusAddress, &H64, 0, CByte(regValue))
                PleaseWait.pgbWriteRegisters.PerformStep()

                pmbWriteWord(tmpPMBusAddress, &H65, 1, CByte(regValue))
                PleaseWait.pgbWriteRegisters.PerformStep()
                ' Command 0x41 receives 0x80, the same value used for each fault response written
                ' below.
                pmbWriteByte(tmpPMBusAddress, &H41, &H80)
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VOUT_OV_FAULT_LIMIT -> Exponent = vout_exponent, Mantissa = 1.20 * Vout
                Dim vout_exponent As Integer = CONST_MANHATTAN_VOUT_EXPONENT
                ' The 16-bit string is split as hex, and the low byte is passed before the high
                ' byte. For 1.2 V, 1.44 × 256 = 368.64 floors to 368, which is hex "0170", sent as
                ' low 0x70 and high 0x01.
                tmpValue = Math.Floor(((outputVoltage * 1.2) / (2 ^ vout_exponent)))
                shiftedValue = Int2Bin(tmpValue, 16)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H40, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VOUT_OV_WARN_LIMIT -> Exponent = vout_exponent, Mantissa = 1.1 * Vout
                tmpValue = Math.Floor(((outputVoltage * 1.1) / (2 ^ vout_exponent)))
                shiftedValue = Int2Bin(tmpValue, 16)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H42, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VOUT_MARGIN_HIGH -> Exponent = vout_exponent, Mantissa = 1.05 * Vout
                tmpValue = Math.Floor(((outputVoltage * 1.05) / (2 ^ vout_exponent)))
                shiftedValue = Int2Bin(tmpValue, 16)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H25, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VOUT_COMMAND -> Exponent = vout_exponent, Mantissa = Vout
                tmpValue = Math.Floor((outputVoltage / (2 ^ vout_exponent)))
                shiftedValue = Int2Bin(tmpValue, 16)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H21, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                Dim designVscale As Byte = 0
                ' Denominators 1, 2, 4 and 8 map to 8, 4, 2 and 1. Any other value, including the
                ' empty case 3 that 2^index never yields, leaves 0.
                Select Case scaleLoopDenominator
                    Case 1
                        designVscale = 8
                    Case 2
                        designVscale = 4
                    Case 4
                        designVscale = 2
                    Case 8
                        designVscale = 1
                    Case 3
                End Select
                ' The scale byte goes out as the low byte with 0xE8 as the high byte, so a
                ' denominator of 4 writes 0xE802.
                pmbWriteWord(tmpPMBusAddress, &H29, designVscale, &HE8)
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VOUT_MARGIN_LOW -> Exponent = vout_exponent, Mantissa = 0.95 * Vout
                tmpValue = Math.Floor(((outputVoltage * 0.95) / (2 ^ vout_exponent)))
                shiftedValue = Int2Bin(tmpValue, 16)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H26, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VOUT_UV_FAULT_RESPONSE -> Immediate shutdown
                pmbWriteByte(tmpPMBusAddress, &H45, &H80)

                ' VOUT_UV_WARN_LIMIT -> Exponent = vout_exponent, Mantissa 0.90 * Vout
                tmpValue = Math.Floor(((outputVoltage * 0.9) / (2 ^ vout_exponent)))
                shiftedValue = Int2Bin(tmpValue, 16)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H43, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VOUT_UV_FAULT_LIMIT -> Exponent = vout_exponent, Mantissa 0.80 * Vout
                tmpValue = Math.Floor(((outputVoltage * 0.8) / (2 ^ vout_exponent)))
                shiftedValue = Int2Bin(tmpValue, 16)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H44, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VOUT_TRANSITION_RATE -> 1mV/us, set by default
                pmbWriteWord(tmpPMBusAddress, &H27, 1, 0)
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' FREQUENCY_SWITCH -> bbbbbxxxxxxxxxxx, bbbbb = 2^1, xxxxxxxxxxx = desiredFrequency * 2^-1
                Dim tmpExponent As Integer = 1
                tmpValue = Math.Floor((switchingFrequency / (2 ^ tmpExponent)))
                shiftedValue = Int2Bin(tmpExponent, 5) & Int2Bin(tmpValue, 11)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H33, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' IOUT_OC_FAULT_RESPONSE -> Immediate shutdown, no restart
                pmbWriteByte(tmpPMBusAddress, &H47, &H80)
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' IOUT_OC_FAULT_LIMIT
                tmpExponent = -1
                tmpValue = Math.Floor(((outputCurrent * 1.20) / (2 ^ tmpExponent)))
                shiftedValue = Int2Bin(tmpExponent, 5) & Int2Bin(tmpValue, 11)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H46, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' IOUT_OC_WARN_LIMIT
                tmpValue = Math.Floor(((outputCurrent * 1.10) / (2 ^ tmpExponent)))
                shiftedValue = Int2Bin(tmpExponent, 5) & Int2Bin(tmpValue, 11)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H4A, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' OT_FAULT_RESPONSE -> Immediate shutdown, no restart
                pmbWriteByte(tmpPMBusAddress, &H50, &H80)
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' OT_FAULT_LIMIT -> 100C
                tmpExponent = 0
                tmpValue = 100
                shiftedValue = Int2Bin(tmpExponent, 5) & Int2Bin(tmpValue, 11)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H4F, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' OT_WARN_LIMIT -> 90C
                tmpValue = 90
                shiftedValue = Int2Bin(tmpExponent, 5) & Int2Bin(tmpValue, 11)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H51, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VIN_OV_FAULT_RESPONSE -> Immediate shutdown, no restart
                pmbWriteByte(tmpPMBusAddress, &H56, &H80)
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VIN_OV_FAULT_LIMIT
                tmpExponent = -2
                tmpValue = Math.Floor(((inputVoltage * 1.2) / (2 ^ tmpExponent)))
                shiftedValue = Int2Bin(tmpExponent, 5) & Int2Bin(tmpValue, 11)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H55, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VIN_ON
                tmpExponent = -1
                ' With exponent -1, 12 V gives 21 for VIN_ON (from 21.6) and 19 for VIN_OFF (from
                ' 19.2).
                tmpValue = Math.Floor(((inputVoltage * 0.9) / (2 ^ tmpExponent)))
                shiftedValue = Int2Bin(tmpExponent, 5) & Int2Bin(tmpValue, 11)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H35, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' VIN_OFF
                tmpValue = Math.Floor(((inputVoltage * 0.8) / (2 ^ tmpExponent)))
                shiftedValue = Int2Bin(tmpExponent, 5) & Int2Bin(tmpValue, 11)
                hexValue = Bin2Hex(shiftedValue)
                pmbWriteWord(tmpPMBusAddress, &H36, _
                             Hex2Int(hexValue.Substring(2, 2)), Hex2Int(hexValue.Substring(0, 2)))
                PleaseWait.pgbWriteRegisters.PerformStep()

                ' The wizard closes after the last write whatever the individual writes did.
                PleaseWait.Close()
                Me.Close()

        End Select

    End Sub

    ''' <summary>
    ''' Previous reverses the page swap used by Next. The captured fields are not cleared; they are
    ''' overwritten on the next successful Next.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Select Case currentPage
            ' Nothing happens here, because Previous is disabled on the first page.
            Case CONST_PAGE_USER_INPUTS
                ' Disabled button

            Case CONST_PAGE_USER_SETUP
                newUserSetup.Hide() : tlpDesignWizardLayout.Controls.Remove(newUserSetup)
                newUserInputs.Show()
                tlpDesignWizardLayout.Controls.Add(newUserInputs, CONST_START_COLUMN, CONST_START_ROW)
                tlpDesignWizardLayout.SetColumnSpan(newUserInputs, CONST_COLUMN_SPAN)
                tlpDesignWizardLayout.SetRowSpan(newUserInputs, CONST_ROW_SPAN)
                currentPage -= 1
                btnPrevious.Enabled = False

            Case CONST_PAGE_USER_VALIDATION
                newUserValidation.Hide() : tlpDesignWizardLayout.Controls.Remove(newUserValidation)
                newUserSetup.Show()
                tlpDesignWizardLayout.Controls.Add(newUserSetup, CONST_START_COLUMN, CONST_START_ROW)
                tlpDesignWizardLayout.SetColumnSpan(newUserSetup, CONST_COLUMN_SPAN)
                tlpDesignWizardLayout.SetRowSpan(newUserSetup, CONST_ROW_SPAN)

                currentPage -= 1
                ' Restoring "Next" means the following press on this page changes pages again
                ' instead of writing registers.
                btnNext.Text = "Next"

        End Select


    End Sub

End Class
