Imports System.IO
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Supporting Objects "

    Private recentlyLoadedRegMap As String

#End Region

#Region " Supporting Variables "

#End Region

#Region " Object Declarations "

    Friend WithEvents tsmSaveDesign As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region " Window Event Methods "

#Region " File Menu "
    Private Sub tsmOpenDesign_Click(sender As Object, e As EventArgs) Handles tsmOpenDesign.Click, tsbOpenDesign.Click
        ' An asterisk in the title marks unsaved changes; only then is the user asked.
        If Me.Text.Contains("*") Then 'Warn user prior to over writing the current design
            Dim reply As DialogResult = MessageBox.Show("Do you want to save the current board design first?", "", MessageBoxButtons.YesNoCancel)
            ' Cancel leaves the current board and its mark untouched.
            If reply = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If reply = Windows.Forms.DialogResult.Yes Then
                Me.tsmSaveDesign.PerformClick()
            Else
            End If
            ' Cleared for both Yes and No, since the board is about to be replaced.
            Me.Text = Me.Text.Replace("*", "") 'Reset
        End If
        LoadSelectedDesign() ' Load User choice
    End Sub
    Private Sub LoadSelectedDesign()
        Dim fd As New OpenFileDialog
        Dim iSourceRecID, iDestinationRecID As Integer
        iSourceRecID = 0
        iDestinationRecID = 0
        Dim thisDevice As Type = GetType(DeviceClass)
        Dim thisLoop As Type = GetType(DeviceClass.LoopClass)
        With fd
            .DefaultExt = "pcd"
            .Filter = "PowIRCenter Design Files (*.pcd)|*.pcd|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            ' Nothing also equals "" here, so the first open skips the preset.
            If Me.recentlyLoadedRegMap <> "" Then
                ' Split the stored full path at the last backslash into folder and file name.
                .InitialDirectory = Me.recentlyLoadedRegMap.Substring(0, Me.recentlyLoadedRegMap.LastIndexOf("\"))
                .FileName = Me.recentlyLoadedRegMap.Substring(Me.recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Remembered only on OK, so a cancelled picker keeps the previous start point.
            Me.recentlyLoadedRegMap = fd.FileName
            LoadDesignFile(fd.FileName)
            fd.Dispose()
            fd = Nothing
        End If
    End Sub

#End Region
#End Region

#Region " Private Helper Functions "

#End Region

End Class
