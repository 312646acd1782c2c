''' <summary>
''' Shows the eight bits of the STATUS_CML register as labels, colouring a label red when its bit is
''' set and black when it is clear. The constructor maps bit numbers to labels and saves their
''' designer captions and enabled states. The UpdateUC setter restores those, recolours the labels
''' from the byte it is given, and then disables or renames labels by the selected device's family.
''' The Read button fetches the register from the selected device and loop, recolours the same
''' labels without touching captions, and shows an Ok or Close icon for the result. Both paths rely
''' on the constructor having filled the arrays and on the shared selection indexes in
''' GlobalVariables.
''' </summary>
Public Class C7EUC

    ''' <summary>
    ''' Index equals bit number. The array is filled when the control is made.
    ''' </summary>
    Private lblStatus(7) As Label
    ''' <summary>
    ''' Designer captions, one per bit, kept so UpdateUC can undo a family's renaming.
    ''' </summary>
    Private lblText(7) As String
    ''' <summary>
    ''' Designer enabled states, kept for the same reset.
    ''' </summary>
    Private lblEnabled(7) As Boolean

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, since the labels only exist once the designer code has
        ' run.
        lblStatus = New Label() {lblBit0, lblBit1, lblBit2, lblBit3, lblBit4, lblBit5, lblBit6, lblBit7}
        For i As Integer = 0 To 7
            lblText(i) = lblStatus(i).Text
            lblEnabled(i) = lblStatus(i).Enabled
        Next
    End Sub

    ''' <summary>
    ''' Only value(0) is read: extra bytes are ignored, and an empty array throws before any label
    ''' changes.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(value As Byte())
            ' The loops below treat character i as bit 7 - i, so they need at least eight
            ' characters, most significant bit first.
            Dim CommandValBIN As String = Byte2Bin(value(0))
            Dim i As Integer

            ' The designer's captions and states are put back before a family changes them.
            For i = 0 To 7
                lblStatus(i).Text = lblText(i)
                lblStatus(i).Enabled = lblEnabled(i)
            Next

            'Bit status change
            For i = 0 To 7
                ' For 40h written as 01000000, only character 1 is "1", so lblStatus(6) turns red
                ' and the rest turn black.
                If CommandValBIN.Substring(i, 1) = "1" Then
                    lblStatus(7 - i).ForeColor = Color.Red
                Else
                    lblStatus(7 - i).ForeColor = Color.Black
                End If
            Next

            'Additional check for unused bits per device family
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    lblStatus(4).Enabled = False
                    lblStatus(3).Enabled = False
                    lblStatus(2).Enabled = False
                    lblStatus(0).Enabled = False

                ' Disables the same four bits as Manhattan and keeps the designer captions.
                Case "Baxter"
                    lblStatus(4).Enabled = False
                    lblStatus(3).Enabled = False
                    lblStatus(2).Enabled = False
                    lblStatus(0).Enabled = False

                ' These captions stay until the next UpdateUC call restores the saved ones.
                Case "Comanche", "Salem"
                    lblStatus(4).Text = "Bit 4 : Reserved"
                    lblStatus(3).Text = "Bit 3 : Reserved"
                    lblStatus(2).Text = "Bit 2 : Reserved"
                    lblStatus(0).Text = "Bit 0 : Reserved"
                    lblStatus(4).Enabled = False
                    lblStatus(3).Enabled = False
                    lblStatus(2).Enabled = False
                    lblStatus(0).Enabled = False

                ' Bit 0 stays enabled for these families.
                Case "Rocky", "RockyR2"
                    lblStatus(4).Enabled = False
                    lblStatus(3).Enabled = False
                    lblStatus(2).Enabled = False

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                    ' lblBitN are the same objects as lblStatus(N). Families not listed keep the
                    ' restored designer state.
                    lblBit4.Text = "Bit 4 : Unused"
                    lblBit3.Text = "Bit 3 : Unused"
                    lblBit2.Text = "Bit 2 : Unused"
                    lblBit0.Text = "Bit 0 : Unused"
                    lblBit4.Enabled = False
                    lblBit3.Enabled = False
                    lblBit2.Enabled = False
                    lblBit0.Enabled = False
            End Select

            'Reset register read icon
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        ' Doubling shifts the 7-bit address left, leaving bit 0 free for the read/write flag; for
        ' example, 40h becomes 80h.
        Dim SmbusAddress As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2
        Dim CommandVal As Byte
        Dim i As Integer

        'Reset register read icon
        picRead.Image = Nothing

        'Read data
        CommandVal = pmbReadByte(SmbusAddress, cmdSTATUS_CML)

        'Action based on command execution outcome
        If UsbError = 0 Then
            Dim CommandValBIN As String

            'Set register read icon
            picRead.Image = My.Resources.Ok
            ' Only colours change here, so captions and enabled states left by the last UpdateUC
            ' stay as they are.
            CommandValBIN = Byte2Bin(CommandVal)

            'Bit status change
            For i = 0 To 7
                If CommandValBIN.Substring(i, 1) = "1" Then
                    lblStatus(7 - i).ForeColor = Color.Red
                Else
                    lblStatus(7 - i).ForeColor = Color.Black
                End If
            Next
        Else
            'Set register read icon
            picRead.Image = My.Resources.Close
        End If
    End Sub


    Private Sub C7EUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The Load handler fills the help text once, when the control is first shown.
        AppendRegularText(txtHelp, "Assuming that the fault or warning condition " & _
                                   "that causes a STATUS_CML bit to be set disappears, the individual bit " & _
                                   "clearing mechanism can be used to clear that bit. For instance, if " & _
                                   "STATUS_CML is 40h, indicating that bit 6 (Invalid or Unsupported Data received) " & _
                                   "are set, writing 40h to STATUS_CML will clear bit 6.")
        'Help section
        txtHelp.ReadOnly = True
    End Sub
End Class
