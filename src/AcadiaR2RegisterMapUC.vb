' Declares the designer-side half of a Windows Forms user control: its child controls, its
' component container, and its per-instance and shared state fields. Option Explicit On makes
' every variable need a declaration. The child controls sit in WithEvents fields, so any method
' can bind to their events with a Handles clause. Dispose releases the component container before
' the base UserControl cleans up.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcadiaR2RegisterMapUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' control's own handle and children are still released.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone. The container can also be Nothing if no designer components were ever
            ' created.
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
    ''' The three tree views each sit on their own tab page of tbcRegisterTree. WithEvents lets
    ''' Handles clauses attach to their events.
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
    Friend WithEvents tsmIR35215VCOREVSA61 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35215VR1380 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsHelp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSync As System.Windows.Forms.Label
    Friend WithEvents btnPackageConfig As System.Windows.Forms.Button
    Friend WithEvents btnWriteFT2 As System.Windows.Forms.Button
    Friend WithEvents btnSaveHexFile As System.Windows.Forms.Button

    ''' <summary>
    ''' Fields declared with Dim at class level are Private, and each UserControl instance gets its
    ''' own copy.
    ''' </summary>
    Dim LoopBase As Integer
    ''' <summary>
    ''' Starts False, like every Boolean field.
    ''' </summary>
    Dim registerMapLoaded As Boolean
    ''' <summary>
    ''' The array has no bounds here and stays Nothing until code assigns it, so any access before
    ''' then fails.
    ''' </summary>
    Dim reg(,) As String
    ''' <summary>
    ''' Each Hashtable field starts as Nothing and needs a New before use.
    ''' </summary>
    Dim HashTableCommon As Hashtable
    Dim HashTableLoop0 As Hashtable
    Dim HashTableLoop1 As Hashtable
    Dim HashTableLDO As Hashtable
    Dim trvIndex As Integer
    Dim recentlyLoadedRegMap As String
    Dim standardFile(,) As String
    ''' <summary>
    ''' Shared means one array serves all instances. Its bounds 0 to 3071 give 3072 elements, each
    ''' Nothing at first.
    ''' </summary>
    Shared FT2WriteMask(3071) As String

End Class
