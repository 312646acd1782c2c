''' <summary>
''' Panel for PMBus command 0x28 (VOUT_DROOP), shown in mΩ and converted per chip family.
''' </summary>
Public Class C28UC

#Region "Public Property"
    ''' <summary>
    ''' Takes a word already read elsewhere, low byte at index 0, and decodes it as btnRead does.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            ' Top 5 bits are the exponent and the low 11 bits are the mantissa.
            Dim completeString As String = Byte2Bin(value(1)) & Byte2Bin(value(0)) 'high byte first, then low byte
            Dim mantissa As String = completeString.Substring(5)
            Dim exponent As String = completeString.Substring(0, 5)

            Select Case Device(SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                    ' The mantissa is unsigned here and each step is 5/256 mΩ. For example, raw
                    ' 0x0033 gives 51 * 5/256 ≈ 0.996 mΩ.
                    SetValue(nudVoutDroop, Bin2Int(mantissa, False) * Math.Pow(2, Sbin2Sng(exponent)) * (5 / 256))
                Case Else
                    ' The mantissa and exponent are both signed. For example, exponent 11001 (-7)
                    ' with mantissa 256 gives 256/128 = 2 mΩ.
                    SetValue(nudVoutDroop, Sbin2Sng(mantissa) * Math.Pow(2, Sbin2Sng(exponent)))
            End Select

            ' Clears the read icon, since this value did not come from the Read button.
            picRead.Image = Nothing
        End Set
    End Property
#End Region

#Region "Write"
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        'declare the variables used in this sub
        Dim receivedBuffer() As Byte = {0, 0}
        'calculate Device address
        Dim DeviceAddr As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        'delete all images in Picturebox control
        picRead.Image = Nothing : picWrite.Image = Nothing

        ' The address is the 7-bit PMBus address shifted left one bit.
        receivedBuffer = pmbReadWord(DeviceAddr, &H28)

        ' On error the box keeps its previous value.
        If UsbError = 0 Then
            'show the image in the Picturebox control)
            picRead.Image = My.Resources.Ok

            Dim completeString As String = Byte2Bin(receivedBuffer(1)) & Byte2Bin(receivedBuffer(0)) 'high byte first, then low byte
            Dim mantissa As String = completeString.Substring(5)
            Dim exponent As String = completeString.Substring(0, 5)

            Select Case Device(SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                    SetValue(nudVoutDroop, Bin2Int(mantissa, False) * Math.Pow(2, Sbin2Sng(exponent)) * (5 / 256))
                Case Else
                    SetValue(nudVoutDroop, Sbin2Sng(mantissa) * Math.Pow(2, Sbin2Sng(exponent)))
            End Select
        Else
            'the command didn't return value so show the image in the Picturebox control
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        'declare the variables used in this sub
        Dim transmitStr As Integer
        'calculate Device address
        Dim DeviceAddr As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        'delete all images in Picturebox control
        picRead.Image = Nothing : picWrite.Image = Nothing

        'manage odd number better by computing the binary of it
        Dim numerator As Single, scalingFactor As Single
        Dim TransmitBufferHigh As Byte, TransmitBufferLow As Byte

        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "Baxter", "Salem", "ManhattanSVID", "ManhattanSVIDR1"
                ' Lowering Maximum clamps a larger entry before it is encoded. 7.992 is 1023/128 at
                ' three decimals, so the mantissa stays within 11 signed bits and a read of it fits.
                nudVoutDroop.Maximum = 7.992
                scalingFactor = -7
                ' With exponent -7 the mantissa is value * 128. For example, 1.2 mΩ gives 153.6,
                ' rounded to 154.
                numerator = Math.Round(nudVoutDroop.Value / (2 ^ scalingFactor))
                TransmitBufferLow = numerator Mod 256 'evaluation of the weighted low Byte
                ' 11001000 puts exponent -7 in the top five bits, and mantissa bits 8 to 10 fill
                ' the low three.
                TransmitBufferHigh = Bin2Byte("11001000") + CByte(numerator \ 256) 'evaluation of the weighted high Byte
                transmitStr = pmbWriteWord(DeviceAddr, &H28, TransmitBufferLow, TransmitBufferHigh)
            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "Evsanor"
                nudVoutDroop.Maximum = 10
                scalingFactor = 5 / 256 'note scaling is 20 mohm units, so 5/256 is the smallest resolution possible. Output here is in # of 5/256 mohm units
                ' For example, 1 mΩ gives 51.2, rounded to 51 (0x33). The exponent bits stay 0, so
                ' a read returns the same steps.
                numerator = Math.Round(nudVoutDroop.Value / scalingFactor)
                TransmitBufferLow = numerator Mod 256 'evaluation of the weighted low Byte
                TransmitBufferHigh = numerator \ 256 'evaluation of the weighted high Byte
                transmitStr = pmbWriteWord(DeviceAddr, &H28, TransmitBufferLow, TransmitBufferHigh)
            Case "AcadieR0"
                nudVoutDroop.Maximum = 20
                scalingFactor = 5 / 256 'note scaling is 20 mohm units, so 5/256 is the smallest resolution possible. Output here is in # of 5/256 mohm units
                numerator = Math.Round(nudVoutDroop.Value / scalingFactor)
                TransmitBufferLow = numerator Mod 256 'evaluation of the weighted low Byte
                TransmitBufferHigh = numerator \ 256 'evaluation of the weighted high Byte
                transmitStr = pmbWriteWord(DeviceAddr, &H28, TransmitBufferLow, TransmitBufferHigh)
        End Select

        If transmitStr = 0 Then
            'the command didn't return error so show the image in the Picturebox control
            picWrite.Image = My.Resources.Ok
        Else
            'the command returns error so show the image in the Picturebox control
            picWrite.Image = My.Resources.Close
        End If
    End Sub
#End Region

#Region "Form"
    Private Sub C28UC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
#End Region

    ''' <summary>
    ''' Call after the selected device changes, to refill the help text and set the family's
    ''' maximum.
    ''' </summary>
    Public Sub CustomizeUC()
        txtHelp.Clear()

        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "Baxter", "Salem", "ManhattanSVID", "ManhattanSVIDR1"
                nudVoutDroop.Maximum = 10
                AppendRegularText(txtHelp, "The VOUT_DROOP sets the loadline, in mV/A (mΩ) at which the output voltage decreases with output current for use with Adaptive Voltage Positioning requirements. The default value is 0 mΩ. Droop is limited to 180% of the loadline value in NVM. In example, if the Loadline is set to 1.2 mOhms, VOUT_DROOP can be set up to 2.16 mOhms." & Chr(13) & Chr(10) & Chr(13) & Chr(10))
                AppendRegularText(txtHelp, "This command has two data bytes formatted in the 11 Bit Linear Data format. Only a -7 exponent is supported.")

            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0"
                nudVoutDroop.Maximum = 10
                AppendRegularText(txtHelp, "Sets the value for the Adaptive Voltage Positioning feature of Acadia. Resolution is 5/256 mohms per bit. A value of 0x33 (51 decimal) sets the loadline to ~1 mohm." & Chr(13) & Chr(10) & Chr(13) & Chr(10))

            Case "AcadieR0"
                nudVoutDroop.Maximum = 20
                AppendRegularText(txtHelp, "Sets the value for the Adaptive Voltage Positioning feature of Acadie. Resolution is 5/256 mohms per bit. A value of 0x33 (51 decimal) sets the loadline to ~1 mohm." & Chr(13) & Chr(10) & Chr(13) & Chr(10))
        End Select

        txtHelp.ReadOnly = True
    End Sub

    Private Sub nudVoutDroop_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVoutDroop.LostFocus
        ' Resets an emptied entry box to 0 so the text and Value agree.
        If nudVoutDroop.Controls.Item(1).Text = "" Then
            SetValue(nudVoutDroop, 0)
        End If
    End Sub
End Class
