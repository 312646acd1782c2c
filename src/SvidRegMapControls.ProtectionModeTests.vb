Imports System.Threading

#Region "Namespace: ElviNex"
#Region "Class: SvidRegMapControls"
Partial Public Class SvidRegMapControls
    Inherits Form

    Private Sub setProtection()
        Dim writePMbits As String
        Dim readPMbits As String
        Dim writePSbits As String
        Dim readPSbits As String
        ' Write Protection Mode bits
        Select Case deviceFamily
            Case "Comanche", "Baxter"
                ' Each field is the combo index in binary, exactly the field width. For example,
                ' index 2 with a width of 3 gives "010".
                writePMbits = Int2Bin(cboWriteProtectionMode.SelectedIndex, writeProtMode.Length)
                ' Read Protection Mode bits
                readPMbits = Int2Bin(cboReadProtectionMode.SelectedIndex, readProtMode.Length)
                ' Write Protection Section bits
                writePSbits = Int2Bin(cboWriteProtectionSection.SelectedIndex, writeProtSection.Length)
                ' Read Protection Section bits
                readPSbits = Int2Bin(cboReadProtectionSection.SelectedIndex, readProtSection.Length)
            Case "Acadia"
                ' A two-character binary index keeps only its second character, so this field is
                ' always one bit wide for Acadia. For example, "11" gives "1" and "10" gives "0",
                ' so indices 1 and 3 set the same bit, as do 0 and 2.
                If Int2Bin(cboWriteProtectionMode.SelectedIndex).Length = 2 Then
                    ' Write Protection Mode bits
                    writePMbits = Int2Bin(cboWriteProtectionMode.SelectedIndex).PadLeft(writeProtMode.Length, "0")(1)
                Else
                    ' Otherwise the index keeps its low bits, as many as the field width.
                    writePMbits = Int2Bin(cboWriteProtectionMode.SelectedIndex, writeProtMode.Length)
                End If
                ' Same reduction as the write mode above: a two-character index keeps only its
                ' second character.
                If Int2Bin(cboReadProtectionMode.SelectedIndex).Length = 2 Then
                    readPMbits = Int2Bin(cboReadProtectionMode.SelectedIndex).PadLeft(readProtMode.Length, "0")(1)
                Else
                    readPMbits = Int2Bin(cboReadProtectionMode.SelectedIndex, readProtMode.Length)
                End If

                ' Acadia section fields are padded exactly as for the other families.
                writePSbits = Int2Bin(cboWriteProtectionSection.SelectedIndex, writeProtSection.Length)
                ' Read Protection Section bits
                readPSbits = Int2Bin(cboReadProtectionSection.SelectedIndex, readProtSection.Length)
        End Select

        Dim bitVal As String = ""
        Dim bitSize As Integer = 8
        ' Content of register
        bitVal = Int2Bin(Hex2Int(performRead(deviceAddress, ProtectionSettingReg)), bitSize)
        ' newBitVal is built left to right, so character i always matches loop index i. Every bit
        ' outside the four fields is written as 0 rather than copied from the current register
        ' contents.
        Dim newBitVal As String = ""
        For i As Integer = 0 To bitSize - 1
            ' A field is only inserted when i lands exactly on its Offset. Adding Length - 1 here,
            ' plus the loop's own step, resumes just past the field. For example, Offset 2 and
            ' Length 2 fill characters 2 and 3, and the loop continues at 4. Fields must not
            ' overlap and must end by position 7, or the string grows beyond 8 characters.
            If i = writeProtSection.Offset Then
                ' protType 0 writes both read and write fields, 1 writes only the write fields and
                ' 2 only the read fields.
                If protType = 0 Or protType = 1 Then
                    newBitVal += writePSbits
                    i += writeProtSection.Length - 1
                Else
                    ' An excluded field gets a single "0" here without skipping ahead. Its
                    ' remaining positions fall through to the final Else and are also 0, so the
                    ' string stays 8 characters long.
                    newBitVal += "0"
                End If
            ElseIf i = readProtSection.Offset Then
                ' Read fields are written for protType 0 and 2.
                If protType = 0 Or protType = 2 Then
                    newBitVal += readPSbits
                    i += readProtSection.Length - 1
                Else
                    newBitVal += "0"
                End If
            ElseIf i = writeProtMode.Offset Then
                If protType = 0 Or protType = 1 Then
                    newBitVal += writePMbits
                    i += writeProtMode.Length - 1
                Else
                    newBitVal += "0"
                End If
            ElseIf i = readProtMode.Offset Then
                If protType = 0 Or protType = 2 Then
                    newBitVal += readPMbits
                    i += readProtMode.Length - 1
                Else
                    newBitVal += "0"
                End If
            Else
                ' Bits that belong to no field are cleared.
                newBitVal += "0"
            End If
        Next
        ' The chip is written first, then the cached register map is set to the same value so the
        ' displayed map matches what was sent.
        performWrite(deviceAddress, ProtectionSettingReg, Bin2Int(newBitVal))
        Device(SelectedDeviceIndex).Buffer(ProtectionSettingReg) = Hex(Bin2Int(newBitVal)).PadLeft(2, "0")
    End Sub

    ''' <summary>
    ''' Makes the user password wrong while staying in range. A zero value is raised by one and
    ''' anything else is lowered by one. For example, MSB 0 becomes 1 and MSB 90 becomes 89, so the
    ''' written value never goes below 0 and never equals the right one.
    ''' </summary>
    Private Sub wrongUserPassword()
        ' With testPwLSB False, the right password is written first so the LSB register holds its
        ' correct value and only the MSB is wrong.
        If Not testPwLSB Then i2cGoodUserPassword()
        If userPwMSB <> 0 Then
            performI2CWrite(deviceAddress, userPwMSBRegister, userPwMSB - 1)
            Device(SelectedDeviceIndex).Buffer(userPwMSBRegister) = Hex(userPwMSB - 1)
        Else
            performI2CWrite(deviceAddress, userPwMSBRegister, userPwMSB + 1)
            Device(SelectedDeviceIndex).Buffer(userPwMSBRegister) = Hex(userPwMSB + 1)
        End If
        ' With testPwLSB True, the LSB is also made wrong, using the same zero rule as the MSB.
        If testPwLSB Then
            If userPwLSB <> 0 Then
                performWrite(deviceAddress, userPwLSBRegister, userPwLSB - 1)
                Device(SelectedDeviceIndex).Buffer(userPwLSBRegister) = Hex(userPwLSB - 1)
            Else
                performWrite(deviceAddress, userPwLSBRegister, userPwLSB + 1)
                Device(SelectedDeviceIndex).Buffer(userPwLSBRegister) = Hex(userPwLSB + 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the right user password, MSB first, and mirrors both halves into the cached register
    ''' map as hex strings.
    ''' </summary>
    Private Sub goodUserPassword()
        Dim LSBreg As Integer = userPwLSBRegister
        Dim MSBreg As Integer = userPwMSBRegister
        performI2CWrite(deviceAddress, MSBreg, Hex(userPwMSB))
        Device(SelectedDeviceIndex).Buffer(MSBreg) = Hex(userPwMSB)
        performI2CWrite(deviceAddress, LSBreg, Hex(userPwLSB))
        Device(SelectedDeviceIndex).Buffer(LSBreg) = Hex(userPwLSB)
    End Sub

    ''' <summary>
    ''' Writes the right user password LSB first and then reads both registers. Unlike
    ''' goodUserPassword, it does not change the cached register map.
    ''' </summary>
    Private Sub i2cGoodUserPassword()
        performI2CWrite(deviceAddress, userPwLSBRegister, userPwLSB)
        performI2CWrite(deviceAddress, userPwMSBRegister, userPwMSB)
        performRead(deviceAddress, userPwLSBRegister)
        performRead(deviceAddress, userPwMSBRegister)
    End Sub

    ''' <summary>
    ''' Sets the high protect-pin level through an SVID frame sent by the FPGA. Callers set
    ''' ProtectionPinLow to False after this returns.
    ''' </summary>
    Private Sub PinHigh()
        Dim numErrors As Integer
        Dim ChipAddress As String = "0000"
        Dim svidClockDivider As String = "00111"
        Dim svidSetupTime As String = "00010000"
        Dim svidHold As String = "0" '60 ns   "0" = 0.5 us.
        ' to comply with SVID specification section 12.
        'SETUP_TIME must be at least 62.5 ns
        'HOLD_TIME         "           "     , "
        'CLOCK_DIVIDER must be 7 or less    , "
        FpgaTxFrame(0, 2) = Bin2Int("010" & ChipAddress & svidClockDivider.Substring(0, 1))
        ' The three header bytes are packed as 3+4+1, 4+4 and 4+1+3 characters, so ChipAddress
        ' must stay 4 characters, svidClockDivider 5, svidSetupTime 8 and svidHold 1. With the
        ' strings above, byte 2 is "01000000" (64), this byte is "01110001" (113) and the next is
        ' "00000011" (3).
        FpgaTxFrame(0, 1) = Bin2Int(svidClockDivider.Substring(1, 4) & svidSetupTime.Substring(0, 4))
        FpgaTxFrame(0, 0) = Bin2Int(svidSetupTime.Substring(4, 4) & svidHold & "011")
        FpgaTxFrame(0, 3) = 4   'Data Length
        FpgaTxFrame(0, 4) = 0 'Command
        FpgaTxFrame(0, 5) = 0
        FpgaTxFrame(0, 8) = 1
        FpgaTxFrame(0, 7) = 0
        FpgaTxFrame(0, 6) = 156       'VID value
        ' The frame is sent before the FPGA registers are changed. Each change is followed by a
        ' wait before the next step.
        numErrors = WriteFpgaFrame(1)
        Thread.Sleep(5) 'Allow SVID Changes to take affect.
        numErrors = numErrors + WriteFpgaReg(14, 0) 'Disable SVID
        Thread.Sleep(5) 'Allow SVID Changes to take affect.
        WriteFpgaReg(15, 0) 'Put SVID back to SVID mode
        numErrors = numErrors + WriteFpgaReg(10, 1)
        Thread.Sleep(5) 'Allow SVID Changes to take affect.
        numErrors = numErrors + ReadFpgaRxData()
    End Sub

    ''' <summary>
    ''' Sets the low protect-pin level through a request to the main USB device. Callers set
    ''' ProtectionPinLow to True after this returns; this method does not change that flag.
    ''' </summary>
    Private Sub PinLow()
        'Send Data back to Main USB Device.
        'Write AlreVan command
        UsbIOBuffer(0) = 2 'AlreVan command
        UsbIOBuffer(1) = 0 'Byte 1
        UsbIOBuffer(2) = 21 'SPI Address
        UsbIOBuffer(3) = 0 'No bits to shift in.
        'Send Request to Main USB Device
        Call UsbTxRequest(4, 0, 5)
    End Sub

    ''' <summary>
    ''' Chooses the test set from the device family and protMode. Any other family, or a protMode
    ''' not listed for it, returns an empty string, which reads the same as a run with no failures.
    ''' </summary>
    Private Function selectMode(ByVal protRegs As List(Of Integer)) As String
        Dim result As String = ""
        Select Case deviceFamily
            Case "Comanche", "Baxter"
                ' For Comanche and Baxter, protMode 0 is password only, 1 is pin only, 2 is pin
                ' and password, and 3 is lock forever.
                Select Case protMode
                    Case 0
                        result = pwOnlyTest(protRegs)
                    Case 1
                        result = pinOnlyTest(protRegs)
                    Case 2
                        result = pinAndPwTest(protRegs)
                    Case 3
                        result = lockForeverTest(protRegs)
                End Select
            Case "Acadia"
                '                               Write Protection Mode Bit, Write Protection Section Bit, Write Protected Register
                ' Mode 1 (Always Protected)       1                       0                             Yes
                ' Mode 0 (Evaluate Protection)    0                       1                             Depends on User/Pin status
                ' All other Bit combinations      1                       1                             No
                Select Case protMode
                    ' Acadia has no address protect pin, so its password test sets no pin level.
                    Case 0
                        result = pwOnlyTestNoAddrProtPin(protRegs)
                    ' Acadia protMode 3 expects every listed register to stay protected whatever
                    ' passwords are written.
                    Case 3
                        result = alwaysProtTest(protRegs)
                End Select
        End Select
        Return result
    End Function

    ''' <summary>
    ''' Runs the Acadia password tests. Each step writes all three passwords and then checks the
    ''' user, trim and configuration register groups. A group whose password was right is expected
    ''' unprotected, and a group whose password was wrong is expected protected. protType 2 checks
    ''' reads, protType 1 checks writes, and any other protType returns an empty string.
    ''' </summary>
    Private Function pwOnlyTestNoAddrProtPin(ByVal protRegs As List(Of Integer)) As String
        Dim result As String = ""
        Dim curResult As String = ""

        If protType = 2 Then
            '            CheckSel    ReadProt    AuthPw      UserPw      TrimPw      ConfigPw    'Policy Here
            ' Words below mean           0          X           X           X           X        NEVER Read Protected
            ' Words below mean           1          0           X           X           X           Read Protected
            ' Words below mean           1          1           X           X           X           Read UnProtected
            ' Words below mean           X          X           V                                   UnLocked Read/Write
            ' Words below mean           X          X           f           0           0           UnLocked Read/Write
            ' Words below mean           X          X           f           0           1           Locked TrimPw, ConfigPw, UserPw
            ' Words below mean           X          X           f           1           0           Locked TrimPw, ConfigPw
            ' Words below mean           X          X           f           1           1           Locked TrimPw, ConfigPw, UserPw

            '*****************************************************************************************************************************************
            '   1.  First:   Set good user password.  Prot Type = 0 Writes should be allowed on all registers, no matter what.
            '       Read Protection should be off on ones that can be read, on on ones that can not be read independent of type of read prot mode.
            '       Second:   Check if mode = 0, and write protection off for all registers (because can't write unlock register).
            '*****************************************************************************************************************************************
            goodUserPassword()
            ' The trim and configuration passwords are set right on purpose so that only the user
            ' password varies in this step.
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            correctCnfgPassword()
            curResult = checkReadProtOff(userPwProtectedRegisters)
            curResult = curResult + checkReadProtOff(ProtectionRegistersTrimPw)
            curResult = curResult + checkReadProtOff(cnfgRegisters)
            ' A step's header is added only when at least one check failed, so a passing step adds
            ' nothing to the report.
            If curResult <> "" Then
                curResult = "  Correct User Password, Correct Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   2.  First:   Set good user password, correct trim password, but incorrect config password  (for register trimming later, only user password is needed).
            '       Second:   Check Protection type and mode.  Check Register Levels.
            '*****************************************************************************************************************************************
            goodUserPassword()
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            incorrectCnfgPassword()
            curResult = checkReadProtOff(userPwProtectedRegisters)
            curResult = curResult + checkReadProtOff(ProtectionRegistersTrimPw)
            ' Only the configuration group is expected read protected here, because only its
            ' password is wrong.
            curResult = curResult + checkReadProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Correct Trim Password, Incorrect Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   3.  First:   Set good user password, incorrect trim password, and correct config password  (for register trimming later, only user password is needed).
            '       Second:   Check Protection type and mode.  Check Register Levels.
            '*****************************************************************************************************************************************
            goodUserPassword()
            incorrectTrimPassword()
            correctCnfgPassword()
            curResult = checkReadProtOff(userPwProtectedRegisters)
            ' Only the trim group is expected read protected here, because only its password is
            ' wrong.
            curResult = curResult + checkReadProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + checkReadProtOff(cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Incorrect Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   4.  First:   Set Wrong user password.  Trim and Config password don't matter, Select Mode (and Type) will test for all policy combinations.
            '*****************************************************************************************************************************************
            wrongUserPassword()
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            correctCnfgPassword()
            ' Only the user group is expected read protected here.
            curResult = checkReadProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + checkReadProtOff(ProtectionRegistersTrimPw)
            curResult = curResult + checkReadProtOff(cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Incorrect User Password, Correct Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   5.  First:   Set Wrong user password, wrong trim password, and wrong config password.
            '       Second:   Check Protection type and mode.  Check Register Levels.
            '*****************************************************************************************************************************************
            wrongUserPassword()
            incorrectTrimPassword()
            incorrectCnfgPassword()
            ' This is the last read step. Its result is appended after the If block, together with
            ' the final write step.
            curResult = checkReadProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + checkReadProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + checkReadProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Incorrect User Password, Incorrect Trim Password, Incorrect Configuration Password:" & vbNewLine & curResult
            End If
        ElseIf protType = 1 Then
            '            CheckSel    WriteProt   AuthPw      UserPw      TrimPw      ConfigPw    'Policy Here
            ' Words below mean           0          X           X           X           X        NEVER Write Protected/UnLocked
            ' Words below mean           1          0           X           X           X           Write Protected/Locked
            ' Words below mean           1          1           X           X           X           Write UnProtected/UnLocked
            ' Words below mean           X          X           V
            ' Words below mean           X          X           f      Within UserPwRegisters     Locked
            ' Words below mean           X          X           f      Not within UserPwRegisters UnLocked
            '*****************************************************************************************************************************************
            '   6.  First:   Set good user password.  Prot Type = 1 : CheckSel = 0.  Clear all registers needed for testing, so all can be tested with OR.
            '        Register with Write Protection On:   Either Enabled with User Pw Not Selected, Disabled for Any Selection.
            '       Register with Write Protection Off:  Enabled with User Pw Selected.
            '       Second:   Check if mode Write Prot = 0 for all registers (because can't write unlock register). 
            '   Sets User Unlock Status variable.
            '*****************************************************************************************************************************************
            goodUserPassword()
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            correctCnfgPassword()
            ' These flags are assigned after the three password calls and before the checks, so
            ' they always describe the passwords just written. Keep them in step if a password
            ' call changes.
            userUnlocked = True
            trimUnlocked = True
            cnfgUnlocked = True
            curResult = AcadiaI2cCheckWriteProtOff(userPwProtectedRegisters)  'UserPwRegs are Write Prot Off
            curResult = curResult + AcadiaI2cCheckWriteProtOff(ProtectionRegistersTrimPw)
            curResult = curResult + AcadiaI2cCheckWriteProtOff(cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Correct Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   7.  First:   Set good user and good trim password but incorrect config pw.  Trim will modify register so need that password. 
            '       Sets User, trim, and config lock status variables.
            '*****************************************************************************************************************************************
            goodUserPassword()
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            incorrectCnfgPassword()
            userUnlocked = True
            trimUnlocked = True
            cnfgUnlocked = False
            curResult = AcadiaI2cCheckWriteProtOff(userPwProtectedRegisters)  'UserPwRegs are Write Prot Off
            curResult = curResult + AcadiaI2cCheckWriteProtOff(ProtectionRegistersTrimPw)
            ' Only the configuration group is expected write protected, matching cnfgUnlocked =
            ' False.
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Correct Trim Password, Incorrect Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   8.  First:   Set good user and good config password but wrong trim password.  Config will modify register so need that password. 
            '       Sets User, trim, and config lock status variables.
            '*****************************************************************************************************************************************
            goodUserPassword()
            incorrectTrimPassword()
            correctCnfgPassword()
            userUnlocked = True
            trimUnlocked = False
            cnfgUnlocked = True
            curResult = AcadiaI2cCheckWriteProtOff(userPwProtectedRegisters)  'UserPwRegs are Write Prot Off
            ' Only the trim group is expected write protected, matching trimUnlocked = False.
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, ProtectionRegistersTrimPw)   '  Trim Write protected
            curResult = curResult + AcadiaI2cCheckWriteProtOff(cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Incorrect Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   9.  First:   Set good config and trim password but incorrect user pw.  User pw will protect itself register so need that password. 
            '       Sets User, trim, and config lock status variables.
            '*****************************************************************************************************************************************
            wrongUserPassword()
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            correctCnfgPassword()
            userUnlocked = False
            trimUnlocked = True
            cnfgUnlocked = True
            ' Only the user group is expected write protected, matching userUnlocked = False.
            curResult = AcadiaI2cCheckWriteProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + AcadiaI2cCheckWriteProtOff(ProtectionRegistersTrimPw)
            curResult = curResult + AcadiaI2cCheckWriteProtOff(cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Incorrect User Password, Correct Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   10.  First:   Set Wrong user password, Wrong Trim password, and Wrong Config Pw.  All things tested should be write protected. 
            '       Sets User, trim, and config lock status variables.
            '*****************************************************************************************************************************************
            wrongUserPassword()
            incorrectTrimPassword()
            incorrectCnfgPassword()
            userUnlocked = False
            trimUnlocked = False
            cnfgUnlocked = False
            ' This is the last write step. Its result is appended after the If block.
            curResult = AcadiaI2cCheckWriteProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Incorrect User Password, Incorrect Trim Password, Incorrect Configuration Password:" & vbNewLine & curResult
            End If
        End If
        ' The final step of either branch is not added inside the branch; this line appends it.
        ' Clearing curResult before this point would drop that step's failures.
        result = result + curResult
        curResult = ""
        Return result
    End Function

    ' For Acadia Mode 1 (Always Protected)       1                       0                             Yes
    Private Function alwaysProtTest(ByVal protRegs As List(Of Integer)) As String
        ' Runs the Acadia always-protected tests. Each step writes a different password
        ' combination, yet every group is expected protected, so a right password must not unlock
        ' anything. protType 2 checks reads, protType 1 checks writes, and any other protType
        ' returns an empty string.
        Dim result As String = ""
        Dim curResult As String = ""
        If protType = 2 Then
            '            CheckSel    ReadProt    AuthPw      UserPw      TrimPw      ConfigPw    'Policy Here
            ' Words below mean           0          X           X           X           X        NEVER Read Protected
            ' Words below mean           1          0           X           X           X           Read Protected
            ' Words below mean           1          1           X           X           X           Read UnProtected
            ' Words below mean           X          X           V                                   UnLocked Read/Write
            ' Words below mean           X          X           f           0           0           UnLocked Read/Write
            ' Words below mean           X          X           f           0           1           Locked TrimPw, ConfigPw, UserPw
            ' Words below mean           X          X           f           1           0           Locked TrimPw, ConfigPw
            ' Words below mean           X          X           f           1           1           Locked TrimPw, ConfigPw, UserPw
            '*****************************************************************************************************************************************
            '  77.  First:  Set good user password and good trim password.
            '       Second:  Only check registers to be protected, other register don't matter
            '*****************************************************************************************************************************************
            goodUserPassword()
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            correctCnfgPassword()
            ' Even with all three passwords right, every group must still read as protected.
            curResult = checkReadProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + checkReadProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + checkReadProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Correct Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '  78.  First:   Set good user password and good trim password, but incorrect config password
            '       Second:   Only check registers to be protected, other register don't matter
            '*****************************************************************************************************************************************
            goodUserPassword()
            correctTrimPassword()
            incorrectCnfgPassword()
            curResult = checkReadProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + checkReadProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + checkReadProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Correct Trim Password, Incorrect Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   79.  First:   Set good user and config password but incorrect trim password.
            '       Second:   Only check registers to be protected, other register don't matter
            '*****************************************************************************************************************************************
            goodUserPassword()
            incorrectTrimPassword()
            correctCnfgPassword()
            curResult = checkReadProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + checkReadProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + checkReadProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Incorrect Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   80.  First:   Set wrong user password.
            '       Second:   Only check registers to be protected, other register don't matter
            '*****************************************************************************************************************************************
            wrongUserPassword()
            correctTrimPassword()
            correctCnfgPassword()
            curResult = checkReadProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + checkReadProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + checkReadProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Incorrect User Password, Correct Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   81.  First:   Set wrong user, trim and config password.
            '       Second:   Only check registers to be protected, other register don't matter
            '*****************************************************************************************************************************************
            wrongUserPassword()
            incorrectTrimPassword()
            incorrectCnfgPassword()
            ' curResult was cleared after the previous step, so adding to it here starts from
            ' empty, like the other steps.
            curResult = curResult + checkReadProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + checkReadProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + checkReadProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Incorrect User Password, Incorrect Trim Password, Incorrect Configuration Password:" & vbNewLine & curResult
            End If

        ElseIf protType = 1 Then
            '            CheckSel    WriteProt   AuthPw      UserPw      TrimPw      ConfigPw    'Policy Here
            ' Words below mean           0          X           X           X           X        NEVER Write Protected/UnLocked
            ' Words below mean           1          0           X           X           X           Write Protected/Locked
            ' Words below mean           1          1           X           X           X           Write UnProtected/UnLocked
            ' Words below mean           X          X           V
            ' Words below mean           X          X           f      Within UserPwRegisters     Locked
            ' Words below mean           X          X           f      Not within UserPwRegisters UnLocked
            '*****************************************************************************************************************************************
            '  82.  First:   Set good user password.  Prot Type = 1 : CheckSel = 0.  Clear all registers needed for testing, so all can be tested with OR.
            '        Only register within UserPw selection should be write unprotected.  All others should be protected.
            '   Sets User Unlock Status variable.
            '*****************************************************************************************************************************************
            goodUserPassword()
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            correctCnfgPassword()
            userUnlocked = True
            trimUnlocked = True
            cnfgUnlocked = True
            ' Even with all three passwords right, every group must still be write protected.
            curResult = AcadiaI2cCheckWriteProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Correct Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   7.  First:   Set good user and good trim password but incorrect config pw.  Trim will modify register so need that password. 
            '       Everything in UserPw should be write protected.
            '       Sets User, trim, and config lock status variables.
            '       config registers should be write protected.
            '*****************************************************************************************************************************************
            goodUserPassword()
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            incorrectCnfgPassword()
            ' The unlock flags still follow the passwords written, even though the expected result
            ' is protected for every group.
            userUnlocked = True
            trimUnlocked = True      ' these are configuration registers.
            cnfgUnlocked = False
            curResult = AcadiaI2cCheckWriteProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Correct Trim Password, Incorrect Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   8.  First:   Set good user and good config password but incorrect trim pw.  Config will modify register so need that password. 
            '       Everything in UserPw should be write protected.
            '       Sets User, trim, and config lock status variables.
            '*****************************************************************************************************************************************
            goodUserPassword()
            incorrectTrimPassword()
            correctCnfgPassword()
            userUnlocked = True
            trimUnlocked = False
            cnfgUnlocked = True
            curResult = AcadiaI2cCheckWriteProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Correct User Password, Incorrect Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   9.  First:   Set good config and trim password but incorrect user pw.  User pw will protect itself register so need that password. 
            '       Everything in UserPw should be write protected.
            '       Sets User, trim, and config lock status variables.
            '*****************************************************************************************************************************************
            wrongUserPassword()
            correctTrimPassword()    'Correct Trim Register, not testing, only check for situation for good user password.
            correctCnfgPassword()
            userUnlocked = False
            trimUnlocked = True
            cnfgUnlocked = True
            curResult = AcadiaI2cCheckWriteProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Incorrect User Password, Correct Trim Password, Correct Configuration Password:" & vbNewLine & curResult
            End If
            result = result + curResult
            curResult = ""

            '*****************************************************************************************************************************************
            '   10.  First:   Set Wrong user, trim and config password.
            '       Everything in UserPw should be write protected.
            '       Sets User, trim, and config lock status variables.
            '*****************************************************************************************************************************************
            wrongUserPassword()
            incorrectTrimPassword()
            incorrectCnfgPassword()
            userUnlocked = False
            trimUnlocked = False
            cnfgUnlocked = False
            curResult = AcadiaI2cCheckWriteProtOn(protRegs, userPwProtectedRegisters)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, ProtectionRegistersTrimPw)
            curResult = curResult + AcadiaI2cCheckWriteProtOn(protRegs, cnfgRegisters)
            If curResult <> "" Then
                curResult = "  Incorrect User Password, Incorrect Trim Password, Incorrect Configuration Password:" & vbNewLine & curResult
            End If
        End If
        ' Appends the last step of whichever branch ran. Without this line, the final step's
        ' failures would be lost.
        result = result + curResult
        curResult = ""
        Return result
    End Function

    ''' <summary>
    ''' Runs the four password and pin combinations for the password-only mode. Only the password
    ''' decides the expected result: a wrong password expects protection on, and a right password
    ''' expects it off, whatever the pin level.
    ''' </summary>
    Private Function pwOnlyTest(ByVal protRegs As List(Of Integer)) As String
        Dim result As String = ""
        ' x 0 and 1 use the wrong password, 2 and 3 the right one. Even x uses the low pin,
        ' reported as the wrong pin, and odd x the high pin, reported as the right pin.
        For x As Integer = 0 To 3
            Dim tmp As String = ""
            ' First:   Set wrong password based on test.
            Select Case protType
                Case 2  ' Read Protected registers
                    Select Case x
                        Case 0
                            wrongUserPassword()
                            PinLow()
                            ' ProtectionPinLow is set after the pin call and before the check, so
                            ' it always matches the level just driven.
                            ProtectionPinLow = True
                            tmp = checkReadProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 1
                            wrongUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            tmp = checkReadProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Right Pin:" & vbNewLine & tmp
                            End If
                        Case 2
                            goodUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            ' With the right password, read protection is expected off for both
                            ' pin levels.
                            tmp = checkReadProtOff()
                            If tmp <> "" Then
                                tmp = "  Right Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 3
                            goodUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            tmp = checkReadProtOff()
                            If tmp <> "" Then
                                tmp = "  Right Password and Right Pin:" & vbNewLine & tmp
                            End If
                    End Select
                Case 1  ' Write Protected and Unlocked.
                    Select Case x
                        Case 0
                            wrongUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            tmp = i2cCheckWriteProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 1
                            wrongUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            tmp = i2cCheckWriteProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Right Pin:" & vbNewLine & tmp
                            End If
                        Case 2
                            goodUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            ' With the right password, write protection is expected off even with
                            ' the low pin.
                            tmp = i2cCheckWriteProtOff(protRegs)
                            If tmp <> "" Then
                                tmp = "  Right Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 3
                            goodUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            tmp = i2cCheckWriteProtOff(protRegs)
                            If tmp <> "" Then
                                tmp = "  Right Password and Right Pin:" & vbNewLine & tmp
                            End If
                    End Select
                ' Any protType other than 1 or 2 is checked through the SVID write checks.
                Case Else  ' No Protection.
                    Select Case x
                        Case 0
                            wrongUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            tmp = svidCheckWriteProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 1
                            wrongUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            tmp = svidCheckWriteProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Right Pin:" & vbNewLine & tmp
                            End If
                        Case 2
                            goodUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            tmp = svidCheckWriteProtOff(protRegs)
                            If tmp <> "" Then
                                tmp = "  Right Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 3
                            goodUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            tmp = svidCheckWriteProtOff(protRegs)
                            If tmp <> "" Then
                                tmp = "  Right Password and Right Pin:" & vbNewLine & tmp
                            End If
                    End Select
            End Select
            ' Second: Verify protection is correct.
            result = result + tmp
            tmp = ""
        Next
        Return result
    End Function


    ''' <summary>
    ''' Runs the same four combinations for the pin-only mode. Here only the pin decides: the low
    ''' pin expects protection on and the high pin expects it off, whatever the password.
    ''' </summary>
    Private Function pinOnlyTest(ByVal protRegs As List(Of Integer)) As String
        Dim result As String = ""
        For x As Integer = 0 To 3
            Dim tmp As String = ""
            ' First:   Set wrong password based on test.
            Select Case protType
                Case 2  ' Read Protected registers
                    Select Case x
                        Case 0
                            wrongUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            tmp = checkReadProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 1
                            wrongUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            ' With the high pin, read protection is expected off even with the
                            ' wrong password.
                            tmp = checkReadProtOff()
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Right Pin:" & vbNewLine & tmp
                            End If
                        Case 2
                            goodUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            ' With the low pin, read protection is expected on even with the right
                            ' password.
                            tmp = checkReadProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Right Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 3
                            goodUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            tmp = checkReadProtOff()
                            If tmp <> "" Then
                                tmp = "  Right Password and Right Pin:" & vbNewLine & tmp
                            End If
                    End Select
                Case 1  ' Write Protected and Unlocked.
                    Select Case x
                        Case 0
                            wrongUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            tmp = i2cCheckWriteProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 1
                            wrongUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            ' With the high pin, write protection is expected off even with the
                            ' wrong password.
                            tmp = i2cCheckWriteProtOff(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Right Pin:" & vbNewLine & tmp
                            End If
                        Case 2
                            goodUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            ' With the low pin, write protection is expected on even with the
                            ' right password.
                            tmp = i2cCheckWriteProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Right Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 3
                            goodUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            tmp = i2cCheckWriteProtOff(protRegs)
                            If tmp <> "" Then
                                tmp = "  Right Password and Right Pin:" & vbNewLine & tmp
                            End If
                    End Select
                Case Else  ' No Protection.
                    Select Case x
                        Case 0
                            wrongUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            tmp = svidCheckWriteProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 1
                            wrongUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            ' With the high pin, the SVID write check expects protection off even
                            ' with the wrong password.
                            tmp = svidCheckWriteProtOff(protRegs)
                            If tmp <> "" Then
                                tmp = "  Wrong Password and Right Pin:" & vbNewLine & tmp
                            End If
                        Case 2
                            goodUserPassword()
                            PinLow()
                            ProtectionPinLow = True
                            tmp = svidCheckWriteProtOn(protRegs)
                            If tmp <> "" Then
                                tmp = "  Right Password and Wrong Pin:" & vbNewLine & tmp
                            End If
                        Case 3
                            goodUserPassword()
                            PinHigh()
                            ProtectionPinLow = False
                            tmp = svidCheckWriteProtOff(protRegs)
                            If tmp <> "" Then
                                tmp = "  Right Password and Right Pin:" & vbNewLine & tmp
                            End If
                    End Select
            End Select
            ' Second: Verify protection is correct.
            result = result + tmp
            tmp = ""
        Next
        Return result
    End Function
End Class
#End Region
#End Region
