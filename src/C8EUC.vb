''' <summary>
''' Shows a PMBus device's second temperature reading in whole degrees C. The bytes come either
''' through UpdateUC or from a command 0x8E read when btnRead is clicked. Both paths decode the word
''' the same way. The two bytes are joined high byte first into a 16-character binary string. The
''' top 5 bits are the exponent, the low 11 bits are the mantissa, and the label shows mantissa
''' times two to the exponent. picRead only reports the outcome of a button read.
''' </summary>
Public Class C8EUC
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value() As Byte)
            Dim tempBinString As String
            Dim strByteData As String
            Dim strWordData As String
            Dim strExponent As String
            Dim strMantissa As String
            strByteData = Byte2Bin(value(1))
            strWordData = Byte2Bin(value(0))
            ' value(1) is the high byte and goes first, so bytes &H12 and &HE8 give
            ' 1110100000010010, which splits into exponent 11101 and mantissa 00000010010.
            tempBinString = strByteData + strWordData                           'create 16bits binary string
            strMantissa = tempBinString.Substring(5)                            'Lower 11 bits for Mantissa data 
            strExponent = tempBinString.Substring(0, 5)                         'Upper 5 bits for Exponent data
            lblVout.Text = Format(Sbin2Sng(strMantissa) * 2 ^ Sbin2Sng(strExponent), "##0") + "°C"
            ' Clears any Ok or Close icon left by an earlier button read, since this value did not
            ' come from one.
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim readBackData(1) As Byte
        Dim tempBinString As String
        Dim strByteData As String
        Dim strWordData As String
        Dim strExponent As String
        Dim strMantissa As String
        Dim m_bt_PMBusAddress As Byte
        ' The stored address is doubled, which shifts it left one bit, before it is passed to
        ' pmbReadWord.
        m_bt_PMBusAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        readBackData = pmbReadWord(m_bt_PMBusAddress, &H8E)
        ' On a USB failure the decode is skipped, so the label keeps its previous text and only
        ' the Close icon changes.
        If UsbError Then                                       'check usb once completed
            GoTo return1                                    'return error
        End If

        picRead.Image = My.Resources.Ok
        strByteData = Byte2Bin(readBackData(1))                                 'convert upper 8 bits to binary
        strWordData = Byte2Bin(readBackData(0))                                 'convert lower 8 bits to binary 
        tempBinString = strByteData + strWordData                               'create 16bits binary string
        strMantissa = tempBinString.Substring(5)                                'Lower 11 bits for Mantissa data 
        strExponent = tempBinString.Substring(0, 5)                             'Upper 5 bits for Exponent data
        lblVout.Text = Format(Sbin2Sng(strMantissa) * 2 ^ Sbin2Sng(strExponent), "##0") + "°C"
        ' Jumps past the error block so a good read keeps the Ok icon.
        GoTo return2
        'error code block
return1:
        picRead.Image = My.Resources.Close
        'return code block 
return2:
    End Sub

    Private Sub C8EUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtHelp.Clear()
        AppendRegularText(txtHelp, "The READ_TEMPERATURE_2 command returns the measured  temperature, in degrees C, with a resolution of 1 C. The two data bytes are formatted in the 11 Bit Linear Data format.")
        txtHelp.ReadOnly = True
    End Sub
End Class
