Partial Module UtilityModule

#Region "DataFormat Utilities"
    ''' <summary>
    ''' Assigned only inside IDtoPN, so it stays Nothing until the first call.
    ''' </summary>
    Private IDtoPNdict As Dictionary(Of Byte, String)

    ''' <summary>
    ''' Convert command code to structure
    ''' Flexible PMBus command structure and lookup table developed for file driven models
    ''' </summary>
    Public Function CommandCode2Structure(ByVal deviceNo As Integer, ByVal loopIndex As Integer, ByVal command As Byte, Optional ByVal deviceMode As String = "STANDARD") As stPMBusCommand
        Dim returnValue As New stPMBusCommand

        Select Case Device(deviceNo).Family

            Case "Manhattan"
                For i = 0 To PMBusCommandList.ManhattanPMBusCommand.Count - 1
                    If PMBusCommandList.ManhattanPMBusCommand(i).Code = command Then
                        returnValue = PMBusCommandList.ManhattanPMBusCommand(i)
                        Exit For
                    End If
                Next

            Case "ManhattanSVID"
                For i = 0 To PMBusCommandList.ManhattanPMBusCommand.Count - 1
                    If PMBusCommandList.ManhattanPMBusCommand(i).Code = command Then
                        returnValue = PMBusCommandList.ManhattanPMBusCommand(i)
                        Exit For
                    End If
                Next

            Case "ManhattanSVIDR1"
                For i = 0 To PMBusCommandList.ManhattanSVIDR1PMBusCommand.Count - 1
                    If PMBusCommandList.ManhattanSVIDR1PMBusCommand(i).Code = command Then
                        returnValue = PMBusCommandList.ManhattanSVIDR1PMBusCommand(i)
                        Exit For
                    End If
                Next

            Case "Comanche"
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.ComanchePMBusCommand
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next

            Case "Baxter"
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.BaxterPMBusCommand
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next

            Case "Salem"
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.SalemPMBusCommand
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next

            Case "Rocky"
                ' A loopIndex below 4, including negative values, uses the switcher table. Any
                ' higher value uses the LDO table.
                If loopIndex < 4 Then
                    For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.RockyPMBusCommandSwitcher
                        returnValue = iPMBusCommand
                        If iPMBusCommand.Code = command Then Return returnValue
                    Next
                Else
                    For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.RockyPMBusCommandLDO
                        returnValue = iPMBusCommand
                        If iPMBusCommand.Code = command Then Return returnValue
                    Next
                End If

            Case "RockyR2"
                If loopIndex < 4 Then
                    For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.RockyR2PMBusCommandSwitcher
                        returnValue = iPMBusCommand
                        If iPMBusCommand.Code = command Then Return returnValue
                    Next
                Else
                    For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.RockyR2PMBusCommandLDO
                        returnValue = iPMBusCommand
                        If iPMBusCommand.Code = command Then Return returnValue
                    Next
                End If

            Case "Acadia"
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.AcadiaPMBusCommandSwitcher
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next
                ' The base table is always searched first. Only "IXVEVO" and "TORRITIX" add a
                ' second table, so any other deviceMode, including the default "STANDARD",
                ' searches the base table alone.
                Select Case deviceMode
                    Case "IXVEVO" 'devices are configured for IXVEVO
                        For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.AcadiaHPPMBusCommandSwitcher
                            returnValue = iPMBusCommand
                            If iPMBusCommand.Code = command Then Return returnValue
                        Next
                    Case "TORRITIX"
                        For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.AcadiaTorritixPMBusCommandSwitcher
                            returnValue = iPMBusCommand
                            If iPMBusCommand.Code = command Then Return returnValue
                        Next
                End Select

            ' Both revisions and TerminatorR0 search all three tables in this order, whatever deviceMode is.
            Case "AcadiaR1", "AcadiaR2", "TerminatorR0"
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.AcadiaPMBusCommandSwitcher
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.AcadiaR1HPPMBusCommandSwitcher
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.AcadiaR1TorritixPMBusCommandSwitcher
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next

            ' deviceMode is ignored here as well, and the table order decides which row wins.
            Case "AcadieR0"
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.AcadieR0PMBusCommandSwitcher
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.AcadieR0HPPMBusCommandSwitcher
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.AcadieR0TorritixPMBusCommandSwitcher
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next

            Case "Evsanor"
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.EvsanorPMBusCommandSwitcher
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next

            Case "M2"
                For Each iPMBusCommand As stPMBusCommand In PMBusCommandList.M2PMBusCommand
                    returnValue = iPMBusCommand
                    If iPMBusCommand.Code = command Then Return returnValue
                Next

        End Select
        If returnValue.Code <> command Then returnValue = New stPMBusCommand
        Return returnValue
    End Function

    ''' <summary>
    ''' Each hex digit becomes four bits, most significant first, so "A3" gives "10100011". A given
    ''' length left-pads the input with "0"; a longer input has only its first length digits
    ''' converted. Any non-hex character makes the whole result "".
    ''' </summary>
    Public Function Hex2Bin(ByVal hexString As String, Optional ByVal length As Integer = -1) As String
        If length = -1 Then
            length = hexString.Length
        Else
            hexString = hexString.PadLeft(length, "0")
        End If

        Dim tempDeciVale, i As Integer
        Dim returnBinString As String = ""

        Try
            For i = 0 To length - 1
                tempDeciVale = CInt("&H" + hexString.Substring(i, 1))
                For j = 1 To 4
                    ' Takes off the weights 8, 4, 2 and 1 in turn, so A (10) emits 1, 0, 1, 0.
                    returnBinString += (tempDeciVale \ (2 ^ (4 - j))).ToString()
                    tempDeciVale = tempDeciVale Mod (2 ^ (4 - j))
                Next
            Next
            Return returnBinString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Sums digit × 16^position, so "1F" gives 1 × 16 + 15 = 31 and "" gives 0. A non-hex
    ''' character, or a value above Integer.MaxValue such as "FFFFFFFF", is caught and returned as
    ''' -1.
    ''' </summary>
    Public Function Hex2Int(ByVal hexString As String) As Integer
        Dim retInt As Integer
        Dim tempString As String = ""
        Dim tempDecValue As Integer
        Try
            For i As Integer = 0 To hexString.Length - 1
                tempString = hexString.Substring(i, 1).ToUpper()
                Select Case tempString
                    Case "A"
                        tempDecValue = 10
                    Case "B"
                        tempDecValue = 11
                    Case "C"
                        tempDecValue = 12
                    Case "D"
                        tempDecValue = 13
                    Case "E"
                        tempDecValue = 14
                    Case "F"
                        tempDecValue = 15
                    Case Else
                        tempDecValue = CInt(tempString)
                End Select
                retInt += tempDecValue * (16 ^ (hexString.Length - 1 - i))
            Next
        Catch ex As Exception
            retInt = -1
        End Try
        Return retInt
    End Function

    ''' <summary>
    ''' Converts Linear Data Formated bytes to a float value.
    ''' </summary>
    ''' <param name="LinearDataByte">Byte array in Little Endian</param>
    Public Function LinearDataFormat2Value(ByVal LinearDataByte As String) As Single
        Dim theBin As String = Hex2Bin(LinearDataByte)

        Dim theExp As String = theBin.Substring(0, 5)
        Dim theMantissa As String = theBin.Substring(5)

        Dim Exp As Integer = Bin2Int(theExp, True)
        Dim Mantissa As Integer = Bin2Int(theMantissa, True)

        Return Mantissa * (2.0 ^ Exp)
    End Function

    ''' <summary>
    ''' Converts Linear Data Formated bytes to a float value.
    ''' </summary>
    ''' <param name="LinearDataByte">Byte array in Little Endian</param>
    Public Function LinearDataFormat2Value(ByVal LinearDataByte() As Byte) As Single
        ' Index 1 is the high byte. PadLeft keeps each byte at two hex digits, because Hex(&H3) is
        ' just "3" and would shift every lower bit. The array needs at least two elements.
        Dim theBin As String = Hex2Bin(Hex(LinearDataByte(1)).PadLeft(2, "0") + Hex(LinearDataByte(0)).PadLeft(2, "0"))

        Dim theExp As String = theBin.Substring(0, 5)
        Dim theMantissa As String = theBin.Substring(5)

        Dim Exp As Integer = Bin2Int(theExp, True)
        Dim Mantissa As Integer = Bin2Int(theMantissa, True)

        Return Mantissa * (2.0 ^ Exp)
    End Function

    ''' <summary>
    ''' Converts the manitissa word to a voltage value, using the resolution provided by exponent word. The word is simply parsed for its integer value
    ''' based on the bit length given. If the data is signed, the twos complement value is determined before being converted to integer.
    ''' </summary>
    ''' <param name="Mantissa">Mantissa byte used to determine voltage</param>
    ''' <param name="Exponent">Exponent word, parsed using the bit length given to determine the resolution of the voltage</param>
    ''' <param name="Signed">Boolean determining if the word should be processed as signed or unsigned</param>
    ''' <returns>Returns value representing voltage</returns>
    Public Function LinearDataFormat2Vout(ByVal Mantissa As String, ByVal Exponent As Integer, Optional ByVal Signed As Boolean = False) As Single
        Dim Mantissa_binary As String = Hex2Bin(Mantissa)
        Dim Mantissa_integer As Integer = Bin2Int(Mantissa_binary, Signed)

        Return Mantissa_integer * (2 ^ Exponent)
    End Function

    ''' <summary>
    ''' Converts the manitissa word to a voltage value, using the resolution provided by exponent word. The word is simply parsed for its integer value
    ''' based on the bit length given. If the data is signed, the twos complement value is determined before being converted to integer.
    ''' </summary>
    ''' <param name="Mantissa">Mantissa byte used to determine voltage</param>
    ''' <param name="Exponent">Exponent word, parsed using the bit length given to determine the resolution of the voltage</param>
    ''' <param name="Signed">Boolean determining if the word should be processed as signed or unsigned</param>
    ''' <returns>Returns value representing voltage</returns>
    Public Function LinearDataFormat2Vout(ByVal Mantissa() As Byte, ByVal Exponent As Integer, Optional ByVal Signed As Boolean = False) As Single
        ' Element 1 is the high byte and element 0 the low byte, as in the byte overload of
        ' LinearDataFormat2Value.
        Dim Mantissa_hex As String = Hex(Mantissa(1)).PadLeft(2, "0") + Hex(Mantissa(0)).PadLeft(2, "0")
        Dim Mantissa_binary As String = Hex2Bin(Mantissa_hex)
        Dim Mantissa_integer As Integer = Bin2Int(Mantissa_binary, Signed)

        Return Mantissa_integer * (2 ^ Exponent)
    End Function

    ''' <summary>
    ''' Converts a voltage value to the bits of the mantissa
    ''' </summary>
    ''' <param name="Voltage">Voltage to convert to LinearDataFormat</param>
    ''' <param name="Exponent">Exponent word, parsed using the bit length given to determine the resolution of the voltage</param>
    ''' <returns>Returns value representing mantissa voltage data</returns>
    Public Function Vout2LinearDataFormat(ByVal Voltage As Single, ByVal Exponent As Integer) As Integer
        Return Voltage / (2 ^ Exponent)
    End Function

    ''' <summary>
    ''' Converts a voltage value to the its hex value with the SVID ranges
    ''' </summary>
    ''' <param name="Voltage">Voltage to convert to LinearDataFormat</param>
    ''' <returns>Returns value representing VID for the given voltage</returns>
    Public Function Vout2VID(ByVal Voltage As Single, Optional ByVal Resolution As Integer = 5) As Object
        Dim milliVoltage As Integer = Voltage * 1000
        Dim base As Integer = 250
        Dim vid As Integer = 0

        If Resolution = 10 Then
            base = 500
        End If

        If milliVoltage < base Then
            Return vid
        Else
            vid = 1
            milliVoltage -= base
            vid += milliVoltage / Resolution
        End If

        Return vid
    End Function

    ''' <summary>
    ''' Translates the VID to a voltage value relative to the given resolution
    ''' </summary>
    ''' <param name="VID">Hex VID value for the desired voltage</param>
    ''' <returns>Returns the voltage the given VID represents</returns>
    Public Function VID2Vout(ByVal VID As Integer, Optional ByVal Resolution As Integer = 5) As Single

        Dim voltage As Single = 0
        Dim base As Integer = 250

        If Resolution = 10 Then
            base = 500
        End If

        If VID = 0 Then
            Return voltage
        Else
            ' VID is passed ByVal, so the caller's value is unchanged.
            VID -= 1
            voltage = base

            voltage = ((VID * Resolution) + voltage) / 1000
        End If

        Return voltage
    End Function

    ''' <summary>
    ''' Translates the productID to a string IC part number
    ''' </summary>
    ''' <param name="productID">Byte value used to translate to a part number</param>
    ''' <returns>String representing part number.</returns>
    Public Function IDtoPN(ByVal productID As Byte) As String
        IDtoPNdict = New Dictionary(Of Byte, String) From {{&H0, ""}, {&H1, "CHL8225G"}, {&H2, "CHL8225G"}, {&H3, "CHL8225G"}, {&H4, "CHL8225G"}, {&H5, "IR3541"}, {&H6, "CHL8225G"}, {&H7, "IR3536"}, {&HD, "CHL8228G"},
                                                           {&HE, "CHL8228G"}, {&HF, "CHL8228G"}, {&H24, "IR3570A"}, {&H27, "IR3595"}, {&H2C, "IR3590"}, {&H2D, "IR36021"}, {&H2E, "IR3585A"}, {&H2F, "IR3585B"}, {&H30, "IR38060"}, {&H32, "IR38062"},
                                                           {&H33, "IR38063"}, {&H34, "IR38064"}, {&H3E, "IR3588"}, {&H3F, "IR3596"}, {&H40, "IR3563B"}, {&H41, "IR3564B"}, {&H42, "IR3565B"}, {&H43, "IR3566B"}, {&H44, "IR3567B"}, {&H45, "IR3570B"},
                                                           {&H46, "ASP1257"}, {&H47, "IR3580"}, {&H48, "IR3581"}, {&H4A, "IR3584"}, {&H4B, "IR3594"}, {&H4C, "IR3591"}, {&H4D, "IR35201"}, {&H4E, "ASP1405I"}, {&H4F, "IR35203"}, {&H50, "IR35204"},
                                                           {&H52, "IRPS5401"}, {&H53, "IRPS5402"}, {&H54, "IR35211"}, {&H56, "IR35207"}, {&H58, "IR35209"}, {&H59, "IR35210"}, {&H5A, "IR35212"}, {&H5D, "IR35215"}, {&H5F, "IR35217"}, {&H60, "IR35218"},
                                                           {&H61, "IR3590B"}, {&H62, "IR3595B"}, {&H63, "IR38163"}, {&H64, "IR38165"}, {&H65, "IR38263"}, {&H66, "IR38265"}, {&H67, "IR38363"}, {&H68, "IR38365"}, {&H6C, "IR35221"}, {&H6D, "IR38164"}, {&H77, "XDPE11280AR0"}, {&HFF, ""}}

        If IDtoPNdict.ContainsKey(productID) Then
            Return IDtoPNdict(productID)
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Scans the buffer byte of the given index to validate if the part number is applicable for the board.
    ''' </summary>
    ''' <param name="index">Device number, used to locate GUI table to set value to</param>
    Public Function ValidPartNumber(ByVal index As Integer) As Boolean
        Dim bufferPointer() As Byte = {&H1, &H2, &H3, &H4, &H5, &H6, &H7, &HD, &HE, &HF, &H27, &H2C, &H2D, &H2E, &H2F, &H30, &H32, &H33, &H34, &H3E, &H3F, &H40, &H41, &H42, &H43, &H44, &H45, &H54, &H46, &H47, &H48,
                                       &H4A, &H4B, &H4C, &H4D, &H4E, &H4F, &H50, &H52, &H54, &H55, &H56, &H57, &H58, &H59, &H5A, &H5C, &H5D, &H5F, &H60, &H61, &H62, &H63, &H64, &H65, &H66, &H67, &H68, &H77}
        Dim bufferPointer2() As Byte = {&H27, &H2C, &H2D, &H2E, &H2F, &H30, &H32, &H33, &H34, &H3E, &H3F, &H40, &H41, &H42, &H43, &H44, &H45, &H54, &H46, &H47, &H48,
                                       &H4A, &H4B, &H4C, &H4D, &H4E, &H4F, &H50, &H52, &H54, &H55, &H56, &H57, &H58, &H59, &H5A, &H5C, &H5D, &H5F, &H60, &H61, &H62, &H63, &H64, &H65, &H66, &H67, &H68, &H6C, &H6D, &H77}
        Dim bufferPointer3() As Byte = {&H24, &H27, &H2C, &H2D, &H2E, &H2F, &H30, &H32, &H33, &H34, &H3E, &H3F, &H40, &H41, &H42, &H43, &H44, &H45, &H54, &H46, &H47, &H48,
                                       &H4A, &H4B, &H4C, &H4D, &H4E, &H4F, &H50, &H52, &H54, &H55, &H56, &H57, &H58, &H59, &H5A, &H5C, &H5D, &H5F, &H60, &H61, &H62, &H63, &H64, &H65, &H66, &H67, &H68, &H77}

        If Board.Customer = "CYSADEX" Or Board.Customer = "M2" Then
            For Each b As Byte In bufferPointer
                If ScanBuffer(&H80 + index) = b Then
                    Return True
                End If
            Next
        ElseIf Board.Customer = "IR3570A" Then
            For Each b As Byte In bufferPointer3
                If ScanBuffer(&H80 + index) = b Then
                    Return True
                End If
            Next
        Else
            For Each b As Byte In bufferPointer2
                If ScanBuffer(&H80 + index) = b Then
                    Return True
                End If
            Next
        End If

        Return False
    End Function

    ''' <summary>
    ''' Convert integer values to a bit string.
    ''' </summary>
    ''' <param name="number">The integer value to convert.</param>
    ''' <param name="bitLength">The length in the resulting bit string. -1 determines the length automatically. Default is -1.</param>
    ''' <returns>The bit string.</returns>
    Public Function Int2Bin(ByVal number As Integer, Optional ByVal bitLength As Integer = -1) As String
        Dim retString As String = ""

        If number < 0 Then
            ' Convert.ToString gives the full 32-bit two's complement of a negative Integer.
            retString = Convert.ToString(number, 2).PadLeft(8, "1")
            If bitLength = -1 Then
                ' Drops the redundant leading ones but keeps one as the sign bit, then refills
                ' with ones to a whole number of bytes. For example, -5 becomes "1011" then
                ' "11111011", and -200 becomes 9 bits, padded to 16 as "1111111100111000".
                Dim posOfLastZero As Integer = retString.IndexOf("0")
                ' Only -1 has no zero bit, and it becomes "11111111".
                If posOfLastZero = -1 Then
                    retString = Right(retString, 8)
                Else
                    retString = "1" & retString.Substring(posOfLastZero)
                    retString = retString.PadLeft(Math.Ceiling(retString.Length / 8) * 8, "1")
                End If
            Else
                ' Keeps the low bitLength bits, which is still valid two's complement as long as
                ' the value fits.
                retString = Right(retString, bitLength)
            End If
        Else
            If bitLength = -1 Then
                retString = Convert.ToString(number, 2).PadLeft(8, "0")
                If retString.Length > 8 Then retString = retString.PadLeft(16, "0")
            Else
                retString = Convert.ToString(number, 2).PadLeft(bitLength, "0")
                retString = Right(retString, bitLength)
            End If

        End If

        Return retString
    End Function

    ''' <summary>
    ''' Converts Integer to Boolean
    ''' </summary>
    ''' <param name="value">Integer to be convertied</param>
    Public Function Int2Bln(ByVal value As Integer) As Boolean
        If value = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns a binary number of similar maginute but opposite sign.
    ''' </summary>
    ''' <param name="BitString">Binary number containing a positive value</param>
    ''' <returns>Returns a binary number having a negative value of equal magnitude</returns>
    Public Function Negate(ByVal BitString As String) As String
        Dim NegativeString As String = ""
        Dim i As Integer, z As Integer = BitString.Length

        For i = 1 To z
            If Mid(BitString, i, 1) = "1" Then
                NegativeString += "0"
            Else
                NegativeString += "1"
            End If
        Next

        Return NegativeString
    End Function

    ''' <summary>
    ''' Converts signed binary to integer
    ''' </summary>
    ''' <param name="binary">Signed bit</param>
    ''' <returns>Integer</returns>
    Private Function Sbin2Int(ByVal binary As String) As Integer
        Dim value As Integer

        If binary.Length = 0 Then
            Return &H0
        End If

        value = Bin2Int(binary.Substring(1), False)

        If binary.Substring(0, 1) = "1" Then
            ' negative
            value -= 2 ^ (binary.Length - 1)
        End If

        Return value
    End Function

    ''' <summary>
    ''' Given a number representing a signed binary number ex:"00101",
    ''' it determines the string representation in a 2's complement basis of a positive number:
    '''-binary: the string holding the bits to be evaluated in 2's complement representation
    ''' </summary>
    ''' <param name="BitString">String holding the bits to be evaluated in 2's complement representation</param>
    ''' <returns>Returns value associated with the string, a positive integer in Single format</returns>
    Public Function Sbin2Sng(ByVal BitString As String) As Single
        Dim NumberOfBits As Integer, BinaryIndex As Integer, PlaceValue As Integer, NegativeValue As Boolean = False

        If Mid(BitString, 1, 1) = 1 Then ' if value is negative, complement the bits of BitString
            NegativeValue = True
            BitString = Negate(BitString)
        End If

        NumberOfBits = BitString.Length
        Sbin2Sng = &H0

        For BinaryIndex = 1 To NumberOfBits
            If Mid(BitString, BinaryIndex, 1) = "1" Then
                PlaceValue = 2 ^ (NumberOfBits - BinaryIndex)
                Sbin2Sng += PlaceValue
            End If
        Next

        If NegativeValue = True Then
            Sbin2Sng = -(Sbin2Sng + 1)
        End If
    End Function

    ''' <summary>
    ''' Converts Single values to a bit string.
    ''' </summary>
    ''' <param name="number">The Single value to convert.</param>
    ''' <returns>The bit string</returns>
    Public Function Sng2Bin(ByVal number As Single, ByVal bitLength As Integer) As String
        Dim returnBitStr As String = ""
        Dim multiplier As Integer

        Try
            bitLength -= 1

            If number < 0 Then
                returnBitStr = "1"
                number += 2 ^ bitLength
            Else
                returnBitStr = "0"
            End If

            multiplier = 2 ^ (bitLength - 1)
            While bitLength > 0
                If (number / multiplier >= 1) Then
                    returnBitStr += "1"
                Else
                    returnBitStr += "0"
                End If
                number = number Mod multiplier
                bitLength -= 1
                multiplier = 2 ^ (bitLength - 1)
            End While
            Return returnBitStr
        Catch ex As Exception
            Return "00000000"
        End Try
    End Function

    ''' <summary>
    ''' Converts bits expressed numerically, as string, to boolean.
    ''' "0"=False, "1"=True
    ''' </summary>
    ''' <param name="logic">Bit as string to be converted.</param>
    ''' <returns>Boolean value.</returns>
    Public Function Str2Bln(ByVal logic As String) As Boolean
        If logic = "1" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Expresses the value as twos complement [-128 - 127]
    ''' </summary>
    ''' <param name="InputBinary">Binary number to be converted into 2's complement</param>
    ''' <returns>Returns the binary representation as twos complement</returns>
    Public Function TwosComplement(ByVal InputBinary As String) As String
        Dim ComplementString As String, binaryIndex As Integer

        If InputBinary.Length = 0 Then
            Return ""
        End If

        ComplementString = Negate(InputBinary)

        For binaryIndex = InputBinary.Length - 1 To 0 Step -1
            Dim ComplementBit As String = ComplementString.Substring(binaryIndex, 1)
            If ComplementBit = 1 Then
                ComplementString = ComplementString.Substring(0, binaryIndex) & "0" & ComplementString.Substring(binaryIndex + 1)
            Else
                ComplementString = ComplementString.Substring(0, binaryIndex) & "1" & ComplementString.Substring(binaryIndex + 1)
                Exit For
            End If
        Next

        Return ComplementString
    End Function

#End Region

#Region "SMBus Utilities"

    ''' <summary>
    ''' Converts any address into a slave address for PMBus compliance for DIMM 1-4
    ''' </summary>
    ''' <param name="inputByte">Register to be converted</param>
    ''' <returns>Returns a byte shifted down 1 bit, the LSB being Rd/Wr bit by PMBus standards</returns>
    ''' <remarks>This function only supports DIMM Address (0x50-53) to PMBus addresses (0x28-2B)</remarks>
    Public Function ComanchePMBusAddressConversion(ByVal inputByte As Byte) As Byte
        Dim addressBinString As String = Int2Bin(inputByte, 4)
        Dim pmbusAddressBinString As String = "01" & addressBinString.Substring(0, 1) & addressBinString.Substring(0, 1) & "0" & addressBinString.Substring(1, 3)
        Return Bin2Int(pmbusAddressBinString, False)
    End Function

    ''' <summary>
    ''' Converts an address into the Slave Address as it is expected.
    ''' </summary>
    ''' <param name="inputByte">Register to be converted</param>
    ''' <returns>Returns usb programmer expected format: [57:49]-Slave Address, [48]-Rd/Wr bit</returns>
    Public Function ComancheI2CAddressConversion(ByVal registerMap() As String, ByVal inputByte As Byte) As Byte
        If inputByte = &H0 Then
            Dim LOCAL_PMBUS_ADDR As Byte = GetRegisterValue(registerMap, ComancheRegisterList.Comanche.LOCAL_PMBUS_ADDR)
            Dim Slave_Address As Integer = &H28 + LOCAL_PMBUS_ADDR
            Return CByte(Slave_Address)
        Else
            Return inputByte
        End If
    End Function

    ''' <summary>
    ''' Calculates the CRC-8 Checksum for PMBus transactions. Uses byte array returned from PMBus transaction.
    ''' </summary>
    ''' <returns>Byte item as the CRC-8 Checksum.</returns>
    Public Function CRC8(ByVal dataArray() As Byte, ByVal length As Integer) As Byte

        ' Indexed by (running CRC Xor next byte), which is always 0 to 255, so the table must keep
        ' exactly 256 entries in this order. Each entry is parsed from hex text on every byte
        ' processed.
        Dim CRCTable() As String = {"00", "07", "0E", "09", "1C", "1B", "12", "15", "38", "3F", "36", "31", "24", "23", "2A", "2D",
                                    "70", "77", "7E", "79", "6C", "6B", "62", "65", "48", "4F", "46", "41", "54", "53", "5A", "5D",
                                    "E0", "E7", "EE", "E9", "FC", "FB", "F2", "F5", "D8", "DF", "D6", "D1", "C4", "C3", "CA", "CD",
                                    "90", "97", "9E", "99", "8C", "8B", "82", "85", "A8", "AF", "A6", "A1", "B4", "B3", "BA", "BD",
                                    "C7", "C0", "C9", "CE", "DB", "DC", "D5", "D2", "FF", "F8", "F1", "F6", "E3", "E4", "ED", "EA",
                                    "B7", "B0", "B9", "BE", "AB", "AC", "A5", "A2", "8F", "88", "81", "86", "93", "94", "9D", "9A",
                                    "27", "20", "29", "2E", "3B", "3C", "35", "32", "1F", "18", "11", "16", "03", "04", "0D", "0A",
                                    "57", "50", "59", "5E", "4B", "4C", "45", "42", "6F", "68", "61", "66", "73", "74", "7D", "7A",
                                    "89", "8E", "87", "80", "95", "92", "9B", "9C", "B1", "B6", "BF", "B8", "AD", "AA", "A3", "A4",
                                    "F9", "FE", "F7", "F0", "E5", "E2", "EB", "EC", "C1", "C6", "CF", "C8", "DD", "DA", "D3", "D4",
                                    "69", "6E", "67", "60", "75", "72", "7B", "7C", "51", "56", "5F", "58", "4D", "4A", "43", "44",
                                    "19", "1E", "17", "10", "05", "02", "0B", "0C", "21", "26", "2F", "28", "3D", "3A", "33", "34",
                                    "4E", "49", "40", "47", "52", "55", "5C", "5B", "76", "71", "78", "7F", "6A", "6D", "64", "63",
                                    "3E", "39", "30", "37", "22", "25", "2C", "2B", "06", "01", "08", "0F", "1A", "1D", "14", "13",
                                    "AE", "A9", "A0", "A7", "B2", "B5", "BC", "BB", "96", "91", "98", "9F", "8A", "8D", "84", "83",
                                    "DE", "D9", "D0", "D7", "C2", "C5", "CC", "CB", "E6", "E1", "E8", "EF", "FA", "FD", "F4", "F3"}

        ' Initialize the holding variable to "00".
        Dim holdingCRC As Byte = &H0
        Dim dataByte As Byte
        Dim tableIndex As Integer

        For byteIndex As Integer = 0 To length - 1

            ' Grab the dataByte to be processed.
            dataByte = dataArray(byteIndex)

            ' XOR the dataByte with CRC.
            tableIndex = holdingCRC Xor dataByte

            ' Hold the CRC value.
            holdingCRC = CByte("&H" & CRCTable(tableIndex))
        Next

        ' Return the holding CRC value.
        Return holdingCRC
    End Function

#End Region

End Module
