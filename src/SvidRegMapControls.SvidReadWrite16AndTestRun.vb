' Runs a register-protection test on an attached device and writes a report of it to a text file
' on the desktop. Clicking Run Test picks the register lists and password addresses for the chosen
' device family, reads the stored passwords and takes a snapshot of every register. It then calls
' runTest, which applies the protection settings and collects the text that selectProtection
' returns. These steps pass data through form-level fields such as protType, protSection, protMode
' and the register lists, so they must run in that order. The two Svid helpers encode register
' reads and writes as serial frames in the shared FpgaTxFrame buffer, send them through the FPGA
' and then fetch the reply.
Imports System.IO
Imports System.Threading

Partial Public Class SvidRegMapControls
    Inherits System.Windows.Forms.Form

#Region "Private Variables"

#End Region

#Region "Svid Helper Functions"

    ''' <summary>
    ''' Reads a 16-bit register by filling rows 0 to 4 of FpgaTxFrame with five frames and sending
    ''' them in one batch. Each frame is built from the 4-bit device address, a 5-bit command and an
    ''' 8-bit data field, protected by a parity string. Frames 0 to 3 alternate: a 00101 frame
    ''' carrying a fixed byte, then a 00110 frame carrying one byte of regAddress. The fifth frame
    ''' uses command 00111 instead.
    ''' </summary>
    Private Function SvidReadReg16(ByVal regAddress As String) As Integer
        Dim bin_svidAddress As String
        Dim strParity As String
        Dim command As String
        Dim data As String

        Dim band1Tx, band2Tx, band3Tx As String

        Dim intStatus As Integer

        ' The device address comes from the numeric control on every call, so changing that
        ' control redirects all later frames.
        bin_svidAddress = Int2Bin(nudSvidAddress.Value, 4)

        command = "00101"
        data = "00001111"
        ' Parity covers the address, the command and the data in that order; any change to the
        ' field order must be made here too.
        strParity = CalcSvidParity(bin_svidAddress & command & data)

        ' The bits are split into three bands with fixed prefix and suffix bits. For example,
        ' command "00110" with data "10100101" gives band2 = "0110" & "1010" = "01101010", and
        ' band3 starts with "0101".
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        ' The bands are stored in reverse order, with band1 in column 2 and band3 in column 0, so
        ' the column index falls as the bit position falls.
        FpgaTxFrame(0, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(0, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(0, 0) = Bin2Int(band3Tx, False)

        ' Columns 3 to 8 get the same constants in every frame of both helpers; they are set per
        ' row so that each row sent is complete.
        FpgaTxFrame(0, 3) = &H4
        FpgaTxFrame(0, 4) = 0
        FpgaTxFrame(0, 5) = 0
        FpgaTxFrame(0, 8) = 1
        FpgaTxFrame(0, 7) = 0
        FpgaTxFrame(0, 6) = &H9C

        command = "00110"
        ' regAddress must hold at least four hex characters, and the first two become the high
        ' byte. A shorter string makes Substring throw before anything is sent.
        data = Hex2Bin(regAddress.Substring(0, 2).ToUpper, -1)
        strParity = CalcSvidParity(bin_svidAddress & command & data)
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(1, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(1, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(1, 0) = Bin2Int(band3Tx, False)

        FpgaTxFrame(1, 3) = &H4
        FpgaTxFrame(1, 4) = 0
        FpgaTxFrame(1, 5) = 0
        FpgaTxFrame(1, 8) = 1
        FpgaTxFrame(1, 7) = 0
        FpgaTxFrame(1, 6) = &H9C

        command = "00101"
        data = "00001110"
        strParity = CalcSvidParity(bin_svidAddress & command & data)
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(2, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(2, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(2, 0) = Bin2Int(band3Tx, False)
        FpgaTxFrame(2, 3) = &H4
        FpgaTxFrame(2, 4) = 0
        FpgaTxFrame(2, 5) = 0
        FpgaTxFrame(2, 8) = 1
        FpgaTxFrame(2, 7) = 0
        FpgaTxFrame(2, 6) = &H9C

        command = "00110"
        ' Characters 2 and 3 of regAddress supply the low byte, so "1A2B" sends 1A here after
        ' 2B... no: "1A2B" sends 1A in frame 1 and 2B in this frame.
        data = Hex2Bin(regAddress.Substring(2, 2).ToUpper, -1)
        strParity = CalcSvidParity(bin_svidAddress & command & data)
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(3, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(3, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(3, 0) = Bin2Int(band3Tx, False)

        FpgaTxFrame(3, 3) = &H4
        FpgaTxFrame(3, 4) = 0
        FpgaTxFrame(3, 5) = 0
        FpgaTxFrame(3, 8) = 1
        FpgaTxFrame(3, 7) = 0
        FpgaTxFrame(3, 6) = &H9C

        command = "00111"
        data = "00001100"
        strParity = CalcSvidParity(bin_svidAddress & command & data)
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(4, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(4, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(4, 0) = Bin2Int(band3Tx, False)
        FpgaTxFrame(4, 3) = &H4
        FpgaTxFrame(4, 4) = 0
        FpgaTxFrame(4, 5) = 0
        FpgaTxFrame(4, 8) = 1
        FpgaTxFrame(4, 7) = 0
        FpgaTxFrame(4, 6) = &H9C

        ' Only the first five rows are sent. Rows left over from a longer earlier call stay in the
        ' buffer but are not transmitted.
        intStatus = WriteFpgaFrame(5)
        Thread.Sleep(5)

        ' ######################  Read Back Response From Slave Device ######################

        intStatus = intStatus + WriteFpgaReg(14, &H4)
        Thread.Sleep(5)
        ' FpgaTxFrame row count minus one is what goes to FPGA register 14: 4 here for five
        ' frames, and 5 in SvidWriteReg16 for six. Register 10 is then written with 1 before the
        ' receive data is read, with a 5 ms pause between steps.
        intStatus = intStatus + WriteFpgaReg(10, &H1)
        Thread.Sleep(5)
        ' The result is the sum of the four status values, so a caller sees one combined number
        ' and cannot tell which step produced which part.
        intStatus = intStatus + ReadFpgaRxData()
        Return intStatus
    End Function

    ''' <summary>
    ''' Writes a 16-bit register with six frames. The first four are the same address frames as in
    ''' SvidReadReg16. A 00101 frame carrying 0x0D in place of 0x0C, followed by a 00110 frame
    ''' carrying regData, completes the write.
    ''' </summary>
    Private Function SvidWriteReg16(ByVal regAddress As String, ByVal regData As String) As Integer
        Dim bin_svidAddress As String
        Dim strParity As String
        Dim command As String
        Dim data As String

        Dim band1Tx, band2Tx, band3Tx As String

        Dim intStatus As Integer

        bin_svidAddress = Int2Bin(nudSvidAddress.Value, 4)

        command = "00101"
        data = "00001111"
        strParity = CalcSvidParity(bin_svidAddress & command & data)

        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(0, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(0, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(0, 0) = Bin2Int(band3Tx, False)

        FpgaTxFrame(0, 3) = &H4
        FpgaTxFrame(0, 4) = 0
        FpgaTxFrame(0, 5) = 0
        FpgaTxFrame(0, 8) = 1
        FpgaTxFrame(0, 7) = 0
        FpgaTxFrame(0, 6) = &H9C

        command = "00110"
        data = Hex2Bin(regAddress.Substring(0, 2).ToUpper, -1)
        strParity = CalcSvidParity(bin_svidAddress & command & data)
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(1, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(1, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(1, 0) = Bin2Int(band3Tx, False)

        FpgaTxFrame(1, 3) = &H4
        FpgaTxFrame(1, 4) = 0
        FpgaTxFrame(1, 5) = 0
        FpgaTxFrame(1, 8) = 1
        FpgaTxFrame(1, 7) = 0
        FpgaTxFrame(1, 6) = &H9C

        command = "00101"
        data = "00001110"
        strParity = CalcSvidParity(bin_svidAddress & command & data)
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(2, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(2, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(2, 0) = Bin2Int(band3Tx, False)
        FpgaTxFrame(2, 3) = &H4
        FpgaTxFrame(2, 4) = 0
        FpgaTxFrame(2, 5) = 0
        FpgaTxFrame(2, 8) = 1
        FpgaTxFrame(2, 7) = 0
        FpgaTxFrame(2, 6) = &H9C

        command = "00110"
        data = Hex2Bin(regAddress.Substring(2, 2).ToUpper, -1)
        strParity = CalcSvidParity(bin_svidAddress & command & data)
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(3, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(3, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(3, 0) = Bin2Int(band3Tx, False)

        FpgaTxFrame(3, 3) = &H4
        FpgaTxFrame(3, 4) = 0
        FpgaTxFrame(3, 5) = 0
        FpgaTxFrame(3, 8) = 1
        FpgaTxFrame(3, 7) = 0
        FpgaTxFrame(3, 6) = &H9C

        ' This fixed byte is the only difference in the set-up frames compared with a read, where
        ' the fifth frame uses command 00111 with 0x0C.
        command = "00101"
        data = "00001101"
        strParity = CalcSvidParity(bin_svidAddress & command & data)
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(4, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(4, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(4, 0) = Bin2Int(band3Tx, False)
        FpgaTxFrame(4, 3) = &H4
        FpgaTxFrame(4, 4) = 0
        FpgaTxFrame(4, 5) = 0
        FpgaTxFrame(4, 8) = 1
        FpgaTxFrame(4, 7) = 0
        FpgaTxFrame(4, 6) = &H9C

        command = "00110"
        ' All of regData is converted, not a substring, so it is expected to be a two-character
        ' hex byte. The band split reads only the first eight bits of the result.
        data = Hex2Bin(regData.ToUpper, -1)
        strParity = CalcSvidParity(bin_svidAddress & command & data)
        band1Tx = "010" & bin_svidAddress & command.Substring(0, 1)
        band2Tx = command.Substring(1, 4) & data.Substring(0, 4)
        band3Tx = data.Substring(4, 4) & strParity & "011"

        FpgaTxFrame(5, 2) = Bin2Int(band1Tx, False)
        FpgaTxFrame(5, 1) = Bin2Int(band2Tx, False)
        FpgaTxFrame(5, 0) = Bin2Int(band3Tx, False)

        FpgaTxFrame(5, 3) = &H4
        FpgaTxFrame(5, 4) = 0
        FpgaTxFrame(5, 5) = 0
        FpgaTxFrame(5, 8) = 1
        FpgaTxFrame(5, 7) = 0
        FpgaTxFrame(5, 6) = &H9C

        ' Six frames go out here, one more than in a read, because the data frame follows the
        ' address frames.
        intStatus = WriteFpgaFrame(6)
        Thread.Sleep(5)

        ' ######################  Read Back Response From Slave Device ######################

        intStatus = intStatus + WriteFpgaReg(14, 5)
        Thread.Sleep(5)
        intStatus = intStatus + WriteFpgaReg(10, &H1)
        Thread.Sleep(5)
        intStatus = intStatus + ReadFpgaRxData()
        Return intStatus
    End Function

#End Region

    ''' <summary>
    ''' Sets up the family-specific register tables in shared fields and reads the passwords. It
    ''' captures the current register contents as the baseline, runs the test, and finally resets
    ''' the chip when it is silicon.
    ''' </summary>
    Private Sub btnRunTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunTest.Click
        ' The button stays disabled until the end of the handler, so no second click can start a
        ' run while one is in progress.
        btnRunTest.Enabled = False
        deviceFamily = cboDeviceFamily.Text
        ' The text box is read as hex, so "4A" gives 74. Text that is not hex makes the conversion
        ' throw.
        deviceAddress = CInt("&H" & txtDeviceAddress.Text)
        protType = cboProtectionType.SelectedIndex

        ' A family name that matches no case leaves every shared field as it was from an earlier
        ' run.
        Select Case deviceFamily
            Case "Comanche"
                ProtectionRegistersTrimPw = lstComancheProtectionRegistersTrimPw
                ProtectionRegistersConfiguration = lstComancheProtectionRegistersConfiguration
                ProtectionRegistersTelemetry = lstComancheProtectionRegistersTelemetry
                AlwaysProtectedRegisters = lstComancheAlwaysProtectedRegisters
                unpopulatedRegisters = lstComancheUnpopulatedRegisters
                readWriteTrimPwProtectedRegisters = lstComancheReadWriteTrimPwProtectedRegisters
                doNotTestRegisters = lstComancheDoNotTestRegisters
                EndRegister = ComancheEndRegister
                deviceAddressRegister = Comanche.I2C_ADDRESS.Address
                userPwLSBRegister = Comanche.USR_TRY_PASSWORD_LSB.Address
                userPwMSBRegister = Comanche.USR_TRY_PASSWORD_MSB.Address
                trimPwLSBRegister = Comanche.TRIM_TRY_PASSWORD_LSB.Address
                trimPwMSBRegister = Comanche.TRIM_TRY_PASSWORD_MSB.Address
                WriteProtectTestRegisters = lstComancheWriteProtectTestRegisters
                DoNotWriteTrimRegisters = lstComancheDoNotWriteTrimRegisters
                storedTrimPwLSBReg = Comanche.TRIM_PASSWORD_LSB.Address
                storedTrimPwMSBReg = Comanche.TRIM_PASSWORD_MSB.Address
                storedPwLSBReg = Comanche.USR_PASSWORD_LSB.Address
                storedPwMSBReg = Comanche.USR_PASSWORD_MSB.Address
                ProtectionSettingReg = Comanche.READ_PROTECT_MODE.Address
                trimLockRegister = Comanche.IR_LOCK
                writeProtMode = Comanche.WRITE_PROTECT_MODE
                readProtMode = Comanche.READ_PROTECT_MODE
                writeProtSection = Comanche.WRITE_PROTECT_SECTION
                readProtSection = Comanche.READ_PROTECT_SECTION
            Case "Baxter"
                ProtectionRegistersTrimPw = lstBaxterProtectionRegistersTrimPw
                ProtectionRegistersConfiguration = lstBaxterProtectionRegistersConfiguration
                ProtectionRegistersTelemetry = lstBaxterProtectionRegistersTelemetry
                AlwaysProtectedRegisters = lstBaxterAlwaysProtectedRegisters
                unpopulatedRegisters = lstBaxterUnpopulatedRegisters
                readWriteTrimPwProtectedRegisters = lstBaxterReadWriteTrimPwProtectedRegisters
                doNotTestRegisters = lstBaxterDoNotTestRegisters
                EndRegister = BaxterEndRegister
                deviceAddressRegister = Baxter.I2C_ADDRESS.Address
                userPwLSBRegister = Baxter.USR_TRY_PASSWORD_LSB.Address
                userPwMSBRegister = Baxter.USR_TRY_PASSWORD_MSB.Address
                trimPwLSBRegister = Baxter.TRIM_TRY_PASSWORD_LSB.Address
                trimPwMSBRegister = Baxter.TRIM_TRY_PASSWORD_MSB.Address
                WriteProtectTestRegisters = lstBaxterWriteProtectTestRegisters
                DoNotWriteTrimRegisters = lstBaxterDoNotWriteTrimRegisters
                storedTrimPwLSBReg = Baxter.TRIM_PASSWORD_LSB.Address
                storedTrimPwMSBReg = Baxter.TRIM_PASSWORD_MSB.Address
                storedPwLSBReg = Baxter.USR_PASSWORD_LSB.Address
                storedPwMSBReg = Baxter.USR_PASSWORD_MSB.Address
                ProtectionSettingReg = Baxter.READ_PROTECT_MODE.Address
                trimLockRegister = Baxter.IR_LOCK
                writeProtMode = Baxter.WRITE_PROTECT_MODE
                readProtMode = Baxter.READ_PROTECT_MODE
                writeProtSection = Baxter.WRITE_PROTECT_SECTION
                readProtSection = Baxter.READ_PROTECT_SECTION
            Case "Acadia"
                ' For Acadia the trim-password list depends on the protection type. Types 0 and 2
                ' use the read list and type 1 uses the write list; any other value keeps the
                ' previous list.
                If protType = 2 Or protType = 0 Then
                    ProtectionRegistersTrimPw = lstAcadiaR1ReadProtectionRegistersTrimPw
                Else
                    If protType = 1 Then
                        ProtectionRegistersTrimPw = lstAcadiaR1WriteProtectionRegistersTrimPw
                    End If
                End If
                ' The trim-lock list is always the read-protection list, whatever protection type
                ' was chosen.
                ProtectionRegistersTrimLock = lstAcadiaR1ReadProtectionRegistersTrimPw
                ProtectionRegistersDebug = lstAcadiaR1ProtectionRegistersDebug

                ProtectionRegistersConfiguration = lstAcadiaR1ProtectionRegistersConfiguration
                ProtectionRegistersTelemetry = lstAcadiaR1ProtectionRegistersTelemetry

                writeProtectOverlapRegisters = lstAcadiaR1WriteProtectionRegistersPwOverlap


                cnfgRegisters = lstAcadiaR1CnfgRegisters

                AlwaysProtectedRegisters = lstAcadiaR1AlwaysProtectedRegisters
                unpopulatedRegisters = lstAcadiaR1UnpopulatedRegisters
                doNotTestRegisters = lstAcadiaR1DoNotWriteRegisters
                readWriteTrimPwProtectedRegisters = lstAcadiaR1ReadWriteTrimPwProtectedRegisters
                EndRegister = AcadiaR1EndRegister
                deviceAddressRegister = AcadiaR1RegisterList.AcadiaR1.I2C_DEVICE_ADDR.Address
                userPwLSBRegister = AcadiaR1RegisterList.AcadiaR1.USER_TRY_PASSWORD.Address
                ' Acadia describes each password as one register, so the MSB address is the LSB
                ' address plus 1.
                userPwMSBRegister = AcadiaR1RegisterList.AcadiaR1.USER_TRY_PASSWORD.Address + 1
                trimPwLSBRegister = AcadiaR1RegisterList.AcadiaR1.TRIM_TRY_PASSWORD.Address
                trimPwMSBRegister = AcadiaR1RegisterList.AcadiaR1.TRIM_TRY_PASSWORD.Address + 1
                WriteProtectTestRegisters = lstAcadiaR1WriteProtectTestRegisters
                storedTrimPwLSBReg = AcadiaR1RegisterList.AcadiaR1.TRIM_PASSWORD.Address
                storedTrimPwMSBReg = AcadiaR1RegisterList.AcadiaR1.TRIM_PASSWORD.Address + 1
                storedPwLSBReg = AcadiaR1RegisterList.AcadiaR1.USER_PASSWORD.Address
                storedPwMSBReg = AcadiaR1RegisterList.AcadiaR1.USER_PASSWORD.Address + 1
                ' For Acadia the protection-setting register is one above READ_PROTECT_MODE,
                ' whereas the other families use that address directly.
                ProtectionSettingReg = AcadiaR1RegisterList.AcadiaR1.READ_PROTECT_MODE.Address + 1
                trimLockRegister = AcadiaR1RegisterList.AcadiaR1.IR_TRIM_LOCK
                debugLockRegister = AcadiaR1RegisterList.AcadiaR1.IR_DEBUG_LOCK
                writeProtMode = AcadiaR1RegisterList.AcadiaR1.WRITE_PROTECT_MODE
                readProtMode = AcadiaR1RegisterList.AcadiaR1.READ_PROTECT_MODE
                writeProtSection = AcadiaR1RegisterList.AcadiaR1.WRITE_PROTECT_SECTION
                readProtSection = AcadiaR1RegisterList.AcadiaR1.READ_PROTECT_SECTION

                ' Only Acadia sets the configuration-password addresses. For the other families
                ' readPasswords reads whatever these fields already hold.
                cnfgPwLSBRegister = AcadiaR1RegisterList.AcadiaR1.CNFG_TRY_PASSWORD.Address
                cnfgPwMSBRegister = AcadiaR1RegisterList.AcadiaR1.CNFG_TRY_PASSWORD.Address + 1

                storedCnfgPwLSBRegister = AcadiaR1RegisterList.AcadiaR1.CNFG_PASSWORD.Address
                storedCnfgPwMSBRegister = AcadiaR1RegisterList.AcadiaR1.CNFG_PASSWORD.Address + 1

                lockoutRegisters = lstAcadiaR1LockoutTestRegisters
                ' This call runs last in the Acadia case so that it sees the lists assigned above.
                determineUserPwProtectedRegisters()

        End Select
        ' Passwords are read before any protection is applied, while the stored-password registers
        ' are still readable.
        readPasswords()

        Dim regVal As Integer

        ' Both snapshots are cleared so that entries from a previous run are not mixed into this
        ' one.
        initialRegMap.Clear()
        MasterInitialRegMap.Clear()

        performReadAll()

        ' The bound is inclusive, so EndRegister + 1 values are captured, indexed by register
        ' address.
        For i = 0 To EndRegister
            ' The buffer holds hex text, and prefixing it with "&H" lets the implicit conversion
            ' parse "FF" as 255.
            regVal = "&H" & Device(SelectedDeviceIndex).Buffer(i)
            initialRegMap.Add(regVal)
            MasterInitialRegMap.Add(regVal)
        Next

        runTest()

        ' The reset happens only after the report has been written, and only when the chip-type
        ' box reads Silicon.
        If cboChipType.Text = "Silicon" Then
            ResetChip()
        End If

        btnRunTest.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the report header, then applies and checks the protection for the selected type: 0
    ''' for both, 1 for write, anything else for read. It ends with the verdict, the collected
    ''' results and, for write checks, the registers that were left untested.
    ''' </summary>
    Private Sub runTest()

        ' The flag is reset at the start and read only after every check has run, so any check
        ' that clears it turns the report into a failure.
        protectionTestPass = True

        Dim path As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
        Dim filename As String
        ' Any existing report is deleted first, so each run leaves only its own results.
        filename = path & "\Protection_Test.txt"
        If File.Exists(filename) Then
            File.Delete(filename)
        End If
        Dim writer As System.IO.StreamWriter
        writer = New System.IO.StreamWriter(filename)
        Dim testResult As String = ""
        writer.WriteLine("Date: " + Now.ToString)
        writer.WriteLine("DeviceAddress: " + "0x" + Hex(deviceAddress))
        writer.WriteLine("Device: " + deviceFamily)
        writer.WriteLine("Protection Type: " + cboProtectionType.Text)
        ' Type 0 logs both the read and the write settings. The other types log only the pair of
        ' combo boxes they use.
        If protType = 0 Then
            writer.WriteLine("Read Protection Mode: " + cboReadProtectionMode.Text)
            writer.WriteLine("Read Protection Section: " + cboReadProtectionSection.Text)
            writer.WriteLine("Write Protection Mode: " + cboWriteProtectionMode.Text)
            writer.WriteLine("Write Protection Section: " + cboWriteProtectionSection.Text)
        Else
            If (protType = 1) Then
                writer.WriteLine("Protection Mode: " + cboWriteProtectionMode.Text)
                writer.WriteLine("Protection Section: " + cboWriteProtectionSection.Text)
            Else
                writer.WriteLine("Protection Mode: " + cboReadProtectionMode.Text)
                writer.WriteLine("Protection Section: " + cboReadProtectionSection.Text)
            End If
        End If

        ' Type 0 calls setProtection once, with the read mode and section. It then runs the read
        ' check followed by the write check, switching the mode and section fields in between.
        If protType = 0 Then

            protMode = cboReadProtectionMode.SelectedIndex
            protSection = cboReadProtectionSection.SelectedIndex
            setProtection()
            ' protType is overwritten here and stays 1 after the run. The untested-register list
            ' at the end depends on that value.
            protType = 2
            testResult = "Read Protection check: " & vbNewLine
            testResult = testResult & selectProtection() & vbNewLine
            'Now going to do the write test:
            protType = 1
            testBothProtections = True
            protMode = cboWriteProtectionMode.SelectedIndex
            protSection = cboWriteProtectionSection.SelectedIndex
            ' For Acadia the trim-password list is switched to the write version before the write
            ' check.
            If deviceFamily = "Acadia" Then
                ProtectionRegistersTrimPw = lstAcadiaR1WriteProtectionRegistersTrimPw
            End If
            testResult = testResult & "Write Protection check: " & vbNewLine
            ' Section 2 is reported as reserved, and no write check runs for it.
            If protSection = 2 Then
                testResult = testResult & "Write protection is set to reserved"
            Else
                determineUntestedRegs()
                testResult = testResult & selectProtection()

            End If

        Else
            ' A write-only run with section 2 does nothing, which leaves testResult empty.
            If protType = 1 Then

                testBothProtections = False
                protMode = cboWriteProtectionMode.SelectedIndex
                protSection = cboWriteProtectionSection.SelectedIndex
                If protSection <> 2 Then
                    determineUntestedRegs()
                    setProtection()
                    performReadAll()
                    testResult = selectProtection()
                End If

            Else
                ' Read-only runs read every register again after setting protection and before
                ' checking, as write runs do.
                protMode = cboReadProtectionMode.SelectedIndex
                protSection = cboReadProtectionSection.SelectedIndex
                setProtection()
                performReadAll()
                testResult = selectProtection()
            End If
        End If

        writer.WriteLine("****************************************************")
        If protectionTestPass = True Then
            writer.WriteLine("Test Passed")
        Else
            writer.WriteLine("Test Failed")

        End If

        writer.WriteLine("****************************************************")
        writer.WriteLine(testResult)
        writer.WriteLine("****************************************************")


        ' This block also runs after a type 0 run, because protType was set to 1 during that run.
        If protType = 1 And protSection <> 2 Then
            Dim pro As String = ""
            Dim count As Integer = 0
            For Each reg As Integer In doNotTestRegisters
                pro = pro & ("0x" & Hex(reg) & ",  ")
                count = (count + 1)
                ' A line break follows every tenth entry. With 12 registers, the second line holds
                ' the last 2.
                If ((count Mod 10) = 0) Then
                    pro = pro & vbNewLine

                End If
            Next
            'Protections that were untested
            writer.WriteLine("Registers not tested by the write protection test: " & vbNewLine & pro)

        End If
        ' The flag is cleared so that later single-type runs do not act as combined runs.
        testBothProtections = False

        writer.Close()
    End Sub

    ''' <summary>
    ''' Reads the user, trim and configuration passwords, one byte per read, into shared fields for
    ''' the checks to use later.
    ''' </summary>
    Private Sub readPasswords()
        userPwLSB = performSVIDRead(storedPwLSBReg)
        userPwMSB = performSVIDRead(storedPwMSBReg)
        trimPwLSB = performSVIDRead(storedTrimPwLSBReg)
        trimPwMSB = performSVIDRead(storedTrimPwMSBReg)
        ' These two reads use addresses that only the Acadia branch of the click handler sets.
        cnfgPwLSB = performSVIDRead(storedCnfgPwLSBRegister)
        cnfgPwMSB = performSVIDRead(storedCnfgPwMSBRegister)
    End Sub

    ''' <summary>
    ''' Builds the list of registers covered by the chosen protection section and returns the result
    ''' text of selectMode for that list. A section value outside 0 to 3 returns an empty string
    ''' without calling selectMode.
    ''' </summary>
    Private Function selectProtection() As String
        Dim protRegs As New List(Of Integer)
        Dim result As String = ""

        Select Case protSection
            Case 0 'Undefined
                ' Section 0 passes an empty list.
                result = selectMode(protRegs)

            Case 1 ' Configuration
                ' This assignment shares the family's list object instead of copying it, and
                ' protRegs1 points to the same list.
                protRegs = ProtectionRegistersConfiguration
                protRegs1 = protRegs
                result = selectMode(protRegs)
            Case 2 ' Telemetry
                Dim contains As Boolean
                'strip out all telemetry registers
                For i = 0 To EndRegister
                    contains = False
                    For Each reg As Integer In ProtectionRegistersTelemetry


                        If i = reg Then
                            contains = True
                            Exit For
                        Else
                            contains = False
                        End If
                    Next

                    If contains = False Then
                        protRegs.Add(i)
                    End If
                Next

                result = selectMode(protRegs)

            Case 3 ' Debug
                ' The debug section covers every register from 0 to EndRegister.
                For i = 0 To EndRegister
                    protRegs.Add(i)
                Next
                result = selectMode(protRegs)

        End Select
        selectProtection = result

    End Function

End Class
