Partial Module UsbCommandModule
    Private ReadingAllPMBusGo As Boolean
    Public DelayFactor As Single

#Region "Calibration"

    'Reads the specified amount of Min/Max values from the device MTP
    '-1 = USB error, 0 = Read success
    Public Function ReadMinMax() As Integer
        Dim i As Integer
        Dim index As Integer
        Dim length As Integer
        Dim SI_Status As Integer
        Dim byteBuffer() As Byte
        Dim temp_byteBuffer() As Byte
        Dim numBytesReady As Integer
        Dim oneByte As Integer
        Dim devidx As Integer
        Dim total_registers As Integer = 0 'Amount of registers within the CalibratableRegs
        Dim total_bytes_to_read As Integer = 0 'Amount of bytes to read from CalibratableRegs

        devidx = SelectedDeviceIndex

        Select Case Device(devidx).Family
            Case "Baxter"
                total_bytes_to_read += 32
                total_registers += 3 '3 registers in this list for pw36
            Case "Salem"
                total_bytes_to_read += 32
                total_registers += 3 '3 registers in this list for pw36
            Case "Meldara", "MeldaraB"
                total_bytes_to_read += 64 'pw36 word = 2 bytes
                total_registers += 3 '3 registers in this list for pw36
        End Select

        ' For an unmatched family this makes an empty array. byteBuffer(0) then throws inside the
        ' Try, and the function returns -1.
        ReDim byteBuffer(total_bytes_to_read - 1)
        ' Seven bytes (indices 0 to 6): two length bytes, two command bytes, then the length, Pid
        ' and address bytes filled below. Unmatched families get a 4-byte buffer.
        ReDim temp_byteBuffer(total_registers + 3) '+3 for Read Block Command to send I2C Address, PMBus command and Nbytes to read

        temp_byteBuffer(2) = &H19 're-read min/maxes from MTP command
        temp_byteBuffer(3) = &H1

        index = 4 'Start filling the I2C protocol at position 4. Use index as the byte pointer

        oneByte = 0

        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter"
                temp_byteBuffer(index) = &H2 'length of command itself
                index += 1
                temp_byteBuffer(index) = Device(devidx).ProductID   'Pid
                index += 1
                ' CByte throws OverflowException if the doubled address exceeds 255. This line is
                ' outside the Try, so the exception reaches the caller instead of becoming -1.
                temp_byteBuffer(index) = CByte(Device(devidx).i2cAddress * 2)    'Address
                index += 1
                oneByte += 20    'allow x msec for each word

            Case "Salem"
                temp_byteBuffer(index) = &H6 'length of command itself
                index += 1
                temp_byteBuffer(index) = Device(devidx).ProductID   'Pid
                index += 1
                temp_byteBuffer(index) = CByte(Device(devidx).i2cAddress * 2)    'Address
                index += 1
                oneByte += 20    'allow x msec for each word

            Case "Meldara", "MeldaraB"
                temp_byteBuffer(index) = &H7 'length of command itself
                index += 1
                temp_byteBuffer(index) = Device(devidx).ProductID   'Pid
                index += 1
                temp_byteBuffer(index) = CByte(Device(devidx).i2cAddress * 2)    'Address
                index += 1
                oneByte += 40    'allow x msec for each word

        End Select

        ' The length field excludes its own two bytes. With index = 7 it encodes 5 (lsb 5, msb 0).
        temp_byteBuffer(0) = CByte((index - 2) Mod 256) 'length lsb
        temp_byteBuffer(1) = CByte((index - 2) \ 256) 'length msb

        length = index

        Try

            ' Emptied before writing so the read below sees only this command's reply.
            SI_FlushBuffers(hUSBDevice, 64, 64)
            numBytesReady = 0

            SI_Status = SI_Write(hUSBDevice, temp_byteBuffer(0), length, numBytesReady, 0)   'Write out command

            ' The read status below overwrites this value, so the returned code reflects the read
            ' unless an exception occurs.
            If numBytesReady <> length Or SI_Status <> 0 Then
                UsbError = -1
            Else
                UsbError = 0
            End If

            'Allow time for the IC to download the min/max values from the MTP before reading them
            Threading.Thread.Sleep(CInt(5 + (oneByte * DelayFactor)))

            numBytesReady = 0
            SI_Status = SI_Read(hUSBDevice, byteBuffer(0), total_bytes_to_read, numBytesReady, 0)

            If numBytesReady <> total_bytes_to_read Or SI_Status <> 0 Then
                UsbError = -1
            Else
                UsbError = 0

                index = 0

                Select Case Device(devidx).Family
                    Case "Baxter"
                        ' Baxter and Salem return one byte per entry, so 32 bytes fill 32 entries.
                        For i = 0 To 31
                            Device(devidx).MinMax(i) = byteBuffer(index + i)
                        Next
                        index += 32

                    Case "Salem"
                        For i = 0 To 31
                            Device(devidx).MinMax(i) = byteBuffer(index + i)
                        Next
                        index += 32

                    Case "Meldara", "MeldaraB"
                        For i = 0 To 31
                            ' Little-endian words, low byte first. The bytes &H34, &H12 give
                            ' &H1234. 64 bytes fill 32 entries.
                            Device(devidx).MinMax(i) = byteBuffer(index + (i * 2)) + (byteBuffer(index + (i * 2) + 1) * 256)
                        Next
                        index += 64
                End Select

            End If

        Catch ex As Exception
            UsbError = -1
        End Try

        Return (UsbError)

    End Function

