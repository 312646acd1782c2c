''' <summary>
''' Register map page of the ManhattanSVIDR1 non-PMBus parts (IR38165R1/265R1/365R1) shown without a
''' licence, the R1 version of ManhattanSVIDRegMapNonPMBusUC: fixed text instead of a register
''' table, config file save, load and compare, read and write of all registers, and the Design
''' Wizard tile. It works on the R1 MTP layout through the shared config-file functions of
''' ManhattanSVIDRegisterMapUC. ManhattanSVIDR1RegisterMapPolUC is the same page for the PMBus parts.
''' </summary>
Public Class ManhattanSVIDR1RegMapNonPMBusUC
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents btnReadAllRegister As New Button With {.Text = "Read All Registers"}
    Friend WithEvents btnWriteAllRegister As New Button With {.Text = "Write All Registers"}
    Friend WithEvents btnLoadConfig As New Button With {.Text = "Load Config File"}
    Friend WithEvents btnSaveConfig As New Button With {.Text = "Save Config File"}
    Friend WithEvents btnCompareConfig As New Button With {.Text = "Compare Config Files"}
    Friend lblPassFail As New Label With {.AutoSize = True}
    Friend ToolTip1 As New ToolTip
    Friend ucDesignWizard As New ManhattanSVIDDesignToolsUC
    ''' <summary>
    ''' Full path of the last file loaded, saved or compared; the default name in every dialog.
    ''' </summary>
    Private recentlyLoadedRegMap As String = ""

    Public Sub New()
        Dim x As Single = If(GlobalVariables.Xscale = 0, 1, GlobalVariables.Xscale), y As Single = If(GlobalVariables.Yscale = 0, 1, GlobalVariables.Yscale)
        Me.Size = New Size(717 * x, 560 * y)
        Me.BackColor = Color.White
        Dim texts() As String = {"Register Map View", "not applicable to this device", "Use Design Wizard Below", "to Start Design"}
        Dim tops() As Integer = {49, 102, 218, 266}
        For i As Integer = 0 To 3
            Me.Controls.Add(New Label With {.Text = texts(i), .AutoSize = True, .ForeColor = Color.DimGray, .Location = New Point(60 * x, tops(i) * y),
                                            .Font = New Font("Arial Black", Math.Max(26.25F * x, 1), FontStyle.Bold, GraphicsUnit.Point, 0)})
        Next
        Dim buttons() As Button = {btnReadAllRegister, btnWriteAllRegister, btnLoadConfig, btnSaveConfig, btnCompareConfig}
        For i As Integer = 0 To 4
            buttons(i).Size = New Size(119 * x, 25 * y)
            buttons(i).Location = New Point(512 * x, (366 + i * 30) * y)
            Me.Controls.Add(buttons(i))
        Next
        lblPassFail.Location = New Point(637 * x, 490 * y)
        Me.Controls.Add(lblPassFail)
        ucDesignWizard.Dock = DockStyle.None
        ucDesignWizard.Location = New Point(0, 441 * y)
        ucDesignWizard.Size = New Size(360 * x, 100 * y)
        Me.Controls.Add(ucDesignWizard)
    End Sub

    ''' <summary>
    ''' Explains each button of the page in its tooltip; MainForm calls it after placing the page.
    ''' </summary>
    Public Sub ChangeToolTip()
        ToolTip1.SetToolTip(btnReadAllRegister, "Read all registers of the device into the register map")
        ToolTip1.SetToolTip(btnWriteAllRegister, "Write the register map to the device")
        ToolTip1.SetToolTip(btnLoadConfig, "Load a 3-column, ATE or Intel HEX config file into the register map")
        ToolTip1.SetToolTip(btnSaveConfig, "Save the register map to a config file")
        ToolTip1.SetToolTip(btnCompareConfig, "Compare a config file with the device's MTP user area")
    End Sub

    Private Sub btnSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Click
        ManhattanSVIDRegisterMapUC.SaveConfigFile(ManhattanSVIDR1RegisterMapUC.SVIDR1Layout(), recentlyLoadedRegMap)
    End Sub

    Private Sub btnLoadConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig.Click
        ManhattanSVIDRegisterMapUC.LoadConfigFile(ManhattanSVIDR1RegisterMapUC.SVIDR1Layout(), recentlyLoadedRegMap)
    End Sub

    Private Sub btnCompareConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompareConfig.Click
        Dim passFail As Boolean? = ManhattanSVIDRegisterMapUC.CompareConfigFile(ManhattanSVIDR1RegisterMapUC.SVIDR1Layout(), recentlyLoadedRegMap)
        If Not passFail.HasValue Then Exit Sub
        lblPassFail.Text = If(passFail.Value, "Pass", "Fail")
        lblPassFail.ForeColor = If(passFail.Value, Color.Green, Color.Red)
    End Sub

    Private Sub btnReadAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadAllRegister.Click
        If UsbOk And ((GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2) Or ForceI2cPMBusOk) Then i2cReadAllRegister()
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        If ((GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2) Or ForceI2cPMBusOk) And GlobalVariables.OnlineMode Then
            ManhattanSVIDRegisterMapUC.WriteAllRegisters(ManhattanSVIDR1RegisterMapUC.SVIDR1Layout())
        End If
    End Sub

End Class
