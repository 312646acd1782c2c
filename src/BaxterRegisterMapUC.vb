' Partial designer half of a user control that declares its child controls as WithEvents fields
' and releases its component container on disposal. Dispose pairs with the designer's components
' container, so anything the designer places in that container is disposed together with the
' control. The WithEvents declarations let event handlers in the class's other partial parts
' attach through Handles clauses. Trailing private fields hold form state: an Integer, two
' Strings, a Boolean flag and a two-dimensional String array, each starting at its language
' default.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BaxterRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base UserControl dispose its own resources even if disposing
        ' the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. The container stays Nothing when no component was ever added, which the
            ' null check covers.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Reassigning any of these WithEvents fields detaches handlers from the old control and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents chkExpandAll As System.Windows.Forms.CheckBox
    Friend WithEvents trvRegister As System.Windows.Forms.TreeView
    Friend WithEvents txtTreeDescription As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtRegisterDecoder As System.Windows.Forms.TextBox
    Friend WithEvents lblRegName As System.Windows.Forms.Label
    Friend WithEvents lblValueHex As System.Windows.Forms.Label
    Friend WithEvents btnTreeRead As System.Windows.Forms.Button
    Friend WithEvents lblTreeAddress As System.Windows.Forms.Label
    Friend WithEvents btnTreeWrite As System.Windows.Forms.Button
    Friend WithEvents nudTreeValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtRegisterData As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnWriteRegister As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnReadRegister As System.Windows.Forms.Button
    Friend WithEvents txtRegisterAddress As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSaveConfigFile As System.Windows.Forms.Button
    Friend WithEvents btnReadAllRegister As System.Windows.Forms.Button
    Friend WithEvents btnWriteAllRegister As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfigFile As System.Windows.Forms.Button
    Friend WithEvents pnlSvidRW As System.Windows.Forms.Panel
    Friend WithEvents lblSvidAddress As System.Windows.Forms.Label
    Friend WithEvents btnSvidWrite As System.Windows.Forms.Button
    Friend WithEvents nudSvidAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSvidRead As System.Windows.Forms.Button
    Friend WithEvents tssMessage As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnIscale As System.Windows.Forms.Button
    Friend WithEvents btnLoadStandard As System.Windows.Forms.Button
    Friend WithEvents cmsStandardDesign As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmIR3580VR12580Grantley145WSKUIR3550 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3581VR1256Plus0Brickland165WHASIR3555 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3581VR1256Plus0Grantley145WSKUIR3555 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3581VR126Plus1Brickland155WIVBIR3555 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3584GPU3Plus1IR3550 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3584VR1253Plus0Denlow95WSKUIR3550 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3584VR1253Plus1DDR4PlusVPPIR3550 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3591PMBUSSYNC4Plus1IR3555 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSync As System.Windows.Forms.Label

    ''' <summary>
    ''' Starts at 0 until assigned elsewhere in the class.
    ''' </summary>
    Dim trvIndex As Integer
    ''' <summary>
    ''' Both Strings hold Nothing until assigned, so string methods called on them before then would
    ''' throw.
    ''' </summary>
    Dim treeViewPage As String
    Dim recentlyLoadedRegMap As String

    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Dim loop2On As Boolean


    ''' <summary>
    ''' The array is Nothing until it is sized with ReDim or assigned, so indexing it before then
    ''' throws a NullReferenceException.
    ''' </summary>
    Dim standardFile(,) As String

End Class
