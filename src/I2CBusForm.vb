''' <summary>
''' Scans the i2c bus through the dongle and lists every address that answers, with the product
''' ID, part number, silicon version and PMBus addresses the scan reports.
''' </summary>
Public Class I2CBusForm
    Inherits System.Windows.Forms.Form

    Private lvwScan As New ListView
    Private chkSkipReserved As New CheckBox
    Private WithEvents btnScan As New Button

    Public Sub New()
        Me.Text = "i2c Scan Address"
        ' Every position and size in this constructor is multiplied by Xscale or Yscale, so the
        ' layout scales as a whole.
        Me.ClientSize = New Size(CInt(460 * Xscale), CInt(320 * Yscale))
        lvwScan.View = View.Details
        lvwScan.FullRowSelect = True
        lvwScan.Location = New Point(CInt(8 * Xscale), CInt(8 * Yscale))
        lvwScan.Size = New Size(CInt(444 * Xscale), CInt(264 * Yscale))
        lvwScan.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        For Each column As String In New String() {"i2c address", "Product ID", "Part number", "Silicon", "PMBus 1", "PMBus 2"}
            lvwScan.Columns.Add(column, CInt(72 * Xscale), HorizontalAlignment.Center)
        Next
        chkSkipReserved.Text = "Skip reserved addresses"
        ' The checkbox starts from the shared SkipReservedAddresses setting, and a scan writes it
        ' back, so the choice is kept between openings.
        chkSkipReserved.Checked = SkipReservedAddresses
        chkSkipReserved.Location = New Point(CInt(8 * Xscale), CInt(284 * Yscale))
        chkSkipReserved.Size = New Size(CInt(200 * Xscale), CInt(24 * Yscale))
        chkSkipReserved.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btnScan.Text = "Scan"
        btnScan.Location = New Point(CInt(364 * Xscale), CInt(282 * Yscale))
        btnScan.Size = New Size(CInt(88 * Xscale), CInt(28 * Yscale))
        btnScan.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.Add(lvwScan)
        Me.Controls.Add(chkSkipReserved)
        Me.Controls.Add(btnScan)
    End Sub

    Private Sub btnScan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnScan.Click
        ' This check runs first, so without the dongle the list and USB timer are left as they
        ' were.
        If Not UsbOk Then
            MsgBox("Please connect the USB dongle first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        SkipReservedAddresses = chkSkipReserved.Checked
        lvwScan.Items.Clear()
        ' The USB timer is paused for the scan and restarted afterwards on both the success and
        ' failure paths.
        StopUsbTimer()
        ' A non-zero result means failure, and the list stays empty because it was already
        ' cleared.
        If I2cScanAddress(SkipReservedAddresses) <> 0 Then
            MsgBox("i2c scan failed. Check USB cable connections.", MsgBoxStyle.Exclamation)
        Else
            For addr = 0 To 127
                ' ScanBuffer holds five blocks of 0x80 bytes, each indexed by address: a non-zero
                ' answer flag, then product ID, silicon, PMBus 1 and PMBus 2. For example, address
                ' 0x20 reads its product ID at 0xA0.
                If ScanBuffer(addr) <> 0 Then
                    ' Padding keeps two hex digits, so address 5 shows as 0x05.
                    Dim item As New ListViewItem("0x" & Hex(addr).PadLeft(2, "0"c))
                    item.SubItems.Add("0x" & Hex(ScanBuffer(&H80 + addr)).PadLeft(2, "0"c))
                    item.SubItems.Add(IDtoPN(ScanBuffer(&H80 + addr)))
                    item.SubItems.Add(ScanBuffer(&H100 + addr).ToString())
                    item.SubItems.Add("0x" & Hex(ScanBuffer(&H180 + addr)).PadLeft(2, "0"c))
                    item.SubItems.Add("0x" & Hex(ScanBuffer(&H200 + addr)).PadLeft(2, "0"c))
                    lvwScan.Items.Add(item)
                End If
            Next
        End If
        StartUsbTimer()
    End Sub
End Class
