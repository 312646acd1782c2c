Partial Class AcadiaR2PowerSaving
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

    Private loop1Phase1ThreshWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1Phase2DeltaWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1Phase3DeltaWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1Phase4DeltaWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1Phase5DeltaWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1Phase6DeltaWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1Phase7DeltaWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop2Phase1ThreshWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop2Phase2DeltaWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop2Phase3DeltaWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1DePwWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1OffTimeAdjWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1DeThreshWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop2DePwWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop2OffTimeAdjWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop2DeThreshWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1AutoPsModeWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1LeThWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop1NiThreshWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop2AutoPsModeWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop2LeThWarningMsg As New System.Windows.Forms.ToolTip()
    Private loop2NiThreshWarningMsg As New System.Windows.Forms.ToolTip()

End Class