#End Region

#Region "Read NVM"

    ''' <summary>
    ''' Reads the OTP register and returns the value as a string that is to be parsed by the calling procedure.
    ''' </summary>
    ''' <param name="deviceIndex">The device index we want to read the OTP from</param>
    ''' <param name="userOTPIndex">Tells the function which OTP register to read out</param>
    ''' <returns>A string that tells us the name of the parameter we're reading, and also what it's value is</returns>
    Public Function ReadOTPRegister(ByVal deviceIndex As String, ByVal userOTPIndex As Integer) As String()
        Dim returnValue As String()
        Dim byteAddress As Integer
        Dim tempValue As Integer
        Dim x As Integer
        Dim y As Integer

        ' An unmatched family leaves returnValue as Nothing.
        Select Case Device(deviceIndex).Family

            Case "AcadiaR1"

                ReDim returnValue(251)
                x = 0
                ' Addresses 100 to 162 inclusive give 63 reads of 4 bytes each, which fills all
                ' 252 entries.
                byteAddress = 100

                ' 163 total registers
                Do Until byteAddress = 162 + 1

                    ' The address must be loaded before NVM_COMMAND 3 is written, because the
                    ' command acts on it.
                    UpdateWordRegisterValue(deviceIndex, AcadiaR1RegisterList.AcadiaR1.PMB_USER_DATA_00, byteAddress)
                    pmbWriteRegister(AcadiaR1RegisterList.AcadiaR1.PMB_USER_DATA_00.Address)

                    UpdateWordRegisterValue(deviceIndex, AcadiaR1RegisterList.AcadiaR1.NVM_COMMAND, 3)
                    pmbWriteRegister(AcadiaR1RegisterList.AcadiaR1.NVM_COMMAND.Address)

                    ' Add a general delay for good measure
                    Threading.Thread.Sleep(50)

                    ' Read the register. The results get captured in the device buffer and will
                    ' be saved until overwritten
                    pmbReadRegister(AcadiaR1RegisterList.AcadiaR1.FPGA_RW_4.Address)

                    ' Fetch next 4 bytes since this was a 32bit read
                    pmbReadRegister(AcadiaR1RegisterList.AcadiaR1.FPGA_RW_6.Address)

                    For y = 0 To 3
                        ' Four consecutive Buffer bytes are taken from FPGA_RW_4's address, so the
                        ' two reads above must cover that span.
                        returnValue(x) = Device(deviceIndex).Buffer(AcadiaR1RegisterList.AcadiaR1.FPGA_RW_4.Address + y)
                        x += 1
                    Next

                    byteAddress += 1
                Loop

            Case "AcadiaR2"
                ReDim returnValue(251)
                x = 0
                ' We have to wait until this point to assign these values, otherwise the
                ' Register.CurrentReadWord x.x value is equal to "" and we can't string bit sizes together
                UpdateWordRegisterValue(deviceIndex, AcadiaR2RegisterList.AcadiaR2.TRIM_TRY_PASSWORD,
                                        &HA55A)
                ' Written once before the loop, because every NVM read in the loop follows it.
                pmbWriteRegister(AcadiaR2RegisterList.AcadiaR2.TRIM_TRY_PASSWORD.Address)

                For tempValue = 0 To 62
                    ' Block k covers 37 + 63k to 99 + 63k. Block 0 is 37 to 99 and block 1 is 100
                    ' to 162. Each of the 63 reads gives 4 entries, 252 in all.
                    UpdateWordRegisterValue(deviceIndex, AcadiaR2RegisterList.AcadiaR2.PMB_USER_DATA_00, 37 + (userOTPIndex * 63) + tempValue)
                    pmbWriteRegister(AcadiaR2RegisterList.AcadiaR2.PMB_USER_DATA_00.Address)
                    UpdateWordRegisterValue(deviceIndex, AcadiaR2RegisterList.AcadiaR2.NVM_COMMAND, 3)
                    pmbWriteRegister(AcadiaR2RegisterList.AcadiaR2.NVM_COMMAND.Address)

                    Threading.Thread.Sleep(50)

                    ' Read into the register buffer for the device
                    pmbReadRegister(AcadiaR2RegisterList.AcadiaR2.PMB_MFR_DATE.Address) 'RR01
                    ' Fetch next 2 bytes since this was a 16bit read
                    pmbReadRegister(AcadiaR2RegisterList.AcadiaR2.PMB_MFR_ID.Address) 'R00

                    For y = 0 To 3
                        ' Four bytes from PMB_MFR_ID's address onward, so the MFR_DATE and MFR_ID
                        ' reads must land in that span.
                        returnValue(x) = Device(deviceIndex).Buffer(AcadiaR2RegisterList.AcadiaR2.PMB_MFR_ID.Address + y)
                        x += 1
                    Next

                Next

            Case "AcadieR0"
                ReDim returnValue(251)
                x = 0
                ' We have to wait until this point to assign these values, otherwise the
                ' Register.CurrentReadWord x.x value is equal to "" and we can't string bit sizes together
                UpdateWordRegisterValue(deviceIndex, AcadieR0RegisterList.AcadieR0.TRIM_TRY_PASSWORD,
                                        &HA55A)
                pmbWriteRegister(AcadieR0RegisterList.AcadieR0.TRIM_TRY_PASSWORD.Address)

                For tempValue = 0 To 62
                    ' Same addressing as AcadiaR2: block k covers 37 + 63k to 99 + 63k.
                    UpdateWordRegisterValue(deviceIndex, AcadieR0RegisterList.AcadieR0.PMB_USER_DATA_00, 37 + (userOTPIndex * 63) + tempValue)
                    pmbWriteRegister(AcadieR0RegisterList.AcadieR0.PMB_USER_DATA_00.Address)
                    UpdateWordRegisterValue(deviceIndex, AcadieR0RegisterList.AcadieR0.NVM_COMMAND, 3)
                    pmbWriteRegister(AcadieR0RegisterList.AcadieR0.NVM_COMMAND.Address)

                    Threading.Thread.Sleep(50)

                    ' Read into the register buffer for the device
                    pmbReadRegister(AcadieR0RegisterList.AcadieR0.PMB_MFR_DATE.Address) 'RR01
                    ' Fetch next 2 bytes since this was a 16bit read
                    pmbReadRegister(AcadieR0RegisterList.AcadieR0.PMB_MFR_ID.Address) 'R00

                    For y = 0 To 3
                        returnValue(x) = Device(deviceIndex).Buffer(AcadieR0RegisterList.AcadieR0.PMB_MFR_ID.Address + y)
                        x += 1
                    Next

                Next
            Case "RockyR2"
                ' 76 reads of 4 bytes each give 304 entries.
                ReDim returnValue(76 * 4 - 1)
                x = 0
                ' We have to wait until this point to assign these values, otherwise the
                ' Register.CurrentReadWord x.x value is equal to "" and we can't string bit sizes together

                '* Before reading registers
                UpdateWordRegisterValue(deviceIndex, RockyR2RegisterList.RockyR2.GPR_CUSTOMER,
                                        &H0)
                pmbWriteRegister(RockyR2RegisterList.RockyR2.GPR_CUSTOMER.Address)

                For tempValue = 0 To 75
                    '* Prepare reading parameters
                    UpdateWordRegisterValue(deviceIndex, RockyR2RegisterList.RockyR2.PMB_MFR_ID_0, 46 + (userOTPIndex * 75) + userOTPIndex + tempValue)                    'Index to OTP
                    pmbWriteRegister(RockyR2RegisterList.RockyR2.PMB_MFR_ID_0.Address)

                    '* Start reading operations
                    UpdateWordRegisterValue(deviceIndex, RockyR2RegisterList.RockyR2.NVM_COMMAND, 3)
                    pmbWriteRegister(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)

                    '* Unknown waiting
                    Threading.Thread.Sleep(50)

                    ' Read into the register buffer for the device
                    pmbReadRegister(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_1.Address) 'RR01
                    ' Fetch next 2 bytes since this was a 16bit read
                    pmbReadRegister(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_0.Address) 'R00

                    '* Extract data from read data stream
                    For y = 0 To 3
                        ' Four bytes from PMB_MFR_MODEL_0's address onward, so both reads above
                        ' must fill that span.
                        returnValue(x) = Device(deviceIndex).Buffer(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_0.Address + y)
                        x += 1
                    Next

                Next

        End Select

        Return (returnValue)
    End Function


    ''' <summary>
    ''' Only RockyR2 is handled. Any other family returns Nothing.
    ''' </summary>
    Public Function ReadTargetCRC8FromOTP(deviceIndex As Integer, userOTPIndex As Integer) As String
        Dim tempUInt8 As String

        Select Case Device(deviceIndex).Family
            Case "RockyR2"
                ' This reduces to 46 + 76k + 75, the last address ReadOTPRegister reads for block
                ' k. Block 0 gives 121 and block 1 gives 197.
                UpdateWordRegisterValue(deviceIndex, RockyR2RegisterList.RockyR2.PMB_MFR_ID_0, (46 + ((userOTPIndex + 1) * 75) + userOTPIndex))
                pmbWriteRegister(RockyR2RegisterList.RockyR2.PMB_MFR_ID_0.Address)
                UpdateWordRegisterValue(deviceIndex, RockyR2RegisterList.RockyR2.NVM_COMMAND, 3)
                pmbWriteRegister(RockyR2RegisterList.RockyR2.NVM_COMMAND.Address)

                Threading.Thread.Sleep(50)

                ' Read into the register buffer for the device
                pmbReadRegister(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_1.Address) 'RR01
                ' Fetch next 2 bytes since this was a 16bit read
                pmbReadRegister(RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_0.Address) 'R00

                ' The MODEL_1 text comes first and the MODEL_0 text follows it.
                tempUInt8 = Bin2Hex(Int2Bin(GetRegisterValue(deviceIndex, RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_1), -1).PadLeft(2, "0"c)) +
                            Bin2Hex(Int2Bin(GetRegisterValue(deviceIndex, RockyR2RegisterList.RockyR2.PMB_MFR_MODEL_0), -1).PadLeft(2, "0"c))
        End Select

        Return (tempUInt8)
    End Function


#End Region


    ''' <summary>
    ''' Pumps UI messages until ReadingAllPMBusGo is cleared. The flag is private, so only this
    ''' module can end the wait. Events handled during DoEvents may re-enter this call. The result
    ''' is always True.
    ''' </summary>
    Public Function ReadingAllPMBusDevices() As Boolean

        ReadingAllPMBusGo = True


        While ReadingAllPMBusGo
            Application.DoEvents()
        End While

        Return True

    End Function

End Module
