''' <summary>
''' Shows a peak output-current reading in amperes, either from bytes pushed in through UpdateUC or
''' from a word read from the selected loop when Read is clicked. CustomizeUC fills a read-only help
''' box according to the device family. Both value paths decode the word in PMBus Linear11 form,
''' with a 5-bit exponent in the top bits and an 11-bit mantissa below it, and the value is the
''' mantissa times 2 to the exponent. Because the exponent travels inside the word itself, no device
''' state is consulted to scale the reading.
''' </summary>
Public Class CDCUC
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim BinL As String
            Dim BinF As String
            ' The high byte goes first so the string reads most significant bit first, which puts
            ' the exponent in the top five characters and the mantissa in the remaining eleven.
            Dim Final As String = Byte2Bin(value(1)) & Byte2Bin(value(0))
            BinL = Final.Substring(5)
            BinF = Final.Substring(0, 5)
            ' For high byte &H08 and low byte &H14 the string is 0000100000010100, so exponent
            ' 00001 is 1, mantissa 00000010100 is 20, and the label shows 20 * 2 = 40.00 A.
            lblVout.Text = Format((Sbin2Sng(BinL) * (2 ^ (Sbin2Sng(BinF)))), "##0.00") & " A"
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Dim RawRead(1) As Byte
        ' Doubles the stored address before passing it to pmbReadWord, in the same way the voltage
        ' control does.
        Dim loopaddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        RawRead = pmbReadWord(loopaddress, 220)

        ' On a failed read the label keeps its last value and only the icon changes to Close.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            Dim BinL As String
            Dim BinF As String
            ' Uses the same split as UpdateUC: high byte first, then five exponent characters
            ' followed by eleven mantissa characters.
            Dim Final As String = Byte2Bin(RawRead(1)) & Byte2Bin(RawRead(0))
            BinL = Final.Substring(5)
            BinF = Final.Substring(0, 5)
            lblVout.Text = Format((Sbin2Sng(BinL) * (2 ^ (Sbin2Sng(BinF)))), "##0.00") & " A"
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Public Sub CustomizeUC()
        Dim LocalString As String
        Dim Internal As Boolean
        txtHelp.Clear()
        LocalString = Device(SelectedDeviceIndex).Family
        Select Case LocalString
            Case "Rocky", "RockyR2"
                ' Reads the L0_INTERNAL_DRIVER register word and treats it as a flag that picks
                ' the internal-driver or the external-driver range text.
                Internal = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, RockyRegisterList.Rocky.L0_INTERNAL_DRIVER))
                If Internal Then
                    AppendRegularText(txtHelp, "The MFR_IOUT_PEAK command returns the value of the highest value of IOUT seen by the device since the last read of this command. A second read of MFR_IOUT_PEAK clears the value and returns the current condition." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an internal driver the resolution is 1/64th A and " & _
                        "the range is 0 to 15.984375 A." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO the resolution is 0.976 mA and the range is 0 to 0.999 A.")
                Else
                    AppendRegularText(txtHelp, "The MFR_IOUT_PEAK command returns the value of the highest value of IOUT seen by the device since the last read of this command. A second read of MFR_IOUT_PEAK clears the value and returns the current condition." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an external driver the resolution is 1/8th A and " & _
                        "the range is 0 to 127.875 A." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO the resolution is 0.976 mA and the range is 0 to 0.999 A.")

                End If

            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "This is a manufacturer specific co" & _
                    "mmand, which " & _
                    "continuously records and reports " & _
                    "the highest value of Read Iout. It has the same resolutio" & _
                    "n as Read_Iout, i.e., 0.5A. It has two data bytes are formatted in the Line" & _
                    "ar Data format." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This value is cleared every time it is read." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The implication of that is that if a new Vout peak is reached, a single " & _
                    "read of MFR_IOUT_PEAK will return the correct value.")
            ' Families other than the Rocky and Manhattan types leave the help box empty.
            Case Else

        End Select
        txtHelp.ReadOnly = True
    End Sub


End Class
