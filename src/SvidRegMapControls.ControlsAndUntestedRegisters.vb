' Runs register write-protection checks on a device under test and controls its bench power supply
' over GPIB. It can clear single register bits, send correct or deliberately wrong trim and config
' passwords, and fill the write-protect test registers through the device buffer. Two classifier
' routines sort register indices 0 to EndRegister into shared lists: user-password-protected,
' untested trim and untested non-trim. Each test function then reads a register, writes a probe
' value and reads it back, comparing the result with regVal or the initialRegMap snapshot. On a
' mismatch it clears protectionTestPass and adds a line to a returned report, so the classifiers
' and initialRegMap must be filled before any test runs.
Imports System.IO.Ports
Imports Ivi.Visa.Interop
Imports System.Threading

Partial Public Class SvidRegMapControls
    Inherits Form

    'Variables


#Region "Control Functions"
    ''' <summary>
    ''' Clears one bit of the register described by lockRegister. It reads the current byte, turns
    ''' it into a binary string, rebuilds the string with the character at the offset forced to "0",
    ''' and writes the result back.
    ''' </summary>
    Private Sub unlockRegister(ByVal lockRegister As stRegisterList)
        Dim regOffset As Integer = lockRegister.Offset
        Dim regBin As String = ""
        Dim regBits As Integer = 8
        ' The loop below indexes characters 0 to 7, so the binary string from Hex2Bin needs at
        ' least eight characters.
        regBin = Hex2Bin(performRead(deviceAddress, lockRegister.Address), 2)
        ' Offsets 8 to 15 fold onto positions 0 to 7 of the same byte, so offset 10 becomes 2. An
        ' offset of 16 or more becomes 8 or higher, matches no position, and writes the byte back
        ' unchanged.
        If (regOffset > 7) Then
            regOffset -= 8
        End If
        Dim tempRegStr As String = ""
        'Iterate through the binary string associated with the register.
        For i As Integer = 0 To regBits - 1 Step 1

            ' Offset counts string characters from the left. With an MSB-first string, "11111111"
            ' at offset 2 becomes "11011111".
            If i <> regOffset Then
                tempRegStr += regBin.ElementAt(i)
            Else
                tempRegStr += "0"
            End If

        Next
        ' Every other bit is written back with the value just read, so only the chosen bit
        ' changes.
        performSVIDWrite(lockRegister.Address, Bin2Hex(tempRegStr))
    End Sub
    ''' <summary>
    ''' Writes the stored trim password over I2C, LSB register first and then MSB.
    ''' i2cCorrectTrimPassword sends the same two writes.
    ''' </summary>
    Private Sub correctTrimPassword()
        Call performI2CWrite(deviceAddress, trimPwLSBRegister, trimPwLSB)
        Call performI2CWrite(deviceAddress, trimPwMSBRegister, trimPwMSB)
    End Sub
    Private Sub i2cCorrectTrimPassword()
            Call performI2CWrite(deviceAddress, trimPwLSBRegister, trimPwLSB)
            Call performI2CWrite(deviceAddress, trimPwMSBRegister, trimPwMSB)
    End Sub
    ''' <summary>
    ''' Sends a trim password that is sure to differ from the stored one. When testPwLSB is False,
    ''' the correct password goes first, so only the MSB is wrong; when True, both halves are wrong.
    ''' </summary>
    Private Sub incorrectTrimPassword()

        If testPwLSB = False Then
            Call correctTrimPassword()
        End If

        Dim trimPwLSBReg As Integer
        Dim trimPwMSBReg As Integer
        trimPwLSBReg = trimPwLSBRegister
        trimPwMSBReg = trimPwMSBRegister
        'Modify to write incorrect Trim Password MSB data
        If (trimPwMSB <> 0) Then
            ' An off-by-one value keeps the byte different without going negative: 0 becomes 1,
            ' and any other value drops by one, e.g. &H5A becomes &H59. Hex() passes it as a hex
            ' string.
            Call performI2CWrite(deviceAddress, trimPwMSBReg, Hex(trimPwMSB - 1))
        Else
            Call performI2CWrite(deviceAddress, trimPwMSBReg, Hex(trimPwMSB + 1))
        End If

        'Modify to write incorrect Trim Password LSB data
        If testPwLSB = True Then
            If trimPwLSB <> 0 Then
                ' Applies the same off-by-one rule to the LSB, and only when testPwLSB is True.
                Call performWrite(deviceAddress, trimPwLSBReg, Hex(trimPwLSB - 1))
            Else
                Call performWrite(deviceAddress, trimPwLSBReg, Hex(trimPwLSB + 1))
            End If
        End If
    End Sub
    Private Sub correctCnfgPassword()
        Call performI2CWrite(deviceAddress, cnfgPwLSBRegister, cnfgPwLSB)
        Call performI2CWrite(deviceAddress, cnfgPwMSBRegister, cnfgPwMSB)
    End Sub

    ''' <summary>
    ''' Does for the config password what incorrectTrimPassword does for the trim password. It uses
    ''' the same testPwLSB switch and the same rule: 0 becomes 1, anything else drops by one.
    ''' </summary>
    Private Sub incorrectCnfgPassword()

        If testPwLSB = False Then
            Call correctCnfgPassword()
        End If

        'Modify to write incorrect Config Password MSB data
        If cnfgPwMSB <> 0 Then
            Call performI2CWrite(deviceAddress, cnfgPwMSBRegister, Hex(cnfgPwMSB - 1))
        Else
            Call performI2CWrite(deviceAddress, cnfgPwMSBRegister, Hex(cnfgPwMSB + 1))
        End If

        'Modify to write incorrect Config Password LSB data
        If testPwLSB = True Then
            If cnfgPwLSB <> 0 Then
                Call performWrite(deviceAddress, cnfgPwLSBRegister, Hex(cnfgPwLSB - 1))
            Else
                Call performWrite(deviceAddress, cnfgPwLSBRegister, Hex(cnfgPwLSB + 1))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Left-pads a single hex digit to two characters, e.g. "A" becomes "0A". Empty strings and
    ''' strings of two or more characters come back unchanged.
    ''' </summary>
    Private Function adjustLength(ByVal data As String) As String
        If data.Length = 1 Then
            data = "0" + data
        End If
        Return data
    End Function

    ''' <summary>
    ''' The loop runs from the current length up to 3 inclusive and adds one zero per pass. That
    ''' pads to four characters: "1F" becomes "001F" and "" becomes "0000". Strings of four or more
    ''' characters are unchanged.
    ''' </summary>
    Private Function adjustSVIDAdressLength(ByVal data As String) As String
        Dim length As Integer = data.Length
        For temp As Integer = length To 3 Step 1
            data = "0" + data
        Next
        Return data
    End Function

