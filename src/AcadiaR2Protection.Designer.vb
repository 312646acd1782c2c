Partial Class AcadiaR2Protection
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private loop1RelativeUVPThrEnWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1UvpThresholdWarningmsg As New System.Windows.Forms.ToolTip
    Private fixedOVPThrWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1RelativeOVPThrEnWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1OvpThresholdWarningmsg As New System.Windows.Forms.ToolTip
    Private loop2RelativeUVPThrEnWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2UvpThresholdWarningmsg As New System.Windows.Forms.ToolTip
    Private loop2RelativeOVPThrEnWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2OvpThresholdWarningmsg As New System.Windows.Forms.ToolTip
    Private loop1VinOVResponseWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1VinOVFaultLimitWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1VinOnWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1VinOffWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2VinOVResponseWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2VinOVFaultLimitWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2VinOnWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2VinOffWarningMsg As New System.Windows.Forms.ToolTip
    Private tsen2EnWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1MaxTempWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1OvtpThreshWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2MaxTempWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2OvtpThreshWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1IccMaxWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1OCPWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1OCPModeWarningMsg As New System.Windows.Forms.ToolTip
    Private loop1PhaseCurrentLimitWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2IccMaxWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2OCPWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2OCPModeWarningMsg As New System.Windows.Forms.ToolTip
    Private loop2PhaseCurrentLimitWarningMsg As New System.Windows.Forms.ToolTip
    Private VauxEnWarningMsg As New System.Windows.Forms.ToolTip
    Private EnVauxUVFaultWarningMsg As New System.Windows.Forms.ToolTip
    Private VauxUVOnThrWarningMsg As New System.Windows.Forms.ToolTip
    Private VauxUVOffThrWarningMsg As New System.Windows.Forms.ToolTip
End Class
