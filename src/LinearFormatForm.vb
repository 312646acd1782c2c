''' <summary>
''' PMBus linear data format calculator. LINEAR11: one word, 5-bit exponent and 11-bit mantissa,
''' both signed. LINEAR16: an unsigned 16-bit mantissa with the exponent of VOUT_MODE.
''' </summary>
Public Class LinearFormatForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the four inputs is laid out in the constructor beside its caption, in the order
    ''' captions and inputs share.
    ''' </summary>
    Private cboFormat As New ComboBox
    Private nudExponent As New NumericUpDown
    Private txtHex As New TextBox
    Private txtValue As New TextBox
    Private WithEvents btnToValue As New Button
    Private WithEvents btnToHex As New Button

    ''' <summary>
    ''' Row i puts its label at y = 14 + 30i and its input at 10 + 30i, both scaled by Yscale, so
    ''' the label text lines up with the box. Row 2 sits at y 74 and 70 when the scale is 1.
    ''' </summary>
    Public Sub New()
        Dim captions() As String = {"Format", "Exponent (LINEAR16)", "Word (hex)", "Value"}
        Dim inputs() As Control = {cboFormat, nudExponent, txtHex, txtValue}
        Me.Text = "Linear Format Calculator"
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.ClientSize = New Size(CInt(300 * Xscale), CInt(170 * Yscale))
        For i = 0 To captions.Length - 1
            Dim lbl As New Label
            lbl.Text = captions(i)
            lbl.Location = New Point(CInt(10 * Xscale), CInt((14 + 30 * i) * Yscale))
            lbl.Size = New Size(CInt(130 * Xscale), CInt(18 * Yscale))
            inputs(i).Location = New Point(CInt(145 * Xscale), CInt((10 + 30 * i) * Yscale))
            inputs(i).Size = New Size(CInt(140 * Xscale), CInt(20 * Yscale))
            Me.Controls.Add(lbl)
            Me.Controls.Add(inputs(i))
        Next
        cboFormat.DropDownStyle = ComboBoxStyle.DropDownList
        cboFormat.Items.AddRange(New Object() {"LINEAR11", "LINEAR16"})
        cboFormat.SelectedIndex = 0
        ' -16 to 15 is the full range of a 5-bit signed exponent, the same range the LINEAR11
        ' search below walks.
        nudExponent.Minimum = -16
        nudExponent.Maximum = 15
        nudExponent.Value = -9
        btnToValue.Text = "Word > Value"
        btnToHex.Text = "Value > Word"
        btnToValue.Location = New Point(CInt(60 * Xscale), CInt(132 * Yscale))
        btnToHex.Location = New Point(CInt(180 * Xscale), CInt(132 * Yscale))
        btnToValue.Size = New Size(CInt(105 * Xscale), CInt(28 * Yscale))
        btnToHex.Size = btnToValue.Size
        Me.Controls.Add(btnToValue)
        Me.Controls.Add(btnToHex)
    End Sub

    Private Sub btnToValue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToValue.Click
        Dim word As Integer
        ' An optional "0x" prefix is stripped before the hex parse. Words above &HFFFF are refused
        ' because both formats use one 16-bit word.
        If Not Integer.TryParse(txtHex.Text.Replace("0x", ""), Globalization.NumberStyles.HexNumber, Nothing, word) OrElse word > &HFFFF Then
            MsgBox("Enter a 16-bit hex word, e.g. D380.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If cboFormat.SelectedIndex = 0 Then
            ' The word is padded back to four hex digits before conversion, so &H380 is passed as
            ' "0380".
            txtValue.Text = LinearDataFormat2Value(Hex(word).PadLeft(4, "0"c)).ToString()
        Else
            txtValue.Text = LinearDataFormat2Vout(Hex(word).PadLeft(4, "0"c), CInt(nudExponent.Value)).ToString()
        End If
    End Sub

    Private Sub btnToHex_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToHex.Click
        Dim value As Double
        Dim mantissa As Long
        If Not Double.TryParse(txtValue.Text, value) Then
            MsgBox("Enter a number.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If cboFormat.SelectedIndex = 0 Then
            ' The smallest exponent whose mantissa still fits 11 signed bits keeps the most precision.
            For exponent = -16 To 15
                ' The loop ends at the first exponent that fits, and a smaller exponent gives a
                ' larger mantissa. For the value 1.0, exponents -16 to -10 give 65536 down to
                ' 1024, which do not fit; -9 gives 512.
                mantissa = CLng(Math.Round(value / 2 ^ exponent))
                If mantissa >= -1024 And mantissa <= 1023 Then
                    ' The exponent goes in the top 5 bits and the mantissa in the low 11, both as
                    ' two's complement. Exponent -9 gives &H17 << 11 = &HB800, and OR 512 gives
                    ' "BA00".
                    txtHex.Text = Hex(((exponent And &H1F) << 11) Or (mantissa And &H7FF)).PadLeft(4, "0"c)
                    Exit Sub
                End If
            Next
            MsgBox("The value is out of the LINEAR11 range.", MsgBoxStyle.Exclamation)
        Else
            ' The LINEAR16 mantissa is unsigned, so negative values are refused. With exponent -9,
            ' 1.0 gives 512, shown as "0200".
            mantissa = CLng(Math.Round(value / 2 ^ nudExponent.Value))
            If mantissa < 0 Or mantissa > &HFFFF Then
                MsgBox("The value is out of the LINEAR16 range for this exponent.", MsgBoxStyle.Exclamation)
            Else
                txtHex.Text = Hex(mantissa).PadLeft(4, "0"c)
            End If
        End If
    End Sub
End Class
