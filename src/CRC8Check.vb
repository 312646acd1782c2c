''' <summary>
''' CRC8 calculator: the CRC-8 of a row of hex bytes, either as a PMBus PEC (CRC8, start value 0)
''' or as the OTP/MTP check byte (CRC8MTP, start value FF).
''' </summary>
Public Class CRC8Check
    Inherits System.Windows.Forms.Form

    Friend txtData As New TextBox
    Friend radPEC As New RadioButton
    Friend radOTP As New RadioButton
    Friend lblResult As New Label
    Private WithEvents btnCalculate As New Button

    Public Sub New()
        Me.Text = "CRC8 Calculator"
        Me.ClientSize = New Size(420, 130)
        Dim lblData As New Label With {.Text = "Data (hex bytes):", .Location = New Point(8, 12), .Size = New Size(110, 20)}
        txtData.Location = New Point(120, 8)
        txtData.Size = New Size(290, 20)
        radPEC.Text = "PEC (CRC8)"
        radPEC.Checked = True
        radPEC.Location = New Point(120, 36)
        radPEC.Size = New Size(120, 22)
        radOTP.Text = "OTP / MTP (CRC8MTP)"
        radOTP.Location = New Point(250, 36)
        radOTP.Size = New Size(160, 22)
        btnCalculate.Text = "Calculate"
        btnCalculate.Location = New Point(120, 70)
        btnCalculate.Size = New Size(100, 28)
        lblResult.Location = New Point(240, 76)
        lblResult.Size = New Size(170, 20)
        Me.Controls.AddRange(New Control() {lblData, txtData, radPEC, radOTP, btnCalculate, lblResult})
    End Sub

    ''' <summary>
    ''' Parses txtData (bytes separated by spaces, commas or semicolons, with or without 0x) and
    ''' returns their CRC8 of the chosen kind.
    ''' </summary>
    Public Function Calculate() As Byte
        Dim data As New List(Of Byte)
        For Each part As String In txtData.Text.Split(New Char() {" "c, ","c, ";"c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            data.Add(CByte("&H" & part.ToUpper.Replace("0X", "")))
        Next
        If radOTP.Checked Then Return CRC8MTP(data.ToArray(), data.Count)
        Return CRC8(data.ToArray(), data.Count)
    End Function

    Private Sub btnCalculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalculate.Click
        Try
            lblResult.Text = "CRC8 = 0x" & Hex(Calculate()).PadLeft(2, "0"c)
        Catch ex As Exception
            lblResult.Text = "Invalid hex data"
        End Try
    End Sub
End Class
