''' <summary>
''' Converts a Manhattan SVID (or SVID R1) config file between the formats the register map reads
''' and writes: 3-column, ATE (with CRC32) and Intel HEX. The file is read over the family's
''' default image and written in the chosen format; power users see every address and the Intel
''' HEX format, as in the register map.
''' </summary>
Public Class ManhattanSVIDConfigFileConverter
    Inherits System.Windows.Forms.Form

    Friend cboFamily As New ComboBox
    Friend cboTargetFormat As New ComboBox
    Private WithEvents btnConvert As New Button

    Public Sub New()
        Me.Text = "Manhattan SVID Config File Converter"
        Me.ClientSize = New Size(360, 120)
        Dim lblFamily As New Label With {.Text = "Family:", .Location = New Point(8, 12), .Size = New Size(100, 20)}
        Dim lblFormat As New Label With {.Text = "Convert to:", .Location = New Point(8, 44), .Size = New Size(100, 20)}
        cboFamily.DropDownStyle = ComboBoxStyle.DropDownList
        cboFamily.Items.AddRange(New Object() {"ManhattanSVID", "ManhattanSVIDR1"})
        cboFamily.SelectedIndex = 0
        cboFamily.Location = New Point(110, 8)
        cboFamily.Size = New Size(240, 21)
        cboTargetFormat.DropDownStyle = ComboBoxStyle.DropDownList
        cboTargetFormat.Items.AddRange(New Object() {"3-Column Config File", "ATE Config File"})
        If ManhattanSVIDRegisterMapUC.IsPowerUser() Then cboTargetFormat.Items.Add("Intel Hex Format")
        cboTargetFormat.SelectedIndex = 0
        cboTargetFormat.Location = New Point(110, 40)
        cboTargetFormat.Size = New Size(240, 21)
        btnConvert.Text = "Convert..."
        btnConvert.Location = New Point(250, 80)
        btnConvert.Size = New Size(100, 28)
        Me.Controls.AddRange(New Control() {lblFamily, cboFamily, lblFormat, cboTargetFormat, btnConvert})
    End Sub

    Private Function FamilyLayout() As ManhattanSVIDRegisterMapUC.ConfigLayout
        If cboFamily.Text = "ManhattanSVIDR1" Then Return ManhattanSVIDR1RegisterMapUC.SVIDR1Layout()
        Return ManhattanSVIDRegisterMapUC.SVIDLayout()
    End Function

    ''' <summary>
    ''' Reads sourceFile and writes it to targetFile in the format chosen in cboTargetFormat.
    ''' Returns "" or the reader's error message.
    ''' </summary>
    Public Function ConvertFile(ByVal sourceFile As String, ByVal targetFile As String) As String
        Dim regmap() As String = CType(DeviceClassConstants.ManhattanSVIDDefaults.Clone, String())
        Dim allAddresses As Boolean = ManhattanSVIDRegisterMapUC.IsPowerUser()
        Dim message As String = ManhattanSVIDRegisterMapUC.ReadConfigFile(sourceFile, regmap, FamilyLayout(), allAddresses)
        If message <> "" Then Return message
        ManhattanSVIDRegisterMapUC.WriteConfigFile(regmap, targetFile, cboTargetFormat.SelectedIndex + CONST_CONFIG_FILE, FamilyLayout(), allAddresses)
        Return ""
    End Function

    Private Sub btnConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnConvert.Click
        Dim sourceFile, message As String
        Using dlgOpen As New OpenFileDialog With {.DefaultExt = "txt", .Filter = ManhattanSVIDRegisterMapUC.ConfigFileFilter(), .Title = "Select " & cboFamily.Text & " config file"}
            If dlgOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
            sourceFile = dlgOpen.FileName
        End Using
        Using dlgSave As New SaveFileDialog With {.DefaultExt = If(cboTargetFormat.SelectedIndex = 2, "hex", "txt"), .OverwritePrompt = True, .Title = "Save " & cboTargetFormat.Text, _
                                                  .Filter = If(cboTargetFormat.SelectedIndex = 2, "Intel Hex Format (*.hex)|*.hex", "Config File (*.txt)|*.txt") & "|All files (*.*)|*.*"}
            If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
            message = ConvertFile(sourceFile, dlgSave.FileName)
        End Using
        MsgBox(If(message = "", "Config file converted.", message), If(message = "", MsgBoxStyle.Information, MsgBoxStyle.Exclamation))
    End Sub
End Class
