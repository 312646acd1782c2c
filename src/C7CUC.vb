''' <summary>
''' Panel for the STATUS_INPUT byte (command 7Ch); lblStatus(n) holds the label for bit n.
''' </summary>
Public Class C7CUC

    ' Status Bit label handle array
    Private lblStatus(7) As Label
    Private lblText(7) As String
    Private lblEnabled(7) As Boolean

    Public Sub New()
        InitializeComponent()
        lblStatus = New Label() {lblBit0, lblBit1, lblBit2, lblBit3, lblBit4, lblBit5, lblBit6, lblBit7}
        For idx As Integer = 0 To 7
            lblText(idx) = lblStatus(idx).Text
            lblEnabled(idx) = lblStatus(idx).Enabled
        Next
    End Sub

    '================================================================
    ' Purpose: Update status bit value for selected status byte
    '   value() = register value: 
    '           [0] = STATUS_INPUT register byte
    '================================================================
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value() As Byte)
            Dim idx As Integer

            ' Only the first byte is used; the array must hold at least one element.
            Dim ValueBinString As String = Byte2Bin(value(0))   ' Parse register byte data into a binary string

            ' The designer's captions and states are put back before a family changes them.
            For idx = 0 To 7
                lblStatus(idx).Text = lblText(idx)
                lblStatus(idx).Enabled = lblEnabled(idx)
            Next idx

            ' Set status bit label array according to bit pattern in binary string
            For idx = 0 To 7
                ' Character idx is taken as bit 7 - idx, so this needs an eight-character string
                ' with the most significant bit first; for 28h, characters 2 and 4 light bits 5
                ' and 3.
                If ValueBinString.Substring(idx, 1) = "1" Then
                    lblStatus(7 - idx).ForeColor = Color.Red    ' Set status bit to red color if status on
                Else
                    lblStatus(7 - idx).ForeColor = Color.Black  ' Set status bit to black color if status off
                End If
            Next idx

            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    ' Disable unused status bit reporting for ISL6388
                    lblStatus(6).Enabled = False            ' VIN_OV_WARNING
                    lblStatus(4).Enabled = False            ' VIN_UV_FAULT
                    lblStatus(2).Enabled = False            ' IIN_OC_FAULT
                    lblStatus(1).Enabled = False            ' IIN_OC_WARNING
                    lblStatus(0).Enabled = False            ' PIN_OP_WARNING

                Case "Baxter"
                    ' Disable unused status bit reporting for ISL6544S
                    lblStatus(6).Enabled = False            ' VIN_OV_WARNING
                    lblStatus(2).Enabled = False            ' IIN_OC_FAULT
                    lblStatus(0).Enabled = False            ' PIN_OP_WARNING

                Case "Rocky", "RockyR2"
                    ' Disable unused status bit reporting
                    lblStatus(2).Enabled = False            ' IIN_OC_FAULT
                    lblStatus(1).Enabled = False            ' IIN_OC_WARNING
                    lblStatus(0).Enabled = False            ' PIN_OP_WARNING

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                    ' Reassign some reserved bits
                    lblBit6.Text = "Bit 6 : Unused"
                    lblBit4.Text = "Bit 4 : Unused"
                    lblBit3.Text = "Bit 3 : Off due to VIN_UV"
                    lblBit2.Text = "Bit 2 : Unused"
                    lblBit0.Text = "Bit 0 : Unused"
                    lblBit6.Enabled = False
                    lblBit4.Enabled = False
                    lblBit2.Enabled = False
                    lblBit0.Enabled = False
            End Select

            ' These bits came from the caller, not from a read here, so any earlier read indicator
            ' is cleared.
            picRead.Image = Nothing
        End Set
    End Property

    '================================================================
    ' Private call back functions
    '================================================================
    'Purpose:   Send the read command when read button pressed
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ' The 7-bit address is shifted left one place for the bus, e.g. 40h becomes 80h; addresses
        ' above 7Fh do not fit in a Byte.
        Dim pmbaddr As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2
        Dim regval As Byte
        Dim idx As Integer

        ' lblStatus is filled when the control is made, so every label is present to colour.
        picRead.Image = Nothing                     ' Clear previous indicator

        ' Read PMBus
        regval = pmbReadByte(pmbaddr, &H7C)  ' Read STATUS_INPUT register status byte

        ' On failure the labels keep the colours of the last good read or update.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            Dim ValueBinString As String = Byte2Bin(regval) ' Parse register byte data into a binary string

            ' Set status bit label array according to bit pattern in binary string
            For idx = 0 To 7
                If ValueBinString.Substring(idx, 1) = "1" Then
                    lblStatus(7 - idx).ForeColor = Color.Red    ' Set status bit to red color if status on
                Else
                    lblStatus(7 - idx).ForeColor = Color.Black  ' Set status bit to black color if status off
                End If
            Next idx
        Else
            picRead.Image = My.Resources.Close
            Exit Sub
        End If
    End Sub

    Private Sub C7CUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim helpmessage As String = _
              "Assuming that the fault or warning condition that causes a " & _
              "STATUS_INPUT bit to be set disappears, the individual bit " & _
              "clearing mechanism can be used to clear that bit. For instance, if " & _
              "STATUS_INPUT is 28h, indicating that bits 5 and 3 (VIN_UV_WARNING as " & _
              "well as Unit off for Insufficient Input Voltage) are set, writing 28h " & _
              "to STATUS_INPUT will clear bits 7 and 5 if the fault and warning " & _
              "conditions no longer exist."

        AppendRegularText(txtHelp, helpmessage)
        ' Set after the help text is added, so the user cannot edit it.
        txtHelp.ReadOnly = True
    End Sub

End Class
