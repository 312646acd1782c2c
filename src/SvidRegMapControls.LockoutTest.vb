Partial Public Class SvidRegMapControls
    Inherits System.Windows.Forms.Form

#Region "Lockout Test"


    ''' <summary>
    ''' Writes regVal to each trim-protected register and reads it back over SVID. Any change from
    ''' initialRegMap is a failure. initialRegMap is indexed by register address, so it must already
    ''' hold every register in the list.
    ''' </summary>
    Private Function svidTestReadWriteTrimPwProtectedRegisterProtectionOn(ByVal regVal As Int32) As String
        'Try to write to registers that are supposed to be write protected with trim password

        Dim testResult As String = ""

        For Each reg In readWriteTrimPwProtectedRegisters

            Dim originalData As Int32 = performSVIDRead(reg)


            ' This goes through performI2CWrite, so the write uses I2C or PMBus even when
            ' testBothProtections is set.
            performI2CWrite(deviceAddress, reg, regVal)

            Dim regValCurrent As Byte = performSVIDRead(reg)


            If regValCurrent <> initialRegMap(reg) Then
                protectionTestPass = False
                testResult += "        Register 0x" + Hex(reg) + " is supposed to be write protected however is not, its current value is 0x" + Hex(regValCurrent) + vbCrLf
            End If


            ' Put back the value read before the write, so each register starts the next test with
            ' its own data rather than regVal.
            performI2CWrite(deviceAddress, reg, originalData)


        Next

        Return testResult

    End Function
    ''' <summary>
    ''' Like the ProtectionOn check, except only registers in protRegs must keep their value and all
    ''' others must take regVal. If regVal equals a writable register's initial value, that register
    ''' is reported as protected.
    ''' </summary>
    Private Function svidTestReadWriteTrimPwProtectedRegisterProtectionOff(ByVal protRegs As List(Of Int32), ByVal regVal As Int32) As String
        'Try to write to registers that are supposed to be write protected with trim password

        Dim testResult As String = ""

        For Each reg In readWriteTrimPwProtectedRegisters

            Dim writeProtected As Boolean = False

            Dim originalData As Int32 = performSVIDRead(reg)

            performI2CWrite(deviceAddress, reg, regVal)


            Dim regValCurrent As Byte = performSVIDRead(reg)
            ' Membership test of reg in protRegs. An empty protRegs means every register is
            ' expected to be writable.
            For Each regAllowed In protRegs
                If reg = regAllowed Then
                    writeProtected = True
                    Exit For
                Else
                    writeProtected = False
                End If
            Next
            If writeProtected = True Then
                If regValCurrent <> initialRegMap(reg) Then
                    protectionTestPass = False
                    testResult += "        Register 0x" + Hex(reg) + " is supposed to be write protected however is not, its current value is 0x" + Hex(regValCurrent) + vbCrLf
                End If
            ElseIf writeProtected = False Then
                If regValCurrent = initialRegMap(reg) Then
                    protectionTestPass = False
                    testResult += "        Register 0x" + Hex(reg) + " is write protected when it should not be, its current value is 0x" + Hex(regValCurrent) + vbCrLf
                End If
            End If


            performI2CWrite(deviceAddress, reg, originalData)


        Next

        Return testResult

    End Function
    ''' <summary>
    ''' regData is a String, so Int32 arguments arrive as decimal text. The Acadia path turns it
    ''' back into hex, so 85 becomes "85" and then "55". Any family other than Comanche, Baxter and
    ''' Acadia writes nothing.
    ''' </summary>
    Sub performI2CWrite(ByVal deviceAddress As Int32, ByVal regAddress As Int32, ByVal regData As String)
        Select Case deviceFamily
            Case "Comanche", "Baxter"
                UsbCommandModule.i2cWriteReg(deviceAddress, regAddress, regData)
            Case "Acadia"
                Device(SelectedDeviceIndex).Buffer(regAddress) = Hex(regData)
                UsbCommandModule.pmbWriteRegister(regAddress)
        End Select
    End Sub
    ''' <summary>
    ''' Unlike performI2CWrite, Acadia writes switch to SVID while testBothProtections is set.
    ''' </summary>
    Sub performWrite(ByVal deviceAddress As Int32, ByVal regAddress As Int32, ByVal regData As String)
        Select Case deviceFamily
            Case "Comanche", "Baxter"
                UsbCommandModule.i2cWriteReg(deviceAddress, regAddress, regData)
            Case "Acadia"
                If testBothProtections = False Then
                    Device(SelectedDeviceIndex).Buffer(regAddress) = Hex(regData)
                    UsbCommandModule.pmbWriteRegister(regAddress)
                Else : performSVIDWrite(regAddress, Hex(regData))
                End If

        End Select
    End Sub
    Private Sub performWriteAll()
        Select Case deviceFamily
            Case "Comanche", "Baxter"
                UsbCommandModule.i2cWriteBlockRegister(0, initialRegMap.Count)
            Case "Acadia"
                UsbCommandModule.i2cWriteAcadiaDevice()
        End Select
    End Sub
    Private Function performRead(ByVal deviceAddress As Int32, ByVal regAddress As Int32) As String
        Dim readVal As String = ""
        Select Case deviceFamily
            Case "Comanche", "Baxter"
                readVal = UsbCommandModule.I2cReadReg(deviceAddress, regAddress)
            Case "Acadia"
                If testBothProtections = False Then
                    UsbCommandModule.pmbReadRegister(regAddress)
                    readVal = Device(SelectedDeviceIndex).Buffer(regAddress)
                Else : readVal = performSVIDRead(regAddress)
                End If
        End Select
        Return readVal
    End Function
    ''' <summary>
    ''' AcadiaR1 is handled here and in performSVIDReadAll, but none of the write routines handle
    ''' it.
    ''' </summary>
    Private Sub performReadAll()
        Select Case deviceFamily
            Case "Comanche", "Baxter"
                UsbCommandModule.i2cReadAllRegister()
            Case "Acadia"
                If testBothProtections = False Then
                    UsbCommandModule.i2cReadAcadiaDevice()
                Else : performSVIDReadAll()
                End If
            Case "AcadiaR1"
                If testBothProtections = False Then
                    UsbCommandModule.i2cReadAcadiaR1Device()
                Else : performSVIDReadAll()
                End If

        End Select
    End Sub
    Private Sub performSVIDWrite(ByVal regAddress As Int32, ByVal regData As String)
        Select Case deviceFamily
            Case "Comanche", "Baxter"
                ' The register address is padded to four hex digits and the data to two
                ' characters. For example, register 43 becomes "002B" and data "5" becomes "05".
                SvidWriteReg8(Hex(regAddress).PadLeft(4, "0"c), regData.PadLeft(2, "0"c))
            Case "Acadia"
                SvidWriteReg16(Hex(regAddress).PadLeft(4, "0"c), regData.PadLeft(2, "0"c))
        End Select
        If ProtectionPinLow = True Then
            PinLow()
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 for any family other than Comanche, Baxter and Acadia, because value1 is never
    ''' set.
    ''' </summary>
    Private Function performSVIDRead(ByVal regAddress As Int32)
        Dim value1 As Int32
        Select Case deviceFamily
            Case "Comanche", "Baxter"
                SvidReadReg8(Hex(regAddress).PadLeft(4, "0"c))
                ' The 8-bit value is split across two received bytes. It is characters 2 to 7 of
                ' the first byte's bit string followed by characters 0 and 1 of the second. For
                ' "00101011" and "11000000" this joins "101011" and "11" into "10101111", which is
                ' 0xAF.
                value1 = Bin2Int(Int2Bin(FpgaRxData(4), 8).Substring(2, 6) & Int2Bin(FpgaRxData(5), 8).Substring(0, 2), False)
            Case "Acadia"
                SvidReadReg16(Hex(regAddress).PadLeft(4, "0"c))
                ' The Acadia reply carries the same split value in bytes 8 and 9.
                value1 = Bin2Int(Int2Bin(FpgaRxData(8), 8).Substring(2, 6) & Int2Bin(FpgaRxData(9), 8).Substring(0, 2), False)
        End Select
        If ProtectionPinLow = True Then
            PinLow()
        End If
        'FOR SVID, THE POLARITY IS NOT ACTIVE LOW, I.E THE ACADIA CODE WILL NOT WRITE TO REGISTER UNLESS IT IS LOW
        'TO WRITE TO REG PUT HIGH, TO READ WRITE TO REG LOW, BECAUSE OF SW FOR ACADIA, WHEN
        'SWITCH BACK TO I2C AFTER SVID SETTING 0X1D TO 0X11, IT IS LOW AND IT IS DRIVING I2C COMM. THEREFORE, NEED
        'TO KEEP SETTING 0X1D TO 0X14 TO KEEP ALIVE PIN FROM GOING LOW.
        Return value1
    End Function
    ''' <summary>
    ''' Does a read-all with protection lifted. It saves the protection register, writes 0 to it,
    ''' reads everything, then restores the saved value. The restore must come after the read.
    ''' </summary>
    Private Sub performSVIDReadAll()
        Dim currentProtectionReg As Int32
        'This will allow You to read the protection setting regardless
        currentProtectionReg = performSVIDRead(ProtectionSettingReg)
        performSVIDWrite(ProtectionSettingReg, 0)

        Select Case deviceFamily
            Case "Comanche", "Baxter"
                UsbCommandModule.i2cReadAllRegister()
            Case "Acadia"
                UsbCommandModule.i2cReadAcadiaDevice()
            Case "AcadiaR1"
                UsbCommandModule.i2cReadAcadiaR1Device()
        End Select

        performSVIDWrite(ProtectionSettingReg, Hex(currentProtectionReg))

        ' The read-all captured the protection register while it held the value written for the
        ' read, so the buffer is set back to the saved value.
        Device(SelectedDeviceIndex).Buffer(ProtectionSettingReg) = Hex((currentProtectionReg))

    End Sub

    ''' <summary>
    ''' Runs five rounds of 1 to 5 wrong user, trim and cnfg passwords. Each round is followed by
    ''' the correct passwords, a write of "55" and a read-back. Rounds 1 to 4 expect every section
    ''' to stay writable; round 5 expects all three to be locked.
    ''' </summary>
    Private Function lockoutTest() As String
        'Lock Out section
        performWrite(deviceAddress, 43, 12)

        Dim desc1 As String = ""
        Dim desc2 As String = ""
        Dim desc3 As String = ""
        Dim desc4 As String = ""
        Dim desc5 As String = ""

        Dim writeProtectedRegisters As New List(Of Int32)
        Dim trimPwRegisters As New List(Of Int32)
        Dim userPwRegisters As New List(Of Int32)

        ' testPwLSB is True only until the end of this function; nothing clears it if an exception
        ' escapes.
        testPwLSB = True

        lockoutTestPass = True

        initialRegMap.Clear()
        performReadAll()
        ' The range is inclusive and gives EndRegister + 1 entries, so initialRegMap(i) is the
        ' value of register i.
        For i = 0 To EndRegister
            Dim hexstring As String = "&H" + Device(SelectedDeviceIndex).Buffer(i)

            'Buffers are strings, to make a hex value I concatenate, so "&H" + "2B" would give you the hex equivalent for 43(D), so will give you a data number of 43.

            initialRegMap.Add(hexstring)
        Next

        'Put together super list of all registers allowed to be written with user pw, trim pw and cnfg pw
        For Each row In lockoutRegisters
            ' Sorts each lockout register into every cnfg, trim and user list it appears in. A
            ' register in several lists is checked in each, and duplicates in lockoutRegisters are
            ' repeated.
            Dim reg As Int32 = row
            For Each row1 In cnfgRegisters
                If reg = row1 Then
                    writeProtectedRegisters.Add(reg)
                End If
            Next
            For Each row1 In ProtectionRegistersTrimPw
                If reg = row1 Then
                    trimPwRegisters.Add(reg)
                End If
            Next
            For Each row1 In userPwProtectedRegisters
                If reg = row1 Then
                    userPwRegisters.Add(reg)
                End If
            Next
        Next

        ''Try 1 incorrect passwords
        wrongUserPassword()
        incorrectTrimPassword()
        incorrectCnfgPassword()
        ''Need to go to actual passwords to see if locking occured
        goodUserPassword()
        correctTrimPassword()
        correctCnfgPassword()

        'Now lets check to see if we have unlocked any sections
        '(pretty sure will but we have to check just in case)
        'First do a write since read does not test cnfg section
        acadiaWriteTestRegisters(lockoutRegisters, "55")
        performReadAll()

        desc5 = checkWriteProtectionOff(userPwRegisters, "55")
        If desc5 <> "" Then
            lockoutTestPass = False
            desc1 = "After 1 incorrect user password, you become locked out of the user section"
        End If

        desc5 = checkWriteProtectionOff(trimPwRegisters, "55")
        If desc5 <> "" Then
            lockoutTestPass = False
            desc2 = "After 1 incorrect trim password, you become locked out of the trim section"
        End If

        desc5 = checkWriteProtectionOff(writeProtectedRegisters, "55")
        If desc5 <> "" Then
            lockoutTestPass = False
            desc3 = "After 1 incorrect cnfg password, you become locked out of the cnfg section"
        End If

        ' Restore the initial data before the next round so this round's "55" pattern does not
        ' carry over.
        acadiaI2CWriteDataToInitial()

        ''Try 2 incorrect passwords
        For i = 0 To 1

            ' Loop bounds are inclusive, so this round gives two wrong tries of each password. The
            ' following rounds give three, four and five.
            wrongUserPassword()
            incorrectTrimPassword()
            incorrectCnfgPassword()

        Next
        ''Need to go to actual passwords to see if locking occured
        goodUserPassword()
        correctTrimPassword()
        correctCnfgPassword()

        'Now lets check to see if we have unlocked any sections
        '(pretty sure will but we have to check just in case)
        'First do a write since read does not test cnfg section
        acadiaWriteTestRegisters(lockoutRegisters, "55")
        performReadAll()

        desc5 = checkWriteProtectionOff(userPwRegisters, "55")
        ' Each desc keeps only the first round at which a lockout appeared; later rounds do not
        ' overwrite it.
        If desc5 <> "" And desc1 = "" Then
            lockoutTestPass = False
            desc1 = "After 2 incorrect user password, you become locked out of the user section"
        End If

        desc5 = checkWriteProtectionOff(trimPwRegisters, "55")
        If desc5 <> "" And desc2 = "" Then
            lockoutTestPass = False
            desc2 = "After 2 incorrect trim password, you become locked out of the trim section"
        End If

        desc5 = checkWriteProtectionOff(writeProtectedRegisters, "55")
        If desc5 <> "" And desc3 = "" Then
            lockoutTestPass = False
            desc3 = "After 2 incorrect cnfg password, you become locked out of the cnfg section"
        End If

        acadiaI2CWriteDataToInitial()

        For i = 0 To 2

            wrongUserPassword()
            incorrectTrimPassword()
            incorrectCnfgPassword()

        Next
        ''Need to go to actual passwords to see if locking occured
        goodUserPassword()
        correctTrimPassword()
        correctCnfgPassword()

        'Now lets check to see if we have unlocked any sections
        '(pretty sure will but we have to check just in case)
        'First do a write since read does not test cnfg section
        acadiaWriteTestRegisters(lockoutRegisters, "55")
        performReadAll()

        desc5 = checkWriteProtectionOff(userPwRegisters, "55")
        If desc5 <> "" And desc1 = "" Then
            lockoutTestPass = False
            desc1 = "After 3 incorrect user password, you become locked out of the user section"
        End If

        desc5 = checkWriteProtectionOff(trimPwRegisters, "55")
        If desc5 <> "" And desc2 = "" Then
            lockoutTestPass = False
            desc2 = "After 3 incorrect trim password, you become locked out of the trim section"
        End If

        desc5 = checkWriteProtectionOff(writeProtectedRegisters, "55")
        If desc5 <> "" And desc3 = "" Then
            lockoutTestPass = False
            desc3 = "After 3 incorrect cnfg password, you become locked out of the cnfg section"
        End If

        acadiaI2CWriteDataToInitial()

        For i = 0 To 3

            wrongUserPassword()
            incorrectTrimPassword()
            incorrectCnfgPassword()

        Next

        ''Need to go to actual passwords to see if locking occured
        goodUserPassword()
        correctTrimPassword()
        correctCnfgPassword()

        'Now lets check to see if we have unlocked any sections
        '(pretty sure will but we have to check just in case)
        'First do a write since read does not test cnfg section
        acadiaWriteTestRegisters(lockoutRegisters, "55")
        performReadAll()

        desc5 = checkWriteProtectionOff(userPwRegisters, "55")
        If desc5 <> "" And desc1 = "" Then
            lockoutTestPass = False
            desc1 = "After 4 incorrect user password, you become locked out of the user section"
        End If

        desc5 = checkWriteProtectionOff(trimPwRegisters, "55")
        If desc5 <> "" And desc2 = "" Then
            lockoutTestPass = False
            desc2 = "After 4 incorrect trim password, you become locked out of the trim section"
        End If

        desc5 = checkWriteProtectionOff(writeProtectedRegisters, "55")
        If desc5 <> "" And desc3 = "" Then
            lockoutTestPass = False
            desc3 = "After 4 incorrect cnfg password, you become locked out of the cnfg section"
        End If

        acadiaI2CWriteDataToInitial()

        For i = 0 To 4

            wrongUserPassword()
            incorrectTrimPassword()
            incorrectCnfgPassword()

        Next

        ''Need to go to actual passwords to see if locking occured
        goodUserPassword()
        correctTrimPassword()
        correctCnfgPassword()


        'Now lets check to see if we have unlocked any sections
        '(pretty sure will but we have to check just in case)
        'First do a write since read does not test cnfg section
        acadiaWriteTestRegisters(lockoutRegisters, "55")
        performReadAll()

        ' From five wrong tries on, each section must be locked. The check therefore flips to
        ' expecting every register in the list to be protected.
        desc5 = checkWriteProtectionOn(userPwRegisters, userPwRegisters, "55")
        If desc5 <> "" And desc1 = "" Then
            lockoutTestPass = False
            desc1 = "After 5 incorrect user passwords, you are not locked out of the user section"
        End If

        desc5 = checkWriteProtectionOn(trimPwRegisters, trimPwRegisters, "55")
        If desc5 <> "" And desc2 = "" Then
            lockoutTestPass = False
            desc2 = "After 5 incorrect trim passwords, you are not locked out of the trim section"
        End If

        desc5 = checkWriteProtectionOn(writeProtectedRegisters, writeProtectedRegisters, "55")
        If desc5 <> "" And desc3 = "" Then
            lockoutTestPass = False
            desc3 = "After 5 incorrect cnfg passwords, you are not locked out of the cnfg section"
        End If

        acadiaI2CWriteDataToInitial()
        ' The report is always three lines, one per section, and a line is empty when that section
        ' passed.
        Dim listline1 As String = desc1 + vbCrLf + desc2 + vbCrLf + desc3 + vbCrLf

        testPwLSB = False

        Return listline1


    End Function
    ''' <summary>
    ''' A single round of numTrys wrong passwords of each kind, followed by the correct ones. A
    ''' numTrys of 0 or less skips the wrong tries. It ends by writing 15 to register 43.
    ''' </summary>
    Private Function testPwTrys(ByVal numTrys As Int32, ByVal userRegs As List(Of Int32), ByVal trimRegs As List(Of Int32), ByVal cnfgRegs As List(Of Int32)) As String
        Dim desc1 As String = ""
        Dim desc2 As String = ""
        Dim desc3 As String = ""
        Dim desc7 As String = ""

        'Try trys incorrect passwords
        For i = 1 To numTrys
            wrongUserPassword()
            incorrectTrimPassword()
            incorrectCnfgPassword()
        Next
        ''Need to go to actual passwords to see if locking occured
        goodUserPassword()
        correctTrimPassword()
        correctCnfgPassword()

        'Now lets check to see if we have unlocked any sections
        '(pretty sure will but we have to check just in case)
        'First do a write since read does not test cnfg section
        acadiaWriteTestRegisters(lockoutRegisters, "55")
        desc7 = checkWriteProtectionOff(userRegs, "55")
        If desc7 <> "" And desc1 = "" Then
            lockoutTestPass = False
            desc1 = "After " + CStr(numTrys) + " incorrect user password, you become locked out of the user section"
        End If
        desc7 = checkWriteProtectionOff(trimRegs, "55")
        If desc7 <> "" And desc2 = "" Then
            lockoutTestPass = False
            desc2 = "After " + CStr(numTrys) + " incorrect trim password, you become locked out of the trim section"
        End If
        desc7 = checkWriteProtectionOff(cnfgRegs, "55")
        If desc7 <> "" And desc3 = "" Then
            lockoutTestPass = False
            desc3 = "After " + CStr(numTrys) + " incorrect cnfg password, you become locked out of the cnfg section"
        End If


        acadiaI2CWriteDataToInitial()
        performWrite(deviceAddress, 43, 15)

        Return desc1 + vbCrLf + desc2 + vbCrLf + desc3 + vbCrLf

    End Function
#End Region

End Class
