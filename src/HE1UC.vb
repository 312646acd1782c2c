' Reads the register selected by CommandCode from the currently selected device loop over PMBus.
' It decodes each 16-bit word into a 5-bit SVID command and an 8-bit SVID data value, and shows
' both as two-digit hex. The device family picks the layout: "Acadia" reads one word into one
' group box, while the four later families read a four-byte block shown as the 3rd and 4th entries
' in another. UpdateUC and btnRead_Click share the same read path, but only the button click sets
' the pass/fail icon. Both need Device, SelectedDeviceIndex, SelectedLoopIndex and UsbError to be
' set before they run.
Imports System.Drawing

Public Class HE1UC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &HE1

    ''' <summary>
    ''' Refreshes the display from the device without a status icon: both icons are cleared and stay
    ''' empty even after a failed read. A family that matches no case leaves the groups and text
    ''' boxes unchanged.
    ''' </summary>
    Public Sub UpdateUC()

        Dim Address As Byte
        Dim ReadData() As Byte
        Dim BinValue As String
        ' The stored address is doubled, which shifts it left one bit into the position used on
        ' the bus; a product above 255 does not fit the Byte and raises an overflow error.
        Address = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia"
                grpAcadiaR0AE1.Visible = True
                ' Only this group is moved to the top-left corner, because the other group is
                ' hidden in this case.
                grpAcadiaR0AE1.Location = New System.Drawing.Point(3, 3)
                grpAcadiaR1BE1.Visible = False

                Dim SVID_CMD As Byte
                Dim SVID_DATA As Byte

                ReDim ReadData(1)
                ReadData = pmbReadWord(Address, SelectedLoopIndex, CommandCode) 'Read the last SVID command and associated DATA

                ' UsbError is the shared status left by the last read; on failure the text boxes
                ' keep their previous values.
                If UsbError = PlatformError.NoError Then
                    ' The high byte goes first so the string runs from bit 15 down to bit 0,
                    ' taking each byte as eight binary digits. For example, bytes &H3C, &H05 give
                    ' "0000010100111100": characters 3–7, "00101", give command 05, and characters
                    ' 8–15 give data 3C. Reserved bits 15:13 are skipped.
                    BinValue = Byte2Bin(ReadData(1)) + Byte2Bin(ReadData(0))
                    SVID_CMD = Bin2Byte(BinValue.Substring(3, 5))
                    SVID_DATA = Bin2Byte(BinValue.Substring(8, 8))
                    txtLastSVIDCommand.Text = Hex(SVID_CMD).ToString.PadLeft(2, "0")
                    txtLastSVIDData.Text = Hex(SVID_DATA).ToString.PadLeft(2, "0")


                End If


            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                Dim SVID_CMD1 As Byte
                Dim SVID_CMD2 As Byte
                Dim SVID_DATA1 As Byte
                Dim SVID_DATA2 As Byte

                ReDim ReadData(3)
                grpAcadiaR0AE1.Visible = False
                grpAcadiaR1BE1.Visible = True
                ' The four bytes are two words, each with its low byte first: bytes 0–1 hold the
                ' 3rd command and bytes 2–3 hold the 4th.
                ReadData = pmbReadBlock(Address, SelectedLoopIndex, CommandCode, 4) 'Read the last SVID command and associated DATA

                If UsbError = PlatformError.NoError Then
                    BinValue = Byte2Bin(ReadData(1)) + Byte2Bin(ReadData(0))
                    SVID_CMD1 = Bin2Byte(BinValue.Substring(3, 5))
                    SVID_DATA1 = Bin2Byte(BinValue.Substring(8, 8))
                    txtLast3rdSVIDCommand.Text = Hex(SVID_CMD1).ToString.PadLeft(2, "0")
                    txtLast3rdSVIDData.Text = Hex(SVID_DATA1).ToString.PadLeft(2, "0")
                    ' Same decoding as the first word, applied to bytes 2 and 3.
                    BinValue = Byte2Bin(ReadData(3)) + Byte2Bin(ReadData(2))
                    SVID_CMD2 = Bin2Byte(BinValue.Substring(3, 5))
                    SVID_DATA2 = Bin2Byte(BinValue.Substring(8, 8))
                    txtLast4thSVIDCommand.Text = Hex(SVID_CMD2).ToString.PadLeft(2, "0")
                    txtLast4thSVIDData.Text = Hex(SVID_DATA2).ToString.PadLeft(2, "0")
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Same read and decode as UpdateUC, but it also shows the Ok icon on success or the Close icon
    ''' on failure. A family that matches no case leaves both icons cleared.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click

        Dim Address As Byte
        Dim ReadData(3) As Byte
        Dim BinValue As String
        Address = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia"
                grpAcadiaR0AE1.Visible = True
                grpAcadiaR0AE1.Location = New System.Drawing.Point(3, 3)
                grpAcadiaR1BE1.Visible = False

                Dim SVID_CMD As Byte
                Dim SVID_DATA As Byte

                ReDim ReadData(1)
                ReadData = pmbReadWord(Address, SelectedLoopIndex, CommandCode) 'Read the last SVID command and associated DATA

                If UsbError = PlatformError.NoError Then
                    BinValue = Byte2Bin(ReadData(1)) + Byte2Bin(ReadData(0))
                    SVID_CMD = Bin2Byte(BinValue.Substring(3, 5))
                    SVID_DATA = Bin2Byte(BinValue.Substring(8, 8))
                    txtLastSVIDCommand.Text = Hex(SVID_CMD).ToString.PadLeft(2, "0")
                    txtLastSVIDData.Text = Hex(SVID_DATA).ToString.PadLeft(2, "0")
                    picRead.Image = My.Resources.Ok
                Else
                    picRead.Image = My.Resources.Close
                End If

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                Dim SVID_CMD1 As Byte
                Dim SVID_CMD2 As Byte
                Dim SVID_DATA1 As Byte
                Dim SVID_DATA2 As Byte

                grpAcadiaR0AE1.Visible = False
                grpAcadiaR1BE1.Visible = True
                ReadData = pmbReadBlock(Address, SelectedLoopIndex, CommandCode, 4) 'Read the last SVID command and associated DATA

                If UsbError = PlatformError.NoError Then
                    BinValue = Byte2Bin(ReadData(1)) + Byte2Bin(ReadData(0))
                    SVID_CMD1 = Bin2Byte(BinValue.Substring(3, 5))
                    SVID_DATA1 = Bin2Byte(BinValue.Substring(8, 8))
                    txtLast3rdSVIDCommand.Text = Hex(SVID_CMD1).ToString.PadLeft(2, "0")
                    txtLast3rdSVIDData.Text = Hex(SVID_DATA1).ToString.PadLeft(2, "0")
                    BinValue = Byte2Bin(ReadData(3)) + Byte2Bin(ReadData(2))
                    SVID_CMD2 = Bin2Byte(BinValue.Substring(3, 5))
                    SVID_DATA2 = Bin2Byte(BinValue.Substring(8, 8))
                    txtLast4thSVIDCommand.Text = Hex(SVID_CMD2).ToString.PadLeft(2, "0")
                    txtLast4thSVIDData.Text = Hex(SVID_DATA2).ToString.PadLeft(2, "0")
                    picRead.Image = My.Resources.Ok
                Else
                    picRead.Image = My.Resources.Close
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Overridable so a control reusing this layout can supply its own help text. The text is
    ''' picked by the same family names as the reads, and any other family leaves the box empty.
    ''' </summary>
    Public Overridable Sub CustomizeUC()
        txtHelp.Clear()

        '-----------------------------------------------------------------
        ' The following method will customize the UC for the specific device
        '-----------------------------------------------------------------
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia"
                AppendRegularText(txtHelp, "The Last SVID command and associated DATA will be stored in this register as a 2 Byte word per SVID Command. Per each word <2 words total>" + ControlChars.Tab + ControlChars.NewLine + ControlChars.NewLine)
                AppendRegularText(txtHelp, "● Bits <15:13> Reserved: always 000" + ControlChars.NewLine + ControlChars.NewLine)
                AppendRegularText(txtHelp, "● Bits <12:8> Stores last SVID CMD: Last executed and acknowledged SVID command" + ControlChars.NewLine + ControlChars.NewLine)
                AppendRegularText(txtHelp, "● Bits <7:0> Stores last SVID DATA: Data associated with last SVID command" + ControlChars.NewLine + ControlChars.NewLine)
            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                AppendRegularText(txtHelp, "The 3th/4th SVID command and associated DATA will be stored in this register as a 2 Byte word per SVID Command. Per each word <2 words total>" + ControlChars.Tab + ControlChars.NewLine + ControlChars.NewLine)
                AppendRegularText(txtHelp, "● Bits <15:13> Reserved: always 000" + ControlChars.NewLine + ControlChars.NewLine)
                AppendRegularText(txtHelp, "● Bits <12:8> Stores last SVID CMD: Last executed and acknowledged SVID command" + ControlChars.NewLine + ControlChars.NewLine)
                AppendRegularText(txtHelp, "● Bits <7:0> Stores last SVID DATA: Data associated with last SVID command" + ControlChars.NewLine + ControlChars.NewLine)
        End Select
        ' Set after filling so the user cannot edit the help text.
        txtHelp.ReadOnly = True

    End Sub
End Class
