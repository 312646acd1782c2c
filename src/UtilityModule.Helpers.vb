Option Explicit On

Partial Module UtilityModule

#Region "Bit String Utilities"

    ''' <summary>
    ''' Exponent of the VOUT format, kept between PMBusDecode calls: VOUT_MODE stores it and the
    ''' VOUT-format registers read it.
    ''' </summary>
    Private GlobalExponent As Single

    ''' <summary>
    ''' VOUT_SCALE_LOOP resolution of the Manhattan families, kept by PMBusDecode.
    ''' </summary>
    Private GlobalResolution As Single

    ''' <summary>
    ''' Converts a byte to its eight-character bit string, most significant bit first, so 5 gives
    ''' "00000101".
    ''' </summary>
    Public Function Byte2Bin(ByVal value As Byte) As String
        Return Convert.ToString(value, 2).PadLeft(8, "0"c)
    End Function

    ''' <summary>
    ''' Converts a bit string, most significant bit first, to an integer. Signed reads the first
    ''' bit as the two's complement sign, so "11111" gives -1 signed and 31 unsigned. An empty
    ''' string gives 0.
    ''' </summary>
    Public Function Bin2Int(ByVal binary As String, Optional ByVal signed As Boolean = False) As Integer
        If signed Then
            Return Sbin2Int(binary)
        End If

        Dim value As Integer = 0
        For Each bit As Char In binary
            value = (value << 1) Or If(bit = "1"c, 1, 0)
        Next
        Return value
    End Function

    ''' <summary>
    ''' Converts a bit string, most significant bit first, to upper-case hex with one digit per
    ''' four bits. The string is left-padded with "0" to whole digits, so "00101010" gives "2A"
    ''' and "101" gives "5".
    ''' </summary>
    Public Function Bin2Hex(ByVal binary As String) As String
        Dim digits As Integer = (binary.Length + 3) \ 4
        Dim padded As String = binary.PadLeft(digits * 4, "0"c)
        Dim hexString As String = ""

        For i As Integer = 0 To digits - 1
            hexString &= Hex(Bin2Int(padded.Substring(i * 4, 4), False))
        Next
        Return hexString
    End Function

    ''' <summary>
    ''' Converts an eight-bit string, most significant bit first, to its byte, so "11110000" gives
    ''' 240.
    ''' </summary>
    Public Function Bin2Byte(ByVal binary As String) As Byte
        Return CByte(Bin2Int(binary, False))
    End Function

    ''' <summary>
    ''' True gives 1 and False gives 0, the value of a one-bit register field.
    ''' </summary>
    Public Function Bln2Int(ByVal value As Boolean) As Integer
        If value Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' True gives 1 and False gives 0, as a byte.
    ''' </summary>
    Public Function Bln2Byte(ByVal value As Boolean) As Byte
        If value Then
            Return 1
        Else
            Return 0
        End If
    End Function

#End Region

#Region "Help Text Utilities"

    ''' <summary>
    ''' Appends text at the end of the box in the box's font, not bold.
    ''' </summary>
    Public Sub AppendRegularText(ByVal box As RichTextBox, ByVal text As String)
        AppendStyledText(box, text, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Appends text at the end of the box in the bold form of the box's font.
    ''' </summary>
    Public Sub AppendBoldText(ByVal box As RichTextBox, ByVal text As String)
        AppendStyledText(box, text, FontStyle.Bold)
    End Sub

    Private Sub AppendStyledText(ByVal box As RichTextBox, ByVal text As String, ByVal style As FontStyle)
        box.SelectionStart = box.TextLength
        box.SelectionLength = 0
        box.SelectionFont = New Font(box.Font, style)
        box.SelectedText = text
        box.SelectionFont = box.Font
    End Sub

#End Region

#Region "Command to PMBus Command Conversion"

    ''' <summary>
    ''' Returns the code of the command named command in the device's and loop's command list, as
    ''' CommandName2Structure finds it.
    ''' </summary>
    Public Function Command2Code(ByVal deviceNo As Integer, ByVal loopIndex As Integer, ByVal command As String) As Byte
        Return CommandName2Structure(deviceNo, loopIndex, command).Code
    End Function

    ''' <summary>
    ''' The I2C addresses that a device may not take: 0x00 to 0x08, 0x0C, 0x28, 0x37, 0x61 and 0x78
    ''' to 0x7F.
    ''' </summary>
    Public reservedAddresses As New List(Of Byte)(New Byte() {&H0, &H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8, &HC, &H28, &H37, &H61,
                                                                &H78, &H79, &H7A, &H7B, &H7C, &H7D, &H7E, &H7F})

#End Region

#Region "Configuration Checker Rules"

    ''' <summary>
    ''' Adds one row to CheckerList when the register differs from correctValue; an equal value adds
    ''' nothing. Each entry is written at index TotalCheckerList. For the checkers that have no rule
    ''' helpers of their own.
    ''' </summary>
    Public Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim currentValue As Integer = 0
        currentValue = GetWordRegisterValue(SelectedDeviceIndex, register)

        If currentValue = correctValue Then
        Else
            Dim itemToAdd As New stCheckerList
            itemToAdd.Register = register
            itemToAdd.Value = currentValue
            itemToAdd.NewValue = correctValue
            itemToAdd.Explained = reason
            itemToAdd.Warning = ""
            CheckerList(TotalCheckerList) = itemToAdd
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' Adds one row when the register lies outside min to max inclusive, suggesting the range
    ''' midpoint rounded to even: 3 to 6 gives 4.
    ''' </summary>
    Public Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim currentValue As Integer = 0
        currentValue = GetWordRegisterValue(SelectedDeviceIndex, register)

        If currentValue < min Or currentValue > max Then
            Dim itemToAdd As New stCheckerList
            itemToAdd.Register = register
            itemToAdd.Value = currentValue
            itemToAdd.NewValue = CInt(((min + max) / 2).ToString())
            itemToAdd.Explained = reason
            itemToAdd.Warning = ""
            CheckerList(TotalCheckerList) = itemToAdd
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' A register passes if it equals value or lies within min to max. A failure suggests the range
    ''' midpoint, not value.
    ''' </summary>
    Public Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim currentValue As Integer = GetWordRegisterValue(SelectedDeviceIndex, register)

        If currentValue <> value And (currentValue < min Or currentValue > max) Then
            Dim itemToAdd As New stCheckerList
            itemToAdd.Register = register
            itemToAdd.Value = currentValue
            itemToAdd.NewValue = CInt(((min + max) / 2).ToString())
            itemToAdd.Explained = reason
            itemToAdd.Warning = ""
            CheckerList(TotalCheckerList) = itemToAdd
            TotalCheckerList += 1
        End If
    End Sub

#End Region

End Module
