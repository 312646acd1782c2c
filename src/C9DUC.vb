''' <summary>
''' Reads and writes a two-byte value under command code 9D for the currently selected device loop,
''' and shows it as low and high hex bytes in two text boxes. Both buttons take the loop's
''' PMBusAddress, double it, and clear the status pictures. Each then shows an Ok or Close image
''' depending on how the transfer went. UpdateUC fills the boxes from outside and clears any earlier
''' status. The key filters let only backspace and characters accepted by isHex into the boxes.
''' </summary>
Public Class C9DUC

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The array needs at least two elements. Index 0 fills the low box and index 1 fills the high
    ''' box, so a value of 10 is shown as "0A".
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            txtLow.Text = Hex(value(0)).PadLeft(2, "0")
            txtHigh.Text = Hex(value(1)).PadLeft(2, "0")
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property


    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim tmpValue(1) As Byte
        Dim cmd As Byte
        ' Doubling shifts the address left one bit, so address &H58 gives &HB0.
        cmd = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        tmpValue = pmbReadBlock2(cmd, &H9D)

        ' Read success is judged by the shared UsbError value, not by the returned bytes.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            txtLow.Text = Hex(tmpValue(0)).PadLeft(2, "0")
            txtHigh.Text = Hex(tmpValue(1)).PadLeft(2, "0")
        Else
            picRead.Image = My.Resources.Close
        End If

    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        Dim tmpError As Integer
        Dim Cmd As Byte

        Cmd = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Dim data1, data2 As Byte
        ' If either box is empty, the write is abandoned and the Close image is shown.
        If txtLow.Text = "" Or txtHigh.Text = "" Then
            picWrite.Image = My.Resources.Close
            Exit Sub
        End If
        ' The "&H" prefix makes the Byte conversion parse the text as hex, so "1F" becomes 31.
        data1 = "&H" & txtLow.Text
        data2 = "&H" & txtHigh.Text
        tmpError = pmbWriteBlock2(Cmd, &H9D, data1, data2)
        ' Unlike a read, a write is judged by the error code it returns.
        If tmpError = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If

    End Sub

    Private Sub C9DUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtHelp.Clear()

        AppendRegularText(txtHelp, "The MFR_DATE command is used to either set or read the date the device was manufactured.")
        txtHelp.ReadOnly = True
    End Sub

    Private Sub txtHigh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHigh.KeyPress
        If e.KeyChar = Chr(Keys.Back) Then
        ElseIf isHex(e.KeyChar) Then
        Else
            ' Marking the key as handled discards it, so the box never receives it.
            e.Handled = True
        End If
    End Sub

    Private Sub txtLow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLow.KeyPress
        If e.KeyChar = Chr(Keys.Back) Then
        ElseIf isHex(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
End Class
