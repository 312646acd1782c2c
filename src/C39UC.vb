' Reads, shows and writes a current-calibration offset word over PMBus for the selected device and
' loop, with command &H39 by default. CustomizeUC must run first for a device family, because it
' sets the numeric control's range, step and decimals and fills the help text. btnRead_Click and
' the UpdateUC setter decode a two-byte linear word (a 5-bit exponent over an 11-bit mantissa)
' into that control, clamped to its range. btnWrite_Click encodes the control's value back with a
' fixed exponent, chosen by family and, for Rocky parts, by driver setting and loop. Each of these
' clears both status pictures first, and the buttons then set them to Ok or Close.
Imports ElviNex.UsbCommandModule
Imports ElviNex.UtilityModule

Public Class C39UC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H39

    Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Loads a word obtained elsewhere into the control without bus traffic. value(0) is the low
    ''' byte and value(1) the high byte, so the array needs at least two elements. Decoding matches
    ''' btnRead_Click, and both status pictures are cleared because the shown value came from
    ''' neither button.
    ''' </summary>
    Public WriteOnly Property UpdateUC As Byte()
        Set(value As Byte())
            Dim Mantissa As String
            Dim Exponent As String
            Dim buf As String

            ' The high byte goes first, so the leading five bits are the exponent and the rest the
            ' mantissa. Example: {&HFD, &HFF} gives exponent bits 11111 and mantissa bits
            ' 11111111101; as two's complement these are -1 and -3, so the result is -3 * 2^-1 =
            ' -1.5.
            buf = Byte2Bin(value(1)) & Byte2Bin(value(0))
            Mantissa = buf.Substring(5)
            Exponent = buf.Substring(0, 5)
            Dim result As Single

            result = Sbin2Sng(Mantissa) * 2 ^ Sbin2Sng(Exponent)

            ' The value is clamped to the range CustomizeUC set, because a NumericUpDown rejects a
            ' Value outside Minimum..Maximum; a device word outside the range is shown as the
            ' nearest limit.
            If result > nudIoutCalOffset.Maximum Then
                result = nudIoutCalOffset.Maximum
            ElseIf result < nudIoutCalOffset.Minimum Then
                result = nudIoutCalOffset.Minimum
            End If

            SetValue(nudIoutCalOffset, result)
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Dim RegH() As Byte = {0, 0}
        ' The stored PMBus address is doubled, which shifts it one bit left, before it is used as
        ' the bus address; the selected device and loop come from GlobalVariables.
        Dim PmBusAddress As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * &H2

        ' Both icons are cleared first so a stale result does not stay on screen while the new
        ' transfer runs.
        picRead.Image = Nothing
        picWrite.Image = Nothing

        RegH = pmbReadWord(PmBusAddress, CommandCode)

        ' Success is judged by the shared UsbError value left by pmbReadWord; on failure the
        ' control keeps its previous value and only the Close icon is shown.
        If UsbError = 0 Then

            picRead.Image = My.Resources.Ok
            Dim Mantissa As String
            Dim Exponent As String
            Dim buf As String

            ' Same decode and clamp as UpdateUC.
            buf = Byte2Bin(RegH(1)) & Byte2Bin(RegH(0))
            Mantissa = buf.Substring(5)
            Exponent = buf.Substring(0, 5)
            Dim result As Single

            result = Sbin2Sng(Mantissa) * 2 ^ Sbin2Sng(Exponent)

            If result > nudIoutCalOffset.Maximum Then
                result = nudIoutCalOffset.Maximum
            ElseIf result < nudIoutCalOffset.Minimum Then
                result = nudIoutCalOffset.Minimum
            End If

            SetValue(nudIoutCalOffset, result)

        Else
            picRead.Image = My.Resources.Close
        End If

    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click

        Dim L_Byte As Byte
        Dim H_Byte As Byte
        Dim PmBusAddress As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * &H2
        Dim Ret As Integer

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Each family branch divides the value by its resolution, rounds it to an integer
        ' mantissa, and puts a fixed exponent in the top five bits of H_Byte. The prefixes 11111,
        ' 11110, 11101, 10110 and 11010 are -1, -2, -3, -10 and -6 in 5-bit two's complement,
        ' matching the steps 0.5, 0.25, 0.125, 2^-10 and 0.015625.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

            Case "Manhattan", "ManhattanSVID"
                ' Math.Round on a Double rounds halves to even, so 0.75 A gives 1.5 and becomes 2,
                ' while 0.25 A gives 0.5 and becomes 0.
                Dim WriteValue As Single = Math.Round(nudIoutCalOffset.Value / 0.5)

                ' Negative mantissas are stored as 11-bit two's complement by adding &H800.
                ' Example: -1.5 A / 0.5 = -3, plus &H800 gives 2045 (&H7FD), so L_Byte is &HFD and
                ' H_Byte is &HF8 + 7 = &HFF.
                If WriteValue < 0 Then
                    WriteValue = &H800 + WriteValue
                End If

                L_Byte = WriteValue Mod &H100
                ' The integer division keeps the mantissa's top three bits, which fill the low
                ' bits left free by the exponent prefix.
                H_Byte = Bin2Byte("11111000") + CByte(WriteValue \ &H100)

            Case "Salem", "Baxter", "ManhattanSVIDR1"
                Dim WriteValue As Single = Math.Round(nudIoutCalOffset.Value / 0.25)

                If WriteValue < 0 Then
                    WriteValue = &H800 + WriteValue
                End If

                L_Byte = WriteValue Mod &H100
                H_Byte = Bin2Byte("11110000") + CByte(WriteValue \ &H100)

            Case "Rocky", "RockyR2"
                Dim UseInternalDriver As Boolean

                ' Rocky and RockyR2 keep the internal-driver flag in different registers, each
                ' read through GetWordRegisterValue for the selected device.
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Rocky" Then
                    UseInternalDriver = Int2Bln(GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyRegisterList.Rocky.L0_INTERNAL_DRIVER))
                Else
                    UseInternalDriver = Int2Bln(GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.SW_A_USE_INTERNAL_DRIVER))
                End If

                ' Not binds tighter than And, so this is true only for loop 0 with no internal
                ' driver. Loop 4 then gets the 2^-10 step and every other loop the 2^-6 step.
                If Not UseInternalDriver And GlobalVariables.SelectedLoopIndex = 0 Then

                    Dim WriteValue As Single = Math.Round(nudIoutCalOffset.Value / 0.125)

                    If WriteValue < 0 Then
                        WriteValue = &H800 + WriteValue
                    End If

                    L_Byte = WriteValue Mod &H100
                    H_Byte = Bin2Byte("11101000") + CByte(WriteValue \ &H100)
                ElseIf GlobalVariables.SelectedLoopIndex = 4 Then

                    Dim WriteValue As Single = Math.Round(nudIoutCalOffset.Value / 9.765625E-04)

                    If WriteValue < 0 Then
                        WriteValue = &H800 + WriteValue
                    End If

                    L_Byte = WriteValue Mod &H100
                    H_Byte = Bin2Byte("10110000") + CByte(WriteValue \ &H100)
                Else

                    Dim WriteValue As Single = Math.Round(nudIoutCalOffset.Value / 0.015625)

                    If WriteValue < 0 Then
                        WriteValue = &H800 + WriteValue
                    End If

                    L_Byte = WriteValue Mod &H100
                    H_Byte = Bin2Byte("11010000") + CByte(WriteValue \ &H100)
                End If

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Acadia"
                Dim WriteValue As Single = Math.Round(nudIoutCalOffset.Value / 0.25)

                If WriteValue < 0 Then
                    WriteValue = &H800 + WriteValue
                End If

                L_Byte = WriteValue Mod &H100
                H_Byte = Bin2Byte("11110000") + CByte(WriteValue \ &H100)

        End Select

        ' The low byte is sent before the high byte, and a zero return marks success.
        Ret = pmbWriteWord(PmBusAddress, CommandCode, L_Byte, H_Byte)

        If Ret = 0 Then

            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C39UC_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Overridable so that a control reusing this layout can supply its own ranges and text.
    ''' Clearing txtHelp first stops repeated calls from piling up text. The range reflects the
    ''' selected device and loop at call time, so it goes stale if either changes afterwards.
    ''' </summary>
    Public Overridable Sub CustomizeUC()
        txtHelp.Clear()

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family

            Case "Baxter", "Salem"

                ' Minimum is 0 here, so the read clamp turns any negative device value into 0 for
                ' these families.
                nudIoutCalOffset.Maximum = 63
                nudIoutCalOffset.Minimum = 0
                nudIoutCalOffset.Increment = 0.25
                nudIoutCalOffset.DecimalPlaces = 2


                AppendRegularText(txtHelp, "The IOUT_CAL_OFFSET can be used to add a positive value to the output of the output current sensing circuit  to calibrate and null out any offsets. The units of the IOUT_CAL_OFFSET are amperes. The value is always positive and is added to whatever offset is already programmed into the I2C offset register. This command has two data bytes formatted in the 11 Bit Linear Data format. Only an exponent of -2 is supported. The range is 0 to 63A and the resolution is 0.25A." & vbCrLf & vbCrLf)


            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"

                nudIoutCalOffset.Maximum = 127
                nudIoutCalOffset.Minimum = -128
                nudIoutCalOffset.Increment = 0.5
                nudIoutCalOffset.DecimalPlaces = 1


                AppendRegularText(txtHelp, "The IOUT_CAL_OFFSET command is used to null out any offsets in the output current measurement. For example, if READ_IOUT returns 10A, where the actual current is known to be 10.5A, this needs an IOUT_CAL_OFFSET of 0.5A to null out the -0.5A offset and make READ_IOUT return 10.5A. This command has two data bytes formatted in the Linear Data Format. Manhattan supports a resolution of 0.5A for this command, implying that the data word must have an exponent of -1.  Also, the value set by this command is subtracted from IOUT_OC_FAULT_LIMIT to set the effective overcurrent limit. Manhattan supports values from -128A to 127.5A; however, if IOUT_OC_FAULT_LIMIT-IOUT_CAL_OFFSET< 3, higher values of IOUT_CAL_OFFSET have no impact on the overcurrent threshold. Conversely, if IOUT_OC_FAULT_LIMIT-IOUT_CAL_OFFSET > current_max (37.5A for IR38063), more negative values of IOUT_CAL_OFFSET are rejected and an invalid data CML fault is flagged." & vbCrLf & vbCrLf)

            Case "Rocky", "RockyR2"

                Dim UseInternalDriver As Boolean

                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Rocky" Then
                    UseInternalDriver = Int2Bln(GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyRegisterList.Rocky.L0_INTERNAL_DRIVER))
                Else
                    UseInternalDriver = Int2Bln(GetWordRegisterValue(GlobalVariables.SelectedDeviceIndex, RockyR2RegisterList.RockyR2.SW_A_USE_INTERNAL_DRIVER))
                End If

                ' Mirrors the driver and loop test in btnWrite_Click, so the range fits the
                ' exponent used there: loop 0 without an internal driver gets the 0.125 A step,
                ' loop 4 the 2^-10 step, and other loops the 16 A range.
                If Not UseInternalDriver And GlobalVariables.SelectedLoopIndex = 0 Then

                    nudIoutCalOffset.Maximum = 127.875
                    nudIoutCalOffset.Minimum = -128
                    nudIoutCalOffset.Increment = 0.125
                    nudIoutCalOffset.DecimalPlaces = 3

                    AppendRegularText(txtHelp, "The IOUT_CAL_OFFSET command can be used to add a positive or negative value to the output of the output current sensing circuit  to calibrate and null out any offsets. The units of the IOUT_CAL_OFFSET are amperes. This command has two data bytes formatted in the 11 Bit Linear Data format." & vbCrLf & vbCrLf)

                    AppendRegularText(txtHelp, "For the switchers with an external driver only an exponent of -3 is supported. The range is -128A to 127.875A and the resolution is 0.125 A." & vbCrLf & vbCrLf)

                    AppendRegularText(txtHelp, "For the LDO only an exponent of -10 is supported. The range is -1A to 0.999A and the resolution is 0.000976A.")

                Else

                    If GlobalVariables.SelectedLoopIndex = 4 Then

                        nudIoutCalOffset.Maximum = 0.999
                        nudIoutCalOffset.Minimum = -1
                        nudIoutCalOffset.Increment = 0.0009765625
                        nudIoutCalOffset.DecimalPlaces = 3

                    Else

                        nudIoutCalOffset.Maximum = 15.986
                        nudIoutCalOffset.Minimum = -16
                        nudIoutCalOffset.Increment = 0.016
                        nudIoutCalOffset.DecimalPlaces = 3

                    End If

                    AppendRegularText(txtHelp, "The IOUT_CAL_OFFSET command can be used to add a positive or negative value to the output of the output current sensing circuit  to calibrate and null out any offsets. The units of the IOUT_CAL_OFFSET are amperes. This command has two data bytes formatted in the 11 Bit Linear Data format." & vbCrLf & vbCrLf)

                    AppendRegularText(txtHelp, "For the switchers with an internal driver only an exponent of -6 is supported. The range is -16A to 15.984375A and the resolution is 0.016 A." & vbCrLf & vbCrLf)

                    AppendRegularText(txtHelp, "For the LDO only an exponent of -10 is supported. The range is -1A to 0.999A and the resolution is 0.000976A.")

                End If


            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Acadia"

                nudIoutCalOffset.Maximum = 15.75
                nudIoutCalOffset.Minimum = -16
                nudIoutCalOffset.Increment = 0.25
                nudIoutCalOffset.DecimalPlaces = 2

                AppendRegularText(txtHelp, "The IOUT_CAL_OFFSET command can be used to add a positive or negative value to the output of the output current sensing circuit  to calibrate and null out any offsets. The units of the IOUT_CAL_OFFSET are amperes. This command has two data bytes formatted in the 11 Bit Linear Data format. " & vbCrLf & vbCrLf)

                AppendBoldText(txtHelp, "Only an exponent of -2 is supported. The range is -16A to +15.75A and the resolution is 0.25 A." & vbCrLf & vbCrLf)


        End Select

        txtHelp.ReadOnly = True

    End Sub

    Private Sub nudIoutCalOffset_LostFocus(sender As Object, e As EventArgs) Handles nudIoutCalOffset.LostFocus
        ' Controls(1) of a NumericUpDown is its edit box. When the user has blanked the text, the
        ' value is set to 0 so the field does not stay empty.
        If nudIoutCalOffset.Controls(1).Text = "" Then
            SetValue(nudIoutCalOffset, 0)
        End If
    End Sub

End Class
