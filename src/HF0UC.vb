''' <summary>
''' Reads and writes one PMBus word register for the device and loop currently selected in the
''' shared GlobalVariables, showing the value in a numeric control and family-specific help text.
''' Every handler looks up the address and family afresh, so the selection must be set before any
''' call. Reads split the returned word into a five-bit exponent and a mantissa. Writes send a
''' single byte, halved for the later families. Read success comes from the shared UsbError flag and
''' write success from the returned code, and each is shown as an Ok or Close icon.
''' </summary>
Public Class HF0UC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &HF0

    Public Sub UpdateUC()

        Dim exponent As Int32, mantissa As Int32
        Dim rd() As Byte = {0, 0}, val As String
        ' The stored PMBus address is doubled, i.e. shifted left one bit, before being passed as
        ' the slave address.
        Dim slaveAddress As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

            Case "Acadia"

                rd = pmbReadWord(slaveAddress, CommandCode)
                lblValue.Text = "A"

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                rd = pmbReadWord(slaveAddress, CommandCode)
                lblValue.Text = "W"

        End Select

        ' UsbError is shared state, not this call's result. For a family not listed above, no read
        ' happens, rd stays {0, 0} and the value shown becomes 0 if the flag is clear.
        If UsbError = 0 Then

            ' The high byte comes first, so the first five characters are the exponent and the
            ' rest the mantissa. For example, exponent 1 with mantissa 16 gives 16 × 2¹ = 32.
            val = Int2Bin(rd(1), -1) & Int2Bin(rd(0), -1)
            exponent = Bin2Int(val.Substring(0, 5), True)
            mantissa = Bin2Int(val.Substring(5), False)
            SetValue(nudValue, mantissa * 2 ^ exponent)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same read and decoding as UpdateUC, and also shows an icon for the outcome.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRead.Click

        Dim exponent As Int32, mantissa As Int32
        Dim rd() As Byte = {0, 0}, val As String
        Dim slaveAddress As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

            Case "Acadia"

                rd = pmbReadWord(slaveAddress, CommandCode)
                lblValue.Text = "A"

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                rd = pmbReadWord(slaveAddress, CommandCode)
                lblValue.Text = "W"

        End Select

        If UsbError = 0 Then

            val = Int2Bin(rd(1), -1) & Int2Bin(rd(0), -1)

            exponent = Bin2Int(val.Substring(0, 5), True)
            mantissa = Bin2Int(val.Substring(5), False)
            SetValue(nudValue, mantissa * 2 ^ exponent)
            picRead.Image = My.Resources.Ok
        Else

            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        Dim writeResult As Int32
        Dim slaveAddress As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

            Case "Acadia"

                ' The Acadia form also passes the loop index and sends the value unscaled.
                writeResult = pmbWriteWord(slaveAddress, GlobalVariables.SelectedLoopIndex, CommandCode, CByte(nudValue.Value), 0)

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                ' The value is halved to match the 2 W per LSB format in the help text: 450 \ 2 =
                ' 225, Mod 256 keeps it within one byte.
                writeResult = pmbWriteWord(slaveAddress, CommandCode, CByte(CLng(nudValue.Value) \ 2 Mod 256), 8)

        End Select
        ' For an unlisted family writeResult stays 0, so the Ok icon is shown although nothing was
        ' written.
        If writeResult = 0 Then

            picWrite.Image = My.Resources.Ok
        Else

            picWrite.Image = My.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Overridable, so a derived control can supply its own help text.
    ''' </summary>
    Public Overridable Sub CustomizeUC()

        txtHelp.Clear()
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia"

                AppendRegularText(txtHelp, "Sets or reads the IOUT8_MAX (peak current) capability of the VRD 8-phase configuration. ")

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                AppendRegularText(txtHelp, "Sets an additional P(in) limit. Once exceeded will drive Cat Fault 1 pin. " &
                                           "Default value = 450W, This should function only in the enabled state." & vbNewLine & vbNewLine)

                AppendRegularText(txtHelp, "Approximate 1.5 msec - 3 msec average intervalSame data format as SVID register. i.e. READ/WRITE BYTE with 2W/LSB " &
                                           "=> 225d = 450W, and maximum = 510W" & vbNewLine & vbNewLine)

        End Select
        txtHelp.ReadOnly = True
    End Sub
End Class
