''' <summary>
''' Reads, shows and writes the 16-bit PMBus word at command 0x24 for the selected device and loop,
''' converting between the raw word and a voltage in nudVoutMax. The voltage is the little-endian
''' byte sum times 2 to an exponent, which is fixed at -8 for the Manhattan families and otherwise
''' taken from the cached VOUT_MODE byte. UpdateUC takes bytes pushed in from outside, btnRead
''' fetches them with pmbReadWord, and btnWrite reverses the conversion and sends it with
''' pmbWriteWord. The picRead and picWrite icons show the last outcome and are cleared before each
''' operation. Every path uses the shared SelectedDeviceIndex and SelectedLoopIndex.
''' </summary>
Public Class C24UC
    ''' <summary>
    ''' Takes the raw bytes of the word, lowest byte first, and shows the decoded voltage without
    ''' touching the bus; outside the Manhattan families the result is pulled into the control's
    ''' range before display.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim ByteArray2Hex As Integer = 0
            Dim Exponent As Single
            Dim Vout As Single

            For Index As Integer = 0 To value.Length - 1
                ' Builds the integer little-endian: bytes {&H33, &H01} give 51 + 1 * 256 = 307,
                ' and an empty array gives 0.
                ByteArray2Hex += value(Index) * 256 ^ Index
            Next

            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    Exponent = -8
                    ' With the fixed exponent, 307 * 2^-8 = 1.19921875 V.
                    Vout = (ByteArray2Hex * 2 ^ Exponent)
                    ' For these families the shown value is capped at 6, and the control's Maximum
                    ' is left unchanged.
                    If Vout > 6 Then
                        SetValue(nudVoutMax, 6)
                    Else
                        SetValue(nudVoutMax, Vout)
                    End If

                Case "Comanche"
                    'No XDP support for XDP, only GUI mode

                Case "Baxter", "Salem"
                    Dim VmodeIndex As Integer = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    Dim sBin As String
                    ' The VOUT_MODE byte comes from the loop's read buffer, not from the bus, so
                    ' the exponent is only as current as that buffer entry.
                    sBin = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(VmodeIndex, 1))
                    ' Drops the first three characters of the binary string, keeping the part that
                    ' Sbin2Sng turns into the exponent.
                    sBin = sBin.Substring(3)
                    Exponent = Sbin2Sng(sBin)
                    ' The top of the range is the largest 16-bit mantissa, 65535 * 2^Exponent,
                    ' rounded to 4 places; with Exponent -9 that is 127.998046875, which becomes
                    ' 127.998.
                    nudVoutMax.Maximum = Math.Round(2 ^ (8 + 8 + Exponent) - 2 ^ Exponent, 4)
                    Vout = (ByteArray2Hex * 2 ^ Exponent)
                    ' Out-of-range values are moved to the nearest bound rather than passed to
                    ' SetValue as they are.
                    If Vout > nudVoutMax.Maximum Then
                        Vout = nudVoutMax.Maximum
                    ElseIf Vout < nudVoutMax.Minimum Then
                        Vout = nudVoutMax.Minimum
                    End If
                    SetValue(nudVoutMax, Vout)

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                    ' Only loops 0 to 3 are decoded; for higher loops nothing is shown and only
                    ' the icons are cleared.
                    If SelectedLoopIndex < 4 Then
                        Dim VmodeIndex As Integer = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                        Dim sBin As String
                        sBin = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(VmodeIndex, 1))
                        sBin = sBin.Substring(3)
                        Exponent = Sbin2Sng(sBin)
                        nudVoutMax.Maximum = Math.Round(2 ^ (8 + 8 + Exponent) - 2 ^ Exponent, 4)
                        Vout = (ByteArray2Hex * 2 ^ Exponent)
                        If Vout > nudVoutMax.Maximum Then
                            Vout = nudVoutMax.Maximum
                        ElseIf Vout < nudVoutMax.Minimum Then
                            Vout = nudVoutMax.Minimum
                        End If
                        SetValue(nudVoutMax, Vout)
                    End If
            End Select

            'Reset the W/R-Icone
            picRead.Image = Nothing
            ' Clears both icons so no earlier read or write result stays on display after an
            ' external update.
            picWrite.Image = Nothing

        End Set

    End Property

    ''' <summary>
    ''' Reads the word live from the device and decodes it with the same family rules as UpdateUC;
    ''' picRead shows Ok or Close depending on UsbError after the read.
    ''' </summary>
    Private Sub btnRead_Click(sender As System.Object, e As System.EventArgs) Handles btnRead.Click
        Dim B2Hex(1) As Byte
        ' The 7-bit PMBus address shifted left one bit gives the address byte used for the
        ' transfer; for example, 0x40 becomes 0x80.
        Dim Write As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim Exponent As Single
        Dim Vout As Single
        Dim Byte2ByteHex As Integer = 0

        picRead.Image = Nothing
        picWrite.Image = Nothing
        B2Hex = pmbReadWord(Write, &H24)

        ' UsbError is checked right after pmbReadWord, and zero is taken as success.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            For Index As Integer = 0 To B2Hex.Length - 1
                Byte2ByteHex += B2Hex(Index) * 256 ^ Index
            Next

            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    Exponent = -8
                    Vout = (Byte2ByteHex * 2 ^ Exponent)

                Case "Comanche"
                    'No XDP support for XDP, only GUI mode

                Case "Baxter", "Salem"
                    Dim VmodeIndex As Integer = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    Dim sBin As String
                    sBin = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(VmodeIndex, 1))
                    sBin = sBin.Substring(3)
                    Exponent = Sbin2Sng(sBin)

                    ' The range is widened or narrowed here, before SetValue runs at the end, so
                    ' the decoded value is measured against the Maximum for this exponent.
                    nudVoutMax.Maximum = Math.Round(2 ^ (8 + 8 + Exponent) - 2 ^ Exponent, 4)
                    Vout = (Byte2ByteHex * 2 ^ Exponent)

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                    If SelectedLoopIndex < 4 Then
                        Dim VmodeIndex As Integer = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                        Dim sBin As String
                        sBin = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(VmodeIndex, 1))
                        sBin = sBin.Substring(3)
                        Exponent = Sbin2Sng(sBin)

                        nudVoutMax.Maximum = Math.Round(2 ^ (8 + 8 + Exponent) - 2 ^ Exponent, 4)
                        Vout = (Byte2ByteHex * 2 ^ Exponent)
                    End If
            End Select
            ' For Comanche, and for loops 4 and up, Vout keeps its default of 0, so 0 is what is
            ' shown; no clamping is done on this path.
            SetValue(nudVoutMax, Vout)
            picRead.Image = My.Resources.Ok
        Else
            picRead.Image = My.Resources.Close
        End If

    End Sub

    ''' <summary>
    ''' Encodes the field's value back into the raw word with the same exponent rules and writes it;
    ''' picWrite shows Ok when pmbWriteWord returns 0 and Close otherwise.
    ''' </summary>
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        Dim Write As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim Exponent As Single
        Dim u16data As Single
        Dim Err As Integer

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                ' Matches the read side, so one raw step is 1/256 V.
                Exponent = -8

            Case "Comanche"
                'No XDP support for XDP, only GUI mode
                Exit Sub

            Case "Baxter", "Salem"
                Dim VmodeIndex As Integer = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                Dim sBin As String
                ' Uses the same cached VOUT_MODE source as the read path, so written and read
                ' values scale alike as long as that buffer is not refreshed in between.
                sBin = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(VmodeIndex, 1))
                sBin = sBin.Substring(3)
                Exponent = Sbin2Sng(sBin)

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                If SelectedLoopIndex < 4 Then
                    Dim VmodeIndex As Integer = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    Dim sBin As String
                    sBin = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(VmodeIndex, 1))
                    sBin = sBin.Substring(3)
                    Exponent = Sbin2Sng(sBin)

                Else
                    Exit Sub
                End If
        End Select

        ' Nothing is written for Comanche or for loops 4 and up, as no exponent is known there.
        ' 1.2 V at exponent -8 gives 307.2, rounded to 307.
        u16data = Math.Round(nudVoutMax.Value / (2 ^ Exponent))

        ' Sends the low byte first and then the high byte, so 307 goes out as 51 followed by 1.
        Err = pmbWriteWord(Write, &H24, u16data Mod 256, u16data \ 256)

        If Err = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If

    End Sub

    ''' <summary>
    ''' Fills the help box once when the control loads.
    ''' </summary>
    Private Sub C24UC_Load(sender As Object, e As EventArgs) Handles Me.Load

        AppendRegularText(txtHelp, "This command is used to limit the maximum output voltage, " & _
                             "irrespective of whatever voltage is commanded by a combination of " & _
                             "VOUT_COMMAND (or VOUT_MARGIN_HIGH or VOUT_MARGIN_LOW) and VOUT_TRIM. " & _
                             "The intent of this command is to provide a safeguard against a user " & _
                             "accidentally setting the output voltage to a possibly destructive level " & _
                             "rather than to be the primary output overprotection. " & _
                             "The exponent is set by VOUT_MODE." & ControlChars.CrLf)

        AppendRegularText(txtHelp, "If an attempt is made to program the " & _
                             "output voltage higher than the limit set by this command, this will flag " & _
                             "a WARNING condition, but NOT a fault. The device will respond as follows:" & ControlChars.CrLf & ControlChars.CrLf)
        AppendRegularText(txtHelp, "   • The commanded output voltage will be set to VOUT_MAX" & ControlChars.CrLf)
        AppendRegularText(txtHelp, "   • The NONE OF THE ABOVE bit will be set in the STATUS_BYTE" & ControlChars.CrLf)
        AppendRegularText(txtHelp, "   • The VOUT bit will be set in the STATUS_WORD" & ControlChars.CrLf)
        AppendRegularText(txtHelp, "   • The VOUT_MAX Warning bit will be set in the STATUS_VOUT register" & ControlChars.CrLf)
        AppendRegularText(txtHelp, "   • The device notifies the host by pulling down SALERT" & ControlChars.CrLf & ControlChars.CrLf)

        AppendRegularText(txtHelp, "In the case that the VOUT_TRIM command is set so that it would cause " & _
                             "Vout to exceed VOUT_MAX, the output voltage will clamp at VOUT_MAX, but " & _
                             "a VOUT_MAX warning will not be issued as the intent of the VOUT_TRIM is " & _
                             "to compensate for errors in the system, and not to attempt to set a " & _
                             "specific voltage. A VOUT_MAX warning will only be issued upon a " & _
                             "VOUT_COMMAND, VOUT_MARGIN_HIGH or VOUT_MARGIN_LOW that exceeds VOUT_MAX.")
        ' Set after all the text is appended, which leaves the box read-only for the user.
        txtHelp.ReadOnly = True

    End Sub
    
    ''' <summary>
    ''' When the child control at index 1 has empty text as focus leaves, the value is set to 0
    ''' rather than left blank.
    ''' </summary>
    Private Sub nudVoutMax_LostFocus(sender As Object, e As System.EventArgs) Handles nudVoutMax.LostFocus
        If nudVoutMax.Controls(1).Text = "" Then
            SetValue(nudVoutMax, 0)
        End If
    End Sub

End Class
