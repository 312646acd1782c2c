''' <summary>
''' Edits a two-byte voltage setting of the selected PMBus device loop through a numeric box, a Read
''' button, a Write button and a help text. Setting UpdateUC decodes bytes already read, picks the
''' exponent by device family and shows the volts. The button handlers reuse that stored exponent to
''' convert between the box value and the raw word on the bus. Until UpdateUC has run, the exponent
''' is 0, so values pass as raw counts. Shown values are clamped to 0..128, the Ok or Close images
''' report each transfer, and CustomizeUC fills the help text for the same families.
''' </summary>
Public Class C5EUC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H5E
    ''' <summary>
    ''' Set only in UpdateUC and read by both button handlers; a family matched by neither Case
    ''' leaves the previous value in place.
    ''' </summary>
    Dim exponent As Single
    Dim voutScale As Single

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Overridable WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim index As Integer
            Dim binstr As String
            Dim data As Integer = 0
            Dim vout As Single
            Dim n As Integer

            ' Builds an unsigned integer with byte 0 lowest, e.g. {&H74, &H00} gives 116.
            For n = 0 To value.Length - 1
                data = data + value(n) * (256 ^ n)
            Next n

            'Get the VOUT_MODE part
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Baxter", "Rocky", "RockyR2", "Salem"
                    index = CommandName2Index(GlobalVariables.SelectedDeviceIndex, GlobalVariables.SelectedLoopIndex, "VOUT_MODE")
                    binstr = Byte2Bin(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(index, 1))
                    ' Drops the first three characters of the binary string so only the rest of
                    ' the VOUT_MODE byte is turned into the exponent.
                    binstr = binstr.Substring(3)
                    exponent = Sbin2Sng(binstr)
                    voutScale = 1

                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    ' These families use a fixed exponent, so 116 decodes to 116 × 2^-8 ≈ 0.453,
                    ' matching the 0.45V default quoted in the help text.
                    exponent = -8
                    index = CommandName2Index(GlobalVariables.SelectedDeviceIndex, GlobalVariables.SelectedLoopIndex, "VOUT_SCALE_LOOP")
                    voutScale = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusReadBuffer(index, 1) / 8

            End Select

            'Data must be converted from little endian to big endian
            vout = data * (2 ^ exponent)

            'Update controls
            If vout > 128 Then
                ' Out-of-range results are clamped before being shown rather than rejected.
                SetValue(nudVout, 128)
            ElseIf vout < 0 Then
                SetValue(nudVout, 0)
            Else
                SetValue(nudVout, vout)
            End If

            'Clear command status
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Protected Overridable Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim vout_sf_buffer(1) As Byte
        Dim vout_big_endian_buff As String
        Dim vout As Single
        ' Doubling shifts the stored address left one bit, e.g. &H40 becomes &H80; a stored
        ' address of 128 or more does not fit the Byte and raises an overflow.
        Dim PMBusMasterAddress As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        'Default picture
        picRead.Image = Nothing
        picWrite.Image = Nothing

        'Read value
        vout_sf_buffer = pmbReadWord(PMBusMasterAddress, CommandCode)

        ' UsbError is the shared status left by pmbReadWord; 0 means the read succeeded.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok

            'Update GUI
            vout_big_endian_buff = Byte2Bin(vout_sf_buffer(1)) + Byte2Bin(vout_sf_buffer(0))
            vout = Convert.ToInt32(vout_big_endian_buff, 2) * (2 ^ exponent)
            If vout > 128 Then
                SetValue(nudVout, 128)
            ElseIf vout < 0 Then
                SetValue(nudVout, 0)
            Else
                SetValue(nudVout, vout)
            End If
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Protected Overridable Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim result As Integer
        ' Holds the raw word: the box value divided by 2^exponent and rounded, e.g. 0.45 with
        ' exponent -8 gives 115, then sent as low byte 115 and high byte 0 via Mod and \ 256.
        Dim vout As Single
        Dim PMBusMasterAddress As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        'Default pictures
        picRead.Image = Nothing
        picWrite.Image = Nothing

        'Arrange data in little endian before write
        vout = Math.Round(nudVout.Value / (2 ^ exponent))

        'Write value
        result = pmbWriteWord(PMBusMasterAddress, CommandCode, vout Mod 256, vout \ 256)
        ' pmbWriteWord returns 0 on success; any other value shows the Close image.
        If result = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub


    Public Overridable Sub CustomizeUC()
        'Clear help active text box
        txtHelp.Clear()

        ' Families outside both lists get no help text, only the cleared box made read-only.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Baxter", "Rocky", "RockyR2", "Salem"
                AppendRegularText(txtHelp, "The POWER_GOOD_ON command sets the output voltage at which the POWER_GOOD signal is asserted. The data bytes are two bytes formatted according the setting of VOUT_MODE.")
                AppendRegularText(txtHelp, "The difference between the POWER_GOOD_ON and POWER_GOOD_OFF setting is the hysteresis.")
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The POWER_GOOD_ON command sets the value of the output voltage at which the PGood signal is asserted." + vbCrLf + vbCrLf)
                AppendRegularText(txtHelp, "It has 2 data bytes in unsigned binary format. Manhattan does not support VOUT_MODE, and an exponent of -8 is implied. The default is 0074h, which is 0.45V. The range and resolution depend on VOUT_COMMAND (or VOUT_MARGIN_HIGH or VOUT_MARGIN_LOW) and VOUT_SCALE_LOOP as follows" + vbCrLf + vbCrLf)

                AppendRegularText(txtHelp, "VOUT_LOOP_SCALE Resolution Min   Max" + vbCrLf)
                AppendRegularText(txtHelp, "1  10mV  0mV   630mV" + vbCrLf)
                AppendRegularText(txtHelp, "0.5  20mV  0mV   1.26V" + vbCrLf)
                AppendRegularText(txtHelp, "0.25  40mV  0mV   2.52V" + vbCrLf)
                AppendRegularText(txtHelp, "0.125  80mV  0mV   5.04V" + vbCrLf + vbCrLf)
                AppendRegularText(txtHelp, "For a given VOUT_SCALE_LOOP and VOUT_COMMAND, any POWER_GOOD_ON command that would cause the offset VOUT_COMMAND-POWER_GOOD_ON < 0 mV causes VOUT_COMMAND-POWER_GOOD_ON to be saturated to 0 mV, also causes the PGood signal to be de-asserted. Similarly any POWER_GOOD_ON command that would cause VOUT_COMMAND-POWER_GOOD_ON > 630 mV/(VOUT_SCALE_LOOP) causes VOUT_COMMAND-POWER_GOOD_ON to be saturated to 630 mV/(VOUT_SCALE_LOOP). The offset is truncated to the nearest lower 10 mV/VOUT_SCALE_LOOP.")
        End Select
        txtHelp.ReadOnly = True
    End Sub

    Private Sub nudVout_LostFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVout.LostFocus
        ' Controls(1) is the up-down's inner text box; if the user clears it and leaves, 0 is put
        ' back instead of a blank.
        If nudVout.Controls(1).Text = "" Then
            SetValue(nudVout, 0)
        End If
    End Sub
End Class
