Imports System.Threading

Imports GlobalUsbHidDriver.CGlobalUsbHidDriver


Imports ElviNex.GlobalFunctions

Imports ElviNex.GlobalVariables


Partial Public Class SvidRegMapControls
    Inherits Form


    'find out which type of protection needs to be tested
    'function to check that the entire register map is protected as needed (options include write on to all registers and read off/on to all registers)
    'used for pin and pw test
    Private Function pinAndPwTest(ByVal protRegs As List(Of Integer)) As String
        'checks if both lines are telemetry false, then checks that all other read only and writeable register are protected

        Dim finalFailure As String = ""
        ' This walks the four password and pin combinations in a fixed order, where the right pin
        ' is PinHigh. Only case 3, with the right password and pin high, expects protection
        ' lifted. Every other case must find it still in force.
        For i As Integer = 0 To 3
            Dim failure As String = ""
            ' protType 2 runs the read-protection checks and protType 1 runs the I2C write checks.
            ' Any other value runs the SVID write checks.
            If protType = 2 Then
                Select Case i
                    Case 0
                        wrongUserPassword()
                        PinLow()
                        ' ProtectionPinLow mirrors the pin just driven. Keep it in step with the
                        ' PinLow or PinHigh call above it.
                        ProtectionPinLow = True
                        failure = checkReadProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Wrong Pin:" & vbNewLine & failure
                    Case 1
                        wrongUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = checkReadProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Right Pin:" & vbNewLine & failure
                    Case 2
                        goodUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = checkReadProtOn(protRegs)
                        If failure <> "" Then failure = "  Right Password and Wrong Pin:" & vbNewLine & failure
                    Case 3
                        goodUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        ' With the right password and the right pin nothing is exempt, so protRegs
                        ' is not passed. Every populated register must read back normally.
                        failure = checkReadProtOff()
                        If failure <> "" Then failure = "  Right Password and Right Pin:" & vbNewLine & failure
                End Select
            ElseIf protType = 1 Then
                Select Case i
                    Case 0
                        wrongUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = i2cCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Wrong Pin:" & vbNewLine & failure
                    Case 1
                        wrongUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = i2cCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Right Pin:" & vbNewLine & failure
                    Case 2
                        goodUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = i2cCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Right Password and Wrong Pin:" & vbNewLine & failure
                    Case 3
                        goodUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = i2cCheckWriteProtOff(protRegs)
                        If failure <> "" Then failure = "  Right Password and Right Pin:" & vbNewLine & failure
                End Select

            Else
                Select Case i
                    Case 0
                        wrongUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = svidCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Wrong Pin:" & vbNewLine & failure
                    Case 1
                        wrongUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = svidCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Right Pin:" & vbNewLine & failure
                    Case 2
                        goodUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = svidCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Right Password and Wrong Pin:" & vbNewLine & failure
                    Case 3
                        goodUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = svidCheckWriteProtOff(protRegs)
                        If failure <> "" Then failure = "  Right Password and Right Pin:" & vbNewLine & failure
                End Select
            End If
            ' A combination adds its header and lines only when it failed, so an empty return
            ' means all four combinations passed.
            finalFailure &= failure
            failure = ""
        Next
        Return finalFailure
    End Function
    'function used for lock forever test
    Private Function lockForeverTest(ByVal protRegs As List(Of Integer)) As String
        'checks if both lines are telemetry false, then checks that all other read only and writeable register are protected
        Dim finalFailure As String = ""
        ' This has the same four combinations as pinAndPwTest, except that case 3 still expects
        ' protection on. Lock forever must hold even with the right password and the right pin.
        For i As Integer = 0 To 3
            Dim failure As String = ""
            If protType = 2 Then
                Select Case i
                    Case 0
                        wrongUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = checkReadProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Wrong Pin:" & vbNewLine & failure
                    Case 1
                        wrongUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = checkReadProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Right Pin:" & vbNewLine & failure
                    Case 2
                        goodUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = checkReadProtOn(protRegs)
                        If failure <> "" Then failure = "  Right Password and Wrong Pin:" & vbNewLine & failure
                    Case 3
                        goodUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = checkReadProtOn(protRegs)
                        If failure <> "" Then failure = "  Right Password and Right Pin:" & vbNewLine & failure
                End Select
            ElseIf protType = 1 Then
                Select Case i
                    Case 0
                        wrongUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = i2cCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Wrong Pin:" & vbNewLine & failure
                    Case 1
                        wrongUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = i2cCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Right Pin:" & vbNewLine & failure
                    Case 2
                        goodUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = i2cCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Right Password and Wrong Pin:" & vbNewLine & failure
                    Case 3
                        goodUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = i2cCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Right Password and Right Pin:" & vbNewLine & failure
                End Select

            Else
                Select Case i
                    Case 0
                        wrongUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = svidCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Wrong Pin:" & vbNewLine & failure
                    Case 1
                        wrongUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = svidCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Wrong Password and Right Pin:" & vbNewLine & failure
                    Case 2
                        goodUserPassword()
                        PinLow()
                        ProtectionPinLow = True
                        failure = svidCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Right Password and Wrong Pin:" & vbNewLine & failure
                    Case 3
                        goodUserPassword()
                        PinHigh()
                        ProtectionPinLow = False
                        failure = svidCheckWriteProtOn(protRegs)
                        If failure <> "" Then failure = "  Right Password and Right Pin:" & vbNewLine & failure
                End Select
            End If
            finalFailure &= failure
            failure = ""
        Next
        Return finalFailure
    End Function

    'the function checks that for a test that requires Read Protection off the other registers are read protected
    Private Function checkReadProtOn(ByVal ProtRegs As List(Of Integer)) As String
        Dim output As String = ""
        performReadAll()
        ' The range is inclusive, so an EndRegister of 0x7F scans 128 registers. initialRegMap
        ' must hold at least EndRegister + 1 entries indexed by address, or Item(i) throws.
        Dim EndReg As Integer = EndRegister
        'updates the register map and compares what is expected from the file to what it sees
        For i As Integer = 0 To EndReg
            'reads the registe into temp
            Dim temp As String = "&H" & Device(SelectedDeviceIndex).Buffer(i)
            'converts the string read into a number
            Dim TempReadValue As Byte = temp
            ' The Else branches below reset these flags on every miss because a VB local declared
            ' inside a loop body without an initializer keeps the previous register's value. If a
            ' list is empty its flag is never set and stays False.
            Dim isDynamicRegister As Boolean
            Dim isUnpopulatedRegister As Boolean
            Dim isProtRegister As Boolean
            For Each reg In ProtectionRegistersTelemetry
                If i = reg Then
                    isDynamicRegister = True
                    Exit For
                Else
                    isDynamicRegister = False
                End If
            Next

            For Each reg In unpopulatedRegisters
                If i = reg Then
                    isUnpopulatedRegister = True
                    Exit For
                Else
                    isUnpopulatedRegister = False
                End If
            Next

            For Each reg In ProtRegs
                If i = reg Then
                    isProtRegister = True
                    Exit For
                Else
                    isProtRegister = False
                End If
            Next
            ' Unpopulated registers are skipped first, so they never count as failures even when
            ' they also appear in the protected list.
            If isUnpopulatedRegister = True Then
                'nothing to test, continue past this register
            ElseIf isProtRegister = True And TempReadValue = 255 Then 'checks for read only protected registers

            ElseIf isProtRegister = True And TempReadValue <> 255 Then
                ' A protected register must read back 0xFF (255). Any other value means its
                ' contents are visible.
                protectionTestPass = False
                ' protectionTestPass is only ever cleared in these checks. Nothing here sets it
                ' back to True, so it has to be set before a run.
                output &= "    Register 0x" & Hex(i) & " is supposed to be read protected however is not" & vbNewLine
            ElseIf isProtRegister = False Then
                ' For an unprotected register, a value that matches the snapshot passes, and so
                ' does any changed value other than 255. Only a 0xFF readback hints at masking,
                ' and that case goes to the SVID cross-check.
                If TempReadValue = initialRegMap.Item(i) Then
                    Continue For
                ElseIf TempReadValue <> initialRegMap.Item(i) And isDynamicRegister = True And TempReadValue <> 255 Then
                ElseIf TempReadValue <> 255 Then
                    Continue For
                ElseIf TempReadValue = 255 Then
                    'check svid read protection
                    If TempReadValue = CInt(performSVIDRead(i)) Then
                    Else
                        ' A 0xFF readback counts as a failure only when a direct SVID read of the
                        ' same register disagrees. If that read also gives 0xFF, the register
                        ' really holds 0xFF and is not masked.
                        protectionTestPass = False
                        output &= "    Register 0x" & Hex(i) & " is read protected when it should not be" & vbNewLine
                    End If
                Else
                    protectionTestPass = False
                    output &= "    Register 0x" & Hex(i) & " is read protected when it should not be" & vbNewLine
                End If
            End If

        Next
        Return output
    End Function
    'the function checks that for a test that requires Read Protection off the other registers are read protected
    Private Function checkReadProtOn(ByVal ProtRegs As List(Of Integer), ByVal testRegisters As List(Of Integer)) As String
        ' This follows the same rules as the full scan, but only for the addresses in
        ' testRegisters. Each address must be a valid index into both the device buffer and
        ' initialRegMap.
        Dim output As String = ""
        performReadAll()
        'updates the register map and compares what is expected from the file to what it sees
        For Each i As Integer In testRegisters
            'reads the registe into temp
            Dim temp As String = "&H" & Device(SelectedDeviceIndex).Buffer(i)
            'converts the string read into a number
            Dim TempReadValue As Byte = temp
            Dim isDynamicRegister As Boolean
            Dim isUnpopulatedRegister As Boolean
            Dim isProtRegister As Boolean
            For Each reg In ProtectionRegistersTelemetry
                If i = reg Then
                    isDynamicRegister = True
                    Exit For
                Else
                    isDynamicRegister = False
                End If
            Next

            For Each reg In unpopulatedRegisters
                If i = reg Then
                    isUnpopulatedRegister = True
                    Exit For
                Else
                    isUnpopulatedRegister = False
                End If
            Next

            For Each reg In ProtRegs
                If i = reg Then
                    isProtRegister = True
                    Exit For
                Else
                    isProtRegister = False
                End If
            Next
            If isUnpopulatedRegister = True Then
                'nothing to test, continue past this register
            ElseIf isProtRegister = True And TempReadValue = 255 Then 'checks for read only protected registers

            ElseIf isProtRegister = True And TempReadValue <> 255 Then
                protectionTestPass = False
                output &= "    Register 0x" & Hex(i) & " is supposed to be read protected however is not" & vbNewLine
            ElseIf isProtRegister = False Then
                If TempReadValue = initialRegMap.Item(i) Then
                    Continue For
                ElseIf TempReadValue <> initialRegMap.Item(i) And isDynamicRegister = True And TempReadValue <> 255 Then
                ElseIf TempReadValue <> 255 Then
                    Continue For
                ElseIf TempReadValue = 255 Then
                    'check svid read protection
                    If TempReadValue = CInt(performSVIDRead(i)) Then
                    Else
                        ' As in the full scan, a 0xFF readback only fails when the direct SVID
                        ' read returns something else.
                        protectionTestPass = False
                        output &= "    Register 0x" & Hex(i) & " is read protected when it should not be" & vbNewLine
                    End If
                Else
                    protectionTestPass = False
                    output &= "    Register 0x" & Hex(i) & " is read protected when it should not be" & vbNewLine
                End If
            End If

        Next
        Return output
    End Function
    'this function checks that all other registers are off ie not read only and read protected
    Private Function checkReadProtOff() As String
        ' With protection lifted, every populated register from 0 to EndRegister must be readable.
        ' 0xFF is accepted only when the SVID read agrees.
        Dim output As String = ""
        performReadAll()
        'updates the register map and compares what is expected from the file to what it sees
        Dim EndReg As Integer = EndRegister
        For i As Integer = 0 To EndReg
            Dim isDynamicRegister As Boolean
            Dim isUnpopulatedRegister As Boolean

            'determine if the register is also in the prot registers list for telemetry. if it is telemetry check is not valid, skip the value checking. only check the protection state.
            For Each reg In ProtectionRegistersTelemetry
                If i = reg Then
                    isDynamicRegister = True
                    Exit For
                Else
                    isDynamicRegister = False
                End If
            Next

            For Each reg In unpopulatedRegisters
                If i = reg Then
                    isUnpopulatedRegister = True
                    Exit For
                Else
                    isUnpopulatedRegister = False
                End If
            Next

            'reads the registe into temp
            Dim temp As String = "&H" & Device(SelectedDeviceIndex).Buffer(i)
            'converts the string read into a number
            Dim TempReadValue As Byte = temp


            ' An unchanged value passes, and so does any change other than 255. This lets dynamic
            ' registers drift without failing.
            If isUnpopulatedRegister = True Then
                'nothing to test, continue past this register
            ElseIf TempReadValue = initialRegMap.Item(i) Then
                Continue For 'next register
            ElseIf isDynamicRegister = True And TempReadValue <> 255 Then
            ElseIf TempReadValue <> 255 Then
                Continue For 'next register
            ElseIf TempReadValue = 255 Then
                'check svid read protection
                If TempReadValue = CInt(performSVIDRead(i)) Then
                Else
                    protectionTestPass = False
                    output &= "    Register 0x" & Hex(i) & " is read protected when it should not be" & vbNewLine
                End If
            Else
                protectionTestPass = False
                output &= "    Register 0x" & Hex(i) & " is read protected when it should not be" & vbNewLine
            End If
        Next
        Return output
    End Function
    'this function checks that all other registers are off ie not read only and read protected
    Private Function checkReadProtOff(ByVal testRegisters As List(Of Integer)) As String
        ' This applies the same rules as the full scan, limited to the addresses in testRegisters.
        Dim output As String = ""
        performReadAll()
        'updates the register map and compares what is expected from the file to what it sees
        For Each i As Integer In testRegisters
            Dim isDynamicRegister As Boolean
            Dim isUnpopulatedRegister As Boolean

            'determine if the register is also in the prot registers list for telemetry. if it is telemetry check is not valid, skip the value checking. only check the protection state.
            For Each reg In ProtectionRegistersTelemetry
                If i = reg Then
                    isDynamicRegister = True
                    Exit For
                Else
                    isDynamicRegister = False
                End If
            Next

            For Each reg In unpopulatedRegisters
                If i = reg Then
                    isUnpopulatedRegister = True
                    Exit For
                Else
                    isUnpopulatedRegister = False
                End If
            Next

            'reads the registe into temp
            Dim temp As String = "&H" & Device(SelectedDeviceIndex).Buffer(i)
            'converts the string read into a number
            Dim TempReadValue As Byte = temp


            If isUnpopulatedRegister = True Then
                'nothing to test, continue past this register
            ElseIf TempReadValue = initialRegMap.Item(i) Then
                Continue For 'next register
            ElseIf isDynamicRegister = True And TempReadValue <> 255 Then
            ElseIf TempReadValue <> 255 Then
                Continue For 'next register
            ElseIf TempReadValue = 255 Then
                'check svid read protection
                If TempReadValue = CInt(performSVIDRead(i)) Then
                Else
                    protectionTestPass = False
                    output &= "    Register 0x" & Hex(i) & " is read protected when it should not be" & vbNewLine
                End If
            Else
                protectionTestPass = False
                output &= "    Register 0x" & Hex(i) & " is read protected when it should not be" & vbNewLine
            End If
        Next
        Return output
    End Function

    'this function checks the trim test for cases where the trim is locked
    Private Function i2cCheckWriteProtOn(ByVal protRegs As List(Of Integer)) As String
        ' trimOutput collects the &H55 pass and nonTrimOutput collects the &HAA pass. Despite the
        ' names, each one holds both trim and non-trim failures.
        Dim output As String = ""
        Dim trimOutput As String = ""
        Dim nonTrimOutput As String = ""
        performReadAll()
        'updates the register map and compares what is expected from the file to what it sees
        initialRegMap.Clear()
        Dim EndReg As Integer = EndRegister
        For i As Integer = 0 To EndReg
            'reads the registe into temp
            Dim temp As String = "&H" & Device(SelectedDeviceIndex).Buffer(i)
            'converts the string read into a number
            initialRegMap.Add(temp)
        Next
        For i As Integer = 0 To 3
            Select Case i
                'i = 0 - tests that trim is protected when it is locked even with wrong password
                'Write 55 to trim consecutively, expect failure each time and trim, non trim not
                Case 0
                    ' resetPwCount runs before every write pattern. The lock state and trim
                    ' password are set before writing so that the write meets the intended state.
                    resetPwCount()
                    lockRegister(trimLockRegister)
                    incorrectTrimPassword()
                    ' The test writes &H55 and then &HAA. These are 85 (0101 0101) and 170 (1010
                    ' 1010), which are bit complements, so together they drive every bit both
                    ' ways. The checks get the same values as integers.
                    writeTestRegisters("55")
                    performReadAll()
                    trimOutput &= checkTrimProtOn()
                    trimOutput &= checkNonTrimProtectionOn(protRegs, 85)
                    trimOutput &= testUntestedTrimRegistersProtectionOn(85)
                    trimOutput &= testUntestedNonTrimRegistersProtectionOn(protRegs, 85)
                    trimOutput &= testReadWriteTrimPwProtectedRegisterProtectionOn(85)
                    If trimOutput <> "" Then trimOutput = "    Locked Trim and Wrong Trim Password, attempted to write to &H55:" & vbNewLine & trimOutput

                    'AA
                    resetPwCount()
                    ' The &HAA half does not set the lock or the password again. It relies on the
                    ' state left by the &H55 half of the same case, with only the password count
                    ' reset.
                    writeTestRegisters("AA")
                    performReadAll()
                    nonTrimOutput &= checkTrimProtOn()
                    nonTrimOutput &= checkNonTrimProtectionOn(protRegs, 170)
                    nonTrimOutput &= testUntestedTrimRegistersProtectionOn(170)
                    nonTrimOutput &= testUntestedNonTrimRegistersProtectionOn(protRegs, 170)
                    nonTrimOutput &= testReadWriteTrimPwProtectedRegisterProtectionOn(170)
                    If nonTrimOutput <> "" Then nonTrimOutput = "    Locked Trim and Wrong Trim Password, attempted to write to &HAA:" & vbNewLine & nonTrimOutput
                    'i = 1 - tests that trim is protected when it is locked even with right password
                    'Write 55 to trim consecutively, expect failure each time and trim, non trim not
                Case 1
                    '55
                    resetPwCount()
                    lockRegister(trimLockRegister)
                    correctTrimPassword()
                    writeTestRegisters("55")
                    performReadAll()
                    trimOutput &= checkTrimProtOn()
                    trimOutput &= checkNonTrimProtectionOn(protRegs, 85)
                    trimOutput &= testUntestedTrimRegistersProtectionOn(85)
                    trimOutput &= testUntestedNonTrimRegistersProtectionOn(protRegs, 85)
                    ' With the right trim password, these registers are expected to accept writes
                    ' even while trim is locked, so the Off check is used here.
                    trimOutput &= testReadWriteTrimPwProtectedRegisterProtectionOff(protRegs, 85)
                    performReadAll()
                    If trimOutput <> "" Then trimOutput = "     Locked Trim and Right Trim Password, attempted to write to &H55:" & vbNewLine & trimOutput

                    'AA
                    resetPwCount()
                    performReadAll()
                    writeTestRegisters("AA")
                    performReadAll()
                    nonTrimOutput &= checkTrimProtOn()
                    nonTrimOutput &= checkNonTrimProtectionOn(protRegs, 170)
                    nonTrimOutput &= testUntestedTrimRegistersProtectionOn(170)
                    nonTrimOutput &= testUntestedNonTrimRegistersProtectionOn(protRegs, 170)
                    nonTrimOutput &= testReadWriteTrimPwProtectedRegisterProtectionOff(protRegs, 170)
                    If nonTrimOutput <> "" Then nonTrimOutput = "     Locked Trim and Right Trim Password, attempted to write to &HAA:" & vbNewLine & nonTrimOutput

                    'i = 2 - tests that trim is protected when it is unlocked with a wrong password
                    'Write 55 to trim consecutively, expect failure each time and trim, non trim not
                Case 2
                    '55
                    resetPwCount()
                    ' Unlocking alone must not open trim: with the wrong password every register
                    ' group is still checked as protected.
                    unlockRegister(trimLockRegister)
                    incorrectTrimPassword()
                    writeTestRegisters("55")
                    performReadAll()
                    trimOutput &= checkTrimProtOn()
                    trimOutput &= checkNonTrimProtectionOn(protRegs, 85)
                    trimOutput &= testUntestedTrimRegistersProtectionOn(85)
                    trimOutput &= testUntestedNonTrimRegistersProtectionOn(protRegs, 85)
                    trimOutput &= testReadWriteTrimPwProtectedRegisterProtectionOn(85)
                    If trimOutput <> "" Then trimOutput = "    Unlocked Trim and Wrong Trim Password, attempted to write to &H55:" & vbNewLine & trimOutput

                    'AA
                    resetPwCount()
                    writeTestRegisters("AA")
                    performReadAll()
                    nonTrimOutput &= checkTrimProtOn()
                    nonTrimOutput &= checkNonTrimProtectionOn(protRegs, 170)
                    nonTrimOutput &= testUntestedTrimRegistersProtectionOn(170)
                    nonTrimOutput &= testUntestedNonTrimRegistersProtectionOn(protRegs, 170)
                    nonTrimOutput &= testReadWriteTrimPwProtectedRegisterProtectionOn(170)
                    If nonTrimOutput <> "" Then nonTrimOutput = "    Unlocked Trim and Wrong Trim Password, attempted to write to &HAA:" & vbNewLine & nonTrimOutput
                    'tests to make sure registers are as expected by writing them back consecutively and see if they stay locked 
                Case 3
                    '55
                    resetPwCount()
                    unlockRegister(trimLockRegister)
                    correctTrimPassword()
                    writeTestRegisters("55")
                    performReadAll()
                    ' Unlocked trim with the right password expects trim writes to land only when
                    ' protSection is 0. In any other section trim must stay protected even in this
                    ' case.
                    If protSection = 0 Then
                        trimOutput &= checkTrimProtOff(85)
                        trimOutput += testUntestedTrimregistersProtectionOff(85)
                    Else
                        trimOutput &= checkTrimProtOn()
                        trimOutput &= testUntestedTrimRegistersProtectionOn(85)
                    End If
                    trimOutput &= checkNonTrimProtectionOn(protRegs, 85)
                    trimOutput &= testUntestedNonTrimRegistersProtectionOn(protRegs, 85)
                    trimOutput &= testReadWriteTrimPwProtectedRegisterProtectionOff(protRegs, 85)
                    If trimOutput <> "" Then trimOutput = "     Unlocked Trim and Right Trim Password, attempted to write to &H55:" & vbNewLine & trimOutput
                    'AA
                    resetPwCount()
                    writeTestRegisters("AA")
                    performReadAll()
                    If protSection = 0 Then
                        nonTrimOutput &= checkTrimProtOff(170)
                        nonTrimOutput += testUntestedTrimregistersProtectionOff(170)
                    Else
                        nonTrimOutput &= checkTrimProtOn()
                        nonTrimOutput &= testUntestedTrimRegistersProtectionOn(170)
                    End If
                    nonTrimOutput &= checkNonTrimProtectionOn(protRegs, 170)
                    nonTrimOutput &= testUntestedNonTrimRegistersProtectionOn(protRegs, 170)
                    nonTrimOutput &= testReadWriteTrimPwProtectedRegisterProtectionOff(protRegs, 170)
                    If nonTrimOutput <> "" Then nonTrimOutput = "     Unlocked Trim and Right Trim Password, attempted to write to &HAA:" & vbNewLine & nonTrimOutput


            End Select
            ' This runs after both patterns of every case, before the next case sets its own lock
            ' and password.
            writeDataToInitial()
            ' A case adds text only when one of its passes failed. An empty return means all four
            ' cases and both patterns passed.
            output &= trimOutput & nonTrimOutput
            nonTrimOutput = ""
            trimOutput = ""
        Next
        Return output
    End Function

End Class
