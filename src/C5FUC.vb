''' <summary>
''' A user control that reads, shows and writes the POWER_GOOD_OFF PMBus command (code 5Fh) for the
''' selected device loop. UpdateUC decodes a raw reply and sets the shared exponent field from the
''' device family. The read and write handlers reuse that exponent, so its value depends on UpdateUC
''' having run for the current device. Displayed values are clamped to 0 through 128, and both
''' status pictures are cleared at the start of each action. CustomizeUC fills the help box
''' according to the family.
''' </summary>
Public Class C5FUC

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Power-of-two scale between raw counts and volts, set per family in UpdateUC and read by both
    ''' button handlers.
    ''' </summary>
    Private exponent, voutScale As Single

    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal replyBuffer As Byte())
            Dim val As Integer = 0
            ' Assembles the reply little-endian, weighting byte i by 256^i; for example, bytes
            ' 6Ch, 00h give 108.
            For i As Integer = 0 To replyBuffer.Length - 1
                val = val + replyBuffer(i) * (256 ^ i)
            Next
            Dim exp As Integer
            Dim str As String
            Select Case Device(SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "Evsanor", "AcadieR0", "Baxter", "Rocky", "RockyR2", "Salem"
                    exp = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    ' Takes VOUT_MODE from the loop's cached read buffer rather than the bus, and
                    ' converts it to a binary string.
                    str = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(exp, 1))
                    ' Drops the first three characters, so only the exponent bits reach Sbin2Sng.
                    str = str.Substring(3)
                    exponent = Sbin2Sng(str)
                    voutScale = 1
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    ' These families have no VOUT_MODE, so a fixed exponent of -8 is used, and the
                    ' VOUT_SCALE_LOOP byte divided by 8 becomes voutScale.
                    exponent = -8
                    exp = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_SCALE_LOOP")
                    voutScale = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(exp, 1) / 8
            End Select
            ' For example, 108 with exponent -8 gives 0.421875 V; results outside 0 to 128 are
            ' clamped below.
            Dim v As Single = val * 2 ^ exponent
            If v > 128 Then
                SetValue(nudVout, 128)
            ElseIf v < 0 Then
                SetValue(nudVout, 0)
            Else
                SetValue(nudVout, v)
            End If
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim replyBuffer(1) As Byte
        ' Doubles the stored loop address to form the address byte passed to the PMBus routines.
        Dim myAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' read COMMAND CODE POWER_GOOD_OFF
        replyBuffer = pmbReadWord(myAddress, &H5F) ' POWER_GOOD_OFF
        ' A UsbError of zero is treated as a good read; anything else shows the failure picture.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            ' Low byte first, matching the decoding in UpdateUC.
            Dim val As Single = replyBuffer(1) * 256 + replyBuffer(0)
            Dim v As Single = val * 2 ^ exponent
            If v > 128 Then
                SetValue(nudVout, 128)
            ElseIf v < 0 Then
                SetValue(nudVout, 0)
            Else
                SetValue(nudVout, v)
            End If
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim myError As Integer
        Dim myAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing
        ' Inverse of the read scaling; for example, 0.42 V with exponent -8 gives 107.52, which
        ' rounds to 108.
        Dim val As Single = Math.Round(nudVout.Value / 2 ^ exponent)
        ' Splits the count into a low byte (Mod 256) and a high byte (\ 256); 108 is sent as 108,
        ' 0.
        myError = pmbWriteWord(myAddress, &H5F, val Mod 256, val \ 256)
        If myError = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    Public Sub CustomizeUC()

        txtHelp.Clear()
        ' Evsanor is decoded in UpdateUC but has no case here, so it leaves the help box empty.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Baxter", "Rocky", "RockyR2", "Salem"
                AppendRegularText(txtHelp, "The POWER_GOOD_OFF command sets the output voltage at which the POWER_GOOD signal is deasserted. The data bytes are two bytes formatted according the setting of the VOUT_MODE.")
                AppendRegularText(txtHelp, "The difference between the POWER_GOOD_ON and POWER_GOOD_OFF setting is the hysteresis.")
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The POWER_GOOD_OFF command sets the value of the output voltage at which the PGood signal is de-asserted." + vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "It has 2 data bytes in unsigned binary format. Manhattan does not support VOUT_MODE, and an exponent of -8 is implied. The default is 006Ch, which is 0.42V. The range and resolution depend on VOUT_COMMAND (or VOUT_MARGIN_HIGH or VOUT_MARGIN_LOW) and VOUT_SCALE_LOOP as follows:" + vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "VOUT_LOOP_SCALE Resolution Min   Max" + vbCrLf)
                AppendRegularText(txtHelp, "1  10mV  0mV   630mV" + vbCrLf)
                AppendRegularText(txtHelp, "0.5  20mV  0mV   1.26V" + vbCrLf)
                AppendRegularText(txtHelp, "0.25  40mV  0mV   2.52V" + vbCrLf)
                AppendRegularText(txtHelp, "0.125  80mV  0mV   5.04V" + vbCrLf + vbCrLf)
                AppendRegularText(txtHelp, "For a given VOUT_SCALE_LOOP and VOUT_COMMAND, any POWER_GOOD_OFF command that would cause the offset VOUT_COMMAND-POWER_GOOD_OFF < 0 mV causes VOUT_COMMAND-POWER_GOOD_OFF to be saturated to 0 mV. Similarly any POWER_GOOD_OFF " & _
                               "command that would cause VOUT_COMMAND-POWER_GOOD_OFF > 630 mV/(VOUT_SCALE_LOOP) causes VOUT_COMMAND-POWER_GOOD_OFF to be saturated to 630 mV/(VOUT_SCALE_LOOP). The offset is truncated to the nearest lower 10 mV/VOUT_SCALE_LOOP.")
        End Select
        txtHelp.ReadOnly = True
    End Sub

    Private Sub nudVout_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVout.LostFocus
        ' If the spinner's inner text is left blank when focus leaves, the value is reset to 0.
        If nudVout.Controls.Item(1).Text = "" Then SetValue(nudVout, 0)
    End Sub
End Class
