''' <summary>
''' A PMBus status-byte viewer that shows one label per bit of the byte. A bit set to 1 turns its
''' label red and a bit set to 0 turns it black. The byte comes either from a caller through
''' UpdateUC or from a direct read of command &amp;H78 in the Read button handler. Both paths share
''' the lblStatus array and the same bit-to-label mapping.
''' </summary>
Public Class C78UC

    ''' <summary>
    ''' Filled in the constructor; UpdateUC and the Read handler index it.
    ''' </summary>
    Dim lblStatus(7) As Label
    ''' <summary>
    ''' These hold the designer text and enabled state of the bit 7, 6 and 0 labels, so UpdateUC can
    ''' restore them before applying family-specific overrides.
    ''' </summary>
    Dim strBusyText, strOffText, strNoneText As String
    Dim blnBusyEnabled, blnOffEnabled, blnNoneEnabled As Boolean

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        strBusyText = lblBUSY.Text
        strOffText = lblOFF.Text
        strNoneText = lblNONE.Text
        blnBusyEnabled = lblBUSY.Enabled
        blnOffEnabled = lblOFF.Enabled
        blnNoneEnabled = lblNONE.Enabled
        ' The array index equals the bit number, so lblNONE is bit 0 and lblBUSY is bit 7.
        lblStatus = New Label() {lblNONE, lblCML, lblTEMP, lblVIN, lblIOUT, lblVOUt, lblOFF, lblBUSY}

    End Sub

    Public WriteOnly Property UpdateUC() As Byte()
        Set(value As Byte())
            Dim strBin As String = Byte2Bin(value(0))

            ' Defaults are restored first; otherwise a Reserved or Unused relabel from an earlier
            ' device family would remain after switching to another family.
            lblStatus(7).Text = strBusyText
            lblStatus(6).Text = strOffText
            lblStatus(0).Text = strNoneText
            lblStatus(7).Enabled = blnBusyEnabled
            lblStatus(6).Enabled = blnOffEnabled
            lblStatus(0).Enabled = blnNoneEnabled
            Select Case Device(SelectedDeviceIndex).Family
                Case "Comanche"
                    lblStatus(7).Text = "Bit 7 : Reserved"
                    lblStatus(6).Text = "Bit 6 : Reserved"
                    lblStatus(0).Text = "Bit 0 : Reserved"
                    lblStatus(7).Enabled = False
                    lblStatus(6).Enabled = False
                    lblStatus(0).Enabled = False
                Case "AcadiaR2"
                    lblStatus(7).Text = "Bit 7 : Unused"
                    lblStatus(7).Enabled = False
                Case Else

            End Select
            ' Character i of the string drives label 7 - i. For example, if strBin is "01000000",
            ' only i = 1 matches, so lblStatus(6) (lblOFF) turns red.
            For i = 0 To 7
                If strBin.Substring(i, 1) = "1" Then
                    lblStatus(7 - i).ForeColor = Color.Red
                Else
                    lblStatus(7 - i).ForeColor = Color.Black
                End If
            Next

            ' The read result icon is cleared because the values shown did not come from the Read
            ' button.
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As System.Object, e As System.EventArgs) Handles btnRead.Click

        ' Doubling the address shifts it left one bit, so an address of &H20 gives &H40.
        Dim mAddr As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        Dim resp As Byte

        picRead.Image = Nothing

        resp = pmbReadByte(mAddr, &H78)

        ' On a USB error the labels keep their previous colours and only the Close icon is shown.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok

            Dim strBin As String = Byte2Bin(resp)
            For i = 0 To 7
                If strBin.Substring(i, 1) = "1" Then
                    lblStatus(7 - i).ForeColor = Color.Red
                Else
                    lblStatus(7 - i).ForeColor = Color.Black
                End If
            Next
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C78UC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        AppendRegularText(txtHelp, "The STATUS_BYTE command returns one byte of information with a summary of the most critical faults.")

        txtHelp.ReadOnly = True
    End Sub

End Class
