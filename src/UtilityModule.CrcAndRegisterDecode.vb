' Computes checksums and packs and decodes device register data. CRC8MTP runs a byte-wise lookup
' table over a byte array. The CRC32 routines share one module-level table that
' InitializeCRC32Table fills before each calculation. PMBusPackData gathers the masked bits of one
' register from a hex register map, and DecodeRegister and DecodeRegisterValue read a register
' value for the selected device and pass it, by family, to a family-specific decoder.
Option Explicit On
Imports ElviNex.AcadiaR1RegisterList
Imports ElviNex.AcadiaR2RegisterList
Imports ElviNex.AcadieR0RegisterList
Imports ElviNex.RockyR2RegisterList
Imports ElviNex.Enumerations
Partial Module UtilityModule

#Region "PMBus"

    ''' <summary>
    ''' Only the first length bytes of dataArray are used, and length must not exceed the array
    ''' size. With length 0 the result is the start value &amp;HFF.
    ''' </summary>
    Public Function CRC8MTP(ByVal dataArray() As Byte, length As Integer) As Byte

        Dim crc8mtpArray() As String
        ' The lookup table is stored as two-digit hex strings indexed 0 to 255, and each entry is
        ' turned into a Byte at the point of use.
        crc8mtpArray = New String() {"00", "07", "0E", "09", "1C", "1B", "12", "15", "38", "3F", "36", "31", "24", "23", "2A", "2D", _
                                     "70", "77", "7E", "79", "6C", "6B", "62", "65", "48", "4F", "46", "41", "54", "53", "5A", "5D", _
                                     "E0", "E7", "EE", "E9", "FC", "FB", "F2", "F5", "D8", "DF", "D6", "D1", "C4", "C3", "CA", "CD", _
                                     "90", "97", "9E", "99", "8C", "8B", "82", "85", "A8", "AF", "A6", "A1", "B4", "B3", "BA", "BD", _
                                     "C7", "C0", "C9", "CE", "DB", "DC", "D5", "D2", "FF", "F8", "F1", "F6", "E3", "E4", "ED", "EA", _
                                     "B7", "B0", "B9", "BE", "AB", "AC", "A5", "A2", "8F", "88", "81", "86", "93", "94", "9D", "9A", _
                                     "27", "20", "29", "2E", "3B", "3C", "35", "32", "1F", "18", "11", "16", "03", "04", "0D", "0A", _
                                     "57", "50", "59", "5E", "4B", "4C", "45", "42", "6F", "68", "61", "66", "73", "74", "7D", "7A", _
                                     "89", "8E", "87", "80", "95", "92", "9B", "9C", "B1", "B6", "BF", "B8", "AD", "AA", "A3", "A4", _
                                     "F9", "FE", "F7", "F0", "E5", "E2", "EB", "EC", "C1", "C6", "CF", "C8", "DD", "DA", "D3", "D4", _
                                     "69", "6E", "67", "60", "75", "72", "7B", "7C", "51", "56", "5F", "58", "4D", "4A", "43", "44", _
                                     "19", "1E", "17", "10", "05", "02", "0B", "0C", "21", "26", "2F", "28", "3D", "3A", "33", "34", _
                                     "4E", "49", "40", "47", "52", "55", "5C", "5B", "76", "71", "78", "7F", "6A", "6D", "64", "63", _
                                     "3E", "39", "30", "37", "22", "25", "2C", "2B", "06", "01", "08", "0F", "1A", "1D", "14", "13", _
                                     "AE", "A9", "A0", "A7", "B2", "B5", "BC", "BB", "96", "91", "98", "9F", "8A", "8D", "84", "83", _
                                     "DE", "D9", "D0", "D7", "C2", "C5", "CC", "CB", "E6", "E1", "E8", "EF", "FA", "FD", "F4", "F3"}

        Dim byteData As Byte = &HFF
        Dim i As Integer
        Dim PMBusData As Byte

        For i = 0 To length - 1
            PMBusData = dataArray(i)
            ' The next table index is the running value Xor the input byte, so the value always
            ' stays in 0 to 255. For example, a running &HFF and an input byte &H0F give index
            ' &HF0. Prefixing "&H" lets CByte read the table string as hexadecimal.
            byteData = CByte("&H" + crc8mtpArray(byteData Xor PMBusData))
        Next

        CRC8MTP = byteData

    End Function


    ''' <summary>
    ''' Extracts chosen bits of one register from registerMap and prepends them to
    ''' currentDataString. The extended result is returned, so calling it repeatedly builds a bit
    ''' string whose most recently added register comes first. Every family branch does the same
    ''' work against its own register dictionary, and any other family throws ArgumentException.
    ''' </summary>
    Public Function PMBusPackData(ByVal registerMap() As String, ByVal family As String, registerAddress As Integer, currentDataString As String) As String



        '****************************************************************************************************
        ' This was implemented so that all register reads/writes happen only once per VR - the calculation is done in the Communication version
        ' There is a similar functional block in the compare code in IR_Misc file, 'ProcessOTPImage' function
        ' DO NOT EVER USE with 16bit read/write from Ivy Bridge or VID test code.  REALLY - do not use for 
        '   anything other than writing a OTP value where the user will not be impacted
        '****************************************************************************************************

        Select Case family
            Case "AcadiaR1"
                ' The dictionary keys are register descriptors, so the entry is found by matching
                ' Address, and the first match is taken. The dictionary value is a mask string in
                ' which a "1" marks a bit to keep.
                Dim registerQuery As IEnumerable(Of stRegisterList) = AcadiaR1.dictPMBusOTPRegisters.Keys.Where(Function(key) key.Address = registerAddress).Select(Function(key) key)
                Dim registerItem As stRegisterList = registerQuery(0)
                Dim registerName As String = AcadiaR1.dictPMBusOTPRegisters.Item(registerItem)
                ' The byte at Address+1 is placed before the byte at Address, so the binary string
                ' shows the two-byte register high byte first, as Hex2Bin renders it.
                Dim registerBinary As String = Hex2Bin(registerMap(registerItem.Address + 1) + registerMap(registerItem.Address), -1)
                Dim pmbusOTPString As String = ""
                ' Each mask character lines up with the binary character at the same position. For
                ' example, the mask "0011" with the binary "1010" keeps positions 2 and 3 and
                ' gives "10". The mask must not be longer than the binary string, or Substring
                ' throws.
                For dataIndex As Integer = 0 To registerName.Length - 1
                    Dim pmbusData As String = registerName.Substring(dataIndex, 1)
                    If pmbusData = 1 Then
                        pmbusOTPString = pmbusOTPString + registerBinary.Substring(dataIndex, 1)
                    End If
                Next
                ' Putting the new bits in front means the register packed last ends up leftmost in
                ' the returned string.
                currentDataString = pmbusOTPString + currentDataString

            Case "AcadiaR2"

                Dim registerQuery As IEnumerable(Of stRegisterList) = AcadiaR2.dictPMBusOTPRegisters.Keys.Where(Function(key) key.Address = registerAddress).Select(Function(key) key)
                Dim registerItem As stRegisterList = registerQuery(0)
                Dim registerName As String = AcadiaR2.dictPMBusOTPRegisters.Item(registerItem)
                Dim registerBinary As String = Hex2Bin(registerMap(registerItem.Address + 1) + registerMap(registerItem.Address), -1)
                Dim pmbusOTPString As String = ""
                For dataIndex As Integer = 0 To registerName.Length - 1
                    Dim pmbusData As String = registerName.Substring(dataIndex, 1)
                    If pmbusData = 1 Then
                        pmbusOTPString = pmbusOTPString + registerBinary.Substring(dataIndex, 1)
                    End If
                Next
                currentDataString = pmbusOTPString + currentDataString


            Case "AcadieR0"
                Dim registerQuery As IEnumerable(Of stRegisterList) = AcadieR0.dictPMBusOTPRegisters.Keys.Where(Function(key) key.Address = registerAddress).Select(Function(key) key)
                Dim registerItem As stRegisterList = registerQuery(0)
                Dim registerName As String = AcadieR0.dictPMBusOTPRegisters.Item(registerItem)
                Dim registerBinary As String = Hex2Bin(registerMap(registerItem.Address + 1) + registerMap(registerItem.Address), -1)
                Dim pmbusOTPString As String = ""
                For dataIndex As Integer = 0 To registerName.Length - 1
                    Dim pmbusData As String = registerName.Substring(dataIndex, 1)
                    If pmbusData = 1 Then
                        pmbusOTPString = pmbusOTPString + registerBinary.Substring(dataIndex, 1)
                    End If
                Next
                currentDataString = pmbusOTPString + currentDataString


            Case "RockyR2"
                Dim registerQuery As IEnumerable(Of stRegisterList) = RockyR2.dictPMBusOTPRegisters.Keys.Where(Function(key) key.Address = registerAddress).Select(Function(key) key)
                Dim registerItem As stRegisterList = registerQuery(0)
                Dim registerName As String = RockyR2.dictPMBusOTPRegisters.Item(registerItem)
                Dim registerBinary As String = Hex2Bin(registerMap(registerItem.Address + 1) + registerMap(registerItem.Address), -1)
                Dim pmbusOTPString As String = ""
                For dataIndex As Integer = 0 To registerName.Length - 1
                    Dim pmbusData As String = registerName.Substring(dataIndex, 1)
                    If pmbusData = 1 Then
                        pmbusOTPString = pmbusOTPString + registerBinary.Substring(dataIndex, 1)
                    End If
                Next
                currentDataString = pmbusOTPString + currentDataString


            Case Else
                Throw New ArgumentException(family + " is not valid for UtilityModule/PMBusPackData.")
        End Select

        Return currentDataString


    End Function

