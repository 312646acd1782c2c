''' <summary>
''' A user control that reads and writes SMBALERT mask bytes for the selected device loop, showing
''' one two-digit hex byte per status register in six text boxes. The Load handler must run before
''' anything else, because it fills the txtMask array that every other member indexes. A read sends
''' each status command code from a shared table and shows the returned byte. A write parses each
''' non-empty box as hex and sends it with the matching code. The device family picks how many
''' registers are covered (five or six), and CustomizeUC shows the sixth box only for families that
''' use it.
''' </summary>
Public Class C1BUC
    ''' <summary>
    ''' Slots 0 to 5 line up with the command table used by the read and write handlers, so slot i
    ''' is always paired with command(i).
    ''' </summary>
    Dim txtMask(0 To 5) As TextBox

    '!Use this property to update the userControl fields
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal values As Byte())
            Dim i As Integer

            ' values may hold at most six entries, one per slot; fewer leaves the remaining boxes
            ' unchanged.
            For i = 0 To values.Length - 1
                ' Hex gives no leading zero, so PadLeft keeps two digits: a value of 10 becomes
                ' "A", then "0A".
                txtMask(i).Text = Hex(values(i)).PadLeft(2, "0")
            Next 
            ' Clearing both status icons shows that the boxes now hold pushed-in data rather than
            ' the result of a device read or write.
            Me.picRead.Image = Nothing
            Me.picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As System.EventArgs) Handles btnRead.Click

        Dim data1bAddr As Byte

        Dim commandByte() As Byte

        ' Entry i is the status command code for txtMask(i); the help text identifies 7Ah as the
        ' code for STATUS_VOUT.
        Dim command() As Byte = {&H7A, &H7B, &H7C, &H7D, &H7E, &H80}

        Dim i As Integer

        Dim returnValue As Byte()

        ' Doubling shifts the loop's address left one bit, so 40h becomes 80h. CByte throws if the
        ' product goes past 255.
        data1bAddr = CByte(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2)

        Me.picRead.Image = Nothing
        Me.picWrite.Image = Nothing

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"

                For i = 0 To 4
                    commandByte = {&H1, command(i)}

                    'read back
                    returnValue = pmbBlockWriteBlockReadProcessCall(data1bAddr, &H1B, commandByte, 2)

                    ' The icon is set on every pass, so after the loop it shows only the outcome
                    ' of the last register read.
                    If UsbError = 0 Then
                        Me.picRead.Image = My.Resources.Resources.Ok
                        'update text
                        txtMask(i).Text = Hex(returnValue(1)).PadLeft(2, "0")
                    Else
                        Me.picRead.Image = My.Resources.Resources.Close
                    End If
                Next  
            Case "Comanche"
            ' These families cover all six registers, including the one in the sixth box; the
            ' five-register branches stop at index 4.
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Baxter", "Salem"
                For i = 0 To 5
                    commandByte = {&H1, command(i)}

                    'read back
                    returnValue = pmbBlockWriteBlockReadProcessCall(data1bAddr, &H1B, commandByte, 2)

                    If UsbError = 0 Then
                        Me.picRead.Image = My.Resources.Resources.Ok
                        'update text
                        txtMask(i).Text = Hex(returnValue(1)).PadLeft(2, "0")
                    Else
                        Me.picRead.Image = My.Resources.Resources.Close
                    End If
                Next  
            Case "Rocky", "RockyR2"
                For i = 0 To 4
                    commandByte = {&H1, command(i)}

                    'read back
                    returnValue = pmbBlockWriteBlockReadProcessCall(data1bAddr, &H1B, commandByte, 2)

                    If UsbError = 0 Then
                        Me.picRead.Image = My.Resources.Resources.Ok
                        'update text
                        txtMask(i).Text = Hex(returnValue(1)).PadLeft(2, "0")
                    Else
                        Me.picRead.Image = My.Resources.Resources.Close
                    End If
                Next 
        End Select

    End Sub


    Private Sub btnWrite_Click(sender As Object, e As System.EventArgs) Handles btnWrite.Click

        Dim byte1byte0 As Integer
        Dim data1bAddr As Byte
        Dim i As Integer
        ' Same table and order as in btnRead_Click, so a value read from a box is written back
        ' under the same code.
        Dim command() As Byte = {&H7A, &H7B, &H7C, &H7D, &H7E, &H80}

        data1bAddr = CByte(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2)
        Me.picRead.Image = Nothing
        Me.picWrite.Image = Nothing

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"

                For i = 0 To 4

                    ' Empty boxes are skipped, so only registers the user filled in are sent.
                    If txtMask(i).Text <> "" Then
                        ' "&H" plus the box text makes a VB hex literal for CByte, so "C0" becomes
                        ' 192. The KeyPress filters keep the text to hex digits.
                        byte1byte0 = pmbWriteWord(data1bAddr, GlobalVariables.SelectedLoopIndex, &H1B, command(i), CByte("&H" & txtMask(i).Text))
                    End If
                Next 
            Case "Comanche"
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Baxter", "Salem"

                For i = 0 To 5

                    If txtMask(i).Text <> "" Then
                        byte1byte0 = pmbWriteWord(data1bAddr, GlobalVariables.SelectedLoopIndex, &H1B, command(i), CByte("&H" & txtMask(i).Text))
                    End If
                Next 
            Case "Rocky", "RockyR2"

                For i = 0 To 4

                    If txtMask(i).Text <> "" Then
                        byte1byte0 = pmbWriteWord(data1bAddr, GlobalVariables.SelectedLoopIndex, &H1B, command(i), CByte("&H" & txtMask(i).Text))
                    End If
                Next 
        End Select

        ' byte1byte0 holds only the result of the last pmbWriteWord call made, so the icon
        ' reflects that single write.
        If byte1byte0 = 0 Then
            Me.picWrite.Image = My.Resources.Resources.Ok
        Else
            Me.picWrite.Image = My.Resources.Resources.Close
        End If

    End Sub

    Private Sub C1BUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The array order must match the command table: the VOUT box takes index 0 (code 7Ah) and
        ' the MFR box takes index 5.
        txtMask(0) = Me.txtVoutMask
        txtMask(1) = Me.txtIoutMask
        txtMask(2) = Me.txtInputMask
        txtMask(3) = Me.txtTemperatureMask
        txtMask(4) = Me.txtCmlMask
        txtMask(5) = Me.txtMfrMask

        AppendRegularText(Me.txtHelp, "The SMBALERT_MASK command is used to mask warning or fault conditions from asserting the SALERT signal. The format used is to pass the command code for the status register which would indicate the fault intended to be masked, along with bit or bits in the status register which would be set in the case of a fault." & vbCrLf & vbCrLf)
        AppendRegularText(Me.txtHelp, "For example, a VOUT_OV_WARN_LIMIT warning would set bit 6 in the STATUS_VOUT register. If we want to mask the SALERT when this occurs we would use the SMBALERT_MASK to set the command code for STATUS_VOUT (7Ah) and the bit for OV warn (40h). In this case, an overvoltage warning condition on VOUT would not assert the SALERT. However, an OV fault would. If we wish to mask both a fault and a warning on VOUT, we would send bits 7 and 6 (C0h). The bit maps for each warning or fault condition are found in the individual STATUS descriptions, commands 78h through 80h. The STATUS_X_COMMAND code is sent in the low byte, and the bits to be masked is sent with the high byte." & vbCrLf & vbCrLf)

        ' Read-only is set after the text is appended, so the help stays visible but cannot be
        ' edited.
        Me.txtHelp.ReadOnly = True
    End Sub


    Public Sub CustomizeUC()

        ' Families not listed leave the sixth label and box as they already were.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Baxter", "Salem"
                Me.lblMfrMask.Visible = True
                Me.txtMfrMask.Visible = True
            Case "Rocky", "RockyR2", "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                Me.lblMfrMask.Visible = False
                Me.txtMfrMask.Visible = False
        End Select
    End Sub

    Private Sub txtCmlMask_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCmlMask.KeyPress
        ' Backspace (Chr(8)) is let through so the user can delete; any other key that isHex
        ' rejects is dropped by setting Handled.
        If e.KeyChar <> Chr(8) Then
            If Not isHex(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtInputMask_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInputMask.KeyPress
        If e.KeyChar <> Chr(8) Then
            If Not isHex(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtIoutMask_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIoutMask.KeyPress
        If e.KeyChar <> Chr(8) Then
            If Not isHex(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtMfrMask_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMfrMask.KeyPress
        If e.KeyChar <> Chr(8) Then
            If Not isHex(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtTemperatureMask_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTemperatureMask.KeyPress
        If e.KeyChar <> Chr(8) Then
            If Not isHex(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtVoutMask_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVoutMask.KeyPress
        If e.KeyChar <> Chr(8) Then
            If Not isHex(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

End Class
