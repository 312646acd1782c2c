''' <summary>
''' WRITE_PROTECT (10h), one data byte. This is also the plain layout of the command controls
''' that have no layout of their own: one value box, Read and Write with their result icons, and
''' the help text. A control that reuses it sets CommandCode, NumberOfBytes, Writable, Linear
''' (a Linear11 value in Unit rather than hex digits) and HelpText in its constructor.
''' </summary>
Public Class C10UC
    Inherits System.Windows.Forms.UserControl

    Protected CommandCode As Byte = cmdWRITE_PROTECT
    Protected NumberOfBytes As Integer = 1
    Protected Writable As Boolean = True
    Protected Linear As Boolean = False
    Protected Unit As String = "hex"
    Protected HelpText As String = "The WRITE_PROTECT command controls writing to the device. Its one data byte is shown in hex: " &
        "80h allows only WRITE_PROTECT itself, 40h also OPERATION and PAGE, 20h also ON_OFF_CONFIG and VOUT_COMMAND, " &
        "and 00h allows writes to every command."

    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim bigFont As New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.txtValue = New System.Windows.Forms.TextBox() With {.Name = "txtValue", .Font = bigFont, .Location = New Point(40, 13), .Size = New Size(130, 31), .TextAlign = HorizontalAlignment.Center}
        Me.lblUnit = New System.Windows.Forms.Label() With {.Name = "lblUnit", .Font = bigFont, .AutoSize = True, .Location = New Point(172, 17)}
        Me.txtHelp = New System.Windows.Forms.RichTextBox() With {.Name = "txtHelp", .Font = New System.Drawing.Font("Segoe UI", 9.0!), .Location = New Point(10, 61), .Size = New Size(241, 335), .ScrollBars = RichTextBoxScrollBars.Vertical}
        Me.btnRead = New System.Windows.Forms.Button() With {.Name = "btnRead", .Text = "Read", .Location = New Point(46, 415), .Size = New Size(59, 27)}
        Me.btnWrite = New System.Windows.Forms.Button() With {.Name = "btnWrite", .Text = "Write", .Location = New Point(156, 415), .Size = New Size(59, 27)}
        Me.picRead = New System.Windows.Forms.PictureBox() With {.Name = "picRead", .Location = New Point(110, 418), .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.Zoom}
        Me.picWrite = New System.Windows.Forms.PictureBox() With {.Name = "picWrite", .Location = New Point(220, 418), .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.Zoom}
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Size = New Size(260, 455)
        Me.Controls.AddRange(New Control() {Me.txtValue, Me.lblUnit, Me.txtHelp, Me.btnRead, Me.btnWrite, Me.picRead, Me.picWrite})
    End Sub

    ''' <summary>The bytes of the read cache, low byte first.</summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            ShowValue(value)
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Public Overridable Sub CustomizeUC()
        lblUnit.Text = Unit
        txtValue.ReadOnly = Not Writable
        btnWrite.Visible = Writable
        picWrite.Visible = Writable
        txtHelp.Clear()
        AppendRegularText(txtHelp, HelpText)
        txtHelp.ReadOnly = True
    End Sub

    Private Sub C10UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CustomizeUC()
    End Sub

    ''' <summary>Shows the bytes (low byte first) as hex digits, or as a Linear11 value.</summary>
    Protected Sub ShowValue(ByVal data As Byte())
        Dim raw As Long = 0
        For i As Integer = Math.Min(data.Length, NumberOfBytes) - 1 To 0 Step -1
            raw = raw * 256 + data(i)
        Next
        If Linear Then
            Dim word As String = Byte2Bin(raw \ 256 Mod 256) & Byte2Bin(raw Mod 256)
            txtValue.Text = Format(Sbin2Sng(word.Substring(5)) * 2 ^ Sbin2Sng(word.Substring(0, 5)), "0.###")
        Else
            txtValue.Text = Hex(raw).PadLeft(NumberOfBytes * 2, "0"c)
        End If
    End Sub

    ''' <summary>Reads the command from the selected loop; True when the read went through.</summary>
    Protected Function ReadValue() As Boolean
        Dim data() As Byte = pmbRead(SelectedDeviceIndex, SelectedLoopIndex, CommandCode, NumberOfBytes)
        If UsbError <> 0 Then Return False
        ShowValue(data)
        Return True
    End Function

    ''' <summary>The box's value as data bytes, low byte first.</summary>
    Protected Function ValueBytes() As Byte()
        Dim raw As Long
        If Linear Then
            ' The smallest exponent whose mantissa still fits the signed 11 bits keeps the most
            ' resolution; 1.5 gives exponent -9 and mantissa 768.
            Dim value As Double = CDbl(txtValue.Text)
            Dim exponent As Integer = -16
            Do While exponent < 15 And Math.Abs(value / 2 ^ exponent) > 1023
                exponent += 1
            Loop
            Dim mantissa As Integer = CInt(Math.Round(value / 2 ^ exponent))
            raw = ((exponent And &H1F) << 11) Or (mantissa And &H7FF)
        Else
            raw = Convert.ToInt64(txtValue.Text.Trim(), 16)
        End If
        Dim data(NumberOfBytes - 1) As Byte
        For i As Integer = 0 To NumberOfBytes - 1
            data(i) = CByte((raw >> (8 * i)) And &HFF)
        Next
        Return data
    End Function

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        picRead.Image = Nothing
        picWrite.Image = Nothing
        If ReadValue() Then picRead.Image = My.Resources.Ok Else picRead.Image = My.Resources.Close
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        picRead.Image = Nothing
        picWrite.Image = Nothing
        If pmbWrite(SelectedDeviceIndex, SelectedLoopIndex, CommandCode, ValueBytes()) = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub
End Class
