''' <summary>
''' Panel for the PMBus READ_IOUT reading (command 140, 0x8C), shown in amps. Its Load handler is
''' empty, so the help box stays blank until the owner calls CustomizeUC for the selected device.
''' </summary>
Public Class C8CUC

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    '##################################################################################################################################
    ' This property updates the displayed current from the given data bytes
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value() As Byte)

            ' Extract the exponent in (signed) binary format
            Dim ReadBin As String = Byte2Bin(value(1)) & Byte2Bin(value(0))        ' Full data word 
            ' The word is in Linear11 form: the top five bits are a two's-complement exponent and
            ' the low eleven bits are the mantissa, so the value is mantissa * 2^exponent.
            ' value(1) is taken as the high byte, so the array needs at least two elements with
            ' the low byte at index 0. Example: bytes &H50, &HE8 give word &HE850, exponent -3 and
            ' mantissa 80, so 80 * 2^-3 shows "10.000 A".
            Dim CurrentBin As String = ReadBin.Substring(5)                        ' Mantissa
            Dim ExponentBin As String = ReadBin.Substring(0, 5)                    ' Exponent, signed

            ' Compute the current in Amps and display
            lblVout.Text = Format(Sbin2Sng(CurrentBin) * (2 ^ Sbin2Sng(ExponentBin)), "##0.000") & " A"

            ' Reset the read indicator
            picRead.Image = Nothing

        End Set
    End Property

    ' This routine controls the Read pushbutton behavior
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click

        Dim pmbData(1) As Byte          ' Response from I2C has two bytes of data
        ' The stored address is doubled below (shifted left one bit) into the form the read call
        ' takes, so it must be 127 or less to fit a Byte.
        Dim PMBusAddress As Byte        ' Keeps the address readout

        ' Get the SM address
        PMBusAddress = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        ' Reset the read indicator
        picRead.Image = Nothing

        ' Excecute command and check for errors during USB operations
        pmbData = pmbReadWord(PMBusAddress, 140)

        ' UsbError is checked right after the read. On failure only the cross is shown and the
        ' label keeps its last reading. The indicator is cleared before the read so a mark from an
        ' earlier read is never left beside the result.
        If (UsbError = 0) Then
            ' If no USB errors, add a green check
            picRead.Image = My.Resources.Ok

            ' Extract the exponent in (signed) binary format
            Dim ReadBin As String = Byte2Bin(pmbData(1)) & Byte2Bin(pmbData(0))        ' Full data word 
            ' Same Linear11 split as in UpdateUC, so the two decodes must be kept in step.
            Dim CurrentBin As String = ReadBin.Substring(5)                        ' Mantissa
            Dim ExponentBin As String = ReadBin.Substring(0, 5)                    ' Exponent, signed

            ' Compute the current in Amps and display
            lblVout.Text = Format(Sbin2Sng(CurrentBin) * (2 ^ Sbin2Sng(ExponentBin)), "##0.000") & " A"

        Else
            ' If USB errors, add a red cross
            picRead.Image = My.Resources.Close
        End If

    End Sub

    '##################################################################################################################################
    ' This code initializes the form
    Private Sub C8CUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ' ####################################################################################################################################
    ' This code customizes the read help messages
    Public Sub CustomizeUC()

        ' Supress registers that are not available
        txtHelp.Clear()

        ' Check for device family
        Select Case Device(SelectedDeviceIndex).Family

            ' ======================================================================================
            ' Rocky, RockyR2
            Case "Rocky", "RockyR2"
                ' The L0_INTERNAL_DRIVER register value decides whether the internal-driver or the
                ' external-driver ranges are described.
                Dim Internal As Boolean = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, RockyRegisterList.Rocky.L0_INTERNAL_DRIVER))

                If Internal Then
                    AppendRegularText(txtHelp, "The READ_IOUT command returns the output current in amps." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an internal driver the range is -31 to +31.984375 A and the resolution is 0.015A, with and exponent of -6." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO the range is -1 to +1A and the resolution is 0.976 mA, with an exponent of -10. The LDO will NACK this command if regmap_ldo.ldo_ireport_disable is set.")
                Else
                    AppendRegularText(txtHelp, "The READ_IOUT command returns the output current in amps." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an external driver the range is -256 to +255.875 A and the resolution is 0.125A, with and exponent of -3." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO the range is -1 to +1A and the resolution is 0.976 mA, with an exponent of -10. The LDO will NACK this command if regmap_ldo.ldo_ireport_disable is set.")
                End If

                ' ======================================================================================
                ' Baxter
            Case "Baxter"
                AppendRegularText(txtHelp, "The READ_IOUT command returns the output current in amps, with a resolution of 0.25A for loop 1 " & _
                                       "up to 256A, then 0.5A for higher current levels.  The resolution is always  0.25 A for loop 2." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The two data bytes are formatted in the 11 Bit Linear Data format. This reported current is " & _
                                       "calculated in Baxter by adding IOUT_CAL_OFFSET to the value of the sensed current." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This is also the value that is compared with IOUT_OC_WARN_LIMIT to generate Iout_OC_Warning alarm.")

                ' ======================================================================================
                ' Salem
            Case "Salem"
                AppendRegularText(txtHelp, "The READ_IOUT command returns the output current in amps, with a resolution of 0.25A for loop 1 " & _
                                       "up to 256A, then 0.5A for higher current levels.  The resolution is always  0.25 A for loop 2." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The two data bytes are formatted in the 11 Bit Linear Data format. This reported current is " & _
                                       "calculated in Salem by adding IOUT_CAL_OFFSET to the value of the sensed current." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This is also the value that is compared with IOUT_OC_WARN_LIMIT to generate Iout_OC_Warning alarm.")

                ' ======================================================================================
                ' Manhattan, ManhattanSVID, ManhattanSVIDR1 
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The READ_IOUT command returns the output current in amps, with an effective resolution of 1/16A. " & _
                                       "The two data bytes are formatted in the Linear Data format." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This reported current is calculated in Manhattan by adding IOUT_CAL_OFFSET to the value " & _
                                           "of the sensed current." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This is also the value that is compared with IOUT_OC_WARN_LIMIT to generate Iout_OC_Warning alarm.")

                ' ======================================================================================
                ' Acadia and later 
            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0"
                ' Report text
                AppendRegularText(txtHelp, "The READ_IOUT command returns the output current in amps. Loop 1 can be set to either report in a resolution of 0.5A or 0.25A depending on " & _
                                       "the setting of the loop_1_read_iout_scale bit in the NVM registers. The loop 2 resolution is always 0.25A.")

            Case "AcadieR0"
                ' Report text
                AppendRegularText(txtHelp, "The READ_IOUT command returns the output current in amps. Loop 1 can be set to either report in a resolution of 1A or 0.5A depending on " & _
                                       "the setting of the loop_1_read_iout_scale bit in the NVM registers. The loop 2 resolution is always 0.5A.")
        End Select

        ' The box is cleared before the Select, so switching devices never stacks text from two
        ' families. A family matching no Case leaves the help empty but still read-only.
        txtHelp.ReadOnly = True

    End Sub
End Class
