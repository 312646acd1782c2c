' Declares the child controls of a Windows Forms user control and a few private fields for its
' state. The controls include a register tree view, address and data text boxes, numeric up-downs,
' read, write and config-file buttons, labels, a tooltip, an error provider and two context menus.
' All controls are declared WithEvents, so event handlers can be bound to them with Handles
' clauses. Dispose frees the designer's component container before handing off to the base class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SalemRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base UserControl still releases its handle and child controls
        ' even if disposing the component container throws.
        Try
            ' Managed components are released only on an explicit Dispose call. A finalizer call
            ' passes False, and then the container is left alone. The container stays Nothing when
            ' no container-hosted components were created, so the Nothing check avoids a null
            ' reference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ToolStripMenuItem and ToolStripSeparator fields declared after this menu are separate
    ''' fields, so each can have its own Click handler.
    ''' </summary>
    Friend WithEvents cmsStandardDesign As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmIR35201AMD6Plus2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmIR35201IMVP83Plus2SLine95W As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmASP1405IIMVP87Plus1BRIVERIA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbEditTextAddress As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmIR35204IMVP83Plus1Greenlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35204IMVP83Plus1VDDVPP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35204IMVP8MPOL3Plus1VDDVTT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35203VR136Plus1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35204PMBUS3Plus1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSync As System.Windows.Forms.Label
    ''' <summary>
    ''' An ErrorProvider shows an icon next to whichever control it is given an error message for,
    ''' without blocking input.
    ''' </summary>
    Friend WithEvents ErrorProviderRegMap As System.Windows.Forms.ErrorProvider

#Region "Global Vars and Types"

    ''' <summary>
    ''' A class-level Dim is Private by default, so this Integer is as private as the fields next to
    ''' it and starts at 0.
    ''' </summary>
    Dim trvIndex As Integer
    Private treeViewPage As String
    Private recentlyLoadedRegMap As String  'to check if registers really should be read after a page has changed

    ''' <summary>
    ''' This Boolean field starts False until code sets it.
    ''' </summary>
    Private loop2On As Boolean

    ''' <summary>
    ''' This rectangular two-dimensional string array stays Nothing until it is assigned or ReDim'd,
    ''' so any code that indexes it must check for Nothing first.
    ''' </summary>
    Private standardFile(,) As String

#End Region

End Class
