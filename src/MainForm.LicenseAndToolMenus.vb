' Handles the main form's license and tool menu actions: it shows a license-time warning popup,
' opens standalone tool windows, records the bus-transaction-file option and dispatches board
' tools by index. It also trims the device context menu when it closes, installs a chosen license
' file into the license storage path, and disposes designer components. The option flag and the
' warning form are held in fields that other parts of the form can read.
Imports System.IO
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private generateBusTransactionFileDuringAutoPopulate As Boolean
    Private frmLicenseWarning As LicenseWarning
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmsDevice As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tssLicenseDay As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmGenerateAutoPopulateBusTransactionFile As System.Windows.Forms.ToolStripMenuItem

    Private Sub AsdfToolStripMenuItem_Click(sender As Object, e As EventArgs)
        frmLicenseWarning = New LicenseWarning()
        ' The status label text is lowercased for the sentence, so "12 Days" becomes "your license
        ' has 12 days remaining."
        frmLicenseWarning.lblLicenseTime.Text = "Your license has " + StrConv(tssLicenseDay.Text, vbLowerCase) + " remaining."
        ' Aligns the popup's bottom-right corner with the main form's, e.g. form X=100, width 800
        ' and popup width 300 give X=600.
        frmLicenseWarning.Location = New System.Drawing.Point(Me.Location.X + Me.Width - frmLicenseWarning.Size.Width, Me.Location.Y + Me.Height - frmLicenseWarning.Size.Height)
        ' The popup is shown fully transparent; its visibility is then left to tmrLicenseWarning.
        frmLicenseWarning.Opacity = 0
        frmLicenseWarning.Show()
        frmLicenseWarning.Focus()
        tmrLicenseWarning.Start()
    End Sub

    Private Sub tsbCRC8Calculator_Click(sender As Object, e As EventArgs) Handles tsbCRC8Calculator.Click
        Dim CRC8Tool As New CRC8Check
        CRC8Tool.Show()
    End Sub

    Private Sub tsbManhattanSVIDFileConverter_Click(sender As Object, e As EventArgs) Handles tsbManhattanSVIDFileConverter.Click
        Dim ManhattanConverter As New ManhattanSVIDConfigFileConverter
        ManhattanConverter.Show()
    End Sub

    Private Sub tsmGenerateAutoPopulateBusTransactionFile_Click(sender As Object, e As EventArgs) Handles tsmGenerateAutoPopulateBusTransactionFile.Click
        ' The field simply mirrors the menu item's Checked state at the moment of the click.
        If Not tsmGenerateAutoPopulateBusTransactionFile.Checked Then
            generateBusTransactionFileDuringAutoPopulate = False
        Else
            generateBusTransactionFileDuringAutoPopulate = True
        End If
    End Sub

    Private Sub cmsDevice_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles cmsDevice.Closing
        ' Keeps the first six items (indices 0 to 5); removing at index 6 repeatedly works because
        ' later items shift down, so nine items need three removals.
        While cmsDevice.Items.Count > 6
            cmsDevice.Items.RemoveAt(6)
        End While
    End Sub

    Private Sub LaunchBoardTool(ByVal index As Integer)
        ' Indices 0 to 6 map to tools; any other value, including negatives, only shows an error
        ' message.
        Select Case index
            Case 0
                LaunchLinearFormat()
            Case 1
                LaunchSequencing()
            Case 2
                LaunchVout()
            Case 3
                clearFaults()
            Case 4
                LaunchMultiDeviceProgrammer()
            Case 5
                LaunchI2CBus()
            Case 6
                LaunchInductorCin()
            Case Else
                MsgBox("An error has occured, please try again.")
        End Select
    End Sub

    Private Sub tsmActivateLicense_Click(sender As Object, e As EventArgs) Handles tsmActivateLicense.Click
        Dim licFileSelection As New OpenFileDialog
        Dim result As DialogResult
        With licFileSelection
            .DefaultExt = "txt"
            .Filter = "License Files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            .InitialDirectory = FileIO.SpecialDirectories.Desktop
        End With
        result = licFileSelection.ShowDialog()

        ' CheckFileExists is off, so the dialog can return a name that does not exist; that case
        ' falls through to the final Else.
        If result = DialogResult.OK And File.Exists(licFileSelection.FileName) Then
            ' Any existing license is deleted first because File.Copy without overwrite fails when
            ' the destination already exists.
            If File.Exists(LicenseKey.LicenseFullPath) Then
                File.Delete(LicenseKey.LicenseFullPath)
            End If
            ' The storage folder must exist before File.Copy can write into it.
            If Not Directory.Exists(LicenseKey.LicenseStorageLocation) Then
                Directory.CreateDirectory(LicenseKey.LicenseStorageLocation)
            End If
            File.Copy(licFileSelection.FileName, LicenseKey.LicenseFullPath)
            licFileSelection.Dispose()
            licFileSelection = Nothing
            MsgBox("License file successfully copied." + vbCrLf + "Please restart the GUI to load the license file.", MsgBoxStyle.Information, "License file loaded")
        ElseIf result = DialogResult.Cancel Then
            Exit Sub
        Else
            ' Reached when OK was chosen but the file is missing, or for any dialog result other
            ' than OK or Cancel.
            MsgBox("An unexpected error occurred while attempting to copy the license file into the appropriate directory. Please manually copy the license file into the following directory: " + vbCrLf + Application.StartupPath, MsgBoxStyle.Exclamation, "Could not copy license file")
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