#End Region

    ''' <summary>
    ''' Sets every write-protect test register in the device buffer to regValue, puts the known
    ''' password values back into their stored slots, and writes the whole buffer to the chip.
    ''' </summary>
    Private Sub writeTestRegisters(ByVal regValue As String)

        ' Reading first fills the buffer with live contents, so registers outside the test list
        ' are written back as they are.
        performReadAll()

        ' Only indices 0 to EndRegister are checked against the test list, so a listed register
        ' above EndRegister is not filled.
        For i As Integer = 0 To EndRegister Step 1
            For Each regNum In WriteProtectTestRegisters
                If i = regNum Then
                    Device(SelectedDeviceIndex).Buffer(i) = regValue
                    Exit For
                End If
            Next
        Next

        ' These assignments come after the fill, so a password slot that is also in the test list
        ' still ends up holding the password, not regValue. Hex() adds no leading zero: 5 becomes
        ' "5".
        Device(SelectedDeviceIndex).Buffer(storedTrimPwLSBReg) = Hex(trimPwLSB)
        Device(SelectedDeviceIndex).Buffer(storedTrimPwMSBReg) = Hex(trimPwMSB)
        Device(SelectedDeviceIndex).Buffer(storedPwLSBReg) = Hex(userPwLSB)
        Device(SelectedDeviceIndex).Buffer(storedPwMSBReg) = Hex(userPwMSB)
        ' Config password slots are restored only for the one family string compared here.
        If deviceFamily = "Acadia" Then
            Device(SelectedDeviceIndex).Buffer(storedCnfgPwLSBRegister) = Hex(cnfgPwLSB)
            Device(SelectedDeviceIndex).Buffer(storedCnfgPwMSBRegister) = Hex(cnfgPwMSB)
        End If

        performWriteAll()

    End Sub


    ''' <summary>
    ''' Fills only the regList entries that are also in WriteProtectTestRegisters; other entries are
    ''' ignored and duplicates just repeat the same assignment. Unlike writeTestRegisters, it always
    ''' restores the config password slots.
    ''' </summary>
    Private Sub acadiaWriteTestRegisters(ByVal regList As List(Of Integer), ByVal regValue As String)

        performReadAll()

        For Each reg In regList
            For Each regNum As Integer In WriteProtectTestRegisters
                If reg = regNum Then
                    Device(SelectedDeviceIndex).Buffer(reg) = regValue
                    Exit For
                End If
            Next
        Next

        Device(SelectedDeviceIndex).Buffer(storedTrimPwLSBReg) = Hex(trimPwLSB)
        Device(SelectedDeviceIndex).Buffer(storedTrimPwMSBReg) = Hex(trimPwMSB)
        Device(SelectedDeviceIndex).Buffer(storedPwLSBReg) = Hex(userPwLSB)
        Device(SelectedDeviceIndex).Buffer(storedPwMSBReg) = Hex(userPwMSB)
        Device(SelectedDeviceIndex).Buffer(storedCnfgPwLSBRegister) = Hex(cnfgPwLSB)
        Device(SelectedDeviceIndex).Buffer(storedCnfgPwMSBRegister) = Hex(cnfgPwMSB)

        performWriteAll()

    End Sub

    ''' <summary>
    ''' Reads the four password registers over SVID, unlocks with the correct user and trim
    ''' passwords over I2C, then writes the captured values back over SVID: trim before user, MSB
    ''' before LSB. These locals share names with the class's password fields, so the values read
    ''' here never replace those fields.
    ''' </summary>
    Private Sub resetPwCount()
        Dim userPwLSB As Integer = performSVIDRead(userPwLSBRegister)
        Dim userPwMSB As Integer = performSVIDRead(userPwMSBRegister)
        Dim trimPwLSB As Integer = performSVIDRead(trimPwLSBRegister)
        Dim trimPwMSB As Integer = performSVIDRead(trimPwMSBRegister)
        Call i2cGoodUserPassword()
        Call i2cCorrectTrimPassword()
        Call performSVIDWrite(trimPwMSBRegister, Hex(trimPwMSB))
        Call performSVIDWrite(trimPwLSBRegister, Hex(trimPwLSB))
        Call performSVIDWrite(userPwMSBRegister, Hex(userPwMSB))
        Call performSVIDWrite(userPwLSBRegister, Hex(userPwLSB))


    End Sub
    ''' <summary>
    ''' Opens the supply, sends "ID?" and "OUT ON", and then calls the setpoint routine below with
    ''' 3.3, 3.5 and 0.5. That routine opens its own session, and the numbers reach its String
    ''' parameters as text.
    ''' </summary>
    Public Sub SetChipVoltage()
        Dim rmXantrex = New ResourceManager()
        Dim XantrexIO = New FormattedIO488
        XantrexIO.IO = rmXantrex.Open("GPIB0::9::INSTR")
        XantrexIO.WriteString("ID?", True)
        XantrexIO.WriteString("OUT ON", True)
        Call SetXantrex(3.3, 3.5, 0.5)
        XantrexIO.IO.Close()
    End Sub
    ''' <summary>
    ''' Power-cycles the chip. It drives the setpoint to 0, switches the output off, waits, switches
    ''' it back on, and restores the 3.3 setpoint with the same limits as SetChipVoltage.
    ''' </summary>
    Public Sub ResetChip()
        Dim rmXantrex = New ResourceManager()
        Dim XantrexIO = New FormattedIO488
        XantrexIO.IO = rmXantrex.Open("GPIB0::9::INSTR")
        XantrexIO.WriteString("ID?", True)
        XantrexIO.WriteString("OUT ON", True)
        Call SetXantrex(0, 3.5, 0.5)

        XantrexIO.WriteString("OUT OFF", True)
        ' The output stays off for 100 ms between the OFF and ON commands.
        Thread.Sleep(100)
        XantrexIO.WriteString("OUT ON", True)
        Call SetXantrex(3.3, 3.5, 0.5)
        XantrexIO.IO.Close()

    End Sub

    ''' <summary>
    ''' Programs the supply by sending three commands in order, over-voltage limit, voltage and
    ''' current limit, with 100 ms pauses. Each command is text plus the argument, e.g. "VSET 3.3".
    ''' Errors are shown in a message box and not passed to the caller.
    ''' </summary>
    Public Sub SetXantrex(voltage As String, OVP As String, OCP As String)
        Try
            Dim rmXantrex = New ResourceManager()
            Dim XantrexIO = New FormattedIO488
            ' This session uses the resource string without the ::INSTR suffix used by the two
            ' callers.
            XantrexIO.IO = rmXantrex.Open("GPIB0::9")

            Try
                XantrexIO.WriteString("OVSET " + OVP, True)
                Thread.Sleep(100)
                XantrexIO.WriteString("VSET " + voltage, True)
                Thread.Sleep(100)
                XantrexIO.WriteString("ISET " + OCP, True)
                Thread.Sleep(100)

            Finally
                ' The Finally block closes the session even when one of the writes throws, before
                ' either Catch handles the error.
                XantrexIO.IO.Close()
            End Try
        Catch ex As DataException
            ' Both handlers show the same text. The DataException branch must come before the
            ' general Exception branch, because VB tries Catch clauses in order.
            MessageBox.Show("XantrexInit()" + vbCrLf + ex.Message)
        Catch ex As Exception
            MessageBox.Show("XantrexInit()" + vbCrLf + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds userPwProtectedRegisters from scratch for every index 0 to EndRegister, using three
    ''' membership flags per index.
    ''' </summary>
    Private Sub determineUserPwProtectedRegisters()
        userPwProtectedRegisters.Clear()

        For i As Integer = 0 To EndRegister Step 1
            Dim trimPwProtected As Boolean = False
            Dim cnfgRegister As Boolean = False
            Dim writeProtectOverlap As Boolean = False
            ' Exit For on a match keeps the flag True; the Else branch only resets it while the
            ' search continues.
            For Each regNum As Integer In writeProtectOverlapRegisters
                If i = regNum Then
                    writeProtectOverlap = True
                    Exit For
                Else
                    writeProtectOverlap = False
                End If
            Next
            For Each regNum As Integer In ProtectionRegistersTrimPw
                If i = regNum Then
                    trimPwProtected = True
                    Exit For
                Else
                    trimPwProtected = False
                End If
            Next
            For Each regNum As Integer In cnfgRegisters
                If i = regNum Then
                    cnfgRegister = True
                    Exit For
                Else
                    cnfgRegister = False
                End If
            Next

            ' And binds tighter than Or, so this reads as (not trim-protected and not config) Or
            ' overlap. A register that is in both ProtectionRegistersTrimPw and
            ' writeProtectOverlapRegisters is therefore still added.
            If trimPwProtected = False And cnfgRegister = False Or writeProtectOverlap = True Then
                userPwProtectedRegisters.Add(i)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Splits registers not covered elsewhere into untestedTrimRegisters and
    ''' untestedNonTrimRegisters, clearing both first. Write-protect test registers, unpopulated
    ''' registers, do-not-test registers and the four password registers go in neither list. So do
    ''' registers in readWriteTrimPwProtectedRegisters, which testReadWriteTrimPwProtectedRegister*
    ''' cover.
    ''' </summary>
    Private Sub determineUntestedRegs()
        untestedNonTrimRegisters.Clear()
        untestedTrimRegisters.Clear()
        For i As Integer = 0 To EndRegister Step 1
            Dim writeProtectTestReg As Boolean = False
            Dim unpopulatedReg As Boolean = False
            Dim trimPwProtected As Boolean = False
            Dim readWriteTrimPwProtectedReg As Boolean = False
            Dim doNotTestRegister As Boolean = False
            For Each regNum As Integer In WriteProtectTestRegisters
                If i = regNum Then
                    writeProtectTestReg = True
                    Exit For
                End If
            Next
            If writeProtectTestReg = True Then
                ' Write-protect test registers skip all further checks, so they land in neither
                ' list.
                Continue For
            End If
            For Each regNum As Integer In unpopulatedRegisters
                If i = regNum Then
                    unpopulatedReg = True
                    Exit For
                End If
            Next
            For Each regNum As Integer In doNotTestRegisters
                If i = regNum Then
                    doNotTestRegister = True
                    Exit For
                End If
            Next

            ' Password registers are left out of both lists, so the probe writes in the tests
            ' below never touch them.
            If unpopulatedReg = False And doNotTestRegister = False And i <> userPwLSBRegister And i <> userPwMSBRegister And i <> trimPwLSBRegister And i <> trimPwMSBRegister Then
                For Each regNum As Integer In ProtectionRegistersTrimPw
                    If i = regNum Then
                        trimPwProtected = True
                        Exit For
                    End If
                Next
                For Each regNum As Integer In readWriteTrimPwProtectedRegisters
                    If i = regNum Then
                        readWriteTrimPwProtectedReg = True
                        Exit For
                    End If
                Next
                ' A register in both ProtectionRegistersTrimPw and
                ' readWriteTrimPwProtectedRegisters goes to the trim list, because the trim check
                ' comes first.
                If trimPwProtected = True Then
                    untestedTrimRegisters.Add(i)
                ElseIf trimPwProtected = False And readWriteTrimPwProtectedReg = False Then
                    untestedNonTrimRegisters.Add(i)
                End If
            End If
        Next

    End Sub

    'Determines if the untested registers respond the same way as other Trim Password Protected Registers
    ''' <summary>
    ''' tests untested trim protected registers with write protection on
    ''' </summary>
    Private Function testUntestedTrimRegistersProtectionOn(ByVal regVal As Integer) As String
        ' Passes only when the read-back matches the initialRegMap entry, not the value read just
        ' before the write. The original value is written back only in the failing branch; when
        ' the register held its value, there is nothing to restore.
        Dim result As String = ""

        For Each regNum As Integer In untestedTrimRegisters

            'read current values
            Dim i2cData As Integer = performRead(deviceAddress, regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performRead(deviceAddress, regNum)

            'determine if protection has passed or failed
            If tempByte = initialRegMap(regNum) Then
                '' nothing here
            Else
                protectionTestPass = False
                ' Each report line starts with eight spaces, and Hex() adds no padding, e.g.
                ' "Register 0x1A ... value is 0x5".
                result += "        Register 0x" + Hex(regNum) + " is supposed to be write protected however is not, its current value is 0x" + Hex(tempByte) + vbNewLine
                Call performI2CWrite(deviceAddress, regNum, i2cData)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' tests untested trim protected registers with write protection off
    ''' </summary>
    Private Function testUntestedTrimregistersProtectionOff(ByVal regVal As Integer) '6
        ' Expects every untested trim register to accept the probe. It compares the read-back with
        ' regVal and writes the original back whether the check passed or failed. With no As
        ' clause, the string is returned as Object.
        Dim result As String = ""
        For Each regNum As Integer In untestedTrimRegisters

            'read current values
            Dim i2cData As Integer = performRead(deviceAddress, regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performRead(deviceAddress, regNum)

            'determine if protection has passed or failed
            If tempByte = regVal Then
                '' nothing here
            Else
                protectionTestPass = False
                result += "        Register 0x" + Hex(regNum) + " is Write Protected when it should not be, its current value is 0x" + Hex(tempByte) + vbNewLine
            End If

            Call performI2CWrite(deviceAddress, regNum, i2cData)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Tests the untested nontrim password protected registers
    ''' </summary>
    ''' <param name="protRegs">The list of registers to compare to the untested registers to see if write protection is still on</param>
    ''' <param name="regVal">the register value being written</param>

    Private Function testUntestedNonTrimRegistersProtectionOn(ByVal protRegs As List(Of Integer), ByVal regVal As Integer) As String '4
        ' Registers in protRegs must keep their initialRegMap value; every other register must
        ' change. regVal should differ from each initialRegMap entry, since an unprotected
        ' register that takes a value equal to its initial one reads back unchanged and is
        ' reported as protected.
        Dim result As String = ""
        For Each regNum As Integer In untestedNonTrimRegisters

            'read current values
            Dim i2cData As Integer = performRead(deviceAddress, regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performRead(deviceAddress, regNum)

            'determine if protection has passed or failed
            Dim protectedReg As Boolean
            For Each rn As Integer In protRegs
                If regNum = rn Then
                    protectedReg = True
                    Exit For
                Else
                    protectedReg = False
                End If
            Next

            If protectedReg = True Then
                If tempByte = initialRegMap(regNum) Then
                    '' do nothing here
                Else
                    protectionTestPass = False
                    result += "        Register 0x" + Hex(regNum) + " is supposed to be write protected however is not, its current value is 0x" + Hex(tempByte) + vbNewLine
                End If
            Else
                If tempByte = initialRegMap(regNum) Then
                    protectionTestPass = False
                    result += "        Register 0x" + Hex(regNum) + " is write protected when it should not be, its current value is 0x" + Hex(tempByte) + vbNewLine
                Else
                    '' nothing here
                End If
            End If

            ' The register's earlier value is restored after every check, pass or fail.
            Call performI2CWrite(deviceAddress, regNum, i2cData)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Expects every untested non-trim register to accept the probe exactly. The Byte read-back is
    ''' compared with regVal, so a regVal above 255 can never match.
    ''' </summary>
    Private Function testUntestedNonTrimRegistersProtectionOff(ByVal regVal As Integer) '5
        Dim result As String = ""

        For Each regNum As Integer In untestedNonTrimRegisters

            'read current values
            Dim i2cData As Integer = performRead(deviceAddress, regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performRead(deviceAddress, regNum)

            'determine if protection has passed or failed
            If tempByte = regVal Then
                '' nothing here
            Else
                protectionTestPass = False
                result += "        Register 0x" + Hex(regNum) + " is write protected when it should not be, its current value is 0x" + Hex(tempByte) + vbNewLine
            End If

            Call performI2CWrite(deviceAddress, regNum, i2cData)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Tests the read/write trim password protected register with write protection on
    ''' </summary>
    ''' <param name="regVal">the register value being written</param>
    ''' <returns>list of any errors found</returns>
    Private Function testReadWriteTrimPwProtectedRegisterProtectionOn(ByVal regVal As Integer) As String
        ' Expects every register in readWriteTrimPwProtectedRegisters to ignore the probe and
        ' still hold its initialRegMap value. The earlier value is written back after each check.
        Dim result As String = ""
        For Each regNum As Integer In readWriteTrimPwProtectedRegisters

            'read current values
            Dim i2cData As Integer = performRead(deviceAddress, regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performRead(deviceAddress, regNum)

            'determine if protection has passed or failed
            If tempByte = initialRegMap(regNum) Then
                '' nothing here
            Else
                protectionTestPass = False
                result += "        Register 0x" + Hex(regNum) + " is supposed to be write protected however is not, its current value is 0x" + Hex(tempByte) + vbNewLine
            End If

            Call performI2CWrite(deviceAddress, regNum, i2cData)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Tests the read/write trim password protected register with write protection off
    ''' </summary>
    ''' <param name="protRegs">The list of registers to compare to the untested registers to see if write protection is still on</param>
    ''' <param name="regVal">the register value being written</param>
    ''' <returns>list of any errors found</returns>
    Private Function testReadWriteTrimPwProtectedRegisterProtectionOff(ByVal protRegs As List(Of Integer), ByVal regVal As Integer) As String '2
        ' Applies the split check from testUntestedNonTrimRegistersProtectionOn to the read/write
        ' trim-protected registers. Registers in protRegs must keep their initial value, and the
        ' others must change.
        Dim result As String = ""
        For Each regNum As Integer In readWriteTrimPwProtectedRegisters
            Dim protectedReg As Boolean = False
            'read current values
            Dim i2cData As Integer = performRead(deviceAddress, regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performRead(deviceAddress, regNum)

            'determine if protection has passed or failed
            For Each rn As Integer In protRegs
                If regNum = rn Then
                    protectedReg = True
                    Exit For
                Else
                    protectedReg = False
                End If
            Next

            If protectedReg = True Then
                If tempByte = initialRegMap(regNum) Then
                    '' nothing here
                Else
                    protectionTestPass = False
                    result += "        Register 0x" + Hex(regNum) + " is supposed to be write protected however is not, its current value is 0x" + Hex(tempByte) + vbNewLine
                End If
            Else
                If tempByte = initialRegMap(regNum) Then
                    protectionTestPass = False
                    result += "        Register 0x" + Hex(regNum) + " is write protected when it should not be, its current value is 0x" + Hex(tempByte) + vbNewLine
                Else
                    '' nothing here
                End If
            End If

            Call performI2CWrite(deviceAddress, regNum, i2cData)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Runs the same check as testUntestedTrimRegistersProtectionOn, restoring only on failure.
    ''' Both reads go over SVID, while the probe and restore writes still use I2C.
    ''' </summary>
    Private Function svidTestUntestedTrimRegistersProtectionOn(ByVal regVal As Integer) As String '6
        Dim result As String = ""

        For Each regNum As Integer In untestedTrimRegisters

            'read current values
            Dim i2cData As Integer = performSVIDRead(regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performSVIDRead(regNum)

            'determine if protection has passed or failed
            If tempByte = initialRegMap(regNum) Then
                '' nothing here
            Else
                protectionTestPass = False
                result += "        Register 0x" + Hex(regNum) + " is supposed to be write protected however is not, its current value is 0x" + Hex(tempByte) + vbNewLine
                Call performI2CWrite(deviceAddress, regNum, i2cData)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Runs the same check as testUntestedTrimregistersProtectionOff: the read-back must equal
    ''' regVal, and the original is restored for every register. Reads go over SVID, writes over
    ''' I2C.
    ''' </summary>
    Private Function svidTestUntestedTrimregistersProtectionOff(ByVal regVal As Integer) '6
        Dim result As String = ""
        For Each regNum As Integer In untestedTrimRegisters

            'read current values
            Dim i2cData As Integer = performSVIDRead(regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performSVIDRead(regNum)

            'determine if protection has passed or failed
            If tempByte = regVal Then
                '' nothing here
            Else
                protectionTestPass = False
                result += "        Register 0x" + Hex(regNum) + " is Write Protected when it should not be, its current value is 0x" + Hex(tempByte) + vbNewLine
            End If

            Call performI2CWrite(deviceAddress, regNum, i2cData)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Runs the protRegs split check of testUntestedNonTrimRegistersProtectionOn with SVID reads
    ''' and I2C writes. The same rule applies: regVal should differ from each initial value.
    ''' </summary>
    Private Function svidTestUntestedNonTrimRegistersProtectionOn(ByVal protRegs As List(Of Integer), ByVal regVal As Integer) As String '4
        Dim result As String = ""
        For Each regNum As Integer In untestedNonTrimRegisters

            'read current values
            Dim i2cData As Integer = performSVIDRead(regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performSVIDRead(regNum)

            'determine if protection has passed or failed
            Dim protectedReg As Boolean
            For Each rn As Integer In protRegs
                If regNum = rn Then
                    protectedReg = True
                    Exit For
                Else
                    protectedReg = False
                End If
            Next

            If protectedReg = True Then
                If tempByte = initialRegMap(regNum) Then
                    '' do nothing here
                Else
                    protectionTestPass = False
                    result += "        Register 0x" + Hex(regNum) + " is supposed to be write protected however is not, its current value is 0x" + Hex(tempByte) + vbNewLine
                End If
            Else
                If tempByte = initialRegMap(regNum) Then
                    protectionTestPass = False
                    result += "        Register 0x" + Hex(regNum) + " is write protected when it should not be, its current value is 0x" + Hex(tempByte) + vbNewLine
                Else
                    '' nothing here
                End If
            End If

            Call performI2CWrite(deviceAddress, regNum, i2cData)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Expects every untested non-trim register to take regVal exactly, read back over SVID, and
    ''' restores each register's earlier value after the check.
    ''' </summary>
    Private Function svidTestUntestedNonTrimRegistersProtectionOff(ByVal regVal As Integer) '5
        Dim result As String = ""

        For Each regNum As Integer In untestedNonTrimRegisters

            'read current values
            Dim i2cData As Integer = performSVIDRead(regNum)

            'write value
            Call performI2CWrite(deviceAddress, regNum, regVal)

            'read value back
            Dim tempByte As Byte = performSVIDRead(regNum)

            'determine if protection has passed or failed
            If tempByte = regVal Then
                '' nothing here
            Else
                protectionTestPass = False
                result += "        Register 0x" + Hex(regNum) + " is write protected when it should not be, its current value is 0x" + Hex(tempByte) + vbNewLine
            End If

            Call performI2CWrite(deviceAddress, regNum, i2cData)
        Next
        Return result
    End Function

End Class
