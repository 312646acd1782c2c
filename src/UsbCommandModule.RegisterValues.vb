' Reads and writes bit fields of device registers, and moves PMBus values between a register cache
' and the USB adapter. Registers are held as hex strings, either in a device's Buffer or in a
' caller's string array. A field read converts one byte, or for word-based families a byte pair
' with the high byte first, to a binary string, cuts Length characters at Offset, and converts the
' result back. The Write and Read functions first change the cache and then call the I2C helpers
' with the register address. The pmbRead functions return cached PMBus bytes offline and query the
' adapter through the shared UsbIOBuffer when OnlineMode is set.
Imports System.Runtime.InteropServices
Imports System.Math
Imports cGpio_PowIR
Imports System.Data.SqlClient
Imports System.Data.OleDb


Partial Module UsbCommandModule
    

    ''' <summary>
    ''' Splices a field into one byte of configFile, which is passed ByRef so the caller's array is
    ''' changed in place. Values too large for the field are clamped to all ones; for example, 9 in
    ''' a 3-bit field becomes 7. Offset counts characters from the start of the binary string that
    ''' Hex2Bin returns.
    ''' </summary>
    Public Sub UpdateRegisterValue(ByRef configFile() As String, ByVal register As stRegisterList, ByVal registerValue As Integer)

        If registerValue >= 2 ^ register.Length Then registerValue = 2 ^ register.Length - 1

        Dim strRegisterValue As String = Hex2Bin(configFile(register.Address))

        ' Keeps the characters before Offset and after Offset+Length, so only the field's own bits
        ' change.
        strRegisterValue = strRegisterValue.Substring(0, register.Offset) & Int2Bin(registerValue, register.Length) & strRegisterValue.Substring(register.Offset + register.Length)

        configFile(register.Address) = Bin2Hex(strRegisterValue)

    End Sub

    ''' <summary>
    ''' Chooses between a 16-bit and an 8-bit read by the device's Family string. The same family
    ''' list appears in ReadRegister, so the two must be kept in step.
    ''' </summary>
    Public Function GetRegisterValue(ByVal deviceIndex As Integer, ByVal register As stRegisterList) As Integer

        Select Case Device(deviceIndex).Family

            Case "Acadia", "AcadiaR1", "AcadiaR2", "Rocky", "RockyR2", "AcadieR0"

                ' Rounds the address down to even, so 5 and 4 both use bytes 4 and 5. The odd byte
                ' is put first, which makes the 16-character string high byte first; an Offset of
                ' 0 therefore starts at the top bit of the odd byte.
                Dim addr As Integer = register.Address - register.Address Mod 2
                Dim strRegisterValue As String = Hex2Bin(Device(deviceIndex).Buffer(addr + 1)) & Hex2Bin(Device(deviceIndex).Buffer(addr))
                strRegisterValue = strRegisterValue.Substring(register.Offset, register.Length)

                Return Bin2Int(strRegisterValue)

            Case Else

                Dim strRegisterValue As String = Hex2Bin(Device(deviceIndex).Buffer(register.Address))
                strRegisterValue = strRegisterValue.Substring(register.Offset, register.Length)

                Return Bin2Int(strRegisterValue)
        End Select


    End Function

    ''' <summary>
    ''' Same 8-bit field extraction as the Case Else branch above, but it reads a caller-supplied
    ''' register map instead of a device's Buffer.
    ''' </summary>
    Public Function GetRegisterValue(ByVal regmap() As String, ByVal register As stRegisterList) As Integer

        Dim strRegisterValue As String = Hex2Bin(regmap(register.Address))
        strRegisterValue = strRegisterValue.Substring(register.Offset, register.Length)

        Return Bin2Int(strRegisterValue)


    End Function

    ''' <summary>
    ''' Changes the stored register value first, then writes the register address over I2C and
    ''' returns whatever i2cWriteRegister returns.
    ''' </summary>
    Public Function WriteRegister(deviceIndex As Integer, ByVal register As stRegisterList, ByVal registerValue As Integer) As Integer

        UpdateRegisterValue(register, registerValue)

        Return i2cWriteRegister(register.Address)

    End Function
    ''' <summary>
    ''' Word-based families are read as a 16-bit word for this device index; all other families read
    ''' a single register at the address.
    ''' </summary>
    Public Function ReadRegister(deviceIndex As Integer, ByVal register As stRegisterList) As Integer

        If Device(deviceIndex).Family = "Acadia" Or _
            Device(deviceIndex).Family = "AcadiaR1" Or _
            Device(deviceIndex).Family = "AcadiaR2" Or _
            Device(deviceIndex).Family = "AcadieR0" Or _
            Device(deviceIndex).Family = "Rocky" Or _
            Device(deviceIndex).Family = "RockyR2" Then


            Return i2cReadWord(deviceIndex, register.Address)

        Else

            Return I2cReadRegister(register.Address)

        End If


    End Function

    ''' <summary>
    ''' Always uses the 16-bit layout, whatever the device's family, so it suits only registers laid
    ''' out as even/odd byte pairs.
    ''' </summary>
    Public Function GetWordRegisterValue(deviceIndex As Integer, ByVal register As stRegisterList) As Integer

        Dim addr As Integer = register.Address - register.Address Mod 2
        Dim strRegisterValue As String = Hex2Bin(Device(deviceIndex).Buffer(addr + 1)) & Hex2Bin(Device(deviceIndex).Buffer(addr))
        strRegisterValue = strRegisterValue.Substring(register.Offset, register.Length)

        Return Bin2Int(strRegisterValue)

    End Function

    Public Function GetWordRegisterValue(ByVal regmap() As String, ByVal register As stRegisterList) As Integer

        Dim addr As Integer = register.Address - register.Address Mod 2
        Dim strRegisterValue As String = Hex2Bin(regmap(addr + 1)) & Hex2Bin(regmap(addr))

        strRegisterValue = strRegisterValue.Substring(register.Offset, register.Length)
        Return Bin2Int(strRegisterValue)

    End Function
    ''' <summary>
    ''' Read-modify-write of a field within a 16-bit register pair in Device(index).Buffer. The
    ''' split back into bytes assumes each Hex2Bin result is 8 characters, giving a 16-character
    ''' string. For example, Address 7 with Offset 4 and Length 4 maps to pair 6/7 and changes only
    ''' the lower four bits of the high byte, Buffer(7).
    ''' </summary>
    Public Sub UpdateWordRegisterValue(ByVal index As Integer, ByVal register As stRegisterList, ByVal registerValue As Integer)
        Dim addr As Integer = register.Address - register.Address Mod 2
        Dim strRegisterValue As String = Hex2Bin(Device(index).Buffer(addr + 1)) & Hex2Bin(Device(index).Buffer(addr))

        If registerValue >= 2 ^ register.Length Then registerValue = 2 ^ register.Length - 1
        strRegisterValue = strRegisterValue.Substring(0, register.Offset) & Int2Bin(registerValue, register.Length) & strRegisterValue.Substring(register.Offset + register.Length)
        ' The low half of the string goes back to the even address and the high half to the odd
        ' address, the reverse of the order in which they were joined.
        Device(index).Buffer(addr) = Bin2Hex(strRegisterValue.Substring(8, 8))
        Device(index).Buffer(addr + 1) = Bin2Hex(strRegisterValue.Substring(0, 8))

    End Sub


    ''' <summary>
    ''' Same splice as the index overload, applied to a caller's array passed ByRef.
    ''' </summary>
    Public Sub UpdateWordRegisterValue(ByRef buffer() As String, ByVal register As stRegisterList, ByVal registerValue As Integer)

        Dim addr As Integer = register.Address - register.Address Mod 2
        Dim strRegisterValue As String = Hex2Bin(buffer(addr + 1)) & Hex2Bin(buffer(addr))

        If registerValue >= 2 ^ register.Length Then registerValue = 2 ^ register.Length - 1
        strRegisterValue = strRegisterValue.Substring(0, register.Offset) & Int2Bin(registerValue, register.Length) & strRegisterValue.Substring(register.Offset + register.Length)
        buffer(addr) = Bin2Hex(strRegisterValue.Substring(8, 8))
        buffer(addr + 1) = Bin2Hex(strRegisterValue.Substring(0, 8))

    End Sub

    ''' <summary>
    ''' Stores the new field in the device buffer first, so i2cWriteWord sends the updated word for
    ''' this address.
    ''' </summary>
    Public Function WriteWordRegister(deviceIndex As Integer, ByVal register As stRegisterList, ByVal registerValue As Integer) As Integer

        UpdateWordRegisterValue(deviceIndex, register, registerValue)

        Return i2cWriteWord(register.Address)

    End Function

    ''' <summary>
    ''' Decodes a cached PMBus word as a number. Each loop has a 1024-entry block, with PMBus data
    ''' at offset 512 and two entries per command code; for example, loop 0 and code 139 give
    ''' 1024+512+278 = 1814.
    ''' </summary>
    Public Function GetPmbRegisterValue(deviceIndex As Integer, loopIndex As Integer, pmbusCommandCode As Integer, Optional isVoutRegister As Boolean = False) As Single

        Dim bytBuffer(1) As Byte
        Dim strBinary As String
        Dim strInteger As String
        Dim sngResult As Single

        Dim addr As Integer = (loopIndex + 1) * 1024 + 512 + pmbusCommandCode * 2

        ' Buffer entries are hex digits, so prefixing "&H" lets the implicit conversion parse them
        ' as Byte.
        bytBuffer(0) = "&H" & Device(deviceIndex).Buffer(addr)
        bytBuffer(1) = "&H" & Device(deviceIndex).Buffer(addr + 1)

        If isVoutRegister Then
            strBinary = Byte2Bin(bytBuffer(1)) & Byte2Bin(bytBuffer(0))
            ' Gets the exponent by recursively decoding command code 32 for the same loop through
            ' the non-Vout branch. That result is rendered as five binary digits and then read
            ' back by Bin2Int with its second argument True.
            strInteger = Bin2Int(Int2Bin(GetPmbRegisterValue(deviceIndex, loopIndex, 32), 5), True)
            sngResult = Sbin2Sng(strBinary) * 2 ^ strInteger
        Else
            ' Splits the word into an 11-bit mantissa and a 5-bit exponent. For example, high byte
            ' D2 and low byte 40 give exponent bits 11010 and mantissa bits 01001000000.
            strBinary = Byte2Bin(bytBuffer(1)).Substring(5, 3) & Byte2Bin(bytBuffer(0))
            strInteger = Byte2Bin(bytBuffer(1)).Substring(0, 5)
            sngResult = Sbin2Sng(strBinary) * 2 ^ Sbin2Sng(strInteger)
        End If

        Return sngResult


    End Function

    ''' <summary>
    ''' Stores a PMBus word in the same layout that GetPmbRegisterValue reads: low byte at the even
    ''' entry, high byte next. Each byte is stored as two uppercase hex digits, so 5 becomes "05".
    ''' </summary>
    Public Sub UpdatePmbRegisterValue(deviceIndex As Integer, loopIndex As Integer, registerAddress As Integer, lowByte As Byte, highByte As Byte)

        registerAddress = (loopIndex + 1) * 1024 + 512 + registerAddress * 2

        Device(deviceIndex).Buffer(registerAddress) = Hex(lowByte).PadLeft(2, "0")
        Device(deviceIndex).Buffer(registerAddress + 1) = Hex(highByte).PadLeft(2, "0")



    End Sub
    ''' <summary>
    ''' Uses SelectedDeviceIndex and SelectedLoopIndex. The cached value is looked up first, so that
    ''' offline mode has something to return.
    ''' </summary>
    Public Function pmbReadByte(ByVal slaveAddress As Byte, ByVal command As Byte) As Byte

        Dim bytValue As Byte
        Dim intRet As Integer

        Dim addr As Integer

        Select Case Device(SelectedDeviceIndex).Family

            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                addr = (SelectedLoopIndex + 1) * 1024 + 512 + command * 2
                bytValue = "&H" & Device(SelectedDeviceIndex).Buffer(addr)

            Case "Manhattan", "ManhattanSVID"

                ' Manhattan families map command codes through a dictionary instead of computing
                ' an address. An unmapped command, or a family not listed here, leaves bytValue at
                ' 0.
                If ManhattanAddressDict.ContainsKey(command) Then
                    addr = ManhattanAddressDict(command)
                    bytValue = "&H" & Device(SelectedDeviceIndex).Buffer(addr)
                End If

            Case "ManhattanSVIDR1"

                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    addr = ManhattanSVIDR1AddressDict(command)
                    bytValue = "&H" & Device(SelectedDeviceIndex).Buffer(addr)
                End If

        End Select

        If OnlineMode Then

            Select Case Device(SelectedDeviceIndex).Family

                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                    ' Request for loop-based families: it carries the slave address, the loop
                    ' index, slaveAddress+1, the command code and a read count of 1. It is sent as
                    ' 13 bytes, expecting 2 bytes back.
                    UsbIOBuffer(0) = 11
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = SelectedLoopIndex
                    UsbIOBuffer(9) = slaveAddress + 1
                    UsbIOBuffer(10) = 1
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 1

                    intRet = UsbTxRequest(13, 2, 5)

                Case Else

                    ' Shorter 7-byte request for other families, carrying the slave address, the
                    ' count 1 and the command code.
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 5
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 1
                    UsbIOBuffer(5) = 1
                    UsbIOBuffer(6) = command

                    intRet = UsbTxRequest(7, 2, 5)

            End Select


            ' The reply's first byte is the NACK position. Any non-zero value marks the transfer
            ' as failed with UsbError -2.
            NackPosition = UsbIOBuffer(0)

            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If

            ' Otherwise UsbError is whatever UsbTxRequest left. On error, 0 is returned instead of
            ' reply data.
            If UsbError = 0 Then
                pmbReadByte = UsbIOBuffer(1)
            Else
                pmbReadByte = 0
            End If

        Else

            ' In offline mode the cached byte is returned and the error state is cleared.
            UsbError = 0
            pmbReadByte = bytValue

        End If

    End Function


    ''' <summary>
    ''' Identical to the overload above, except that the loop comes from the LoopIndex argument
    ''' rather than SelectedLoopIndex. The device is still SelectedDeviceIndex.
    ''' </summary>
    Public Function pmbReadByte(ByVal slaveAddress As Byte, ByVal LoopIndex As Integer, ByVal command As Byte) As Byte

        Dim bytValue As Byte
        Dim intRet As Integer

        Dim addr As Integer

        Select Case Device(SelectedDeviceIndex).Family

            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                addr = (LoopIndex + 1) * 1024 + 512 + command * 2
                bytValue = "&H" & Device(SelectedDeviceIndex).Buffer(addr)

            Case "Manhattan", "ManhattanSVID"

                If ManhattanAddressDict.ContainsKey(command) Then
                    addr = ManhattanAddressDict(command)
                    bytValue = "&H" & Device(SelectedDeviceIndex).Buffer(addr)
                End If

            Case "ManhattanSVIDR1"

                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    addr = ManhattanSVIDR1AddressDict(command)
                    bytValue = "&H" & Device(SelectedDeviceIndex).Buffer(addr)
                End If

        End Select

        If OnlineMode Then

            Select Case Device(SelectedDeviceIndex).Family

                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                    UsbIOBuffer(0) = 11
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = LoopIndex
                    UsbIOBuffer(9) = slaveAddress + 1
                    UsbIOBuffer(10) = 1
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 1

                    intRet = UsbTxRequest(13, 2, 5)

                Case Else

                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 5
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 1
                    UsbIOBuffer(5) = 1
                    UsbIOBuffer(6) = command

                    intRet = UsbTxRequest(7, 2, 5)

            End Select


            NackPosition = UsbIOBuffer(0)

            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If

            If UsbError = 0 Then
                pmbReadByte = UsbIOBuffer(1)
            Else
                pmbReadByte = 0
            End If

        Else

            UsbError = 0
            pmbReadByte = bytValue

        End If

    End Function

    ''' <summary>
    ''' Returns a two-byte array holding the low byte at index 0 and the high byte at index 1. The
    ''' array is prefilled from the cache, so offline mode and a failed online read both return the
    ''' cached bytes rather than zeros.
    ''' </summary>
    Public Function pmbReadWord(ByVal slaveAddress As Byte, ByVal LoopIndex As Integer, ByVal command As Byte) As Byte()

        Dim intRet As Integer

        Dim bytBuffer(1) As Byte
        Dim addr As Integer

        Select Case Device(SelectedDeviceIndex).Family

            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                addr = (LoopIndex + 1) * 1024 + 512 + command * 2

                bytBuffer(0) = "&H" & Device(SelectedDeviceIndex).Buffer(addr)
                bytBuffer(1) = "&H" & Device(SelectedDeviceIndex).Buffer(addr + 1)

            Case "Manhattan", "ManhattanSVID"

                If ManhattanAddressDict.ContainsKey(command) Then
                    addr = ManhattanAddressDict(command)
                    ' The Manhattan maps keep the word in the opposite order, so the entry after
                    ' the mapped address is taken as the low byte.
                    bytBuffer(0) = "&H" & Device(SelectedDeviceIndex).Buffer(addr + 1)
                    bytBuffer(1) = "&H" & Device(SelectedDeviceIndex).Buffer(addr)
                End If

            Case "ManhattanSVIDR1"

                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    addr = ManhattanSVIDR1AddressDict(command)
                    bytBuffer(0) = "&H" & Device(SelectedDeviceIndex).Buffer(addr + 1)
                    bytBuffer(1) = "&H" & Device(SelectedDeviceIndex).Buffer(addr)
                End If

        End Select

        If OnlineMode Then

            Select Case Device(SelectedDeviceIndex).Family

                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                    UsbIOBuffer(0) = 11
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = LoopIndex
                    UsbIOBuffer(9) = slaveAddress + 1
                    UsbIOBuffer(10) = 1
                    UsbIOBuffer(11) = command
                    ' The read count is 2 here and UsbTxRequest expects 3 bytes back: the NACK
                    ' byte plus two data bytes.
                    UsbIOBuffer(12) = 2

                    intRet = UsbTxRequest(13, 3, 5)

                Case Else

                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 5
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = 1
                    UsbIOBuffer(6) = command

                    intRet = UsbTxRequest(7, 3, 5)
            End Select


            NackPosition = UsbIOBuffer(0)

            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If

            If UsbError = 0 Then
                ' Reply bytes 1 and 2 replace the cached pair, in the order the adapter sent them.
                Array.Copy(UsbIOBuffer, 1, bytBuffer, 0, 2)
                pmbReadWord = bytBuffer
            Else
                pmbReadWord = bytBuffer
            End If

        Else

            UsbError = 0
            pmbReadWord = bytBuffer

        End If

    End Function

End Module
