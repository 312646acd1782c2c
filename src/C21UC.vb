''' <summary>
''' Converts between a two-byte VOUT_COMMAND word and the voltage shown in nudVout, using rules
''' chosen by the selected device's family. For Manhattan families the exponent is fixed at -8 and
''' the range comes from VOUT_SCALE_LOOP, read live from the device. For the other listed families
''' the exponent comes from the VOUT_MODE byte already cached in PMBusReadBuffer. UpdateUC and
''' btnRead_Click fill the control from raw bytes and store the exponent field, and btnWrite_Click
''' reverses the conversion with that stored exponent, so a write is only scaled correctly after one
''' of them has run. checkInput is cleared while code sets the value, and formLoaded is set on Load;
''' both gate the rounding in nudVout_ValueChanged.
''' </summary>
Public Class C21UC
    ''' <summary>
    ''' Power of two that scales the mantissa to volts. It is written by UpdateUC and btnRead_Click
    ''' and read by btnWrite_Click, and it stays 0 until one of those has run.
    ''' </summary>
    Private exponent As Single
    Private formLoaded As Boolean = False
    Private checkInput As Boolean = True

    ''' <summary>
    ''' Takes the VOUT_COMMAND data bytes low byte first and shows them as a voltage, following the
    ''' same family rules as btnRead_Click but without reading VOUT_COMMAND itself.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal values As Byte())
            Dim ChangeToBin As String
            Dim setOnVal As Integer
            Dim LinVoutVal As Single
            ' Row index of VOUT_MODE in the cached read buffer; only the non-Manhattan branches
            ' use it.
            Dim d As Integer = UtilityModule.CommandName2Index(GlobalVariables.SelectedDeviceIndex, GlobalVariables.SelectedLoopIndex, "VOUT_MODE")

            ' Avoid Bit flipping
            checkInput = False
            ' An empty array leaves the mantissa at 0, so the control ends at 0 V.
            setOnVal = 0

            ' Builds the mantissa little-endian: {&H80, &H00} gives 128 + 0*256 = 128. The power
            ' is a Double, so each step is converted back to Integer.
            For i As Integer = 0 To values.Length - 1
                setOnVal += (values(i) * (256 ^ (i)))
            Next

            LinVoutVal = 0

            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"

                    ' Manhattan reads VOUT_SCALE_LOOP from the device at the doubled PMBus address
                    ' and uses only its first byte. Times 0.125, a raw 8, 4, 2 or 1 becomes 1,
                    ' 0.5, 0.25 or 0.125. Any other raw value matches no case below and leaves the
                    ' control's increment and maximum as they were.
                    Dim r() As Byte = UsbCommandModule.pmbReadWord(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2, cmdVOUT_SCALE_LOOP)
                    Dim Vout_Scale_Loop As Single = (r(0) * 0.125)

                    Select Case Vout_Scale_Loop
                        Case 1
                            nudVout.Increment = 0.005
                            nudVout.DecimalPlaces = 3
                            nudVout.Maximum = 2.555
                        Case 0.5
                            nudVout.Increment = 0.01
                            nudVout.DecimalPlaces = 2
                            nudVout.Maximum = 5.11
                        Case 0.25
                            nudVout.Increment = 0.02
                            nudVout.DecimalPlaces = 2
                            nudVout.Maximum = 10.22
                        Case 0.125
                            nudVout.Increment = 0.04
                            nudVout.DecimalPlaces = 2
                            nudVout.Maximum = 20.44
                    End Select

                    lblVoutScaleLoop.Text = "VOUT_SCALE_LOOP = " & Vout_Scale_Loop.ToString
                    lblVoutScaleLoop.Visible = True
                    ' The exponent is fixed here rather than read from VOUT_MODE. With mantissa
                    ' 128 this gives 128 * 2^-8 = 0.5 V.
                    exponent = -8
                    LinVoutVal = setOnVal * (2 ^ exponent)

                    ' Clamps the value so it stays inside the range just set for the scale; for
                    ' example, 1000 * 2^-8 = 3.906 V becomes 2.555 when the scale is 1.
                    If LinVoutVal > nudVout.Maximum Then
                        LinVoutVal = nudVout.Maximum
                    End If

                ' Comanche, like Case Else, sets nothing, so LinVoutVal stays 0 and the control
                ' shows 0.
                Case "Comanche"

                Case "Baxter", "Salem"
                    ' Takes the cached VOUT_MODE byte as a bit string and drops its first three
                    ' characters, keeping the exponent bits for Sbin2Sng. VOUT_MODE must already
                    ' be in the buffer, because it is not read here.
                    ChangeToBin = UtilityModule.Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                    ChangeToBin = ChangeToBin.Substring(3)
                    exponent = Sbin2Sng(ChangeToBin)

                    nudVout.Increment = 0.001
                    nudVout.DecimalPlaces = 3
                    nudVout.Maximum = 5

                    ' With exponent -9, mantissa 614 gives 614 / 512 = 1.199 V.
                    LinVoutVal = setOnVal * (2 ^ exponent)

                    If LinVoutVal > nudVout.Maximum Then
                        LinVoutVal = nudVout.Maximum
                    End If

                    lblVoutScaleLoop.Visible = False

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                    ChangeToBin = UtilityModule.Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                    ChangeToBin = ChangeToBin.Substring(3)
                    exponent = Sbin2Sng(ChangeToBin)

                    nudVout.Increment = 0.001
                    nudVout.DecimalPlaces = 3
                    nudVout.Maximum = 5

                    LinVoutVal = setOnVal * (2 ^ exponent)

                    If LinVoutVal > nudVout.Maximum Then
                        LinVoutVal = nudVout.Maximum
                    End If

                    lblVoutScaleLoop.Visible = False

                Case "Rocky", "RockyR2"
                    ChangeToBin = UtilityModule.Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                    ChangeToBin = ChangeToBin.Substring(3)
                    exponent = Sbin2Sng(ChangeToBin)

                    nudVout.Increment = 0.001
                    nudVout.DecimalPlaces = 3
                    nudVout.Maximum = 5.5

                    LinVoutVal = setOnVal * (2 ^ exponent)

                    If LinVoutVal > nudVout.Maximum Then
                        LinVoutVal = nudVout.Maximum
                    End If

                    lblVoutScaleLoop.Visible = False
                Case Else
            End Select

            'Update the respective nud
            SetValue(nudVout, LinVoutVal)

            ' The status icons are cleared because the shown value no longer comes from a Read or
            ' Write button action. checkInput is restored last so that only user edits get
            ' rounded.
            picRead.Image = Nothing
            picWrite.Image = Nothing
            checkInput = True
        End Set
    End Property

    ''' <summary>
    ''' Reads VOUT_COMMAND from the device and shows it, setting the exponent field that a later
    ''' write will use.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim outValues(1) As Byte
        Dim Address As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2I
        Dim setOnVal As Integer
        Dim LinVoutVal As Single
        Dim ChangeToBin As String
        Dim d As Integer = UtilityModule.CommandName2Index(GlobalVariables.SelectedDeviceIndex, GlobalVariables.SelectedLoopIndex, "VOUT_MODE")

        'Avoid bit flipping
        checkInput = False
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' The word comes back low byte first, and UsbError = 0 marks success. Only then are the
        ' bytes decoded.
        outValues = UsbCommandModule.pmbReadWord(Address, cmdVOUT_COMMAND)

        If UsbCommandModule.UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            setOnVal = (outValues(1) * 256 + outValues(0))

            LinVoutVal = 0
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"

                    ' Re-reads VOUT_SCALE_LOOP on every Read, so the range follows the device's
                    ' current setting.
                    Dim r() As Byte = UsbCommandModule.pmbReadWord(Address, cmdVOUT_SCALE_LOOP)
                    Dim Vout_Scale_Loop As Single = (r(0) * 0.125)

                    Select Case Vout_Scale_Loop
                        Case 1
                            nudVout.Increment = 0.005
                            nudVout.DecimalPlaces = 3
                            nudVout.Maximum = 2.555
                        Case 0.5
                            nudVout.Increment = 0.01
                            nudVout.DecimalPlaces = 2
                            nudVout.Maximum = 5.11
                        Case 0.25
                            nudVout.Increment = 0.02
                            nudVout.DecimalPlaces = 2
                            nudVout.Maximum = 10.22
                        Case 0.125
                            nudVout.Increment = 0.04
                            nudVout.DecimalPlaces = 2
                            nudVout.Maximum = 20.44
                    End Select

                    lblVoutScaleLoop.Text = "VOUT_SCALE_LOOP = " & Vout_Scale_Loop.ToString
                    lblVoutScaleLoop.Visible = True
                    exponent = -8
                    LinVoutVal = setOnVal * (2 ^ exponent)

                    If LinVoutVal > nudVout.Maximum Then
                        LinVoutVal = nudVout.Maximum
                    End If

                Case "Comanche"

                Case "Baxter", "Salem"
                    ' Unlike the Manhattan path, the exponent comes from the cached VOUT_MODE
                    ' byte, not a fresh read. That byte must be current for the scaling to be
                    ' right.
                    ChangeToBin = Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                    ChangeToBin = ChangeToBin.Substring(3)
                    exponent = Sbin2Sng(ChangeToBin)

                    nudVout.Increment = 0.001
                    nudVout.DecimalPlaces = 3
                    nudVout.Maximum = 5

                    LinVoutVal = setOnVal * (2 ^ exponent)

                    If LinVoutVal > nudVout.Maximum Then
                        LinVoutVal = nudVout.Maximum
                    End If

                    lblVoutScaleLoop.Visible = False

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                    ChangeToBin = Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                    ChangeToBin = ChangeToBin.Substring(3)
                    exponent = Sbin2Sng(ChangeToBin)

                    nudVout.Increment = 0.001
                    nudVout.DecimalPlaces = 3
                    nudVout.Maximum = 5

                    LinVoutVal = setOnVal * (2 ^ exponent)

                    If LinVoutVal > nudVout.Maximum Then
                        LinVoutVal = nudVout.Maximum
                    End If

                    lblVoutScaleLoop.Visible = False

                Case "Rocky", "RockyR2"
                    ChangeToBin = Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                    ChangeToBin = ChangeToBin.Substring(3)
                    exponent = Sbin2Sng(ChangeToBin)

                    nudVout.Increment = 0.001
                    nudVout.DecimalPlaces = 3
                    nudVout.Maximum = 5.5

                    LinVoutVal = setOnVal * (2 ^ exponent)

                    If LinVoutVal > nudVout.Maximum Then
                        LinVoutVal = nudVout.Maximum
                    End If

                    lblVoutScaleLoop.Visible = False
                Case Else
            End Select

            'Update the respective nud
            SetValue(nudVout, LinVoutVal)

        Else
            ' On failure the control and the exponent field keep their earlier values.
            picRead.Image = My.Resources.Close
        End If

        ' Restored on both paths, so a failed read still lets later user edits be rounded.
        checkInput = True

    End Sub

    ''' <summary>
    ''' Converts the shown voltage back to a mantissa with the stored exponent and writes it low
    ''' byte first.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim Outcome As Integer
        Dim LinVoutVal As Single
        Dim Address As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2I

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' CInt rounds half to even. For example, 1.0 V with exponent -8 gives 256, which is sent
        ' as low 0 and high 1. If no read has set the exponent, it is still 0 and the volts are
        ' sent unscaled.
        LinVoutVal = CInt(nudVout.Value / (2 ^ exponent))
        Outcome = UsbCommandModule.pmbWriteWord(Address, cmdVOUT_COMMAND, LinVoutVal Mod 256S, LinVoutVal \ 256S)


        ' pmbWriteWord returns 0 on success, which gives the Ok icon; any other result gives the
        ' Close icon.
        If (Outcome = 0) Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C21UC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Value changes made while the designer sets up the control happen before this point, so
        ' the ValueChanged handler ignores them.
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Rebuilds the help text for the current family. Comanche, Evsanor and any other unlisted
    ''' family get an empty box. The box is set read-only on every path.
    ''' </summary>
    Public Sub CustomizeUC()
        'Clear existing help
        txtHelp.Clear()
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "This is a command that is used to set the output voltage when the Operation command is set to ON without margining. It has 2 data bytes in unsigned binary format. Manhattan does not support VOUT_MODE, and an exponent of -8 is implied. The default is 0080h, which is 0.5V. The range and resolution depend on VOUT_SCALE_LOOP as follows:" & vbCrLf & vbCrLf)
                AppendBoldText(txtHelp, "Value           Resolution    Range" & vbCrLf)
                AppendRegularText(txtHelp, "E808 = 1            5mV          0-2.555V  " & vbCrLf)
                AppendRegularText(txtHelp, "E804 = 0.5         10mV          0-5.11V  " & vbCrLf)
                AppendRegularText(txtHelp, "E802 = 0.25       20mV          0-10.22V  " & vbCrLf)
                AppendRegularText(txtHelp, "E801 = 0.125     40mV          0-20.44V  " & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "During startup and shutdown the output voltage ramps up and ramps down to and from the voltage defined by VOUT_COMMAND in a time defined by TON_RISE and TOFF_FALL respectively. However, if this command is issued when the output is up and in steady state, the time to transition to the new commanded voltage is dictated by VOUT_TRANSITION_RATE.")

            Case "Baxter", "Salem", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Rocky", "RockyR2"
                AppendRegularText(txtHelp, "This is a command that is used to set the output voltage when the Operation command is set to ON without margining. It has 2 data bytes in 16-bit linear format, the exponent determined by VOUT_MODE. Only supports VOUT_MODE with an exponent of -8 or -9. The resolution with -8 is 3.906mV per LSB. With a -9 exponent the resolution is 1.953mV per LSB." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "During startup and shutdown the output voltage ramps up and ramps down to and from the voltage defined by VOUT_COMMAND in a time defined by TON_RISE and TOFF_FALL respectively. However, if this command is issued when the output is up and in steady state, the time to transition to the new commanded voltage is dictated by VOUT_TRANSITION_RATE." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "VOUT_COMMAND is inactivated upon the negative going edge of the ENABLE pin. Upon an ensuing positive going edge on ENABLE the output will ramp to the OTP VBOOT value, and await a new VOUT_COMMAND or MARGIN command.")

            Case Else
        End Select

        Me.txtHelp.ReadOnly = True
    End Sub

    Private Sub nudVout_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) _
                        Handles nudVout.LostFocus
        ' Controls(1) is read as the control's text entry. If the user left it empty, the value is
        ' forced to 0 so that the text and Value agree.
        If nudVout.Controls(1).Text = "" Then
            SetValue(nudVout, 0)
        End If
    End Sub

    ''' <summary>
    ''' Standalone conversion of a low/high byte pair to volts. It uses a local exponent and leaves
    ''' the exponent field untouched.
    ''' </summary>
    Public Function LinearDataFormat2Value(DataByteLow As Byte, DataByteHigh As Byte, DeviceFamily As String) As Single
        Dim Voltage As Single
        Dim ChangeToBin As String
        Dim setOnVal As Integer
        Dim d As Integer = UtilityModule.CommandName2Index(GlobalVariables.SelectedDeviceIndex, GlobalVariables.SelectedLoopIndex, "VOUT_MODE")
        Dim exponent As Integer = 0

        Voltage = 0
        ' Same little-endian assembly as UpdateUC: low &H00 and high &H01 give 256.
        setOnVal = (DataByteHigh * 256 + DataByteLow)

        Select Case DeviceFamily
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                exponent = -8
                ' Dividing by 256 is the fixed 2^-8, so 256 gives 1.0 V. No range clamp is applied
                ' here.
                Voltage = setOnVal / 256
            Case "Comanche"
            Case "Baxter", "Salem"
                ChangeToBin = Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                ChangeToBin = ChangeToBin.Substring(3)
                exponent = Sbin2Sng(ChangeToBin)

                Voltage = setOnVal * (2 ^ exponent)

                ' Baxter and Salem cap the returned value at 5 V, the same maximum UpdateUC gives
                ' these families.
                If Voltage > 5 Then
                    Voltage = 5
                End If

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                ChangeToBin = Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                ChangeToBin = ChangeToBin.Substring(3)
                exponent = Sbin2Sng(ChangeToBin)

                Voltage = setOnVal * (2 ^ exponent)

                If Voltage > 5 Then
                    SetValue(nudVout, 5)
                End If

            ' Comanche and any unlisted family return 0.
            Case Else
        End Select

        Return Voltage
    End Function
    ''' <summary>
    ''' Inverse of LinearDataFormat2Value: turns volts into a two-byte mantissa, using the fixed -8
    ''' for Manhattan or the cached VOUT_MODE exponent for the others.
    ''' </summary>
    Public Function Value2LinearDataFormat(Voltage As Single, DeviceFamily As String) As Byte()
        Dim RetVal(1) As Byte
        Dim exponent As Integer
        Dim d As Integer = UtilityModule.CommandName2Index(GlobalVariables.SelectedDeviceIndex, GlobalVariables.SelectedLoopIndex, "VOUT_MODE")
        Dim ChangeToBin As String
        Dim MantissaInt As Integer = 0
        Dim Result As String


        Select Case DeviceFamily
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                exponent = -8
                ' Multiplying by 2^8 matches dividing by 2^-8; 0.5 V gives 128.
                MantissaInt = CInt(Voltage * (2 ^ 8))
            Case "Comanche"
            Case "Baxter", "Salem"
                ChangeToBin = Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                ChangeToBin = ChangeToBin.Substring(3)
                exponent = Sbin2Sng(ChangeToBin)

                ' For example, 1.2 V with exponent -9 gives 1.2 * 512 = 614.4, which CInt rounds
                ' to 614 (&H0266).
                MantissaInt = CInt(Voltage / (2 ^ exponent))

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                ChangeToBin = Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(d, 1))
                ChangeToBin = ChangeToBin.Substring(3)
                exponent = Sbin2Sng(ChangeToBin)

                MantissaInt = CInt(Voltage / (2 ^ exponent))

            ' Unlisted families leave the mantissa at 0, so they return {0, 0}.
            Case Else
        End Select

        ' Int2Bin pads the mantissa to 16 bits and Bin2Hex turns it into four hex digits, high
        ' byte first: 614 becomes "0266".
        Result = Bin2Hex(Int2Bin(MantissaInt, 16))

        ' Low byte first, as UpdateUC and LinearDataFormat2Value take it: 0.5 V gives {&H80, &H00}.
        RetVal(0) = CByte("&H" & Result.Substring(2, 2))
        RetVal(1) = CByte("&H" & Result.Substring(0, 2))

        Return RetVal
    End Function
    ''' <summary>
    ''' For Manhattan only, snaps user entries to a multiple of the current increment. With
    ''' increment 0.04, 1.01 gives 1.01 / 0.04 = 25.25, which rounds to 25 and so to 1.00.
    ''' </summary>
    Private Sub nudVout_ValueChanged(sender As Object, e As EventArgs) _
              Handles nudVout.ValueChanged
        ' Both flags must hold, so values set by code in UpdateUC or btnRead_Click are not
        ' re-rounded.
        If formLoaded And checkInput Then
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    ' A nonzero remainder converts to True. After snapping, the handler runs
                    ' again, finds a zero remainder, and stops.
                    If nudVout.Value Mod nudVout.Increment Then
                        SetValue(nudVout, Math.Round(nudVout.Value / nudVout.Increment) * nudVout.Increment)
                    End If
                Case Else
            End Select
        End If
    End Sub

End Class
