''' <summary>
''' Shows the 16 bits of a PMBus STATUS_WORD (command 0x79) as labels, coloring each label red when
''' its bit is set and black otherwise. The constructor saves each label's designer caption and
''' enabled state into parallel arrays. UpdateUC takes a two-byte word from the caller, restores
''' those saved states, relabels and disables the bits the selected device family does not use, and
''' then colors the labels. btnRead reads the same word over the bus itself and colors the labels
''' the same way, without relabeling.
''' </summary>
Public Class C79UC

    ''' <summary>
    ''' Index n holds the label for bit n, so lblNONE is at 0 and lblVOUT is at 15, matching the
    ''' order in the constructor.
    ''' </summary>
    Private lblStatus(0 To 15) As Label
    Private lblText(0 To 15) As String
    Private lblEnabled(0 To 15) As Boolean

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblStatus = New Label() {lblNONE, lblCML, lblTEMP, lblVIN, lblIoutOC, lblVOutOV, lblOFF, lblBUSY, lblUNKNOWN, lblOTHER, lblFANS, lblPOWER, lblMFR, lblINPUT, lblIOUT, lblVOUT}
        ' This snapshot is taken only once, so UpdateUC can undo an earlier family's relabeling
        ' before it applies the current one.
        For i As Integer = 0 To 15
            lblText(i) = lblStatus(i).Text
            lblEnabled(i) = lblStatus(i).Enabled
        Next

    End Sub

    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            ' value(1) is placed first, so the string begins with the high byte; value must hold
            ' at least two elements.
            Dim strOperatingByte As String = Byte2Bin(value(1)) & Byte2Bin(value(0))
            Dim i As Integer

            ' The designer's captions and states are put back before a family changes them.
            For i = 0 To 15
                lblStatus(i).Text = lblText(i)
                lblStatus(i).Enabled = lblEnabled(i)
            Next

            ' A family that matches no case keeps the designer captions restored above.
            Select Case Device(SelectedDeviceIndex).Family
                Case "Comanche"
                    lblFANS.Text = "Bit 2 : Reserved"
                    lblOTHER.Text = "Bit 1 : Reserved"
                    lblUNKNOWN.Text = "Bit 0 : Reserved"
                    lblBUSY.Text = "Bit 7 : Reserved"
                    lblOFF.Text = "Bit 6 : Reserved"
                    lblNONE.Text = "Bit 0 : Reserved"

                    lblFANS.Enabled = False
                    lblOTHER.Enabled = False
                    lblUNKNOWN.Enabled = False
                    lblBUSY.Enabled = False
                    lblOFF.Enabled = False
                    lblNONE.Enabled = False
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                    lblFANS.Text = "Bit 2 : Unused"
                    lblOTHER.Text = "Bit 1 : Unused"
                    lblUNKNOWN.Text = "Bit 0 : Unused"
                    lblBUSY.Text = "Bit 7 : Unused"
                    lblFANS.Enabled = False
                    lblOTHER.Enabled = False
                    lblUNKNOWN.Enabled = False
                    lblBUSY.Enabled = False
            End Select

            For i = 0 To 15
                ' Character i colors label 15 - i, so the first character colors lblVOUT and the
                ' last colors lblNONE.
                If strOperatingByte.Substring(i, 1) = "1" Then
                    lblStatus(15 - i).ForeColor = Color.Red
                Else
                    lblStatus(15 - i).ForeColor = Color.Black
                End If
            Next
            ' The read-result icon is cleared because the bits now shown did not come from a
            ' button read.
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click

        Dim i As Integer
        Dim temp(0 To 1) As Byte
        ' The address is shifted left one bit, so an address of 0x40 becomes 0x80.
        Dim DevID As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        temp = pmbReadWord(DevID, &H79)

        ' On a non-zero UsbError, the label colors from the last update stay as they are and only
        ' the Close image is shown.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            Dim strOperatingByte As String = Byte2Bin(temp(1)) & Byte2Bin(temp(0))
            For i = 0 To 15
                If strOperatingByte.Substring(i, 1) = "1" Then
                    lblStatus(15 - i).ForeColor = Color.Red
                Else
                    lblStatus(15 - i).ForeColor = Color.Black
                End If
            Next
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C79UC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AppendRegularText(txtHelp, "STATUS_WORD is a read only command that returns two bytes summarizing the device’s fault information in broad categories such as VOUT or INPUT. More detailed information can be found in the fault specific status registers.")
        txtHelp.ReadOnly = True   'Set as Read Only

    End Sub
End Class
