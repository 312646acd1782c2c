''' <summary>
''' Shows and edits a margin-low output voltage, scaling raw 16-bit words by a power-of-two exponent
''' chosen per device family and reporting how far the value lies above or below a reference
''' voltage. UpdateUC takes the raw bytes and cached buffer data, sets the shared exponent field and
''' fills the spin box. btnRead fetches command 38 from the device and btnWrite sends it back; both
''' rely on the exponent last set by UpdateUC. nudVout_ValueChanged recomputes the percent label
''' with its own local exponent, and is wired up only once Load runs.
''' </summary>
Public Class C26UC
    ''' <summary>
    ''' Set only by UpdateUC and read by btnRead and btnWrite; it stays 0 (scale factor 1) until
    ''' UpdateUC runs, and a family not listed in UpdateUC keeps whatever exponent was set before.
    ''' </summary>
    Private exponent As Single
    Public WriteOnly Property UpdateUC As Byte()
        Set(value As Byte())
            Dim i As Integer
            Dim iValue As Integer

            Dim fPercent As Single
            Dim fValue As Single
            Dim fvalue1 As Single
            Dim strValue As String
            '
            iValue = 0
            ' Builds a little-endian integer, weighting byte i by 256^i; for example {0, 3} gives
            ' 0 + 3*256 = 768, and CInt raises an overflow error if the sum leaves the Integer
            ' range.
            For i = 0 To value.Length - 1
                iValue += CInt(value(i) * (256 ^ i))
            Next
            ' Family names must match exactly; any other family falls through without touching the
            ' exponent.
            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"  'Manhattan uses linear values
                    exponent = -8     'uses 8 bit mantissa
                    'Sets the exponent if one of the following families
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Baxter", "Comanche", "Rocky", "RockyR2", "Salem", "M2"   'DirectMode is in linear11 format
                    ' The exponent comes from byte 1 of the cached VOUT_MODE row in
                    ' PMBusReadBuffer, not from a fresh device read, so the cache must already
                    ' hold that row.
                    i = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    strValue = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 1))
                    strValue = strValue.Substring(3)                            'get the 5 lsb's
                    exponent = Sbin2Sng(strValue)                               'Get exponent
            End Select
            ' With 768 and exponent -8 this gives 768 * 2^-8 = 3.0.
            fvalue1 = iValue * System.Math.Pow(2, exponent)                     'relates the actual number to the threshold value
            ' Values above 128 are clamped to 128 before being shown, so the spin box never
            ' receives anything larger.
            If fvalue1 > 128 Then             'Limits check = 128
                SetValue(nudVout, 128)
            Else
                SetValue(nudVout, fvalue1)
            End If
            'calculate margin low
            Select Case Device(SelectedDeviceIndex).Family
                ' The reference voltage comes from the cached READ_VOUT row for these two families
                ' and from VOUT_COMMAND for all others; byte 2 is the high byte and byte 1 the low
                ' byte, scaled by the same exponent.
                Case "Comanche", "M2"
                    i = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "READ_VOUT")
                    iValue = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 1)
                    fValue = iValue * System.Math.Pow(2, exponent)                     'relates the actual number to the threshold value
                Case Else
                    i = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_COMMAND")
                    iValue = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 1)
                    fValue = iValue * System.Math.Pow(2, exponent)                     'relates the actual number to the threshold value
            End Select
            ' A reference of zero or less would make the division meaningless, so the label
            ' reports 0 V instead.
            If fValue > 0 Then
                ' Uses the clamped spin box value rather than fvalue1; for example 3.3 against a
                ' 3.0 reference gives 0.1, shown as "10.0% above Vout".
                fPercent = (nudVout.Value - fValue) / fValue

                If fPercent = 0 Then
                    lblPercent.Text = "Margin Low = Vout"
                ElseIf fPercent > 0 Then
                    lblPercent.Text = Format(fPercent, "#0.0%") & " above Vout"
                Else
                    lblPercent.Text = Format(-fPercent, "#0.0%") & " below Vout"
                End If
            Else
                lblPercent.Text = "Vout = 0 V"
            End If

            ' Both status icons are cleared because the shown value came from caller data, not
            ' from a transfer this control made.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Reads the live register, scales it with the stored exponent and refreshes the spin box,
    ''' percent label and read icon.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Dim bytearray(1) As Byte                  'PMBus Byte buffer
        Dim i As Integer
        Dim fValue As Single
        Dim fValue1 As Single
        Dim fValue2 As Single
        Dim fPercent As Single
        Dim lvl_address As Byte
        '
        'Calculates the i2c address to send the command to
        lvl_address = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' The address is the stored PMBus address doubled, and 38 is the command code the write
        ' handler also uses, so read and write target the same register.
        bytearray = pmbReadWord(lvl_address, 38)
        ' UsbError is the global status left by pmbReadWord; on failure nothing is displayed
        ' except the Close icon.
        If UsbError = 0 Then                       'no errors
            'Calculations are made here to get the actual value
            fValue = (bytearray(1) * 256) + bytearray(0)
            Select Case Device(SelectedDeviceIndex).Family
                Case "Comanche", "M2"
                    i = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "READ_VOUT")
                    fValue2 = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 1)
                    fValue1 = fValue2 * System.Math.Pow(2, exponent)                     'relates the actual number to the threshold value
                Case Else
                    i = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_COMMAND")
                    fValue2 = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 1)
                    fValue1 = fValue2 * System.Math.Pow(2, exponent)                     'relates the actual number to the threshold value
            End Select

            ' Scaling uses the field exponent, so until UpdateUC has run this value is the raw
            ' word unscaled.
            fValue = fValue * System.Math.Pow(2, exponent)
            ' The clamp here is 5, lower than the 128 used in UpdateUC.
            If fValue > 5 Then             'Limits check = 5Vout for this register
                SetValue(nudVout, 5)
            Else
                SetValue(nudVout, fValue)
            End If
            If fValue1 > 0 Then
                fPercent = (nudVout.Value - fValue1) / fValue1

                If fPercent = 0 Then
                    lblPercent.Text = "Margin Low = Vout"
                ElseIf fPercent > 0 Then
                    lblPercent.Text = Format(fPercent, "#0.0%") & " above Vout"
                Else
                    lblPercent.Text = Format(-fPercent, "#0.0%") & " below Vout"
                End If
                picRead.Image = My.Resources.Ok
            Else
                lblPercent.Text = "Vout = 0 V"
            End If
            ' The Ok icon is shown whenever the read itself succeeded, even when the reference is
            ' zero.
            picRead.Image = My.Resources.Ok
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Converts the spin box value back to a raw word with the stored exponent and writes it low
    ''' byte first.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Dim lvl_address As Byte                   'slave address
        Dim lvl_Value As Single                   'tempory store to calculate actual value to be writen
        Dim retVal As Integer                     'holds the return value of writeword function

        'Calculates the i2c address to send the command to
        lvl_address = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing
        ' Inverse of the read scaling: 3.0 with exponent -8 gives 3.0 / 2^-8 = 768.
        lvl_Value = Math.Round(nudVout.Value / (2 ^ exponent))        'Get the threshold prior to formating
        ' For 768 the low byte is 768 Mod 256 = 0 and the high byte is 768 \ 256 = 3.
        retVal = pmbWriteWord(lvl_address, 38, ((lvl_Value Mod 256)), ((lvl_Value \ 256)))
        ' pmbWriteWord returns 0 for success; any other value shows the Close icon.
        If retVal = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C26UC_Load(sender As Object, e As EventArgs) Handles Me.Load
        AppendRegularText(txtHelp, "This is a command that is used to set the output voltage when the Operation command is set to Margin Low. The exponent is set by VOUT_MODE." & vbNewLine)
        AppendRegularText(txtHelp, "During startup and shutdown the output voltage ramps up and ramps down to and from the voltage defined by VOUT_MARGIN_Low in a time defined by (VOUT_MARGIN_Low*TON_RISE)/VOUT_COMMAND and (VOUT_MARGIN_Low*TOFF_FALL)/VOUT_COMMAND respectively. However, if this command is issued when the output is up and in steady state, the time to transition to the new commanded voltage (provided the OPERATION command is set to Margin Low) is dictated by VOUT_TRANSITION_RATE." & vbNewLine)
        AppendRegularText(txtHelp, "VOUT_MARGIN_Low is inactivated upon the negative going edge of the ENABLE pin. Upon an ensuing positive going edge on ENABLE the output will ramp to the OTP VBOOT value, and await a new VOUT_COMMAND or MARGIN command." & vbNewLine)
        ' The change handler is attached here rather than by Handles, so value changes made before
        ' Load do not update the label.
        AddHandlers()
        txtHelp.ReadOnly = True
    End Sub
    Sub AddHandlers()
        AddHandler nudVout.ValueChanged, AddressOf nudVout_ValueChanged
    End Sub

    Private Sub nudVout_ValueChanged(sender As Object, e As EventArgs)
        ' This local exponent hides the field, so editing the value never alters the exponent
        ' btnWrite uses; for unlisted families it stays 0 and the raw word is used unscaled.
        Dim exponent As Single
        Dim i As Integer
        Dim iMode As Integer
        Dim fValue As Single
        Dim fPercent As Single
        Dim strValue As String
        '
        If Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusOK <> 2 Then Exit Sub
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"  'Manhattan uses linear values
                exponent = -8     'uses 8 bit mantissa
                'Sets the exponent if one of the following families
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Baxter", "Comanche", "Rocky", "RockyR2", "Salem", "M2"   'DirectMode is in linear11 format
                i = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                strValue = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 1))
                strValue = strValue.Substring(3)                            'get the 5 lsb's
                exponent = Sbin2Sng(strValue)                               'Get exponent
        End Select
        'calculate margin low
        Select Case Device(SelectedDeviceIndex).Family
            Case "Comanche", "M2"
                i = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "READ_VOUT")
                iMode = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 1)
                fValue = iMode * System.Math.Pow(2, exponent)                     'relates the actual number to the threshold value
            Case Else
                i = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_COMMAND")
                iMode = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 2) * 256 + Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(i, 1)
                fValue = iMode * System.Math.Pow(2, exponent)                     'relates the actual number to the threshold value
        End Select
        ' Same percent rule as UpdateUC, but computed against the value the user just entered.
        If fValue > 0 Then
            fPercent = (nudVout.Value - fValue) / fValue

            If fPercent = 0 Then
                lblPercent.Text = "Margin Low = Vout"
            ElseIf fPercent > 0 Then
                lblPercent.Text = Format(fPercent, "#0.0%") & " above Vout"
            Else
                lblPercent.Text = Format(-fPercent, "#0.0%") & " below Vout"
            End If
        Else
            lblPercent.Text = "Vout = 0 V"
        End If
    End Sub

    Private Sub nudVout_LostFocus1(sender As Object, e As EventArgs) Handles nudVout.LostFocus
        ' Controls(1) is the spin box's edit box; if the user left it empty, the value is reset to
        ' 0 so the text and Value agree.
        If nudVout.Controls(1).Text = "" Then
            SetValue(nudVout, 0)
        End If
    End Sub
End Class
