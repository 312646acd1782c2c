''' <summary>
''' A user control that shows the eight bits of a status byte as labels, colouring each set bit red
''' and each clear bit black. The byte comes either from the UpdateUC setter or from the Read
''' button, which reads one byte with CommandCode at the selected loop's address. The setter also
''' puts back each label's designer caption and enabled state, then greys out or renames bits
''' according to the selected device's family. The constructor builds the label array and saves the
''' captions and states that the setter later restores.
''' </summary>
Public Class C7BUC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H7B
#Region "Variables"
    Dim lblStatus(7) As Label
    Dim lblText(7) As String
    Dim lblEnabled(7) As Boolean

#End Region


#Region "Properties"

    WriteOnly Property UpdateUC As Byte()
        Set(value As Byte())
            ' Only the first byte is used, so an empty array throws here.
            Dim Bits As String = Byte2Bin(value(0))

            ' The designer's captions and states are put back before a family changes them.
            For I As Integer = 0 To 7
                lblStatus(I).Text = lblText(I)
                lblStatus(I).Enabled = lblEnabled(I)
            Next

            For I As Integer = 0 To 7
                If (Bits.Substring(I, 1) = "1") Then
                    lblStatus(7 - I).ForeColor = Color.Red
                Else
                    lblStatus(7 - I).ForeColor = Color.Black
                End If
            Next

            ' Families are matched by exact string. Any other family keeps all eight labels
            ' enabled with their designer captions. Manhattan leaves only bits 7 and 5 enabled,
            ' Baxter also keeps bit 3, and Rocky keeps bits 7, 6, 5 and 3.
            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    lblStatus(6).Enabled = False
                    lblStatus(4).Enabled = False
                    lblStatus(3).Enabled = False
                    lblStatus(2).Enabled = False
                    lblStatus(1).Enabled = False
                    lblStatus(0).Enabled = False

                Case "Baxter"
                    lblStatus(6).Enabled = False
                    lblStatus(4).Enabled = False
                    lblStatus(2).Enabled = False
                    lblStatus(1).Enabled = False
                    lblStatus(0).Enabled = False

                Case "Rocky", "RockyR2"
                    lblStatus(4).Enabled = False
                    lblStatus(2).Enabled = False
                    lblStatus(1).Enabled = False
                    lblStatus(0).Enabled = False

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                    ' These are the same labels held in lblStatus, so the restore loop undoes
                    ' these captions on the next update.
                    lblBit6.Text = "Bit 6 : Unused"
                    lblBit4.Text = "Bit 4 : Unused"
                    lblBit3.Text = "Bit 3 : IOUT Current Share"
                    lblBit2.Text = "Bit 2 : Unused"
                    lblBit1.Text = "Bit 1 : Unused"
                    lblBit0.Text = "Bit 0 : Unused"
                    lblBit6.Enabled = False
                    lblBit4.Enabled = False
                    lblBit2.Enabled = False
                    lblBit1.Enabled = False
                    lblBit0.Enabled = False
            End Select

            ' Clears the read icon so an earlier read result is not shown next to pushed data.
            picRead.Image = Nothing
        End Set
    End Property

#End Region

#Region "Constructor"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblStatus = New Label() {lblBit0, lblBit1, lblBit2, lblBit3, lblBit4, lblBit5, lblBit6, lblBit7}
        ' Runs after InitializeComponent so the saved captions and states are the designer's.
        For I As Integer = 0 To 7
            lblText(I) = lblStatus(I).Text
            lblEnabled(I) = lblStatus(I).Enabled
        Next

    End Sub

#End Region

#Region "Methods"

    Private Sub btnRead_Click(sender As Object, e As System.EventArgs) Handles btnRead.Click
        Dim Value As Byte
        Dim Bits As String
        ' The address is doubled, so 20h becomes 40h, one place to the left.
        Dim PMBusAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        ' Cleared first so a failed read never keeps the previous Ok icon.
        picRead.Image = Nothing
        Value = pmbReadByte(PMBusAddress, CommandCode)

        ' On a nonzero UsbError the Close icon is shown and the label colours keep their previous
        ' values.
        If (UsbError = 0) Then
            picRead.Image = My.Resources.Ok
            Bits = Byte2Bin(Value)

            For I As Integer = 0 To 7
                If (Bits.Substring(I, 1) = "1") Then
                    lblStatus(7 - I).ForeColor = Color.Red
                Else
                    lblStatus(7 - I).ForeColor = Color.Black
                End If
            Next
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

#End Region

#Region "Events"

    Private Sub C7BUC_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '******************************************************************************************
        '* Purpose: Helps User on how to use the User Control
        '* Input  : None
        '* Returns: Nothing
        '******************************************************************************************
        AppendRegularText(txtHelp, "Assuming that the fault or warning condition that causes a STATUS_IOUT bit to be set disappears, the individual bit clearing mechanism can be used to clear that bit. For instance, if STATUS_IOUT is A0h, indicating that bits 7 and 5 (IOUT_OC_FAULT as well as IOUT_OC_WARNING) are set, writing A0h to STATUS_IOUT will clear bits 7 and 5 if the fault and warning conditions no longer exist.")
        ' Set after the text is added, which keeps the help text from being edited.
        txtHelp.ReadOnly = True
    End Sub
#End Region

End Class
