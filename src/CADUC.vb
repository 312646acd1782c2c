Public Class CADUC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &HAD
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only the first byte is used, so the array must not be empty.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            txtLow.Text = Hex(value(0)).PadLeft(2, "0")
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim tmpValue As Byte
        Dim cmd As Byte
        cmd = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing

        ' &HAD is the IC_DEVICE_ID command, and one byte is read back.
        tmpValue = pmbReadBlock1(cmd, CommandCode)
        ' The byte is shown only when UsbError is zero after the read.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            ' Padding keeps two digits, so 5 shows as "05".
            txtLow.Text = Hex(tmpValue).PadLeft(2, "0")
        Else
            picRead.Image = My.Resources.Close
        End If


    End Sub

    Private Sub CADUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtHelp.Clear()
        AppendRegularText(txtHelp, "The IC_DEVICE_ID command is used to read the part number of the device controller IC. IC_DEVICE_ID is typically only set once, at the time of manufacture, and is read only.")
        txtHelp.ReadOnly = True
    End Sub
End Class
