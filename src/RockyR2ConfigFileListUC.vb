''' <summary>
''' One row of the RockyR2 MIC file generator: image number, address resistor, the optional
''' acceptance of the -40°C to 0°C limit (images 0 to 2) and the config file of the image. A click
''' on the file name loads that config file into the generator's RockyR2ConfigData row.
''' </summary>
Public Class RockyR2ConfigFileListUC
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents lblConfigNo As New Label
    Friend WithEvents lblProg As New Label
    Friend WithEvents chkAcceptTempRange As New CheckBox
    Friend WithEvents lblConfigFile As New Label

    Private _configFile As String

    Public Sub New()
        Dim x As Single = If(GlobalVariables.Xscale = 0, 1, GlobalVariables.Xscale)
        Dim y As Single = If(GlobalVariables.Yscale = 0, 1, GlobalVariables.Yscale)
        Me.Size = New Size(470 * x, 20 * y)
        lblConfigNo.Location = New Point(0, 0)
        lblConfigNo.Size = New Size(25 * x, 18 * y)
        lblProg.Location = New Point(27 * x, 0)
        lblProg.Size = New Size(60 * x, 18 * y)
        chkAcceptTempRange.Location = New Point(90 * x, 0)
        chkAcceptTempRange.Size = New Size(18 * x, 18 * y)
        lblConfigFile.Location = New Point(110 * x, 0)
        lblConfigFile.Size = New Size(355 * x, 18 * y)
        lblConfigFile.Text = "Click to select a config file"
        lblConfigFile.ForeColor = Color.Blue
        lblConfigFile.Cursor = Cursors.Hand
        Me.Controls.AddRange(New Control() {lblConfigNo, lblProg, chkAcceptTempRange, lblConfigFile})
    End Sub

    ''' <summary>
    ''' True when this image may take a config file (always, except images 0 to 2 until the
    ''' temperature limit is accepted).
    ''' </summary>
    Public ReadOnly Property ConfigFileEnabled() As Boolean
        Get
            Return lblConfigFile.Enabled
        End Get
    End Property

    Public ReadOnly Property FileName() As String
        Get
            Return _configFile
        End Get
    End Property

    Private Sub chkAcceptTempRange_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAcceptTempRange.CheckedChanged
        lblConfigFile.Enabled = chkAcceptTempRange.Checked
    End Sub

    Private Sub lblConfigFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblConfigFile.Click
        Dim cfgID As Integer
        If Not Integer.TryParse(CStr(lblConfigFile.Tag), cfgID) Then Exit Sub
        Dim generator As RockyR2MultipleConfigFileGenerator = TryCast(Me.FindForm(), RockyR2MultipleConfigFileGenerator)
        If generator Is Nothing Then Exit Sub
        Dim ofd As New OpenFileDialog
        ofd.DefaultExt = "txt"
        ofd.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        ofd.Title = "Open File"
        If ofd.ShowDialog = DialogResult.OK Then
            Dim regmap(6143) As String
            For address As Integer = 0 To 6143
                regmap(address) = If(generator.RockyR2ConfigData(cfgID, address), DeviceClassConstants.RockyR2Defaults(address))
            Next
            If RockyRegisterMapUC.ReadConfigFile(ofd.FileName, regmap) Then
                For address As Integer = 0 To 6143
                    generator.RockyR2ConfigData(cfgID, address) = regmap(address)
                Next
                _configFile = ofd.FileName
                lblConfigFile.Text = ofd.FileName.Substring(ofd.FileName.LastIndexOf("\") + 1)
                lblConfigFile.ForeColor = Color.Black
            Else
                MsgBox("Invalid config file.")
            End If
        End If
        ofd.Dispose()
    End Sub

End Class
