''' <summary>
''' Shows and edits the PMBus VOUT_UV_WARN_LIMIT word (command 0x43) for the selected device loop.
''' UpdateUC takes a two-byte register buffer and works out the exponent: it is fixed at -8 for the
''' Manhattan families and otherwise comes from the cached VOUT_MODE byte. It stores that exponent
''' in the exponent field and loads the scaled voltage into nudVout, with limits and step set from
''' the exponent. btnRead and btnWrite reuse the stored exponent to convert between register word
''' and volts, so UpdateUC must run for the current loop before either button gives meaningful
''' values. CustomizeUC fills the help text and hides the write button for read-only loops.
''' </summary>
Public Class C43UC
    '*****************************************************************************
    '*
    '*  File Name
    '*      C43UC.vb
    '*
    '*  Description
    '*      This file contains all subroutines for the UserControl used by: primary 
    '*      and secondary loop window
    '*      VOUT_UV_WARN_LIMIT (0x43) command
    '*
    '*****************************************************************************
    ' Make Total Exponent to an object level variable, since we need it in all the
    'diferent methods of this UserControl.
    Dim exponent As Single

    ''' <summary>
    ''' DataBuffer(0) is the low byte and DataBuffer(1) the high byte. They are joined high then low
    ''' into one 16-bit binary string, following the PMBus low-byte-first word order.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal DataBuffer() As Byte)
            'this sub updates the controls in ctl based on a value from a PMBus register
            Dim binary As String = Byte2Bin(DataBuffer(1)) & Byte2Bin(DataBuffer(0))

            Dim uv_value As Single
            Dim ExpIndex As Integer
            'get vout exponent if necessary
            Select Case Device(SelectedDeviceIndex).Family
                ' All three Manhattan families use exponent -8, so one register count is 1/256 V.
                Case "Manhattan" 'Manhattan, VOUT_MODE is not supported, and the exponent is -8
                    exponent = -8
                Case "ManhattanSVID"
                    exponent = -8
                Case "ManhattanSVIDR1"
                    exponent = -8
                Case Else ' Decode the exponent from the VOUT_MODE register
                    ExpIndex = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    ' VOUT_MODE is not read from the device here. It comes from the loop's
                    ' PMBusReadBuffer, so it is only as current as the last full register read.
                    Dim tmpstr As String = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(ExpIndex, 1))
                    ' Dropping the first three characters removes the VOUT_MODE mode bits and
                    ' leaves the exponent field, which Sbin2Sng turns into a signed value.
                    tmpstr = tmpstr.Substring(3)
                    exponent = Sbin2Sng(tmpstr)
            End Select

            ' Unsigned linear format: volts = raw × 2^exponent. Example: raw 0x0071 = 113 with
            ' exponent -8 gives 113/256 ≈ 0.441 V.
            uv_value = Bin2Int(binary, False) * (2 ^ exponent)
            ' Set the Min max Max values based on the above variables.
            nudVout.Maximum = System.Math.Round((2 ^ (16 + (exponent))) - 2 ^ (exponent), 4)
            ' Clamping ensures the value handed to SetValue lies within the range just set on
            ' nudVout.
            If (uv_value > nudVout.Maximum) Then : uv_value = Convert.ToSingle(nudVout.Maximum)
            ElseIf (uv_value < nudVout.Minimum) Then : uv_value = Convert.ToSingle(nudVout.Minimum)
            End If
            ' One raw count per arrow click, rounded to three places. For exponent -8, 0.00390625
            ' becomes 0.004.
            nudVout.Increment = System.Math.Round(2 ^ (exponent), 3)
            SetValue(nudVout, uv_value)

            ' Both status icons are cleared because the shown value came from the buffer passed
            ' in, not from this control's own read or write.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set

    End Property


    Private Sub C43UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Reads command 0x43 live from the device and decodes it with the exponent stored by the last
    ''' UpdateUC call. VOUT_MODE is not re-read here, so a changed exponent shows only after
    ''' UpdateUC runs again.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        'this does a full read of all of the registers
        'define variables
        Dim DataBuffer(1) As Byte
        'convert the address to the 8-bit address format
        Dim address As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing
        'read the command
        DataBuffer = pmbReadWord(address, &H43)
        ' Success is judged by the shared UsbError value, not by DataBuffer. On failure the
        ' displayed value is left unchanged and only the read icon shows the error.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            Dim binary As String = Byte2Bin(DataBuffer(1)) & Byte2Bin(DataBuffer(0))
            ' Same decoding as UpdateUC: high byte then low byte, treated as unsigned and scaled
            ' by 2^exponent.
            Dim unsign_value As Single = Bin2Int(binary, False) * (2 ^ exponent)
            ' Clamped to the range UpdateUC set, so SetValue always receives a value nudVout
            ' accepts.
            If unsign_value > Convert.ToSingle(nudVout.Maximum) Then
                unsign_value = Convert.ToSingle(nudVout.Maximum)
            ElseIf unsign_value < Convert.ToSingle(nudVout.Minimum) Then
                unsign_value = Convert.ToSingle(nudVout.Minimum)
            End If
            SetValue(nudVout, unsign_value)

        Else 'read error
            picRead.Image = My.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Encodes nudVout's value with the stored exponent and writes it as a word to command 0x43.
    ''' The 8-bit address is the loop's PMBus address doubled, as in btnRead.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        'this sub programs the entire PMBus Word
        Dim address As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        'work out the register value for VOUT_UV_WARN_LIMIT from the numeric control
        Dim value As Single = System.Math.Round(Convert.ToDouble(nudVout.Value) / (2 ^ (exponent)))
        ' The value is round(volts / 2^exponent), and Math.Round sends halves to the even integer.
        ' Example: 0.44 V with exponent -8 is 112.64, which becomes 113, giving low byte 113 and
        ' high byte 0. Likewise 1.0 V gives 256, low byte 0 and high byte 1.
        Dim DataBuffer1 As Byte = value Mod 256
        ' With nudVout capped at the Maximum set in UpdateUC, value stays at or below 65535, so
        ' the high byte fits in a Byte.
        Dim DataBuffer2 As Byte = value \ 256

        'write the word
        Dim GoodFlag As Integer = pmbWriteWord(address, &H43, DataBuffer1, DataBuffer2)
        ' pmbWriteWord returns 0 on success. Only the write icon changes, while the read icon
        ' stays cleared.
        If GoodFlag = 0 Then
            picWrite.Image = My.Resources.Ok
        Else 'write error
            picWrite.Image = My.Resources.Close
        End If
    End Sub 'this sub programs the entire PMBus Word

    ''' <summary>
    ''' This rebuilds the help text for the device family, and an unlisted family leaves it empty.
    ''' btnWrite is made visible first, and a branch hides it for a read-only loop.
    ''' </summary>
    Sub CustomizeUC()
        ' Clearing first stops text for a newly selected family or loop from being added after the
        ' previous help text.
        txtHelp.Clear()
        ' Resetting on every call stops a hide done for an earlier read-only loop from carrying
        ' over to this one.
        btnWrite.Visible = True
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter", "Salem"
                AppendRegularText(txtHelp, "The VOUT_UV_WARN_LIMIT command sets threshold for the output voltage low warning. " & _
                                           "This warning is masked until the unit reaches the programmed output voltage. " & _
                                           "This warning is not masked when the unit is disabled. " & _
                                           "The data bytes are two bytes formatted according to the setting of the VOUT_MODE command." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "The UV warning and fault indications are different processes. The warning looks at the programmed VID and " & _
                                           "is meant to inform the user that the set VID is below the predetermined warning threshold. It is not related to the " & _
                                           "actual voltage present at Vout. The fault indication is an indication of the sensed output voltage as compared to the " & _
                                           "DAC reference voltage, and therefore is meant to relay an actual undervoltage condition at the output, and allow the device " & _
                                           "to take appropriate action as determined by the setting of VOUT_UV_FAULT_RESPONSE." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "In response to the VOUT_UV_WARN_LIMIT being exceeded, the device:" & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the NONE OF THE ABOVE bit in the STATUS_BYTE," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT bit in the STATUS_WORD," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT_UV_WARNING bit in the STATUS_VOUT register, and" & vbCrLf)
                AppendRegularText(txtHelp, "   • Notifies the host as described in Section 10.2.1 of the PMBus spec.")

            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The VOUT_UV_WARN_LIMIT command sets the value of the output voltage that causes an output undervoltage warning." & vbCrLf & vbCrLf)
                ' The stated default 0071h matches UpdateUC's decoding: 113 × 2^-8 ≈ 0.44 V.
                AppendRegularText(txtHelp, "It has 2 data bytes in unsigned binary format. Manhattan does not support VOUT_MODE, and an exponent of -8 is implied.  The default is 0071h, which is 0.44V." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This warning is masked until the device reaches the programmed output voltage and until the Ton_Max_Fault_limit expires. " & _
                                           "This fault is also masked when the device is disabled. " & _
                                           "If a Ton_Max_fault occurs, it will not allow a Vout_UV_Warning to be asserted until Vout rises above max(Vout_UV_FAULT_LIMIT, Vout_UV_Warn_limit) at least once before dipping below Vout_UV_WARN_LIMIT again." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "In response to the VOUT_UV_WARN_LIMIT being exceeded, the device:" & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the NONE OF THE ABOVE bit in the STATUS_BYTE," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT bit in the STATUS_WORD," & vbCrLf)
                AppendRegularText(txtHelp, "   • Sets the VOUT_OV_WARNING bit in the STATUS_VOUT register, and" & vbCrLf)
                AppendRegularText(txtHelp, "   • Notifies the host as described in Section 10.2.1 of the PMBus spec.")

                ' ..............................................................................
            Case "Rocky", "RockyR2"
                AppendRegularText(txtHelp, "The VOUT_UV_WARN_LIMIT command sets threshold for the output voltage low warning. This warning is masked until the unit reaches the programmed output voltage. The data bytes are two bytes formatted according to the setting of the VOUT_MODE command." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "For the switchers, this command sets an absolute voltage value below which a VOUT_UV_WARN condition will be triggered." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "For the LDO the warning limit is read only and set to 12.5 % below ldo_target_vout in I2C in standard mode or VIN/2 in tracking mode.")

                ' For Rocky and RockyR2, only loop index 4 hides the write button. The Else branch
                ' repeats the default set at the top.
                If SelectedLoopIndex = 4 Then
                    btnWrite.Visible = False
                Else
                    btnWrite.Visible = True
                End If

                ' ..............................................................................
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                ' For these families only loop index 2 hides the write button. No Else branch is
                ' needed because Visible was already set True above.
                If SelectedLoopIndex = 2 Then
                    btnWrite.Visible = False
                End If
                AppendRegularText(txtHelp, "The VOUT_UV_WARN_LIMIT command sets threshold for the output voltage low warning. " & _
                                           "This warning is masked until the unit reaches the programmed output voltage. " & _
                                           "The data bytes are two bytes formatted according to the setting of the VOUT_MODE command." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "For the switchers there are 8 settings below VOUT that the warning limit can be set, ranging from 50mV to 400mV in 50mV increments. The warning threshold will be the value set in the register rounded up to the nearest lower setting. For example, if VOUT is set to 1V and VOUT_UV_WARN_LIMIT is set to 0.93V, then the actual warning limit will be 0.95V. Any setting greater than 400mV below VOUT will result in a warning limit of VOUT - 400mV." & vbCrLf & vbCrLf)
        End Select

        ' Set after the text is filled, so the user can scroll and read the help but not edit it.
        txtHelp.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Looks at the text of nudVout's second child control. If the user left it empty, the value is
    ''' set back to 0.0 through SetValue so the field is not left blank.
    ''' </summary>
    Private Sub nudVout_LostFocus1(sender As Object, e As System.EventArgs) Handles nudVout.LostFocus

        If nudVout.Controls(1).Text = "" Then : SetValue(nudVout, 0.0)
        End If
    End Sub
End Class
