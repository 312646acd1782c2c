Partial Public Class SvidRegMapControls
    Inherits Form

#Region "Write Protection Checks"

    ''' <summary>
    ''' Sets the lock bit of register, the counterpart of unlockRegister: the same bit, counted
    ''' from the left of the byte read, becomes "1".
    ''' </summary>
    Private Sub lockRegister(ByVal register As stRegisterList)
        Dim regOffset As Integer = register.Offset
        Dim regBin As String = ""
        Dim regBits As Integer = 8
        regBin = Hex2Bin(performRead(deviceAddress, register.Address), 2)
        If (regOffset > 7) Then
            regOffset -= 8
        End If
        Dim tempRegStr As String = ""
        For i As Integer = 0 To regBits - 1 Step 1
            If i <> regOffset Then
                tempRegStr += regBin.ElementAt(i)
            Else
                tempRegStr += "1"
            End If
        Next
        performSVIDWrite(register.Address, Bin2Hex(tempRegStr))
    End Sub

    ''' <summary>
    ''' Reads every register and keeps registers 0 to EndRegister in initialRegMap, the values the
    ''' checks compare with.
    ''' </summary>
    Private Sub storeInitialRegMap()
        performReadAll()
        initialRegMap.Clear()
        For i As Integer = 0 To EndRegister
            initialRegMap.Add("&H" & Device(SelectedDeviceIndex).Buffer(i))
        Next
    End Sub

    ''' <summary>
    ''' Puts the values kept in initialRegMap back into the buffer and writes the whole device.
    ''' </summary>
    Private Sub writeDataToInitial()
        For i As Integer = 0 To initialRegMap.Count - 1
            Device(SelectedDeviceIndex).Buffer(i) = Hex(initialRegMap(i)).PadLeft(2, "0")
        Next
        performWriteAll()
    End Sub

    ''' <summary>
    ''' As writeDataToInitial, always written to the Acadia part over I2C.
    ''' </summary>
    Private Sub acadiaI2CWriteDataToInitial()
        For i As Integer = 0 To initialRegMap.Count - 1
            Device(SelectedDeviceIndex).Buffer(i) = Hex(initialRegMap(i)).PadLeft(2, "0")
        Next
        UsbCommandModule.i2cWriteAcadiaDevice()
    End Sub

    ''' <summary>
    ''' True for a register that the test patterns write: it is a write-protect test register and
    ''' not one of the slots that writeTestRegisters fills with a password.
    ''' </summary>
    Private Function isPatternRegister(ByVal regNum As Integer) As Boolean
        If regNum > EndRegister Or Not WriteProtectTestRegisters.Contains(regNum) Then Return False
        If regNum = storedTrimPwLSBReg Or regNum = storedTrimPwMSBReg Or regNum = storedPwLSBReg Or regNum = storedPwMSBReg Then Return False
        If deviceFamily = "Acadia" And (regNum = storedCnfgPwLSBRegister Or regNum = storedCnfgPwMSBRegister) Then Return False
        Return True
    End Function

    Private Function bufferValue(ByVal regNum As Integer) As Integer
        Return CInt("&H" & Device(SelectedDeviceIndex).Buffer(regNum))
    End Function

    ''' <summary>
    ''' After a pattern was written and read back: the trim password protected test registers must
    ''' still hold their initial values.
    ''' </summary>
    Private Function checkTrimProtOn() As String
        Dim result As String = ""
        For Each regNum As Integer In WriteProtectTestRegisters
            If isPatternRegister(regNum) And ProtectionRegistersTrimPw.Contains(regNum) Then
                If bufferValue(regNum) <> initialRegMap(regNum) Then
                    protectionTestPass = False
                    result += "        Register 0x" + Hex(regNum) + " is supposed to be write protected however is not, its current value is 0x" + Hex(bufferValue(regNum)) + vbNewLine
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' After regVal was written and read back: the trim password protected test registers must
    ''' hold regVal.
    ''' </summary>
    Private Function checkTrimProtOff(ByVal regVal As Integer) As String
        Dim result As String = ""
        For Each regNum As Integer In WriteProtectTestRegisters
            If isPatternRegister(regNum) And ProtectionRegistersTrimPw.Contains(regNum) Then
                If bufferValue(regNum) <> regVal Then
                    protectionTestPass = False
                    result += "        Register 0x" + Hex(regNum) + " is Write Protected when it should not be, its current value is 0x" + Hex(bufferValue(regNum)) + vbNewLine
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' After regVal was written and read back: of the test registers outside the trim group, those
    ''' in protRegs must hold their initial values and the others must have changed.
    ''' </summary>
    Private Function checkNonTrimProtectionOn(ByVal protRegs As List(Of Integer), ByVal regVal As Integer) As String
        Dim result As String = ""
        For Each regNum As Integer In WriteProtectTestRegisters
            If isPatternRegister(regNum) And Not ProtectionRegistersTrimPw.Contains(regNum) Then
                Dim tempValue As Integer = bufferValue(regNum)
                If protRegs.Contains(regNum) Then
                    If tempValue <> initialRegMap(regNum) Then
                        protectionTestPass = False
                        result += "        Register 0x" + Hex(regNum) + " is supposed to be write protected however is not, its current value is 0x" + Hex(tempValue) + vbNewLine
                    End If
                ElseIf tempValue = initialRegMap(regNum) Then
                    protectionTestPass = False
                    result += "        Register 0x" + Hex(regNum) + " is write protected when it should not be, its current value is 0x" + Hex(tempValue) + vbNewLine
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Runs the four trim lock and trim password combinations of i2cCheckWriteProtOn, each with the
    ''' patterns &amp;H55 and &amp;HAA, and restores the initial data after each. expectOn tells
    ''' whether the registers in protRegs are write protected; useSvid reads the untested registers
    ''' back over SVID.
    ''' </summary>
    Private Function checkWriteProtCases(ByVal protRegs As List(Of Integer), ByVal expectOn As Boolean, ByVal useSvid As Boolean) As String
        Dim output As String = ""
        Dim noProtRegs As New List(Of Integer)
        Dim lockedRegs As List(Of Integer) = If(expectOn, protRegs, noProtRegs)
        Dim caseNames() As String = {"Locked Trim and Wrong Trim Password", "Locked Trim and Right Trim Password",
                                     "Unlocked Trim and Wrong Trim Password", "Unlocked Trim and Right Trim Password"}

        storeInitialRegMap()
        For i As Integer = 0 To 3
            Dim rightTrimPassword As Boolean = (i = 1 Or i = 3)
            Dim trimOpen As Boolean = (i = 3 And protSection = 0)
            For Each pattern As String In New String() {"55", "AA"}
                Dim regVal As Integer = CInt("&H" & pattern)
                Dim caseOutput As String = ""

                resetPwCount()
                ' The &HAA half keeps the lock and password left by the &H55 half.
                If pattern = "55" Then
                    If i < 2 Then
                        lockRegister(trimLockRegister)
                    Else
                        unlockRegister(trimLockRegister)
                    End If
                    If rightTrimPassword Then
                        correctTrimPassword()
                    Else
                        incorrectTrimPassword()
                    End If
                End If
                writeTestRegisters(pattern)
                performReadAll()

                If trimOpen Then
                    caseOutput &= checkTrimProtOff(regVal)
                    caseOutput &= If(useSvid, svidTestUntestedTrimregistersProtectionOff(regVal), testUntestedTrimregistersProtectionOff(regVal))
                Else
                    caseOutput &= checkTrimProtOn()
                    caseOutput &= If(useSvid, svidTestUntestedTrimRegistersProtectionOn(regVal), testUntestedTrimRegistersProtectionOn(regVal))
                End If
                caseOutput &= checkNonTrimProtectionOn(lockedRegs, regVal)
                If expectOn Then
                    caseOutput &= If(useSvid, svidTestUntestedNonTrimRegistersProtectionOn(protRegs, regVal), testUntestedNonTrimRegistersProtectionOn(protRegs, regVal))
                Else
                    caseOutput &= If(useSvid, svidTestUntestedNonTrimRegistersProtectionOff(regVal), testUntestedNonTrimRegistersProtectionOff(regVal))
                End If
                If rightTrimPassword Then
                    caseOutput &= If(useSvid, svidTestReadWriteTrimPwProtectedRegisterProtectionOff(lockedRegs, regVal), testReadWriteTrimPwProtectedRegisterProtectionOff(lockedRegs, regVal))
                Else
                    caseOutput &= If(useSvid, svidTestReadWriteTrimPwProtectedRegisterProtectionOn(regVal), testReadWriteTrimPwProtectedRegisterProtectionOn(regVal))
                End If

                If caseOutput <> "" Then
                    output &= "    " & caseNames(i) & ", attempted to write to &H" & pattern & ":" & vbNewLine & caseOutput
                End If
            Next
            writeDataToInitial()
        Next
        Return output
    End Function

    ''' <summary>
    ''' The write check with user protection lifted: every register outside the trim group takes
    ''' the written value.
    ''' </summary>
    Private Function i2cCheckWriteProtOff(ByVal protRegs As List(Of Integer)) As String
        Return checkWriteProtCases(protRegs, False, False)
    End Function

    ''' <summary>
    ''' As i2cCheckWriteProtOn, with the untested registers read back over SVID.
    ''' </summary>
    Private Function svidCheckWriteProtOn(ByVal protRegs As List(Of Integer)) As String
        Return checkWriteProtCases(protRegs, True, True)
    End Function

    ''' <summary>
    ''' As i2cCheckWriteProtOff, with the untested registers read back over SVID.
    ''' </summary>
    Private Function svidCheckWriteProtOff(ByVal protRegs As List(Of Integer)) As String
        Return checkWriteProtCases(protRegs, False, True)
    End Function

    ''' <summary>
    ''' After regValue (hex text) was written to testRegisters and read back: each written register
    ''' must hold regValue. Returns one line per register that kept another value.
    ''' </summary>
    Private Function checkWriteProtectionOff(ByVal testRegisters As List(Of Integer), ByVal regValue As String) As String
        Dim result As String = ""
        Dim regVal As Integer = CInt("&H" & regValue)
        For Each regNum As Integer In testRegisters
            If isPatternRegister(regNum) Then
                Dim tempValue As Integer = bufferValue(regNum)
                If tempValue <> regVal Then
                    result += "        Register 0x" + Hex(regNum) + " is write protected when it should not be, its current value is 0x" + Hex(tempValue) + vbNewLine
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' After regValue (hex text) was written to testRegisters and read back: the written registers
    ''' in protRegs must hold their initial values and the others must hold regValue.
    ''' </summary>
    Private Function checkWriteProtectionOn(ByVal protRegs As List(Of Integer), ByVal testRegisters As List(Of Integer), ByVal regValue As String) As String
        Dim result As String = ""
        Dim regVal As Integer = CInt("&H" & regValue)
        For Each regNum As Integer In testRegisters
            If isPatternRegister(regNum) Then
                Dim tempValue As Integer = bufferValue(regNum)
                If protRegs.Contains(regNum) Then
                    If tempValue <> initialRegMap(regNum) Then
                        result += "        Register 0x" + Hex(regNum) + " is supposed to be write protected however is not, its current value is 0x" + Hex(tempValue) + vbNewLine
                    End If
                ElseIf tempValue <> regVal Then
                    result += "        Register 0x" + Hex(regNum) + " is write protected when it should not be, its current value is 0x" + Hex(tempValue) + vbNewLine
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Writes &amp;H55 and then &amp;HAA to testRegisters on the Acadia part with the passwords
    ''' as set, expecting every written register to take the value, and restores the initial data
    ''' after each pattern.
    ''' </summary>
    Private Function AcadiaI2cCheckWriteProtOff(ByVal testRegisters As List(Of Integer)) As String
        Dim result As String = ""
        storeInitialRegMap()
        For Each pattern As String In New String() {"55", "AA"}
            acadiaWriteTestRegisters(testRegisters, pattern)
            performReadAll()
            result &= checkWriteProtectionOff(testRegisters, pattern)
            acadiaI2CWriteDataToInitial()
        Next
        If result <> "" Then protectionTestPass = False
        Return result
    End Function

    ''' <summary>
    ''' As AcadiaI2cCheckWriteProtOff, expecting the written registers in protRegs to keep their
    ''' initial values.
    ''' </summary>
    Private Function AcadiaI2cCheckWriteProtOn(ByVal protRegs As List(Of Integer), ByVal testRegisters As List(Of Integer)) As String
        Dim result As String = ""
        storeInitialRegMap()
        For Each pattern As String In New String() {"55", "AA"}
            acadiaWriteTestRegisters(testRegisters, pattern)
            performReadAll()
            result &= checkWriteProtectionOn(protRegs, testRegisters, pattern)
            acadiaI2CWriteDataToInitial()
        Next
        If result <> "" Then protectionTestPass = False
        Return result
    End Function

#End Region

End Class
