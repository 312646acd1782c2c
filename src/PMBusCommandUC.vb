' Defines a bordered 282 by 520 pixel panel whose designer code lays out a read-only code box, a
' drop-down command list, a "Code" and a "Command" caption and a yellow "A-Z" button. Constructing
' the control first runs every field initializer, so the empty command list, the status label
' arrays and one instance of each of the many user control types declared below all exist before
' InitializeComponent creates and places the child controls. The WithEvents fields hold those
' child controls so that handlers with Handles clauses can react to them, and Dispose releases the
' designer component container before the base class cleans up.
Imports System.Data.OleDb


Imports System.Timers
Imports System.Threading.Thread
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PMBusCommandUC
    Inherits System.Windows.Forms.UserControl

    Dim currentControl As Control


    ''' <summary>
    ''' Starts as an empty list each time the control is created; its entries are of the
    ''' GlobalVariables.stPMBusCommand structure type.
    ''' </summary>
    Dim PMBcommand As New List(Of GlobalVariables.stPMBusCommand)

    ''' <summary>
    ''' A VB array size is an upper bound, so each of these arrays has indices 0 through 7, eight
    ''' slots, while lblStatusWord has seventeen (0 through 16); every slot is Nothing until a Label
    ''' is assigned to it.
    ''' </summary>
    Dim lblStatusInput(7) As Label
    Dim lblStatusIout(7) As Label
    Dim lblStatusVout(7) As Label
    Dim lblStatusWord(16) As Label
    Dim lblStatusTemp(7) As Label
    Dim lblStatusCML(7) As Label
    Dim lblStatusMFR(7) As Label


    ''' <summary>
    ''' Each of these fields is created with New when PMBusCommandUC itself is constructed, before
    ''' the constructor body and so before InitializeComponent. Every instance of this control
    ''' therefore also builds one of each of these user controls up front.
    ''' </summary>
    Private pmbC00 As New C00UC
    Private pmbC01 As New C01UC
    Private pmbC01M As New C01MUC
    Private pmbC02 As New C02UC
    Private pmbC02M As New C02MUC
    Private pmbC03 As New C03UC
    Private pmbC10 As New C10UC
    Private pmbC12 As New C12UC
    Private pmbC15 As New C15UC
    Private pmbC16 As New C16UC
    Private pmbC19 As New C19UC
    Private pmbC1B As New C1BUC
    Private pmbC20 As New C20UC
    Private pmbC21 As New C21UC
    Private pmbC22 As New C22UC
    Private pmbC24 As New C24UC
    Private pmbC25 As New C25UC
    Private pmbC26 As New C26UC
    Private pmbC27 As New C27UC
    Private pmbC28 As New C28UC
    Private pmbC29 As New C29UC
    Private pmbC33 As New C33UC
    Private pmbC35 As New C35UC
    Private pmbC36 As New C36UC
    Private pmbC37 As New C37UC
    Private pmbC38 As New C38UC
    Private pmbC39 As New C39UC
    Private pmbC40 As New C40UC
    Private pmbC40M As New C40MUC
    Private pmbC41 As New C41UC
    Private pmbC42 As New C42UC
    Private pmbC43 As New C43UC
    Private pmbC44 As New C44UC
    Private pmbC44M As New C44MUC
    Private pmbC45 As New C45UC
    Private pmbC46 As New C46UC
    Private pmbC47 As New C47UC
    Private pmbC47M As New C47MUC
    Private pmbC4A As New C4AUC
    Private pmbC4F As New C4FUC
    Private pmbC50 As New C50UC
    Private pmbC51 As New C51UC
    Private pmbC55 As New C55UC
    Private pmbC56 As New C56UC
    Private pmbC58 As New C58UC
    Private pmbC59 As New C59UC
    Private pmbC5D As New C5DUC
    Private pmbC5E As New C5EUC
    Private pmbC5F As New C5FUC
    Private pmbC60 As New C60UC
    Private pmbC61 As New C61UC
    Private pmbC62 As New C62UC
    Private pmbC63 As New C63UC
    Private pmbC64 As New C64UC
    Private pmbC65 As New C65UC
    Private pmbC78 As New C78UC
    Private pmbC79 As New C79UC
    Private pmbC7A As New C7AUC
    Private pmbC7B As New C7BUC
    Private pmbC7C As New C7CUC
    Private pmbC7D As New C7DUC
    Private pmbC7E As New C7EUC
    Private pmbC80 As New C80UC
    Private pmbC86 As New C86UC
    Private pmbC87 As New C87UC
    Private pmbC88 As New C88UC
    Private pmbC89 As New C89UC
    Private pmbC8B As New C8BUC
    Private pmbC8C As New C8CUC
    Private pmbC8D As New C8DUC
    Private pmbC8E As New C8EUC
    Private pmbC94 As New C94UC
    Private pmbC96 As New C96UC
    Private pmbC97 As New C97UC
    Private pmbC98 As New C98UC
    Private pmbC99 As New C99UC
    Private pmbC9A As New C9AUC
    Private pmbC9B As New C9BUC
    Private pmbC9D As New C9DUC
    Private pmbCAD As New CADUC
    Private pmbCAE As New CAEUC
    Private pmbCB0 As New CB0UC
    Private pmbCB1 As New CB1UC
    Private pmbCD6 As New CD6UC
    Private pmbCD7 As New CD7UC
    Private pmbCD8 As New CD8UC
    Private pmbCD9 As New CD9UC
    Private pmbCDB As New CDBUC
    Private pmbCDC As New CDCUC
    Private pmbCDD As New CDDUC
    Private pmbCDE As New CDEUC
    Private pmbCD2C As New CD2CUC
    Private pmbCD8C As New CD8CUC
    Private pmbCD9C As New CD9CUC
    Private pmbCDAC As New CDACUC
    Private pmbCDBC As New CDBCUC
    Private pmbDD2 As New DD2UC
    Private pmbDD4 As New DD4UC
    Private pmbDD5 As New DD5UC
    Private pmbDD8 As New DD8UC
    Private pmbDF3 As New DF3UC
    Private pmbDF6 As New DF6UC
    Private pmbDF7 As New DF7UC
    Private pmbDF8 As New DF8UC
    Private pmbDF9 As New DF9UC
    Private pmbDFA As New DFAUC
    Private pmbDFB As New DFBUC
    Private pmbDFC As New DFCUC
    Private pmbH80 As New H80UC
    Private pmbHA3 As New HA3UC
    Private pmbHA4 As New HA4UC
    Private pmbHA5 As New HA5UC
    Private pmbHD1 As New HD1UC
    Private pmbHD5 As New HD5UC
    Private pmbHE0 As New HE0UC
    Private pmbHE1 As New HE1UC
    Private pmbHE2 As New HE2UC
    Private pmbHE3 As New HE3UC
    Private pmbHE4 As New HE4UC
    Private pmbHE5 As New HE5UC
    Private pmbHE6 As New HE6UC
    Private pmbHE7 As New HE7UC
    Private pmbHE8 As New HE8UC
    Private pmbHE9 As New HE9UC
    Private pmbHEA As New HEAUC
    Private pmbHEB As New HEBUC
    Private pmbHEC As New HECUC
    Private pmbHED As New HEDUC
    Private pmbHEE As New HEEUC
    Private pmbHEF As New HEFUC
    Private pmbHF0 As New HF0UC

    ''' <summary>
    ''' Field initializers have already run by this point; InitializeComponent then creates the
    ''' designer controls, so the WithEvents fields stay Nothing until it returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' Managed components are released only on the disposing path, not from a finalizer.
            ' The Nothing check covers the case where no container was ever assigned, since
            ' InitializeComponent here never creates one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboPMBcommand = New System.Windows.Forms.ComboBox()
        Me.txtPMBcode = New System.Windows.Forms.TextBox()
        Me.Label624 = New System.Windows.Forms.Label()
        Me.Label569 = New System.Windows.Forms.Label()
        Me.btnSortCommand = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cboPMBcommand
        '
        Me.cboPMBcommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPMBcommand.FormattingEnabled = True
        Me.cboPMBcommand.Location = New System.Drawing.Point(80, 23)
        Me.cboPMBcommand.Name = "cboPMBcommand"
        Me.cboPMBcommand.Size = New System.Drawing.Size(196, 21)
        Me.cboPMBcommand.TabIndex = 543
        '
        'txtPMBcode
        '
        Me.txtPMBcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPMBcode.Location = New System.Drawing.Point(10, 24)
        Me.txtPMBcode.Name = "txtPMBcode"
        Me.txtPMBcode.ReadOnly = True
        Me.txtPMBcode.Size = New System.Drawing.Size(30, 20)
        Me.txtPMBcode.TabIndex = 544
        Me.txtPMBcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label624
        '
        Me.Label624.AutoSize = True
        Me.Label624.Location = New System.Drawing.Point(9, 9)
        Me.Label624.Name = "Label624"
        Me.Label624.Size = New System.Drawing.Size(32, 13)
        Me.Label624.TabIndex = 545
        Me.Label624.Text = "Code"
        '
        'Label569
        '
        Me.Label569.AutoSize = True
        Me.Label569.Location = New System.Drawing.Point(145, 8)
        Me.Label569.Name = "Label569"
        Me.Label569.Size = New System.Drawing.Size(54, 13)
        Me.Label569.TabIndex = 546
        Me.Label569.Text = "Command"
        '
        'btnSortCommand
        '
        Me.btnSortCommand.BackColor = System.Drawing.Color.Yellow
        Me.btnSortCommand.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSortCommand.Location = New System.Drawing.Point(42, 22)
        Me.btnSortCommand.Name = "btnSortCommand"
        Me.btnSortCommand.Size = New System.Drawing.Size(36, 23)
        Me.btnSortCommand.TabIndex = 847
        Me.btnSortCommand.Text = "A-Z"
        Me.btnSortCommand.UseVisualStyleBackColor = False
        '
        'PMBusCommandUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.btnSortCommand)
        Me.Controls.Add(Me.cboPMBcommand)
        Me.Controls.Add(Me.txtPMBcode)
        Me.Controls.Add(Me.Label624)
        Me.Controls.Add(Me.Label569)
        Me.Name = "PMBusCommandUC"
        Me.Size = New System.Drawing.Size(282, 520)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses subscribe to these controls' events, and each
    ''' field is assigned in InitializeComponent. The combo box uses the DropDownList style, so a
    ''' user can only pick items already in its list and cannot type a value.
    ''' </summary>
    Friend WithEvents cboPMBcommand As System.Windows.Forms.ComboBox
    Friend WithEvents txtPMBcode As System.Windows.Forms.TextBox
    Friend WithEvents Label624 As System.Windows.Forms.Label
    Friend WithEvents Label569 As System.Windows.Forms.Label
    Friend WithEvents btnSortCommand As System.Windows.Forms.Button

End Class
