' Holds the designer part of a user control: its disposal logic, the WithEvents fields for its
' buttons, text boxes, labels, panels, tree view, menus and tooltip, and private state fields.
' Dispose frees the designer component container before the base class runs its own cleanup. The
' private arrays, hashtable, strings and flags start as Nothing, False or zero and get their
' values only when assigned.
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MeldaraRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' Components are disposed only on an explicit Dispose call. When disposing is False,
            ' managed objects may already be finalized, and components stays Nothing if the
            ' designer added no components.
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
    ''' WithEvents lets handlers attach through Handles clauses. Assigning a new control to one of
    ''' these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents tssMessage As System.Windows.Forms.Label
    Friend WithEvents btnLoadConfigFile As System.Windows.Forms.Button
    Friend WithEvents btnWriteAllRegister As System.Windows.Forms.Button
    Friend WithEvents btnSaveConfigFile As System.Windows.Forms.Button
    Friend WithEvents btnReadAllRegister As System.Windows.Forms.Button
    Friend WithEvents pnlRegisterRW As System.Windows.Forms.Panel
    Friend WithEvents txtRegisterData As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnWriteRegister As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnReadRegister As System.Windows.Forms.Button
    Friend WithEvents txtRegisterAddress As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtRegisterDecoder As System.Windows.Forms.TextBox
    Friend WithEvents lblRegName As System.Windows.Forms.Label
    Friend WithEvents lblValueHex As System.Windows.Forms.Label
    Friend WithEvents btnTreeRead As System.Windows.Forms.Button
    Friend WithEvents lblTreeAddress As System.Windows.Forms.Label
    Friend WithEvents btnTreeWrite As System.Windows.Forms.Button
    Friend WithEvents nudTreeValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkExpandAll As System.Windows.Forms.CheckBox
    Friend WithEvents trvRegister As System.Windows.Forms.TreeView
    Friend WithEvents txtTreeDescription As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnLoadStandard As System.Windows.Forms.Button
    Friend WithEvents cmsStandardDesign As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmIR3590A1phase3p3V30ANoLLTOUTTsense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3590A6phase200A0p5mLLTOUTTsense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3595A6Plus21V200A0p5mLL1p35V60ANoLL As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field is a ToolStripSeparator, not a menu item, so it raises no Click the way the items
    ''' around it do.
    ''' </summary>
    Friend WithEvents tsbEditTextAddress As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmIR3595B6phase200A0p5mLLTOUTTsenseVboottoPVID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3595B6phase200A0p5mLLTOUTTsenseVRRDYonPVID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3595B8phase280A0p5mLLTOUTTsenseVRRDYonPVID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3590A3phase1p35V100ANoLLTOUTTsense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3595AMEM2bitPVID4Plus0132ANoLL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3595AGPU2bitPVID6Plus21V200A0p5mLL1p35V60ANoLL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR3595AGPUPWMInterface6Plus21V200A0p5mLL1p35V60ANoLL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSync As System.Windows.Forms.Label
    Friend WithEvents btnIscale As System.Windows.Forms.Button

#Region "register Table function"
    ''' <summary>
    ''' A two-dimensional string array with no size declared here; it is Nothing until something
    ''' allocates or assigns it.
    ''' </summary>
    Private reg(,) As String
    ''' <summary>
    ''' A non-generic Hashtable, so keys and values are Object and lookups need casts. It is Nothing
    ''' until it is created.
    ''' </summary>
    Private regHashTable As Hashtable
    Private trvIndex As Integer
    Private treeViewPage As String
    ''' <summary>
    ''' Boolean flags start as False, trvIndex starts at 0, and the String fields start as Nothing
    ''' rather than empty.
    ''' </summary>
    Private treeViewReadRegGo As Boolean
    Private treeViewSelected As Boolean
    Private recentlyLoadedRegMap As String

#End Region

    ''' <summary>
    ''' A label array that is Nothing until allocated. Indexing it before then throws.
    ''' </summary>
    Private lblRegisterMap() As Label

    Private SiliconVersion As String
    Private loop2On As Boolean
    ''' <summary>
    ''' A second two-dimensional string array, also Nothing until assigned.
    ''' </summary>
    Private standardFile(,) As String
End Class
