''' <summary>
''' Reads and writes one multi-byte register, selected by CommandCode, on the selected loop of the
''' selected device, and shows its value as hex digits in a text box. The byte count depends on the
''' device family: two for the Acadia and Terminator names, three for ManhattanSVIDR1, four for
''' RockyR2, and one otherwise. Byte 0 is always the least significant byte and is shown as the
''' rightmost two digits. UpdateUC, the Read button and the Write button each clear the shared
''' status icons first, and the buttons then show Ok or Close. CustomizeUC fills the help text and
''' hides Write for Comanche.
''' </summary>
Public Class C9AUC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H9A
    ''' <summary>
    ''' Prepends two hex digits for each byte, so caller bytes {&amp;H34, &amp;H12} show as "1234".
    ''' MaxLength is set to two digits per byte for the family, but the loop converts every byte in
    ''' the array it is given.
    ''' </summary>
    Public WriteOnly Property UpdateUC As Byte()
        Set(value As Byte())
            Dim stringTemp As String
            Select Case Device(SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                    txtMFRModel.MaxLength = 4
                Case "ManhattanSVIDR1"
                    txtMFRModel.MaxLength = 6
                Case "RockyR2"
                    txtMFRModel.MaxLength = 8
                Case Else
                    txtMFRModel.MaxLength = 2
            End Select
            For i = 0 To value.Length - 1
                stringTemp = Hex(value(i)).PadLeft(2, "0") + stringTemp
            Next
            txtMFRModel.Text = stringTemp
            ' Clears the icons so an earlier read or write result does not appear to describe the
            ' newly loaded value.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim bReadTemp() As Byte
        ' Doubling shifts the address left one bit, for example &H40 becomes &H80. Only addresses
        ' below 128 fit in the Byte.
        Dim loop_pmb_addr As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                ' The ReDim is replaced by the array that pmbReadBlock returns. The requested
                ' count matches the digit limit set in UpdateUC.
                ReDim bReadTemp(1)
                bReadTemp = pmbReadBlock(loop_pmb_addr, SelectedLoopIndex, CommandCode, 2)
            Case "ManhattanSVIDR1"
                ReDim bReadTemp(2)
                bReadTemp = pmbReadBlock(loop_pmb_addr, SelectedLoopIndex, CommandCode, 3)
            Case "RockyR2"
                ReDim bReadTemp(3)
                bReadTemp = pmbReadBlock(loop_pmb_addr, SelectedLoopIndex, CommandCode, 4)
            Case Else
                ReDim bReadTemp(0)
                bReadTemp = pmbReadBlock(loop_pmb_addr, SelectedLoopIndex, CommandCode, 1)
        End Select

        ' Success is judged only from the shared UsbError. The indexing below assumes the returned
        ' array holds at least the requested count.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Resources.Ok
            Select Case Device(SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                    ' The most significant byte goes first, so a read of {&HCD, &HAB} displays
                    ' "ABCD", the same order UpdateUC uses.
                    txtMFRModel.Text = Hex(bReadTemp(1)).PadLeft(2, "0") + Hex(bReadTemp(0)).PadLeft(2, "0")
                Case "ManhattanSVIDR1"
                    txtMFRModel.Text = Hex(bReadTemp(2)).PadLeft(2, "0") + Hex(bReadTemp(1)).PadLeft(2, "0") + Hex(bReadTemp(0)).PadLeft(2, "0")
                Case "RockyR2"
                    txtMFRModel.Text = Hex(bReadTemp(3)).PadLeft(2, "0") + Hex(bReadTemp(2)).PadLeft(2, "0") + Hex(bReadTemp(1)).PadLeft(2, "0") + Hex(bReadTemp(0)).PadLeft(2, "0")
                Case Else
                    txtMFRModel.Text = Hex(bReadTemp(0)).PadLeft(2, "0")
            End Select
        Else
            picRead.Image = My.Resources.Resources.Close
        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim bDataTemp() As Byte
        Dim check As Integer
        Dim loop_pmb_addr As Byte

        loop_pmb_addr = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing
        ' Any non-hex character stops the write before anything is sent. Pasted text bypasses the
        ' KeyPress filter, so this loop is what keeps the CByte conversions below from failing.
        For Each c As Char In txtMFRModel.Text
            If Not isHex(c) Then
                picWrite.Image = My.Resources.Resources.Close
                Exit Sub
            End If
        Next
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                ReDim bDataTemp(1)
                ' Left-padding to the full width makes short entries write leading zero bytes. For
                ' example, "1A" becomes "001A", giving bDataTemp(0)=&H1A and bDataTemp(1)=&H00,
                ' the reverse of the read display. Empty text writes all zeros.
                bDataTemp(0) = CByte("&H" + txtMFRModel.Text.PadLeft(4, "0").Substring(2, 2))
                bDataTemp(1) = CByte("&H" + txtMFRModel.Text.PadLeft(4, "0").Substring(0, 2))
            Case "ManhattanSVIDR1"
                ReDim bDataTemp(2)
                bDataTemp(0) = CByte("&H" + txtMFRModel.Text.PadLeft(6, "0").Substring(4, 2))
                bDataTemp(1) = CByte("&H" + txtMFRModel.Text.PadLeft(6, "0").Substring(2, 2))
                bDataTemp(2) = CByte("&H" + txtMFRModel.Text.PadLeft(6, "0").Substring(0, 2))
            Case "RockyR2"
                ReDim bDataTemp(3)
                bDataTemp(0) = CByte("&H" + txtMFRModel.Text.PadLeft(8, "0").Substring(6, 2))
                bDataTemp(1) = CByte("&H" + txtMFRModel.Text.PadLeft(8, "0").Substring(4, 2))
                bDataTemp(2) = CByte("&H" + txtMFRModel.Text.PadLeft(8, "0").Substring(2, 2))
                bDataTemp(3) = CByte("&H" + txtMFRModel.Text.PadLeft(8, "0").Substring(0, 2))
            Case Else
                ReDim bDataTemp(0)
                ' The whole padded text becomes one byte. MaxLength keeps typed input to two
                ' digits.
                bDataTemp(0) = CByte("&H" + txtMFRModel.Text.PadLeft(2, "0"))
        End Select
        ' A return value of 0 is treated as success. Any other value shows the failure icon.
        check = pmbWriteBlock(SelectedDeviceIndex, SelectedLoopIndex, CommandCode, bDataTemp)

        If check = 0 Then
            picWrite.Image = My.Resources.Resources.Ok
        Else
            picWrite.Image = My.Resources.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Overridable, so a control that reuses this layout can supply its own help. Write is made
    ''' visible again on every call, so hiding it for Comanche does not carry over when another
    ''' family is selected. Families not listed here get no help text and stay writable.
    ''' </summary>
    Public Overridable Sub CustomizeUC()
        txtHelp.Clear()
        btnWrite.Visible = True
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                AppendRegularText(txtHelp, "The MFR_MODEL command is used to either set or read the manufacturer’s modelnumber. MFR_MODEL is typically set once, at the time of manufacture. Can also be set to a USER value by writing to the OTP register 0036h pmb_mfr_model.")
            Case "Baxter"
                AppendRegularText(txtHelp, "The MFR_MODEL command is used to either set or read the manufacturer’s model number. MFR_MODEL is typically set once, at the time of manufacture. Can also be set to a USER value by writing to the OTP register 86h pmbus_mfr_model.")
            Case "Comanche"
                AppendRegularText(txtHelp, "The MFR_MODEL command is used to read the manufacturer’s model number. MFR_MODEL is typically set once, at the time of manufacture.")
                btnWrite.Visible = False
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The MFR_MODEL command is used to either set or read the manufacturer’s model number. MFR_MODEL is typically set once, at the time of manufacture.")
            Case "Rocky", "RockyR2"
                AppendRegularText(txtHelp, "The MFR_MODEL command is used to either set or read the manufacturer’s modelnumber. MFR_MODEL is typically set once, at the time of manufacture. Can also be set to a USER value by writing to the OTP register 0030h pmb_mfr_model.")
            Case "Salem"
                AppendRegularText(txtHelp, "The MFR_MODEL command is used to either set or read the manufacturer’s model number. MFR_MODEL is typically set once, at the time of manufacture. Can also be set to a USER value by writing to the OTP register 87h pmbus_mfr_model.")
        End Select
        ' Set after the text is appended, so the user cannot edit the help shown.
        txtHelp.ReadOnly = True
    End Sub

    Private Sub txtMFRModel_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMFRModel.KeyPress
        ' Backspace is let through so digits can still be deleted. Any other key that is not hex
        ' is swallowed by marking the event handled.
        If Not e.KeyChar = ChrW(Keys.Back) Then
            If Not isHex(e.KeyChar) Then e.Handled = True
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

End Class
