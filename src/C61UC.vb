''' <summary>
''' Reads and writes one PMBus word for the command in CommandCode (the rise time, per the help
''' text) and shows it in nudVout as milliseconds. Reads and UpdateUC decode the word as a 5-bit
''' exponent above an 11-bit mantissa. Writes encode the box value according to the selected device
''' family. CustomizeUC sets the box range, step and help text for each family. All of them work
''' from the shared Device, SelectedDeviceIndex and SelectedLoopIndex selection, and picRead and
''' picWrite show the outcome of the last bus operation.
''' </summary>
Public Class C61UC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H61
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Decodes a word supplied from outside, with the low byte at index 0 and the high byte at
    ''' index 1. Both status icons are cleared because no button action produced this value.
    ''' </summary>
    Public WriteOnly Property UpdateUC As Byte()
        Set(ByVal bytes As Byte())
            ' The high byte goes first so the string reads from MSB to LSB. For bytes {&H7F,
            ' &HF0}, bin is 1111000001111111, highVal is 11110 (-2, per the write comments) and
            ' lowVal is 00001111111 (127), giving 127 × 2^-2 = 31.75.
            Dim bin As String = Byte2Bin(bytes(1)) & Byte2Bin(bytes(0))
            Dim lowVal As String
            Dim highVal As String
            lowVal = bin.Substring(5) 'LSB
            highVal = bin.Substring(0, 5)
            SetValue(nudVout, Sbin2Sng(lowVal) * 2 ^ Sbin2Sng(highVal))
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim i2cSevenBitAddress As Byte
        Dim ioData(1) As Byte
        Dim bin As String
        Dim highVal As String
        Dim lowVal As String

        ' The PMBus address is doubled (shifted left one bit) before it is handed to the read and
        ' write helpers.
        i2cSevenBitAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        ' Both icons are cleared first so a result from an earlier operation is never left showing
        ' next to this one.
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ioData = pmbReadWord(i2cSevenBitAddress, CommandCode)

        ' pmbReadWord reports failure through the shared UsbError value, not through its return
        ' value, so this check must follow the call directly.
        If UsbError = 0 Then  ' No Error
            picRead.Image = My.Resources.Ok
            ' This uses the same exponent/mantissa split as UpdateUC.
            bin = Byte2Bin(ioData(1)) & Byte2Bin(ioData(0))
            lowVal = bin.Substring(5) 'LSB
            highVal = bin.Substring(0, 5)
            SetValue(nudVout, Sbin2Sng(lowVal) * 2 ^ Sbin2Sng(highVal))
        Else  ' Error
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim i2cSevenBitAddress As Byte
        Dim LSB As Byte
        Dim MSB As Byte
        Dim invalue As Integer
        Dim error_cnt As Integer

        i2cSevenBitAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' The encoding depends on the family. The box limits set in CustomizeUC keep each encoded
        ' value within the bits described below.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "Baxter", "Salem", "ManhattanSVID", "ManhattanSVIDR1"
                'The TON_RISE of the SVID RRs is 1 ms per bit of resolution with no exponent, 9 bits.
                invalue = Convert.ToInt32(nudVout.Value) ' The TON_RISE is in milliseconds
                ' With no exponent the value is sent as is, split into bytes. For example, 127 ms
                ' gives LSB 127 and MSB 0. The box maximum of 127 keeps the MSB at 0.
                LSB = invalue Mod 256
                MSB = Bin2Byte("00000000") + CByte(invalue \ 256)
            Case "Rocky", "RockyR2"
                'The TON_RISE in .25 ms per bit of resolution with an exponent of -2, 11bits.
                If SelectedLoopIndex < 4 Then
                    ' The quotient is stored in an Integer. For example, 31.75 / 0.25 = 127 gives
                    ' LSB 127 and MSB 11110000 + 0, so the top five bits carry the -2 exponent. A
                    ' value of 1.5 gives a mantissa of 6.
                    invalue = Convert.ToDouble(nudVout.Value) / 0.25 'for linear format
                    LSB = invalue Mod 256
                    MSB = Bin2Byte("11110000") + CByte(invalue \ 256)
                Else
                    picWrite.Image = My.Resources.Close
                    Exit Sub
                End If
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                'The TON_RISE in .25 ms per bit of resolution with an exponent of -2, 11bits.
                If SelectedLoopIndex < 2 Then
                    invalue = Convert.ToDouble(nudVout.Value) / 0.25 'for linear format
                    LSB = invalue Mod 256
                    MSB = Bin2Byte("11110000") + CByte(invalue \ 256)
                Else
                    picWrite.Image = My.Resources.Close
                    Exit Sub
                End If
        End Select

        ' Write command
        error_cnt = pmbWriteWord(i2cSevenBitAddress, CommandCode, LSB, MSB)

        ' pmbWriteWord returns an error count, and zero means the write succeeded.
        If error_cnt = 0 Then  ' No Error
            picWrite.Image = My.Resources.Ok
        Else  ' Error
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C61UC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The help text is cleared and rebuilt on each call, so the method can run again whenever the
    ''' selection changes. In each case the maximum is 127 steps of the increment (127 × 1 or 127 ×
    ''' 0.25 = 31.75), so the mantissa computed in btnWrite_Click stays within the low byte.
    ''' </summary>
    Public Overridable Sub CustomizeUC()
        txtHelp.Clear()

        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter", "Salem"
                nudVout.Maximum = 127
                nudVout.Increment = 1

                nudVout.DecimalPlaces = 0

                AppendRegularText(txtHelp, "The TON_RISE sets the rise time, in milliseconds, for the output voltage to enter the regulation " &
                                  "band. It has 2 data bytes in 11 Bit Linear Format with only an exponent of 0 supported. " &
                                  "The range is 0 to 127 mS, and the resolution is 1mS." & vbCrLf)

                AppendRegularText(txtHelp, "Any attempt to set an exponent other than 0 or to set the rise time " &
                                  "to more than 127 ms or to a negative value will be rejected and result in an invalid data CML fault. " &
                                  vbCrLf)

            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"

                nudVout.Maximum = 127
                nudVout.Increment = 1
                nudVout.DecimalPlaces = 0

                AppendRegularText(txtHelp, "The TON_RISE sets the time, in milliseconds, " &
                                  "from when the output starts to rise until" &
                                  "the voltage has entered the regulation band. Strictly speaking, " &
                                  "for Manhattan, it sets the time in which the reference voltage ramps from 0 to the value set " &
                                  "by VOUT_COMMAND." & vbCrLf)

                AppendRegularText(txtHelp, "It has 2 data bytes in Linear Format as shown below. Manhattan supports a resolution " &
                                  "of 1 ms, implying an exponent of 0. The maximum supported value is 127 ms." & vbCrLf)

                AppendRegularText(txtHelp, "Any attempt to set an exponent other than 0 or to set the rise time " &
                                  "to more than 127 ms or to a negative value will be rejected and result in an invalid data CML fault. " &
                                  vbCrLf)
            Case "Rocky", "RockyR2"

                nudVout.Maximum = 31.75
                nudVout.Increment = 0.25
                nudVout.DecimalPlaces = 2

                AppendRegularText(txtHelp, "The TON_RISE sets the rise time, in milliseconds, for the output voltage to enter the " &
                    "regulation band. It has 2 data bytes in 11 Bit Linear Format with only an exponent of -2 supported. " &
                    "The range is 0 to 31.75 mS, and the resolution is 0.25mS." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "The TON_RISE command is not supported for the LDO. Any attempt to write this command to the LDO " &
                                  "will be NACKd." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "Any attempt to set an exponent other than -2 or to set the rise time " &
                                  "to more than 31.75 mS or to a negative value will be rejected and result in an invalid data CML fault.")

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                nudVout.Maximum = 31.75
                nudVout.Increment = 0.25
                nudVout.DecimalPlaces = 2

                AppendRegularText(txtHelp, "The TON_RISE sets the rise time, in milliseconds, for the output voltage to enter the " &
                    "regulation band. It has 2 data bytes in 11 Bit Linear Format with only an exponent of -2 supported. " &
                    "The range is 0 to 31.75 mS, and the resolution is 0.25mS." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "Any attempt to set an exponent other than -2 or to set the rise time " &
                                  "to more than 31.75 mS or to a negative value will be rejected and result in an invalid data CML fault as follows:" _
                                  & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "•" & vbTab & "NACK the unsupported/invalid data bytes received before the next STOP condition, " _
                                  & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "•" & vbTab & "Flush or ignore the received command code and any received data,  " _
                                  & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "•" & vbTab & "Set the CML bit in the STATUS_BYTE,  " & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "•" & vbTab & "Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register   " _
                                  & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "•" & vbTab & "Notify the host by pulling down SALERT " & vbCrLf & vbCrLf)
        End Select

        ' The box is made read-only once filled, so the user can scroll the help text but not edit
        ' it.
        txtHelp.ReadOnly = True

    End Sub

    Private Sub nudVout_LostFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVout.LostFocus
        ' If the user clears the text of the control's second child, the value is reset to 0 so
        ' the box does not stay blank.
        If nudVout.Controls(1).Text = "" Then
            SetValue(nudVout, 0)
        End If
    End Sub
End Class
