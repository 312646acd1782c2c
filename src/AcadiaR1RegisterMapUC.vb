' Declares the designer-generated half of a Windows Forms user control that holds a register-map
' editing interface. It declares a tab control with three tree-view pages, a data grid, read/write
' and load/save buttons, text boxes, a numeric input and two context menus. It also declares
' private state: four hash tables, two two-dimensional string arrays, an integer offset, an index
' and a loaded flag. Dispose releases the designer's component container before handing off to the
' base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaR1RegisterMapUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures MyBase.Dispose still runs if disposing the component container
        ' throws, so the control's own handle and children are always released.
        Try
            ' The container is disposed only on an explicit Dispose call, not during finalization,
            ' and the null check covers a container that was never created.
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
    ''' WithEvents lets methods declared with a Handles clause bind to these controls' events
    ''' automatically whenever a field is assigned.
    ''' </summary>
    Friend WithEvents trvRegisterLoop1 As System.Windows.Forms.TreeView
    Friend WithEvents tabLoop1 As System.Windows.Forms.TabPage
    Friend WithEvents trvRegisterLoop0 As System.Windows.Forms.TreeView
    Friend WithEvents tabLoop0 As System.Windows.Forms.TabPage
    Friend WithEvents trvRegisterCommon As System.Windows.Forms.TreeView
    Friend WithEvents tabCommon As System.Windows.Forms.TabPage
    Friend WithEvents tbcRegisterTree As System.Windows.Forms.TabControl
    Friend WithEvents lblSelectedLoop As System.Windows.Forms.Label
    Friend WithEvents dgvRegisterMap As System.Windows.Forms.DataGridView
    Friend WithEvents tssMessage As System.Windows.Forms.Label
    Friend WithEvents btnLoadConfigFile As System.Windows.Forms.Button
    Friend WithEvents btnWriteAllRegister As System.Windows.Forms.Button
    Friend WithEvents btnSaveRegisters As System.Windows.Forms.Button
    Friend WithEvents btnReadAllRegister As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtRegisterDecoder As System.Windows.Forms.TextBox
    Friend WithEvents lblRegName As System.Windows.Forms.Label
    Friend WithEvents lblValueHex As System.Windows.Forms.Label
    Friend WithEvents btnTreeRead As System.Windows.Forms.Button
    Friend WithEvents lblTreeAddress As System.Windows.Forms.Label
    Friend WithEvents btnTreeWrite As System.Windows.Forms.Button
    Friend WithEvents nudTreeValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtWordAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnWordRead As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents chkExpandAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnWordWrite As System.Windows.Forms.Button
    Friend WithEvents txtWordData As System.Windows.Forms.TextBox
    Friend WithEvents txtTreeDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnIscale As System.Windows.Forms.Button
    Friend WithEvents btnLoadStandard As System.Windows.Forms.Button
    Friend WithEvents cmsStandardDesign As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmIR35207Std31VDDQVPP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35212Std61VCOREVSA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35215Std61VCOREVSA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsHelp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35215Traveller61165WVR13Server As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSync As System.Windows.Forms.Label
    Friend WithEvents btnPackageConfig As System.Windows.Forms.Button
    Friend WithEvents btnSaveHexFile As System.Windows.Forms.Button

    ''' <summary>
    ''' Integer fields start at zero until assigned.
    ''' </summary>
    Private LoopBase As Integer
    ''' <summary>
    ''' Boolean fields default to False, so this flag reads False until code sets it.
    ''' </summary>
    Private registerMapLoaded As Boolean
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until assigned and its dimensions come from
    ''' whatever array is assigned to it.
    ''' </summary>
    Private reg(,) As String
    ''' <summary>
    ''' Hashtable stores keys and values as Object, so lookups need casts and return Nothing for
    ''' missing keys.
    ''' </summary>
    Private HashTableCommon As Hashtable
    Private HashTableLoop0 As Hashtable
    Private HashTableLoop1 As Hashtable
    Private HashTableLDO As Hashtable
    Private trvIndex As Integer
    ''' <summary>
    ''' Nothing until assigned, so string comparisons against it must allow for that.
    ''' </summary>
    Private recentlyLoadedRegMap As String
    Private standardFile(,) As String
End Class
