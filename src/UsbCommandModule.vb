' Drives a USB-to-I2C/PMBus adapter through SI_Write and SI_Read, and reports each outcome in
' UsbError: 0 for success, -1 for a failed or short transfer or an exception, and -2 when the
' adapter's first response byte is nonzero. Requests and responses share UsbIOBuffer, so each
' transfer overwrites the previous response. ReadWordDirect and WriteWordDirect first select a
' 256-byte register page, then move one 16-bit word, and keep Device().Buffer as two-digit hex
' strings. UsbTxRequest and pmbTxRequest store sizes and a delay in module fields that i2cTxRx and
' pmbTxRx read, then wait on a busy flag. CalranexRequest uses these calls to compare a calibrated
' VID against the boot voltage, and GetBuildNumber reads adapter identity.
Imports System.Threading

Partial Module UsbCommandModule
    ''' <summary>
    ''' Module-wide status shared by every transfer routine, so any later call overwrites it.
    ''' </summary>
    Public UsbError As Integer

    Dim UsbWriteRequest As Integer                         ' Holds total number of bytes want to write
    Dim UsbReadRequest As Integer                         ' Hold total number of bytes wanting to read
    ''' <summary>
    ''' Milliseconds that i2cTxRx and pmbTxRx sleep between the write and the read; UsbTxRequest and
    ''' pmbTxRequest set it.
    ''' </summary>
    Dim UsbWriteDelay As Integer

    ''' <summary>
    ''' 7-bit bus address used by DebugI2C; DebugReadRegister doubles it into a Byte, so values
    ''' above 127 overflow.
    ''' </summary>
    Public DebugAddress As Byte
    ''' <summary>
    ''' DebugFrom and DebugTo form an inclusive register range for DebugI2C; if From is greater than
    ''' To, nothing is read.
    ''' </summary>
    Public DebugFrom As Integer
    Public DebugTo As Integer
    ''' <summary>
    ''' When True, CalranexRequest skips the pre-bias check entirely; nothing in this module sets
    ''' it.
    ''' </summary>
    Public AcadiaPreBiasWarningShown As Boolean
    ''' <summary>
    ''' GetBuildNumber fills both versions from little-endian byte pairs; GetBuildNumberLD sets only
    ''' the major version, big-endian.
    ''' </summary>
    Public CurrentMajorVersion As Integer
    Public CurrentMinorVersion As Integer
    Public DonglePN As String
    Public DongleRev As String
    Public BusVoltage As String
    Public EnableLevel As String
    ''' <summary>
    ''' Shared request/response buffer; it must be allocated before any call, and WriteWordDirect
    ''' writes up to index 7.
    ''' </summary>
    Public UsbIOBuffer() As Byte
    ''' <summary>
    ''' Busy flags raised by UsbTxRequest and pmbTxRequest; those functions wait until the flag
    ''' reads False again.
    ''' </summary>
    Private i2cTxRxBusy As Boolean
    Private pmbTxRxBusy As Boolean

    ''' <summary>
    ''' For each AcadiaR2 device with i2cOK = 2, reads both loops' state and, for a loop in state 4,
    ''' rebuilds a 9-bit calibrated VID from the debug bus and compares it with the boot voltage.
    ''' Matching values add a pre-bias warning line.
    ''' </summary>
    Private Sub CalranexRequest()
        Dim deviceIndex As Integer
        Dim warning As String
        Dim L0state As Integer
        Dim L0currState As Integer
        Dim L1state As Integer

        ' warning is reset for each matching device and CalranexPrebiasError is assigned per
        ' device, so after the loop it holds the text from the last device checked.
        For deviceIndex = 0 To TotalDevice - 1
            If Device(deviceIndex).Family = "AcadiaR2" And Device(deviceIndex).i2cOK = 2 Then
                'This code will check for pre-bias OVP condition
                If Not AcadiaPreBiasWarningShown Then
                    warning = ""
                    ' L0state becomes a running sum of ReadWordDirect and WriteWordDirect return
                    ' codes, each 0 or negative, so any failure leaves it nonzero.
                    L0state = 0
                    Try
                        ' Each state is read into the cache by ReadWordDirect before
                        ' GetWordRegisterValue takes the field from it; a swallowed exception
                        ' leaves the variable at its earlier value.
                        L0state = ReadWordDirect(deviceIndex, AcadiaR2.L0_SST_CURR_STATE)
                    Catch ex As Exception
                    End Try
                    Try
                        L0currState = GetWordRegisterValue(deviceIndex, AcadiaR2.L0_SST_CURR_STATE)
                    Catch ex As Exception
                    End Try
                    Try
                        L0state = L0state + ReadWordDirect(deviceIndex, AcadiaR2.L1_SST_CURR_STATE)
                    Catch ex As Exception
                    End Try
                    Try
                        L1state = GetWordRegisterValue(deviceIndex, AcadiaR2.L1_SST_CURR_STATE)
                    Catch ex As Exception
                    End Try
                    'full MSID check logic
                    'check L0 VID 
                    Try

                        ' Only state value 4 triggers the calibration read for loop 1.
                        If L0currState = 4 Then
                            ' The debug lock is cleared in the cache first, and then the word
                            ' holding it is written to the device.
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.IR_DEBUG_LOCK, 0)
                            L0state = L0state + WriteWordDirect(deviceIndex, AcadiaR2.IR_DEBUG_LOCK.Address)
                            ' Selector 13 provides the byte whose first binary digit becomes the
                            ' top bit of the 9-bit code; selector 14, below, provides the low
                            ' eight bits.
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.DTB_ENABLE, 1)
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.DTB_DATA_SEL, 13)
                            ' WriteWordDirect sends the two cached bytes at DTB_ENABLE's address,
                            ' so the cached values must already be updated.
                            L0state = L0state + WriteWordDirect(deviceIndex, AcadiaR2.DTB_ENABLE.Address)
                            ReadWordDirect(deviceIndex, AcadiaR2.DTB_DATA_OUT)
                            ' The first character of the 8-digit binary string becomes the high
                            ' bit; after concatenation with LowBits, the code has nine digits.
                            Dim HighBit As String = Int2Bin(GetWordRegisterValue(deviceIndex, AcadiaR2.DTB_DATA_OUT), 8).Substring(0, 1)
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.DTB_ENABLE, 1)
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.DTB_DATA_SEL, 14)
                            L0state = L0state + WriteWordDirect(deviceIndex, AcadiaR2.DTB_ENABLE.Address)
                            ReadWordDirect(deviceIndex, AcadiaR2.DTB_DATA_OUT)
                            Dim LowBits As String = Int2Bin(GetWordRegisterValue(deviceIndex, AcadiaR2.DTB_DATA_OUT), 8)
                            ' VIDStepSize affects only the boot value; the calibration below
                            ' always uses 5 mV per count.
                            Dim VIDStepSize As Single = 0.005
                            If GetWordRegisterValue(deviceIndex, AcadiaR2.L0_SVID_VID_STEP_SEL) = 1 Then
                                VIDStepSize = 0.01
                            End If
                            Dim temp As Integer = GetWordRegisterValue(deviceIndex, AcadiaR2.L0_SVID_VID_STEP_SEL)
                            Dim L0VidCal As Single = 0
                            ' If the code is read unsigned, HighBit "1" and LowBits "00101100"
                            ' give 300, and 300 × 0.005 = 1.5 V, rounded to 10 mV.
                            L0VidCal = Math.Round(Bin2Int(HighBit + LowBits, False) * 0.005 * 100) / 100
                            Dim L0VidBoot As Single = 0
                            ' A selector value of 0 takes the boot voltage from the SVID VBOOT
                            ' code; any other value takes it from PMBus VOUT_COMMAND scaled by
                            ' VOUT_MODE.
                            If GetWordRegisterValue(deviceIndex, AcadiaR2.L0_SEL_SVID_OR_PMBUS) = 0 Then
                                Dim vidcode As Integer = GetWordRegisterValue(deviceIndex, AcadiaR2.L0_SVID_VBOOT)
                                If vidcode <> 0 Then
                                    If temp = 1 Then
                                        ' Code 1 maps to the base, which is 0.5 V with step select
                                        ' 1 and 0.25 V otherwise, and each further code adds one
                                        ' step, rounded to 10 mV as the calibration. Example:
                                        ' vidcode 101 with step select 1 gives 100 × 0.01 + 0.5 =
                                        ' 1.5 V. Code 0 leaves L0VidBoot at 0.
                                        L0VidBoot = Math.Round((((vidcode - 1) * (VIDStepSize)) + 0.5) * 100) / 100
                                    Else
                                        L0VidBoot = Math.Round((((vidcode - 1) * (VIDStepSize)) + 0.25) * 100) / 100
                                    End If
                                End If
                            Else
                                ' The first three binary digits are dropped, and the remainder is
                                ' read as a signed exponent N in PMBus linear form. The voltage is
                                ' VOUT_COMMAND × 2^N; for example, N = -9 and a command of 768
                                ' give 768 / 512 = 1.5 V.
                                Dim tempval As String = Int2Bin(GetWordRegisterValue(deviceIndex, AcadiaR2.L0_CMD_VOUT_MODE), -1).Substring(3)
                                Dim vout_mode As Integer = Bin2Int(tempval, True)
                                Dim base_volt As Integer = GetWordRegisterValue(deviceIndex, AcadiaR2.L0_CMD_VOUT_COMMAND)
                                L0VidBoot = Math.Round(base_volt * (2 ^ vout_mode) * 100) / 100
                            End If
                            ' This is an exact Single comparison, so both sides are rounded to
                            ' 10 mV the same way.
                            If L0VidCal = L0VidBoot Then
                                ' The loop-1 text sets warning, and the loop-2 text below is
                                ' appended, so both loops can be reported for the device.
                                warning = "Device " + deviceIndex.ToString + " Loop 1: Pre-bias OVP detected.  Please inspect your board before proceeding." + vbCrLf
                            End If

                        End If
                    Catch ex As Exception
                        MsgBox("breakpoint2")
                    End Try
                    ' Mirrors the loop-1 check with L1 registers and debug selectors 29 and 30;
                    ' its transfer codes still accumulate into L0state.
                    Try

                        'check L1 VID 
                        If L1state = 4 Then
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.IR_DEBUG_LOCK, 0)
                            L0state = L0state + WriteWordDirect(deviceIndex, AcadiaR2.IR_DEBUG_LOCK.Address)
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.DTB_ENABLE, 1)
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.DTB_DATA_SEL, 29)
                            L0state = L0state + WriteWordDirect(deviceIndex, AcadiaR2.DTB_ENABLE.Address)
                            ReadWordDirect(deviceIndex, AcadiaR2.DTB_DATA_OUT)
                            Dim HighBit As String = Int2Bin(GetWordRegisterValue(deviceIndex, AcadiaR2.DTB_DATA_OUT), 8).Substring(0, 1)
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.DTB_ENABLE, 1)
                            UpdateWordRegisterValue(deviceIndex, AcadiaR2.DTB_DATA_SEL, 30)
                            L0state = L0state + WriteWordDirect(deviceIndex, AcadiaR2.DTB_ENABLE.Address)
                            ReadWordDirect(deviceIndex, AcadiaR2.DTB_DATA_OUT)
                            Dim LowBits As String = Int2Bin(GetWordRegisterValue(deviceIndex, AcadiaR2.DTB_DATA_OUT), 8)
                            Dim VIDStepSize As Single = 0.005
                            If GetWordRegisterValue(deviceIndex, AcadiaR2.L1_SVID_VID_STEP_SEL) = 1 Then
                                VIDStepSize = 0.01
                            End If
                            Dim temp As Integer = GetWordRegisterValue(deviceIndex, AcadiaR2.L1_SVID_VID_STEP_SEL)
                            Dim L1VidCal As Single = 0
                            L1VidCal = Math.Round(Bin2Int(HighBit + LowBits, False) * 0.005 * 100) / 100
                            Dim L1VidBoot As Single = 0
                            If GetWordRegisterValue(deviceIndex, AcadiaR2.L1_SEL_SVID_OR_PMBUS) = 0 Then
                                Dim vidcode As Integer = GetWordRegisterValue(deviceIndex, AcadiaR2.L1_SVID_VBOOT)
                                If vidcode <> 0 Then
                                    If temp = 1 Then
                                        L1VidBoot = Math.Round((((vidcode - 1) * (VIDStepSize)) + 0.5) * 100) / 100
                                    Else
                                        L1VidBoot = Math.Round((((vidcode - 1) * (VIDStepSize)) + 0.25) * 100) / 100
                                    End If
                                End If
                            Else
                                Dim tempval As String = Int2Bin(GetWordRegisterValue(deviceIndex, AcadiaR2.L1_CMD_VOUT_MODE), -1).Substring(3)
                                Dim vout_mode As Integer = Bin2Int(tempval, True)
                                Dim base_volt As Integer = GetWordRegisterValue(deviceIndex, AcadiaR2.L1_CMD_VOUT_COMMAND)
                                L1VidBoot = Math.Round(base_volt * (2 ^ vout_mode) * 100) / 100
                            End If
                            ' Exact Single comparison again, with both sides rounded to 10 mV in
                            ' the same way.
                            If L1VidCal = L1VidBoot Then
                                warning = warning + "Device " + deviceIndex.ToString + " Loop 2: Pre-bias OVP detected.  Please inspect your board before proceeding." + vbCrLf
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                    CalranexPrebiasError = warning
                End If
            End If
        Next
    End Sub

    'SVID registers are direct-mapped into USB, so there are no wrapper functions for i2c addressing
    Public Function ReadWordDirect(ByVal deviceIndex As Integer, ByVal register As stRegisterList) As Integer
        ' Reads the aligned 16-bit word that contains register.Address into
        ' Device(deviceIndex).Buffer, returning UsbError. In offline mode, it sends nothing and
        ' returns 0 without touching the cache.
        Dim address As Integer
        Dim i2cRegAddress As Integer
        Dim invalidI2c As Integer
        address = register.Address
        ' An odd address is aligned down so that the word covers both bytes; for example, 0x1A3
        ' becomes 0x1A2.
        If address Mod 2 = 1 Then address -= 1
        i2cRegAddress = address Mod 256
        Dim i2cRegPage As Integer
        ' The page is the high byte and the offset the low byte; 0x1A2 gives page 1 and offset
        ' 0xA2.
        i2cRegPage = Math.Truncate(address / 256)
        If OnlineMode Then

            'set page byte
            If Not i2cRegAddress = &HFF Then
                ' Seven-byte request that writes the page to register 0xFF at the device's 8-bit
                ' bus address (7-bit address × 2), expecting one response byte, with a 5 ms delay.
                UsbIOBuffer(0) = &H5 : UsbIOBuffer(1) = 0 : UsbIOBuffer(2) = 3
                UsbIOBuffer(3) = Device(deviceIndex).i2cAddress * 2 : UsbIOBuffer(4) = 2 : UsbIOBuffer(5) = &HFF
                UsbIOBuffer(6) = i2cRegPage
                invalidI2c = UsbTxRxFast(7, 1, 5)
                ' A nonzero status byte aborts with -2 before the data read, leaving the cache
                ' unchanged.
                If UsbIOBuffer(0) >= 1 Then
                    UsbError = -2
                    Return UsbError
                End If
            End If

            ' Reads at the in-page offset, expecting three response bytes: the status followed by
            ' the two data bytes.
            UsbIOBuffer(0) = &H5 : UsbIOBuffer(1) = 0 : UsbIOBuffer(2) = 5
            UsbIOBuffer(3) = Device(deviceIndex).i2cAddress * 2 : UsbIOBuffer(4) = 2 : UsbIOBuffer(5) = 1
            UsbIOBuffer(6) = i2cRegAddress
            invalidI2c = UsbTxRxFast(7, 3, 5)
            ' The cache is updated only when UsbError is 0, so a -1 from the transfer also blocks
            ' it.
            If UsbIOBuffer(0) >= 1 Then UsbError = -2
            If UsbError = 0 Then
                ' Hex gives uppercase digits padded to two places, so bytes 0x03 and 0xA5 are
                ' cached as "03" at address and "A5" at address + 1.
                Device(deviceIndex).Buffer(address) = Hex(UsbIOBuffer(1)).PadLeft(2, "0"c)
                Device(deviceIndex).Buffer(address + 1) = Hex(UsbIOBuffer(2)).PadLeft(2, "0"c)
            End If
            Return UsbError
        Else
            UsbError = 0
        End If
        Return UsbError
    End Function
    ''' <summary>
    ''' Writes the two cached bytes at regAddress and regAddress + 1 to Device(deviceIndex),
    ''' after selecting the page as ReadWordDirect does. The cache must hold hex strings, or CByte
    ''' throws to the caller.
    ''' </summary>
    Public Function WriteWordDirect(ByVal deviceIndex As Integer, ByVal regAddress As Integer) As Integer

        ' regAddress is used as given and is not aligned down, unlike in ReadWordDirect.
        Dim i2cRegAddress As Integer
        Dim invalidI2c As Integer
        i2cRegAddress = regAddress Mod 256
        Dim i2cRegPage As Integer
        i2cRegPage = Math.Truncate(regAddress / 256)

        'set page byte
        If Not i2cRegAddress = &HFF Then
            UsbIOBuffer(0) = &H5 : UsbIOBuffer(1) = 0 : UsbIOBuffer(2) = 3
            UsbIOBuffer(3) = Device(deviceIndex).i2cAddress * 2 : UsbIOBuffer(4) = 2 : UsbIOBuffer(5) = &HFF
            UsbIOBuffer(6) = i2cRegPage
            invalidI2c = UsbTxRequest(7, 1, 5)
            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
                Return UsbError
            End If
            System.Threading.Thread.Sleep(5)
        End If

        ' Eight-byte request with command byte 6, carrying the in-page offset and two data bytes;
        ' one response byte comes back.
        UsbIOBuffer(0) = 6 : UsbIOBuffer(1) = 0 : UsbIOBuffer(2) = 3
        UsbIOBuffer(3) = Device(deviceIndex).i2cAddress * 2 : UsbIOBuffer(4) = 3 : UsbIOBuffer(5) = i2cRegAddress
        ' CByte parses the cached string as a hex literal, so "A5" becomes 165.
        UsbIOBuffer(6) = CByte("&H" & Device(deviceIndex).Buffer(regAddress))
        UsbIOBuffer(7) = CByte("&H" & Device(deviceIndex).Buffer(regAddress + 1))
        invalidI2c = UsbTxRxFast(8, 1, 5)
        If UsbIOBuffer(0) >= 1 Then UsbError = -2
        Return UsbError
    End Function
    ''' <summary>
    ''' Reads each register from DebugFrom to DebugTo at DebugAddress; each read overwrites
    ''' UsbIOBuffer and UsbError, so only the last result remains.
    ''' </summary>
    Private Sub DebugI2C()
        Dim i As Integer
        For i = DebugFrom To DebugTo
            DebugReadRegister(DebugAddress, i)
        Next
    End Sub


    ''' <summary>
    ''' Talks to the adapter directly, without the busy-flag handoff: it flushes, writes seven
    ''' bytes, waits 5 ms, then reads two bytes into UsbIOBuffer.
    ''' </summary>
    Private Sub DebugReadRegister(ByVal address As Byte, ByVal register As Integer)

        'Local parameters
        Dim result As Integer
        Dim lengthTransferred As Integer
        Dim temp As UInteger
        Dim totalDevice_sum As UInteger

        temp = 0
        totalDevice_sum = 0

        UsbIOBuffer(0) = &H5 : UsbIOBuffer(1) = 0 : UsbIOBuffer(2) = 5
        UsbIOBuffer(3) = address * 2 : UsbIOBuffer(4) = 1 : UsbIOBuffer(5) = 1
        ' This conversion runs outside the Try, so a register outside 0 to 255 throws to the
        ' caller instead of setting UsbError.
        UsbIOBuffer(6) = CByte(register)

        Try
            ' Flushing discards stale data so that the following read returns this request's
            ' response.
            SI_FlushBuffers(hUSBDevice, &H40, &H40)
            lengthTransferred = 0
            UsbWriteRequest = 7
            result = SI_Write(hUSBDevice, UsbIOBuffer(0), UsbWriteRequest, lengthTransferred, 0)
            ' Or evaluates both tests, so either a short write or a nonzero status code gives -1.
            If lengthTransferred <> UsbWriteRequest Or result <> 0 Then
                UsbError = -1
                Exit Sub
            End If

            UsbError = 0

            'wait 5ms for write to complete

            UsbReadRequest = 2
            Thread.Sleep(5)

            lengthTransferred = 0
            result = SI_Read(hUSBDevice, UsbIOBuffer(0), UsbReadRequest, lengthTransferred, 0)
            If lengthTransferred <> UsbReadRequest Or result <> 0 Then
                UsbError = -1
            Else
                UsbError = 0
            End If
            Thread.Sleep(5)

        Catch ex As Exception
            UsbError = -1
        End Try
    End Sub


    ''' <summary>
    ''' Performs the transfer described by UsbWriteRequest, UsbReadRequest and UsbWriteDelay on the
    ''' bytes already placed in UsbIOBuffer.
    ''' </summary>
    Private Sub i2cTxRx()
        Dim lengthTransferred As Integer
        Dim result As Integer
        Dim temp As UInteger
        Dim totalDevice_sum As UInteger

        temp = 0
        totalDevice_sum = 0

        Try
            SI_FlushBuffers(hUSBDevice, &H40, &H40)
            lengthTransferred = 0
            result = SI_Write(hUSBDevice, UsbIOBuffer(0), UsbWriteRequest, lengthTransferred, 0)
            If lengthTransferred <> UsbWriteRequest Or result <> 0 Then
                UsbError = -1
                Exit Sub
            End If

            UsbError = 0

            ' Any request whose byte 3 is not 0, 1, 7, 8 or 11 sets RegisterModified.
            If UsbIOBuffer(3) <> 0 And UsbIOBuffer(3) <> 1 And UsbIOBuffer(3) <> 7 And UsbIOBuffer(3) <> 8 And UsbIOBuffer(3) <> 11 Then
                RegisterModified = True
            End If

            ' A read request of zero makes this a write-only transfer with no delay.
            If UsbReadRequest > 0 Then
                Thread.Sleep(UsbWriteDelay)

                lengthTransferred = 0
                ' The response overwrites UsbIOBuffer from index 0, replacing the request bytes.
                result = SI_Read(hUSBDevice, UsbIOBuffer(0), UsbReadRequest, lengthTransferred, 0)
                If lengthTransferred <> UsbReadRequest Or result <> 0 Then
                    UsbError = -1
                    Exit Sub
                Else
                    UsbError = 0
                End If
            End If
        Catch ex As Exception
            UsbError = -1
        End Try
    End Sub

    'Issue a write request to the HID USB device.
    Public Function UsbTxRequest(ByVal noWriteRequest As Integer, ByVal noReadRequest As Integer, ByVal writeDelay As Integer) As Integer
        ' Callers must fill UsbIOBuffer before calling, because only the sizes and the delay are
        ' passed here.
        UsbWriteRequest = noWriteRequest
        UsbReadRequest = noReadRequest
        UsbWriteDelay = writeDelay

        'Set flag to indicate i2cTxRx() function is busy communicating with USB Device
        i2cTxRxBusy = True

        'Wait for i2cTxRx() function thread to load UsbIOBuffer with values and make USB Write/Read requests
        While i2cTxRxBusy = True
            ' DoEvents keeps the message loop running while the flag is set; the function returns
            ' only after the flag becomes False, and UsbError then holds that transfer's result.
            Application.DoEvents()
        End While
        Thread.Sleep(5)

        Return UsbError
    End Function

    'SMBus packets use the SMBus MAILBOX for device addresses/register addresses/byte data
    Private Sub pmbTxRx()
        ' Like i2cTxRx, but for the listed families it first selects the loop on the device, then
        ' sends UsbIOBuffer; no buffers are flushed beforehand.
        Dim lengthTransferred As Integer
        Dim result As Integer
        Dim temp As UInteger
        Dim totalDevice_sum As UInteger

        temp = 0
        totalDevice_sum = 0

        Try
            'Form loop page request for Rocky and Acadia families only
            If Device(SelectedDeviceIndex).Family = "Rocky" Or Device(SelectedDeviceIndex).Family = "RockyR2" Or Device(SelectedDeviceIndex).Family = "Acadia" Or Device(SelectedDeviceIndex).Family = "AcadiaR1" Or Device(SelectedDeviceIndex).Family = "AcadiaR2" Or Device(SelectedDeviceIndex).Family = "AcadieR0" Then
                ' A separate local buffer carries the page request, so the caller's bytes in
                ' UsbIOBuffer survive until the main write.
                Dim UsbIORequest(6) As Byte
                UsbIORequest(0) = &H5 : UsbIORequest(1) = 0 : UsbIORequest(2) = 3
                ' Writes SelectedLoopIndex to PMBus PAGE (0x00) at the selected loop's 8-bit PMBus
                ' address.
                UsbIORequest(3) = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2 : UsbIORequest(4) = 2 : UsbIORequest(5) = &H0
                ' CByte throws if SelectedLoopIndex is outside 0 to 255, and the Catch turns that
                ' into -1.
                UsbIORequest(6) = CByte(SelectedLoopIndex)

                lengthTransferred = 0
                result = SI_Write(hUSBDevice, UsbIORequest(0), 7, lengthTransferred, 0)
                If lengthTransferred <> 7 Or result <> 0 Then
                    UsbError = -1
                    Exit Sub
                End If

                Thread.Sleep(UsbWriteDelay)

                'For some reason; something weird happens if we do not make a read request for this
                lengthTransferred = 0
                ' One response byte is read back into the local buffer and then discarded.
                result = SI_Read(hUSBDevice, UsbIORequest(0), 1, lengthTransferred, 0)
                If lengthTransferred <> 1 Or result <> 0 Then
                    UsbError = -1
                    Exit Sub
                End If
                Thread.Sleep(UsbWriteDelay)
            End If

            lengthTransferred = 0
            result = SI_Write(hUSBDevice, UsbIOBuffer(0), UsbWriteRequest, lengthTransferred, 0)
            If lengthTransferred <> UsbWriteRequest Or result <> 0 Then
                UsbError = -1
                Exit Sub
            End If

            UsbError = 0
            ' Same RegisterModified rule as in i2cTxRx.
            If UsbIOBuffer(3) <> 0 And UsbIOBuffer(3) <> 1 And UsbIOBuffer(3) <> 7 And UsbIOBuffer(3) <> 8 And UsbIOBuffer(3) <> 11 Then
                RegisterModified = True
            End If

            If UsbReadRequest > 0 Then
                Thread.Sleep(UsbWriteDelay)

                lengthTransferred = 0
                result = SI_Read(hUSBDevice, UsbIOBuffer(0), UsbReadRequest, lengthTransferred, 0)
                If lengthTransferred <> UsbReadRequest Or result <> 0 Then
                    UsbError = -1
                    Exit Sub
                Else
                    UsbError = 0
                End If
            End If
        Catch ex As Exception
            UsbError = -1
        End Try
    End Sub

    'Issue a write request to the HID USB device.
    Public Function pmbTxRequest(ByVal noWriteRequest As Integer, ByVal noReadRequest As Integer, ByVal writeDelay As Integer) As Integer
        ' Same handoff as UsbTxRequest, but it raises pmbTxRxBusy, so the transfer goes through
        ' the PMBus path.
        UsbWriteRequest = noWriteRequest
        UsbReadRequest = noReadRequest
        UsbWriteDelay = writeDelay

        'Set flag to indicate pmbTxRx() function is busy communicating with USB Device
        pmbTxRxBusy = True

        'Wait for pmbTxRx() function thread to load UsbIOBuffer with values and make USB Write/Read requests
        While pmbTxRxBusy = True
            Application.DoEvents()
        End While
        Thread.Sleep(5)

        Return UsbError
    End Function

    ''' <summary>
    ''' Sends a three-byte version query and reads six bytes: major version, part-number code,
    ''' revision code and minor version. For a USB006 adapter, it also queries the bus voltage and
    ''' enable level.
    ''' </summary>
    Private Sub GetBuildNumber()
        UsbIOBuffer(0) = &H1
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 1

        Try
            Dim result As Integer
            Dim lengthTransferred As Integer
            Dim requestLength As Integer

            SI_FlushBuffers(hUSBDevice, &H40, &H40)

            lengthTransferred = 0
            requestLength = 3
            result = SI_Write(hUSBDevice, UsbIOBuffer(0), requestLength, lengthTransferred, 0)
            If lengthTransferred <> requestLength Or result <> 0 Then
                UsbError = -1
            Else
                UsbError = 0
            End If

            Thread.Sleep(5)

            lengthTransferred = 0
            requestLength = 6
            result = SI_Read(hUSBDevice, UsbIOBuffer(0), requestLength, lengthTransferred, 0)
            ' Only the status code is checked here, not the number of bytes received.
            If Not result = 0 Then
                UsbError = -1
                CurrentMinorVersion = 0
                CurrentMajorVersion = 0
            Else
                UsbError = 0
                ' Little-endian pair: bytes 0x05 and 0x02 give 2 × 256 + 5 = 517.
                CurrentMajorVersion = (256 * UsbIOBuffer(1)) + UsbIOBuffer(0)
                ' Codes 0 to 3 select a part number; any other code leaves DonglePN at its earlier
                ' value.
                If UsbIOBuffer(2) = 0 Then
                    DonglePN = "USB002"
                ElseIf UsbIOBuffer(2) = 1 Then
                    DonglePN = "USB005"
                ElseIf UsbIOBuffer(2) = 2 Then
                    DonglePN = "SVID002"
                ElseIf UsbIOBuffer(2) = 3 Then
                    DonglePN = "USB006"
                Else
                End If

                If UsbIOBuffer(3) = 0 Then
                    DongleRev = "A"
                ElseIf UsbIOBuffer(3) = 1 Then
                    DongleRev = "B"
                Else
                End If

                CurrentMinorVersion = (256 * UsbIOBuffer(5)) + UsbIOBuffer(4)
            End If
            ' If the read failed, DonglePN keeps its earlier value, and that value still decides
            ' this branch.
            If DonglePN = "USB006" Then
                UsbIOBuffer(0) = &H1
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = &H21

                lengthTransferred = 0
                requestLength = 3
                result = SI_Write(hUSBDevice, UsbIOBuffer(0), requestLength, lengthTransferred, 0)
                If lengthTransferred <> requestLength Or result <> 0 Then
                    UsbError = -1
                Else
                    UsbError = 0
                End If

                Thread.Sleep(5)
                lengthTransferred = 0
                requestLength = 4
                result = SI_Read(hUSBDevice, UsbIOBuffer(0), requestLength, lengthTransferred, 0)
                If Not result = 0 Then
                    UsbError = -1
                Else
                    UsbError = 0
                    ' The first two response bytes form a little-endian count; a count above 392
                    ' reports 3.3V and anything else 1.8V.
                    Dim usbval As Integer = (256 * UsbIOBuffer(1)) + UsbIOBuffer(0)
                    If usbval > 392 Then
                        BusVoltage = "3.3V"
                    Else
                        BusVoltage = "1.8V"
                    End If
                End If

                UsbIOBuffer(0) = &H2
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = &H1F
                UsbIOBuffer(3) = &H0
                lengthTransferred = 0
                requestLength = 4
                result = SI_Write(hUSBDevice, UsbIOBuffer(0), requestLength, lengthTransferred, 0)
                If lengthTransferred <> requestLength Or result <> 0 Then
                    UsbError = -1
                    EnableLevel = ""
                Else
                    UsbError = 0
                End If

                Thread.Sleep(5)
                lengthTransferred = 0
                requestLength = 1
                result = SI_Read(hUSBDevice, UsbIOBuffer(0), requestLength, lengthTransferred, 0)
                If Not result = 0 Then
                    UsbError = -1
                    EnableLevel = ""
                Else
                    UsbError = 0
                    ' Bit 7 of the single response byte decides the enable level: set gives "EN
                    ' H", clear gives "EN L".
                    If (UsbIOBuffer(0) And &H80) = &H80 Then
                        EnableLevel = "EN H"
                    Else
                        EnableLevel = "EN L"
                    End If
                End If
            Else
                ' Other adapters get a fixed "3.3V" and an empty enable level.
                BusVoltage = "3.3V"
                EnableLevel = ""
                'no voltage or enable level available other then the usb 006 board
            End If
        Catch
            ' Any exception zeroes both versions but leaves DonglePN, DongleRev and BusVoltage as
            ' they were.
            UsbError = -1
            CurrentMajorVersion = 0
            CurrentMinorVersion = 0
        End Try
        Thread.Sleep(5)
    End Sub
    ''' <summary>
    ''' Sends a one-byte query and reads two bytes into a local buffer, so UsbIOBuffer is untouched;
    ''' it checks both length and status. The major version is big-endian: 0x02, 0x05 gives 517. The
    ''' minor version and part number are not changed.
    ''' </summary>
    Private Sub GetBuildNumberLD()
        Dim result As Integer
        Dim lengthTransferred As Integer
        Dim num As Integer = &H1
        Dim num2 As Integer = &H2
        Dim ldBuffer(3) As Byte
        ldBuffer(0) = &H1

        Try
            lengthTransferred = 0
            result = SI_Write(hUSBDevice, ldBuffer(0), num, lengthTransferred, 0)
            If lengthTransferred <> num Or result <> 0 Then
                UsbError = -1
            Else
                UsbError = 0
            End If

            Thread.Sleep(5)

            lengthTransferred = 0
            result = SI_Read(hUSBDevice, ldBuffer(0), num2, lengthTransferred, 0)
            If lengthTransferred <> num2 Or result <> 0 Then
                UsbError = -1
                CurrentMajorVersion = 0
            Else
                UsbError = 0
                CurrentMajorVersion = (256 * ldBuffer(0)) + ldBuffer(1)
            End If
        Catch
            UsbError = -1
            CurrentMajorVersion = 0
        End Try
    End Sub
End Module