#End Region

#Region "Crc32"


    ''' <summary>
    ''' This table is shared by all CRC32 routines. It is allocated on first use and refilled by
    ''' each call to InitializeCRC32Table.
    ''' </summary>
    Dim CRC32Table As Integer()

    ''' <summary>
    ''' Builds the 256-entry table for a right-shifting CRC. Each index is shifted eight times, and
    ''' the polynomial is Xored in whenever the bit shifted out is 1. The values are the same on
    ''' every run, so refilling the table does not change any result.
    ''' </summary>
    Private Sub InitializeCRC32Table()
        Const CRC32DefaultPolynomial As Integer = &HEDB88320
        Dim polynomial As Integer = CRC32DefaultPolynomial
        If CRC32Table Is Nothing Then ReDim CRC32Table(255)
        For i As Integer = 0 To 255
            Dim entry As Integer = i
            For j As Integer = 8 To 1 Step -1
                If (entry And 1) <> 0 Then
                    ' Integer is signed, so a plain divide by 2 would keep the sign bit. Clearing
                    ' bit 0 makes the division exact, and the final And clears bit 31, which gives
                    ' a logical shift right by one bit.
                    entry = ((entry And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                    entry = entry Xor polynomial
                Else
                    entry = ((entry And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                End If
            Next
            CRC32Table(i) = entry
        Next
    End Sub

    ''' <summary>
    ''' The characters of the first lineCount lines are processed in order with nothing between
    ''' lines, so line breaks never enter the checksum. The register starts with all bits set, and
    ''' the result is inverted.
    ''' </summary>
    Public Function CalculateCRC32(line() As String, lineCount As Integer) As Integer

        Dim crc As Integer = &HFFFFFFFF
        InitializeCRC32Table()
        For i As Integer = 0 To lineCount - 1
            For byteCount As Integer = 0 To line(i).Length - 1
                ' Asc gives the character code in the current code page, and that code is used as
                ' the input byte.
                Dim calcByte As Byte = Asc(line(i).Substring(byteCount, 1))
                Dim tableIndex As Integer = (crc And &HFF) Xor calcByte
                ' This emulates an unsigned shift right by 8: the low byte is cleared, the value
                ' is divided exactly by 256, and the sign-extended top byte is masked off.
                crc = ((crc And &HFFFFFF00) \ &H100) And &HFFFFFF    ' use operator >> for Mono
                crc = crc Xor CRC32Table(tableIndex)
            Next

        Next

        ' Not inverts all 32 bits as the final step, so an empty input gives Not &HFFFFFFFF, which
        ' is 0.
        Return Not crc

    End Function

    ''' <summary>
    ''' Runs the same table-driven loop over every byte of the array and gives the same result as
    ''' the string version for identical byte values.
    ''' </summary>
    Public Function CRC32ByteArray(ConfigByte As Byte()) As Integer

        Dim crc As Integer = &HFFFFFFFF
        Dim calcByte As Byte
        Dim tableIndex As Integer
        InitializeCRC32Table()
        For Each calcByte In ConfigByte
            tableIndex = (crc And &HFF) Xor calcByte
            crc = ((crc And &HFFFFFF00) \ &H100) And &HFFFFFF    ' use operator >> for Mono
            crc = crc Xor CRC32Table(tableIndex)
        Next

        Return Not crc

    End Function

    ''' <summary>
    ''' Only the first length bytes are processed, and length must not exceed the array size.
    ''' </summary>
    Public Function CRC32ByteArray(ConfigByte As Byte(), length As Integer) As Integer

        Dim crc As Integer = &HFFFFFFFF
        Dim calcByte As Byte
        Dim tableIndex As Integer
        InitializeCRC32Table()
        For valueIndex As Integer = 0 To length - 1
            tableIndex = (crc And &HFF) Xor ConfigByte(valueIndex)
            crc = ((crc And &HFFFFFF00) \ &H100) And &HFFFFFF    ' use operator >> for Mono
            crc = crc Xor CRC32Table(tableIndex)
        Next
        Return Not crc

    End Function
#End Region

#Region "Decode Register"

    ''' <summary>
    ''' Reads the register for the device at SelectedDeviceIndex. The listed families use the
    ''' word-sized read and all others use GetRegisterValue, and the value is then decoded by
    ''' family.
    ''' </summary>
    Public Function DecodeRegister(register As stRegisterList) As String

        Dim valueLong As Integer

        If Device(SelectedDeviceIndex).Family <> "Acadia" And
            Device(SelectedDeviceIndex).Family <> "AcadiaR1" And
            Device(SelectedDeviceIndex).Family <> "AcadiaR2" And
            Device(SelectedDeviceIndex).Family <> "AcadieR0" And
            Device(SelectedDeviceIndex).Family <> "Rocky" And
            Device(SelectedDeviceIndex).Family <> "RockyR2" Then
            valueLong = GetRegisterValue(SelectedDeviceIndex, register)
        Else
            valueLong = GetWordRegisterValue(SelectedDeviceIndex, register)
        End If

        Return DecodeRegisterValue(Device(SelectedDeviceIndex).Family, register.Name, valueLong)

    End Function

    ''' <summary>
    ''' Builds a register descriptor from text fields. CType throws if address, offset or length is
    ''' not numeric.
    ''' </summary>
    Public Function SetRegister(ByVal name As String, ByVal address As String, ByVal offset As String, ByVal length As String) As stRegisterList
        Dim register As New stRegisterList
        register.Name = name
        register.Address = CType(address, Integer)
        register.Offset = CType(offset, Integer)
        register.Length = CType(length, Integer)
        Return register
    End Function

    ''' <summary>
    ''' Sends value to the decoder for family. When regMap is omitted, the selected device's Buffer
    ''' is used as the register map. The Acadia decoder gets no map. An unlisted family matches no
    ''' case and the function returns Nothing.
    ''' </summary>
    Public Function DecodeRegisterValue(family As String, command As String, value As Integer, Optional regMap As String() = Nothing) As String

        Dim local_regMap As String()
        If IsNothing(regMap) Then
            local_regMap = Device(SelectedDeviceIndex).Buffer
        Else : local_regMap = regMap
        End If

        Select Case family
            Case "Acadia"   'Obsolete but force it to return a value here
                Return DecodeRegisterValueAcadia(family, command, value)
            Case "AcadiaR1"
                Return DecodeRegisterValueAcadiaR1(family, command, value, local_regMap)
            Case "AcadiaR2"
                Return DecodeRegisterValueAcadiaR2(family, command, value, local_regMap)
            Case "AcadieR0"
                Return DecodeRegisterValueAcadieR0(family, command, value, local_regMap)
            Case "Baxter"
                Return DecodeRegisterValueBaxter(family, command, value, local_regMap)
            Case "Comanche"
                Return DecodeRegisterValueComanche(family, command, value, local_regMap)
            Case "Katahdin"
                Return DecodeRegisterValueKatahdin(family, command, value, local_regMap)
            ' Several family names share one decoder, and the exact name is passed on so that
            ' decoder can tell them apart.
            Case "Meldara", "MeldaraB"
                Return DecodeRegisterValueMeldara(family, command, value, local_regMap)
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                Return DecodeRegisterValueManhattan(family, command, value, local_regMap)
            Case "Rocky"
                Return DecodeRegisterValueRocky(family, command, value, local_regMap)
            Case "RockyR2"
                Return DecodeRegisterValueRockyR2(family, command, value, local_regMap)
            Case "Salem"
                Return DecodeRegisterValueSalem(family, command, value, local_regMap)
            Case "M2"
                Return DecodeRegisterValueM2(family, command, value, local_regMap)
            Case Else

        End Select

    End Function

#End Region

End Module
