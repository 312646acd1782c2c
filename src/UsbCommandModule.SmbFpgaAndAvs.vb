' Builds request packets in the shared UsbIOBuffer for I2C/SMBus transfers, PMBus reads and
' writes, and FPGA and AVS frame exchanges, sends them through UsbTxRequest or UsbTxRxFast, and
' reads each reply back out of the same buffer. Every packet starts with a two-byte little-endian
' count of the bytes that follow those two, then an opcode byte. Status travels through the shared
' UsbError and GlobalVariables.NackPosition. Received bytes land in SmbReadData, FpgaRxData or
' AvsRxData, which must already be allocated large enough. Each call overwrites UsbIOBuffer, so
' calls cannot overlap and a reply must be consumed before the next request.
Imports System.Threading
Partial Module UsbCommandModule
    '========================================================================================
    '========================================================================================
    Public FpgaAddress As Byte
    '========================================================================================
    Public SmbReadData() As Byte
    '========================================================================================
    '========================================================================================================
    '====================AVSBus=======================================
    Public FpgaTxFrame(,) As Byte
    ''' <summary>
    ''' ReadFpgaRxData and ReadSnifferData fill it with 64 bytes from UsbIOBuffer index 0.
    ''' ReadFpgaReg and ReadRxExtra store one byte.
    ''' </summary>
    Public FpgaRxData() As Byte
    ''' <summary>
    ''' Needs room for four bytes per frame requested in ReadAvsRxData.
    ''' </summary>
    Public AvsRxData As Byte()
    '========================================================================================================
    Public Function SmbSend(ByRef data() As Byte, ByRef size As Integer) As Integer
        Dim cnt As Integer
        ' The count covers the opcode plus the data: size 300 gives 301, stored as 45 and 1.
        UsbIOBuffer(0) = CByte((size + 1) Mod 256)
        UsbIOBuffer(1) = CByte((size + 1) \ 256)
        UsbIOBuffer(2) = &H3 'WRITE I2C
        For cnt = 0 To size - 1
            ' Data follows the three header bytes, so the whole packet is size+3 bytes.
            UsbIOBuffer(cnt + 3) = data(cnt)
        Next cnt
        cnt = UsbTxRequest(size + 3, 1, &H5S)
        If UsbIOBuffer(0) >= 1 Then UsbError = -2
        GlobalVariables.NackPosition = UsbIOBuffer(0)
        Return UsbError
    End Function
    '========================================================================================================
    Public Function SmbRead(ByRef data() As Byte, ByRef wsize As Integer, ByRef rsize As Integer) As Integer
        Dim CNT As Integer
        UsbIOBuffer(0) = CByte((wsize + 3) Mod 256)
        UsbIOBuffer(1) = CByte((wsize + 3) \ 256)
        UsbIOBuffer(2) = &H5
        UsbIOBuffer(3) = data(0) 'direct address 0-255
        UsbIOBuffer(4) = CByte(rsize)
        ' Counts the write bytes after the address, so wsize must be at least 1.
        UsbIOBuffer(5) = CByte(wsize - 1)
        ' Starts at 1 because data(0) already sits at index 3.
        For cnt = 1 To wsize - 1
            UsbIOBuffer(cnt + 5) = data(cnt)
        Next cnt

        CNT = UsbTxRequest(wsize + 5, rsize + 1, &H5S)
        If UsbIOBuffer(0) >= 1 Then UsbError = -2
        ' Skips the status byte at index 0. On failure, SmbReadData keeps its earlier contents.
        If UsbError = 0 Then Array.Copy(UsbIOBuffer, 1, SmbReadData, 0, rsize)
        GlobalVariables.NackPosition = UsbIOBuffer(0)
        Return UsbError
    End Function
    '========================================================================================================
    Public Function SmbReceive(ByRef data() As Byte, ByRef rsize As Integer) As Integer
        Dim CNT As Integer

        UsbIOBuffer(0) = &H3
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H4
        UsbIOBuffer(3) = data(0) 'only direct address
        UsbIOBuffer(4) = CByte(rsize)
        CNT = UsbTxRequest(5, rsize + 1, &H5S)
        If UsbIOBuffer(0) >= 1 Then UsbError = -2
        If UsbError = 0 Then Array.Copy(UsbIOBuffer, 1, SmbReadData, 0, rsize)
        GlobalVariables.NackPosition = UsbIOBuffer(0)
        Return UsbError
    End Function
    '========================================================================================================
    Public Function UsbTxRxFast(ByVal noWriteRequest As Integer, ByVal noReadRequest As Integer, ByVal writeDelay As Integer) As Integer
        Dim byteTransfer As Integer
        Dim timein As UInteger = 0
        Dim timeout As UInteger = 0
        Try
            ' Clears leftover bytes so they are not read as this reply.
            SI_FlushBuffers(hUSBDevice, &H40, &H40)
            byteTransfer = 0
            UsbError = SI_Write(hUSBDevice, UsbIOBuffer(0), noWriteRequest, byteTransfer, 0)
            If byteTransfer <> noWriteRequest Or UsbError <> 0 Then
                UsbError = -1
                Thread.Sleep(5)
                Return UsbError
            Else
                UsbError = 0
            End If
            If noReadRequest > 0 Then
                System.Threading.Thread.Sleep(writeDelay)
                byteTransfer = 0
                UsbError = SI_Read(hUSBDevice, UsbIOBuffer(0), noReadRequest, byteTransfer, 0)
                If byteTransfer <> noReadRequest Or UsbError <> 0 Then UsbError = -1 Else UsbError = 0
            End If
        Catch ex As Exception
            UsbError = -1
        End Try
        If UsbIOBuffer(0) >= 1 Then UsbError = -2
        ' Every path that gets past the write ends with this 10 ms pause.
        Thread.Sleep(10)
        Return UsbError
    End Function
    '========================================================================================================
    Public Function pmbReadFast(deviceIndex As Integer, loopIndex As Integer, command As Byte, numberOfReadBytes As Integer) As Byte()
        Dim readData(numberOfReadBytes - 1) As Byte
        Dim usbCmdStatus As Integer = 0

        Select Case GlobalVariables.Device(deviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
PMBUS_1_0:      UsbIOBuffer(0) = &H5
                UsbIOBuffer(1) = &H0
                UsbIOBuffer(2) = &H5
                ' Doubles the seven-bit address into the write-address byte, so 0x38 becomes 0x70.
                ' Addresses above 127 overflow CByte.
                UsbIOBuffer(3) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                UsbIOBuffer(4) = CByte(numberOfReadBytes)
                UsbIOBuffer(5) = 1
                UsbIOBuffer(6) = command
                usbCmdStatus = UsbTxRxFast(7, numberOfReadBytes + 1, 5)
            Case "Comanche"
PMBUS_1_1:
            Case "Baxter"
PMBUS_1_2:
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
' Command 0 is read directly from loop 0's address. Every other command goes through the
' pass-through opcode 9.
PMBUS_2_0:      If command = 0 Then
                    UsbIOBuffer(0) = &H5
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H5
                    UsbIOBuffer(3) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                    UsbIOBuffer(4) = CByte(numberOfReadBytes)
                    UsbIOBuffer(5) = 1
                    UsbIOBuffer(6) = command
                    usbCmdStatus = UsbTxRxFast(7, numberOfReadBytes + 1, 5)
                Else
                    ' In the pass-through frame, bytes 5 to 8 write the two bytes 0 and loopIndex
                    ' to the loop's write address, which selects the loop as the PMBus PAGE. Bytes
                    ' 9 to 12 then read command from the same address with bit 0 set, asking for
                    ' numberOfReadBytes.
                    UsbIOBuffer(0) = &HB
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H9 'I2CN_PMbusPassThru_Command
                    UsbIOBuffer(3) = &H0
                    UsbIOBuffer(4) = &H2
                    UsbIOBuffer(5) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)   '70
                    UsbIOBuffer(6) = &H2
                    UsbIOBuffer(7) = &H0
                    UsbIOBuffer(8) = CByte(loopIndex)
                    ' The read address is the write address plus 1, so 0x70 becomes 0x71.
                    UsbIOBuffer(9) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2 + 1)  '71
                    UsbIOBuffer(10) = &H1
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = CByte(numberOfReadBytes)
                    usbCmdStatus = UsbTxRxFast(13, numberOfReadBytes + 1, 5)
                End If
        End Select
        ' The outcome is judged from UsbError and the reply byte, not from usbCmdStatus.
        GlobalVariables.NackPosition = UsbIOBuffer(0)
        If UsbIOBuffer(0) >= 1 Then UsbError = -2
        If UsbError = 0 Then
            ' Data starts at index 1, after the status byte.
            Array.Copy(UsbIOBuffer, 1, readData, 0, numberOfReadBytes)
            Return readData
        Else
            Return readData
        End If
    End Function
    '========================================================================================================
    Public Function pmbWriteFast(ByVal deviceIndex As Integer, ByVal loopIndex As Byte, ByVal command As Byte, ByVal writeData As Byte()) As Integer
        Dim usbCmdStatus As Integer = 0
        Select Case GlobalVariables.Device(deviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
' For two data bytes this gives 6, byte 4 becomes 3 for the command plus the data, and 8 bytes are
' sent with a one-byte reply. More than 251 data bytes overflow CByte.
PMBUS_1_0:      UsbIOBuffer(0) = CByte(4 + writeData.Count)
                UsbIOBuffer(1) = &H0
                UsbIOBuffer(2) = &H3
                UsbIOBuffer(3) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                UsbIOBuffer(4) = CByte(writeData.Count + 1)
                UsbIOBuffer(5) = command

                For cnt = 0 To writeData.Count - 1
                    UsbIOBuffer(6 + cnt) = writeData(cnt)
                Next cnt
                usbCmdStatus = UsbTxRxFast(6 + writeData.Count, 1, 5)
            Case "Comanche" 'Comanche
PMBUS_1_1:

            Case "Baxter"
PMBUS_1_2:

            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
PMBUS_2_0:      If command = 0 Then
                    UsbIOBuffer(0) = CByte(4 + writeData.Count)
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H3
                    UsbIOBuffer(3) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(CInt(loopIndex)).PMBusAddress * 2)
                    UsbIOBuffer(4) = CByte(writeData.Count + 1)
                    UsbIOBuffer(5) = command

                    For cnt = 0 To writeData.Count - 1
                        UsbIOBuffer(6 + cnt) = writeData(cnt)
                    Next cnt
                    usbCmdStatus = UsbTxRxFast(6 + writeData.Count, 1, 5)
                Else
                    ' Counts 10 header bytes after the length, so writeData longer than 245 bytes
                    ' overflows CByte.
                    UsbIOBuffer(0) = CByte(10 + writeData.Count)
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = &H0
                    UsbIOBuffer(4) = &H2
                    UsbIOBuffer(5) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(CInt(loopIndex)).PMBusAddress * 2)   '70
                    UsbIOBuffer(6) = &H2
                    UsbIOBuffer(7) = &H0
                    UsbIOBuffer(8) = loopIndex
                    ' Unlike the read path, the second half reuses the write address because it is
                    ' also a write.
                    UsbIOBuffer(9) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(CInt(loopIndex)).PMBusAddress * 2)  '70

                    UsbIOBuffer(10) = CByte(writeData.Count + 1)
                    UsbIOBuffer(11) = command

                    For cnt = 0 To writeData.Count - 1
                        UsbIOBuffer(12 + cnt) = writeData(cnt)
                    Next cnt
                    usbCmdStatus = UsbTxRxFast(12 + writeData.Count, 1, 5)
                End If
        End Select
        If usbCmdStatus = 0 Then UsbError = 0 Else UsbError = -1
        Return UsbError
    End Function
    '========================================================================================================
    Public Function WriteFpgaFrame(ByVal noFrame As Integer) As Integer
        Dim result As Integer
        Dim cnt As Integer

        For cnt = 0 To noFrame - 1
            UsbIOBuffer(0) = &HC
            UsbIOBuffer(1) = &H0
            UsbIOBuffer(2) = &HF
            UsbIOBuffer(3) = CByte(FpgaAddress * 2)
            UsbIOBuffer(4) = FpgaTxFrame(cnt, 0)
            UsbIOBuffer(5) = FpgaTxFrame(cnt, 1)
            UsbIOBuffer(6) = FpgaTxFrame(cnt, 2)
            UsbIOBuffer(7) = FpgaTxFrame(cnt, 3)
            UsbIOBuffer(8) = FpgaTxFrame(cnt, 4)
            UsbIOBuffer(9) = FpgaTxFrame(cnt, 5)
            UsbIOBuffer(10) = FpgaTxFrame(cnt, 6)
            UsbIOBuffer(11) = FpgaTxFrame(cnt, 7)
            UsbIOBuffer(12) = FpgaTxFrame(cnt, 8)

            UsbIOBuffer(13) = CByte(cnt)

            result = UsbTxRequest(14, 0, &HAS)

            ' Failure is read from the shared UsbError, not from result.
            If UsbError <> 0 Then
                Return UsbError
            End If
        Next cnt
        Return 0
    End Function
    '========================================================================================================
    Public Function ReadAvsRxData(ByVal numberOfFrame As Integer) As Integer
        Dim result As Integer

        UsbIOBuffer(0) = &H3
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H1B
        UsbIOBuffer(3) = CByte(FpgaAddress * 2)
        UsbIOBuffer(4) = CByte(numberOfFrame)

        result = UsbTxRequest(5, numberOfFrame * 4, &H32S)

        If UsbError = 0 Then
            Array.Copy(UsbIOBuffer, 0, AvsRxData, 0, numberOfFrame * 4)
        End If
        Return UsbError
    End Function
    '========================================================================================================
    Public Function WriteAvsFrame(ByVal noFrame As Integer) As Integer
        Dim result As Integer
        Dim cnt As Integer

        For cnt = 0 To noFrame - 1
            UsbIOBuffer(0) = &HB
            UsbIOBuffer(1) = &H0
            UsbIOBuffer(2) = &H1C
            UsbIOBuffer(3) = CByte(FpgaAddress * 2)
            UsbIOBuffer(4) = FpgaTxFrame(cnt, 0)
            UsbIOBuffer(5) = FpgaTxFrame(cnt, 1)
            UsbIOBuffer(6) = FpgaTxFrame(cnt, 2)
            UsbIOBuffer(7) = FpgaTxFrame(cnt, 3)
            UsbIOBuffer(8) = FpgaTxFrame(cnt, 4)
            UsbIOBuffer(9) = FpgaTxFrame(cnt, 5)
            UsbIOBuffer(10) = FpgaTxFrame(cnt, 6)
            UsbIOBuffer(11) = FpgaTxFrame(cnt, 7)
            UsbIOBuffer(12) = CByte(cnt)
            result = UsbTxRequest(13, 0, &HAS)
            If UsbError <> 0 Then
                Return UsbError
            End If
        Next cnt
        Return 0
    End Function
    '========================================================================================================
    Public Function ReadFpgaRxData() As Integer
        UsbIOBuffer(0) = &H2
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H10
        UsbIOBuffer(3) = CByte(FpgaAddress * 2)
        UsbTxRequest(4, 64, &H1ES)
        If UsbError = 0 Then Array.Copy(UsbIOBuffer, 0, FpgaRxData, 0, 64)
        Return UsbError
    End Function
    '========================================================================================================
    Public Function WriteFpgaReg(ByVal regAddr As Byte, ByVal regData As Byte) As Integer
        UsbIOBuffer(0) = &H4
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H11
        UsbIOBuffer(3) = CByte(FpgaAddress * 2)
        UsbIOBuffer(4) = regAddr
        UsbIOBuffer(5) = regData
        UsbTxRequest(6, 0, &HAS)
        Return UsbError
    End Function
    '========================================================================================================
    Public Function ReadFpgaReg(ByVal regAddr As Byte) As Integer
        UsbIOBuffer(0) = &H3
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H12
        UsbIOBuffer(3) = CByte(FpgaAddress * 2)
        UsbIOBuffer(4) = regAddr
        UsbTxRequest(5, 1, &HAS)
        If UsbError = 0 Then FpgaRxData(0) = UsbIOBuffer(0)
        Return UsbError
    End Function
    '========================================================================================================
    Public Function ReadSnifferData(ByVal address As Byte, ByVal loc As Byte) As Integer
        UsbIOBuffer(0) = &H4
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H13
        UsbIOBuffer(3) = CByte(FpgaAddress * 2)
        UsbIOBuffer(4) = address
        UsbIOBuffer(5) = loc
        UsbTxRequest(6, 64, &H14S)
        If UsbError = 0 Then Array.Copy(UsbIOBuffer, 0, FpgaRxData, 0, 64)
        Return UsbError
    End Function
    '========================================================================================================
    Public Function ReadRxExtra() As Integer
        UsbIOBuffer(0) = &H2
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H14
        UsbIOBuffer(3) = &H9
        UsbTxRequest(4, 8, &HAS)
        FpgaRxData(0) = UsbIOBuffer(0)
        Return UsbError
    End Function
    '========================================================================================================
    Public Function SetTADelay(ByVal delay As Byte) As Integer
        UsbIOBuffer(0) = &H2
        UsbIOBuffer(1) = &H0
        UsbIOBuffer(2) = &H15
        UsbIOBuffer(3) = delay
        UsbTxRequest(4, 0, &H5S)
        Return UsbError
    End Function
    '------------------------------------------------------------------------------------------------------------
End Module
