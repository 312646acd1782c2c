''' <summary>
''' Dongle firmware update window: reads the Intel HEX file it is given (each record's checksum
''' checked) and shows its size. The dongle's command set holds no firmware download command, so
''' the records cannot be sent; Download says so.
''' </summary>
Public Class DownloadForm
    Inherits System.Windows.Forms.Form

    Friend lblFile As New Label
    Friend lblInfo As New Label
    Private WithEvents btnDownload As New Button
    Private hexRecords As New List(Of String)
    Private hexFileError As String = "No file"

    Public Sub New()
        Me.Text = "Update Firmware"
        Me.ClientSize = New Size(420, 110)
        lblFile.Location = New Point(8, 8)
        lblFile.Size = New Size(404, 20)
        lblInfo.Location = New Point(8, 34)
        lblInfo.Size = New Size(404, 20)
        btnDownload.Text = "Download"
        btnDownload.Location = New Point(312, 70)
        btnDownload.Size = New Size(100, 28)
        Me.Controls.AddRange(New Control() {lblFile, lblInfo, btnDownload})
    End Sub

    Public WriteOnly Property SetHexFile() As String
        Set(ByVal value As String)
            lblFile.Text = value
            hexFileError = LoadHexFile(value)
            lblInfo.Text = If(hexFileError = "", hexRecords.Count & " records, " & DataByteCount() & " data bytes", hexFileError)
        End Set
    End Property

    ''' <summary>
    ''' Reads the data records of an Intel HEX file up to its end record. Returns "" or the error.
    ''' </summary>
    Public Function LoadHexFile(ByVal fileName As String) As String
        hexRecords.Clear()
        If Not IO.File.Exists(fileName) Then Return "File not found"
        Try
            For Each line As String In IO.File.ReadAllLines(fileName)
                If line.Trim = "" Then Continue For
                If Not line.StartsWith(":") Then Return "Not an Intel HEX file"
                Dim count As Integer = CInt("&H" & line.Substring(1, 2))
                Dim sum As Integer = 0
                For i As Integer = 0 To 4 + count
                    sum += CInt("&H" & line.Substring(1 + i * 2, 2))
                Next
                If sum Mod 256 <> 0 Then Return "Checksum error in " & line
                If line.Substring(7, 2) = "01" Then Exit For
                hexRecords.Add(line)
            Next
        Catch ex As Exception
            Return "Invalid HEX file"
        End Try
        Return ""
    End Function

    Public Function DataByteCount() As Integer
        Dim total As Integer = 0
        For Each record As String In hexRecords
            If record.Substring(7, 2) = "00" Then total += CInt("&H" & record.Substring(1, 2))
        Next
        Return total
    End Function

    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownload.Click
        If hexFileError <> "" Then
            MsgBox(hexFileError, MsgBoxStyle.Exclamation)
        Else
            MsgBox("This dongle has no firmware download command; the firmware was not changed.", MsgBoxStyle.Exclamation)
        End If
    End Sub
End Class
