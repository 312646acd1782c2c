' A user control that lets the user pick a text config file by clicking a label, then parses it
' into the shared AcadiaConfigData table, indexed by the label's Tag and each line's hex address.
' Each line that does not start with // holds a hex address, a space and a two-character byte
' value. Addresses of 3072 or more are skipped. checkConfigFile reports whether the label still
' shows its prompt text, so a caller can stop until a file is chosen.
Imports System.IO
Public Class AcadiaConfigFileListUC
    Private _configFile As String

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub lblConfigFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblConfigFile.Click
        Dim configAddress As Integer
        Dim configLine As String
        Dim configByte As String
        Dim ofd = New OpenFileDialog()
        Dim sr As StreamReader = Nothing
        Dim id As Integer

        ' The Tag picks the first index of AcadiaConfigData, so a non-numeric Tag makes the click
        ' do nothing.
        If Integer.TryParse(DirectCast(sender, Label).Tag.ToString, id) = False Then
            Exit Sub
        End If

        With ofd
            .DefaultExt = "txt"
            .Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
        End With
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblConfigFile.Text = ofd.FileName.Substring(ofd.FileName.LastIndexOf("\") + 1)
            _configFile = ofd.FileName
        Else
            Exit Sub
        End If

        ' A malformed line ends loading with an error message, and entries already stored stay in the table.
        Try
            sr = New IO.StreamReader(ofd.FileName)
            configLine = sr.ReadLine
            ' Reading stops at the first blank line or at end of file, because in Visual Basic a
            ' Nothing from ReadLine compares equal to "".
            Do Until configLine = ""
                If configLine.Substring(0, 2) <> "//" Then
                    ' For example, the line "1A0 3f" gives address &H1A0 = 416, which is below
                    ' 3072, so "3F" is stored at index 416.
                    configAddress = CInt("&H" & configLine.Substring(0, configLine.IndexOf(" ")))
                    If configAddress < 3072 Then
                        configByte = configLine.Substring(configLine.IndexOf(" ") + 1, 2).ToUpper
                        AcadiaPublic.AcadiaConfigData(id, configAddress) = configByte
                    End If
                End If
                configLine = sr.ReadLine
            Loop
        Catch ex As Exception
            MsgBox("Error reading config file " & ofd.FileName & ": " & ex.Message, MsgBoxStyle.Critical)
        Finally
            If sr IsNot Nothing Then sr.Close()
        End Try

        lblConfigFile.ForeColor = Color.Black
        ofd.InitialDirectory = IO.Path.GetDirectoryName(ofd.FileName)
        ofd.Dispose()
        ofd = Nothing
    End Sub

    Public Property FileName() As String
        Get
            Return _configFile
        End Get
        Set(value As String)
            _configFile = value
            ' Unlike a dialog pick, which shows only the part after the last backslash, this shows
            ' the whole value in the label.
            lblConfigFile.Text = value
        End Set
    End Property

    Public Function checkConfigFile()
        Dim noFile = False
        'Check if user select a config file
        If lblConfigFile.Text = "Click to select a config file" Then
            MsgBox("Please select a config file.", MsgBoxStyle.Information)
            noFile = True
        End If

        ' True means no file has been chosen yet. The function has no declared type, so it returns
        ' Object.
        Return noFile
    End Function
End Class
