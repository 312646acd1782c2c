''' <summary>
''' A user control that shows, reads and writes PMBus command 9Bh (the help text calls it
''' MFR_REVISION) for the selected device and loop, as a hex string in txtMFRRev. The byte count
''' depends on the device family: 2 for the Acadia/Terminator group, 3 for ManhattanSVIDR1, 4 for
''' RockyR2 and 1 for any other family. Every path keeps byte 0 as the rightmost, least significant
''' pair of hex digits. UpdateUC fills the box from bytes supplied by the caller, btnRead and
''' btnWrite go to the device through pmbReadBlock and pmbWriteBlock, and CustomizeUC sets the help
''' text and hides Write for Comanche; picRead and picWrite show Ok or Close for the last action and
''' are cleared before each one.
''' </summary>
Public Class C9BUC
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Sets MaxLength to two hex digits per byte for the current family, then builds the text by
    ''' prepending each byte, so the last array byte ends up leftmost: {&amp;H34, &amp;H12} gives
    ''' "1234". The array length is not checked against the family width.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim sMFRRev As String
            Select Case device(SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                    txtMFRRev.MaxLength = 4
                Case "ManhattanSVIDR1"
                    txtMFRRev.MaxLength = 6
                Case "RockyR2"
                    txtMFRRev.MaxLength = 8
                Case Else
                    txtMFRRev.MaxLength = 2
            End Select

            For i As Integer = 0 To (value.Length - 1)
                ' Hex gives no leading zero, so a byte of 5 is padded to "05" to keep every byte
                ' two characters wide and the byte boundaries fixed.
                sMFRRev = Hex(value(i)).PadLeft(2, "0") & sMFRRev
            Next
            txtMFRRev.Text = sMFRRev
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim byteData() As Byte
        ' The stored address is doubled (shifted left one bit); an address above 127 makes the
        ' result too big for a Byte and the conversion throws OverflowException.
        Dim PMBusAddress As Byte = device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing
        Select Case device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                ReDim byteData(1)
                ' The count passed matches the family's byte width, and the returned array
                ' replaces the one just dimensioned.
                byteData = pmbReadBlock(PMBusAddress, SelectedLoopIndex, &H9B, 2)
            Case "ManhattanSVIDR1"
                ReDim byteData(2)
                byteData = pmbReadBlock(PMBusAddress, SelectedLoopIndex, &H9B, 3)
            Case "RockyR2"
                ReDim byteData(3)
                byteData = pmbReadBlock(PMBusAddress, SelectedLoopIndex, &H9B, 4)
            Case Else
                ReDim byteData(0)
                byteData = pmbReadBlock(PMBusAddress, SelectedLoopIndex, &H9B, 1)
        End Select

        ' Success is judged by the shared UsbError value being zero; the returned bytes are only
        ' indexed in that case.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            Select Case device(SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                    ' Shown most significant byte first, the same order UpdateUC uses: byteData =
                    ' {&HCD, &HAB} displays "ABCD".
                    txtMFRRev.Text = Hex(byteData(1)).PadLeft(2, "0") & Hex(byteData(0)).PadLeft(2, "0")
                Case "ManhattanSVIDR1"
                    txtMFRRev.Text = Hex(byteData(2)).PadLeft(2, "0") & Hex(byteData(1)).PadLeft(2, "0") & Hex(byteData(0)).PadLeft(2, "0")
                Case "RockyR2"
                    txtMFRRev.Text = Hex(byteData(3)).PadLeft(2, "0") & Hex(byteData(2)).PadLeft(2, "0") & Hex(byteData(1)).PadLeft(2, "0") & Hex(byteData(0)).PadLeft(2, "0")
                Case Else
                    txtMFRRev.Text = Hex(byteData(0)).PadLeft(2, "0")
            End Select
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim PMBusAddress As Byte = device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim Page As Byte = 1
        picRead.Image = Nothing
        picWrite.Image = Nothing
        ' Input that isHex rejects stops the write and shows Close without any bus traffic.
        If Not isHex(txtMFRRev.Text) Then
            picWrite.Image = My.Resources.Close
            Exit Sub
        End If
        Dim byteData() As Byte
        Select Case device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                ReDim byteData(1)
                ' Left-padding to 4 digits lets short input work: "1A" becomes "001A", so byte 0 =
                ' &H1A and byte 1 = &H00, mirroring the order btnRead displays.
                byteData(0) = CByte("&H" + txtMFRRev.Text.PadLeft(4, "0").Substring(2, 2))
                byteData(1) = CByte("&H" + txtMFRRev.Text.PadLeft(4, "0").Substring(0, 2))
            Case "ManhattanSVIDR1"
                ReDim byteData(2)
                byteData(0) = CByte("&H" + txtMFRRev.Text.PadLeft(6, "0").Substring(4, 2))
                byteData(1) = CByte("&H" + txtMFRRev.Text.PadLeft(6, "0").Substring(2, 2))
                byteData(2) = CByte("&H" + txtMFRRev.Text.PadLeft(6, "0").Substring(0, 2))
            Case "RockyR2"
                ReDim byteData(3)
                byteData(0) = CByte("&H" + txtMFRRev.Text.PadLeft(8, "0").Substring(6, 2))
                byteData(1) = CByte("&H" + txtMFRRev.Text.PadLeft(8, "0").Substring(4, 2))
                byteData(2) = CByte("&H" + txtMFRRev.Text.PadLeft(8, "0").Substring(2, 2))
                byteData(3) = CByte("&H" + txtMFRRev.Text.PadLeft(8, "0").Substring(0, 2))
            Case Else
                ReDim byteData(0)
                ' The whole padded text is converted as one byte, so text beyond two digits with a
                ' value above FF makes CByte throw OverflowException.
                byteData(0) = CByte("&H" + txtMFRRev.Text.PadLeft(2, "0"))
        End Select
        ' Sent with command code 9Bh; a zero return marks success, anything else shows Close.
        Dim obj As Integer = pmbWriteBlock(SelectedDeviceIndex, SelectedLoopIndex, CByte(&H9B), byteData)
        If obj = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Families not listed leave the help box empty while Write stays visible.
    ''' </summary>
    Sub CustomizeUC()
        txtHelp.Clear()
        btnWrite.Visible = True
        Select Case device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                AppendRegularText(txtHelp, "The MFR_REVISION command is used to either set or read the manufacturer’s revision number. Each manufacturer uses the format of their choice for the revision number. MFR_REVISION is typically set at the time of manufacture or if the device is updated to a later revision. It returns the value written in the 8 LSB bits of the OTP register 0038h pmb_mfr_revision.")
            Case "Baxter"
                AppendRegularText(txtHelp, "The MFR_REVISION command is used to either set or read the manufacturer’s revision number. Each manufacturer uses the format of their choice for the revision number. MFR_REVISION is typically set at the time of manufacture or if the device is updated to a later revision. Can also be set by the customer to read out the overall model revision rather than the IC revision by using OTP register 87h pmb_mfr_revision.")
            Case "Comanche"
                AppendRegularText(txtHelp, "The MFR_REVISION command is used to read the manufacturer’s revision number. Each manufacturer uses the format of their choice for the revision number. MFR_REVISION is typically set at the time of manufacture.")
                ' Write is hidden only for Comanche; the next call for another family makes it
                ' visible again because the reset to visible comes first.
                btnWrite.Visible = False
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The MFR_REVISION command is used to either set or read the manufacturer’s revision number. Each manufacturer uses the format of their choice for the revision number. MFR_REVISION is typically set at the time of manufacture or if the device is updated to a later revision.")
            Case "Rocky", "RockyR2"
                AppendRegularText(txtHelp, "The MFR_REVISION command is used to either set or read the manufacturer’s revision number. Each manufacturer uses the format of their choice for the revision number. MFR_REVISION is typically set at the time of manufacture or if the device is updated to a later revision. It returns the value written in the 8 LSB bits of the OTP register 002Ah pmb_mfr_revision.")
            Case "Salem"
                AppendRegularText(txtHelp, "The MFR_REVISION command is used to either set or read the manufacturer’s revision number. Each manufacturer uses the format of their choice for the revision number. MFR_REVISION is typically set at the time of manufacture or if the device is updated to a later revision. Can also be set by the customer to read out the overall model revision rather than the IC revision by using OTP register 88h pmb_mfr_revision.")
        End Select
        txtHelp.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Only Backspace and characters isHex accepts reach the box; every other key is swallowed by
    ''' setting Handled, and btnWrite checks the whole text with isHex again before sending.
    ''' </summary>
    Private Sub txtMFRRev_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMFRRev.KeyPress
        If e.KeyChar = ControlChars.Back Then
            Exit Sub
        End If
        If isHex(CStr(e.KeyChar)) Then
            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub

End Class
