Option Explicit On
Option Strict On

Imports System.Math
Imports System.Threading
Imports System.Timers

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SvidRegMapControls
    Inherits System.Windows.Forms.Form

    'Combo Boxes to Control PMBus Register Function
    Const CONST_COMBO_COMANCHE As Integer = 0
    ''' <summary>
    ''' These values are indexes into cboDeviceFamily.Items, which lists Comanche, Baxter, Acadia in
    ''' that order. Reordering those items breaks this mapping. Acadia, at index 2, has no constant
    ''' here.
    ''' </summary>
    Const CONST_COMBO_BAXTER As Integer = 1

    ''' <summary>
    ''' Dim at class level makes these Private fields, visible to every part of the partial class
    ''' SvidRegMapControls, so handlers in any part of the class share this one set of state per
    ''' form instance.
    ''' </summary>
    Dim deviceAddress As Integer
    Dim deviceFamily As String
    Dim protType As Integer
    Dim protMode As Integer
    Dim protSection As Integer
    ''' <summary>
    ''' Integer holds far more than one byte, so nothing in these declarations keeps the password
    ''' halves or their register numbers within 0 to 255; each starts at 0.
    ''' </summary>
    Dim userPwMSB As Integer
    Dim userPwLSB As Integer
    Dim trimPwMSB As Integer
    Dim trimPwLSB As Integer
    Dim cnfgPwLSB As Integer
    Dim cnfgPwMSB As Integer
    Dim userPwLSBRegister As Integer
    Dim userPwMSBRegister As Integer
    Dim trimPwLSBRegister As Integer
    Dim trimPwMSBRegister As Integer

    ''' <summary>
    ''' One Dim with a comma-separated list gives both names the stated type stRegisterList.
    ''' </summary>
    Dim writeProtMode, readProtMode As stRegisterList
    Dim writeProtSection, readProtSection As stRegisterList

    ''' <summary>
    ''' Booleans start False, so the explicit False on the last two of these lines changes nothing;
    ''' each flag here is False until code sets it.
    ''' </summary>
    Dim userUnlocked As Boolean
    Dim trimUnlocked As Boolean
    Dim cnfgUnlocked As Boolean
    Dim testBothProtections As Boolean = False
    Dim testPwLSB As Boolean = False

    'New variables for testing protected registers
    Dim protectionTestPass As Boolean

    Dim lockoutTestPass As Boolean
    Dim cnfgRegisters As New List(Of Integer)
    Dim userPwProtectedRegisters As New List(Of Integer)
    ''' <summary>
    ''' Each New builds a separate list, so clearing or filling initialRegMap leaves
    ''' MasterInitialRegMap untouched, and the reverse.
    ''' </summary>
    Dim MasterInitialRegMap As New List(Of Integer)
    Dim initialRegMap As New List(Of Integer)
    Dim untestedNonTrimRegisters As New List(Of Integer)
    Dim untestedTrimRegisters As New List(Of Integer)
    ''' <summary>
    ''' Lists declared without New stay Nothing until assigned, so using them earlier throws. The
    ''' lists above, declared with New, start empty.
    ''' </summary>
    Dim ProtectionRegistersTrimPw As List(Of Integer)
    Dim ProtectionRegistersTrimLock As List(Of Integer)
    Dim ProtectionRegistersDebug As List(Of Integer)
    Dim ProtectionRegistersConfiguration As List(Of Integer)
    Dim ProtectionRegistersTelemetry As List(Of Integer)
    Dim AlwaysProtectedRegisters As List(Of Integer)
    Dim unpopulatedRegisters As List(Of Integer)
    Dim readWriteTrimPwProtectedRegisters As List(Of Integer)
    Dim doNotTestRegisters As List(Of Integer)
    ''' <summary>
    ''' EndRegister and the Integer fields below start at 0 until assigned.
    ''' </summary>
    Dim EndRegister As Integer
    ''' <summary>
    ''' Unlike the lists just above, these two are created with New and so start empty instead of
    ''' Nothing.
    ''' </summary>
    Dim WriteProtectTestRegisters As New List(Of Integer)
    Dim DoNotWriteTrimRegisters As New List(Of Integer)
    Dim storedTrimPwLSBReg As Integer
    Dim storedTrimPwMSBReg As Integer
    Dim storedPwLSBReg As Integer
    Dim storedPwMSBReg As Integer
    Dim ProtectionPinLow As Boolean
    Dim ProtectionSettingReg As Integer
    Dim trimLockRegister As stRegisterList
    Dim debugLockRegister As stRegisterList
    Dim manualTestRegister As Integer
    Dim deviceAddressRegister As Integer

    Dim cnfgPwLSBRegister As Integer
    Dim cnfgPwMSBRegister As Integer
    Dim storedCnfgPwLSBRegister As Integer
    Dim storedCnfgPwMSBRegister As Integer
    Dim lockoutRegisters As List(Of Integer)
    Dim writeProtectOverlapRegisters As List(Of Integer)
    Dim protRegs1 As New List(Of Integer)
    ''' <summary>
    ''' VB sizes arrays by upper bound, so this holds 256 bytes, indexes 0 to 255.
    ''' </summary>
    Dim RegData(255) As Byte

    ''' <summary>
    ''' Controls exist only after InitializeComponent, so any setup that touches them must come
    ''' after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if components.Dispose throws, so the form's own
        ' cleanup is not skipped.
        Try
            ' disposing is False when called from the finalizer, so managed components are left
            ' alone then.
            If disposing AndAlso components IsNot Nothing Then
                ' InitializeComponent never assigns components, so it stays Nothing and this call
                ' runs only if something else fills it.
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
        Me.btnWriteAllRegister = New System.Windows.Forms.Button()
        Me.btnReadAllRegister = New System.Windows.Forms.Button()
        Me.txtByteData = New System.Windows.Forms.TextBox()
        Me.txtByteAddress = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblSvidAddress = New System.Windows.Forms.Label()
        Me.btnSvidWrite = New System.Windows.Forms.Button()
        Me.nudSvidAddress = New System.Windows.Forms.NumericUpDown()
        Me.btnSvidRead = New System.Windows.Forms.Button()
        Me.cboDeviceFamily = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboProtectionType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboReadProtectionMode = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboReadProtectionSection = New System.Windows.Forms.ComboBox()
        Me.btnRunTest = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDeviceAddress = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboWriteProtectionMode = New System.Windows.Forms.ComboBox()
        Me.cboWriteProtectionSection = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboChipType = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnWriteAllRegister
        '
        Me.btnWriteAllRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnWriteAllRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteAllRegister.Location = New System.Drawing.Point(589, 101)
        Me.btnWriteAllRegister.Name = "btnWriteAllRegister"
        Me.btnWriteAllRegister.Size = New System.Drawing.Size(58, 25)
        Me.btnWriteAllRegister.TabIndex = 927
        Me.btnWriteAllRegister.Text = "Write All"
        Me.btnWriteAllRegister.UseVisualStyleBackColor = False
        '
        'btnReadAllRegister
        '
        Me.btnReadAllRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnReadAllRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadAllRegister.Location = New System.Drawing.Point(504, 99)
        Me.btnReadAllRegister.Name = "btnReadAllRegister"
        Me.btnReadAllRegister.Size = New System.Drawing.Size(58, 25)
        Me.btnReadAllRegister.TabIndex = 926
        Me.btnReadAllRegister.Text = "Read All"
        Me.btnReadAllRegister.UseVisualStyleBackColor = False
        '
        'txtByteData
        '
        Me.txtByteData.BackColor = System.Drawing.Color.LightCyan
        Me.txtByteData.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByteData.Location = New System.Drawing.Point(623, 28)
        Me.txtByteData.MaxLength = 2
        Me.txtByteData.Name = "txtByteData"
        Me.txtByteData.Size = New System.Drawing.Size(24, 22)
        Me.txtByteData.TabIndex = 925
        Me.txtByteData.Text = "00"
        Me.txtByteData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtByteAddress
        '
        Me.txtByteAddress.BackColor = System.Drawing.Color.LightCyan
        Me.txtByteAddress.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByteAddress.Location = New System.Drawing.Point(557, 28)
        Me.txtByteAddress.MaxLength = 4
        Me.txtByteAddress.Name = "txtByteAddress"
        Me.txtByteAddress.Size = New System.Drawing.Size(42, 22)
        Me.txtByteAddress.TabIndex = 924
        Me.txtByteAddress.Text = "0000"
        Me.txtByteAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(562, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.TabIndex = 923
        Me.Label9.Text = "Addr"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(610, 9)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 16)
        Me.Label34.TabIndex = 922
        Me.Label34.Text = "Data"
        '
        'lblSvidAddress
        '
        Me.lblSvidAddress.AutoSize = True
        Me.lblSvidAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSvidAddress.ForeColor = System.Drawing.Color.Black
        Me.lblSvidAddress.Location = New System.Drawing.Point(504, 10)
        Me.lblSvidAddress.Name = "lblSvidAddress"
        Me.lblSvidAddress.Size = New System.Drawing.Size(39, 16)
        Me.lblSvidAddress.TabIndex = 921
        Me.lblSvidAddress.Text = "Loop"
        '
        'btnSvidWrite
        '
        Me.btnSvidWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnSvidWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSvidWrite.Location = New System.Drawing.Point(589, 58)
        Me.btnSvidWrite.Name = "btnSvidWrite"
        Me.btnSvidWrite.Size = New System.Drawing.Size(58, 27)
        Me.btnSvidWrite.TabIndex = 918
        Me.btnSvidWrite.Text = "SVID Wr"
        Me.btnSvidWrite.UseVisualStyleBackColor = False
        '
        'nudSvidAddress
        '
        Me.nudSvidAddress.Location = New System.Drawing.Point(504, 28)
        Me.nudSvidAddress.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nudSvidAddress.Name = "nudSvidAddress"
        Me.nudSvidAddress.Size = New System.Drawing.Size(38, 20)
        Me.nudSvidAddress.TabIndex = 920
        Me.nudSvidAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSvidRead
        '
        Me.btnSvidRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnSvidRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSvidRead.Location = New System.Drawing.Point(504, 58)
        Me.btnSvidRead.Name = "btnSvidRead"
        Me.btnSvidRead.Size = New System.Drawing.Size(58, 27)
        Me.btnSvidRead.TabIndex = 919
        Me.btnSvidRead.Text = "SVID Rd"
        Me.btnSvidRead.UseVisualStyleBackColor = False
        '
        'cboDeviceFamily
        '
        Me.cboDeviceFamily.FormattingEnabled = True
        Me.cboDeviceFamily.Items.AddRange(New Object() {"Comanche", "Baxter", "Acadia"})
        Me.cboDeviceFamily.Location = New System.Drawing.Point(108, 39)
        Me.cboDeviceFamily.Name = "cboDeviceFamily"
        Me.cboDeviceFamily.Size = New System.Drawing.Size(150, 21)
        Me.cboDeviceFamily.TabIndex = 928
        Me.cboDeviceFamily.Text = "Acadia"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 929
        Me.Label1.Text = "Device Family:"
        '
        'cboProtectionType
        '
        Me.cboProtectionType.FormattingEnabled = True
        Me.cboProtectionType.Items.AddRange(New Object() {"Read-Write Protection", "Write Protection", "Read Protection"})
        Me.cboProtectionType.Location = New System.Drawing.Point(108, 97)
        Me.cboProtectionType.Name = "cboProtectionType"
        Me.cboProtectionType.Size = New System.Drawing.Size(150, 21)
        Me.cboProtectionType.TabIndex = 930
        Me.cboProtectionType.Text = "Read-Write Protection"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 931
        Me.Label2.Text = "Protection Type:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 169)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 933
        Me.Label3.Text = "Protection Mode:"
        '
        'cboReadProtectionMode
        '
        Me.cboReadProtectionMode.FormattingEnabled = True
        Me.cboReadProtectionMode.Items.AddRange(New Object() {"Password", "Pin", "Pin and Password", "Lock Forever/Always Protect"})
        Me.cboReadProtectionMode.Location = New System.Drawing.Point(108, 166)
        Me.cboReadProtectionMode.Name = "cboReadProtectionMode"
        Me.cboReadProtectionMode.Size = New System.Drawing.Size(149, 21)
        Me.cboReadProtectionMode.TabIndex = 932
        Me.cboReadProtectionMode.Text = "Password"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 935
        Me.Label4.Text = "Protection Section:"
        '
        'cboReadProtectionSection
        '
        Me.cboReadProtectionSection.FormattingEnabled = True
        Me.cboReadProtectionSection.Items.AddRange(New Object() {"No Protection", "Configuration", "All but Telemetry", "Protect All"})
        Me.cboReadProtectionSection.Location = New System.Drawing.Point(108, 193)
        Me.cboReadProtectionSection.Name = "cboReadProtectionSection"
        Me.cboReadProtectionSection.Size = New System.Drawing.Size(149, 21)
        Me.cboReadProtectionSection.TabIndex = 934
        Me.cboReadProtectionSection.Text = "No Protection"
        '
        'btnRunTest
        '
        Me.btnRunTest.Location = New System.Drawing.Point(198, 220)
        Me.btnRunTest.Name = "btnRunTest"
        Me.btnRunTest.Size = New System.Drawing.Size(120, 36)
        Me.btnRunTest.TabIndex = 936
        Me.btnRunTest.Text = "Run Test"
        Me.btnRunTest.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 938
        Me.Label5.Text = "Device Address:"
        '
        'txtDeviceAddress
        '
        Me.txtDeviceAddress.BackColor = System.Drawing.Color.LightCyan
        Me.txtDeviceAddress.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeviceAddress.Location = New System.Drawing.Point(156, 69)
        Me.txtDeviceAddress.MaxLength = 4
        Me.txtDeviceAddress.Name = "txtDeviceAddress"
        Me.txtDeviceAddress.Size = New System.Drawing.Size(30, 22)
        Me.txtDeviceAddress.TabIndex = 939
        Me.txtDeviceAddress.Text = "10"
        Me.txtDeviceAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(138, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 940
        Me.Label6.Text = "0x"
        '
        'cboWriteProtectionMode
        '
        Me.cboWriteProtectionMode.FormattingEnabled = True
        Me.cboWriteProtectionMode.Items.AddRange(New Object() {"Password", "Pin", "Pin and Password", "Lock Forever/Always Protect"})
        Me.cboWriteProtectionMode.Location = New System.Drawing.Point(275, 166)
        Me.cboWriteProtectionMode.Name = "cboWriteProtectionMode"
        Me.cboWriteProtectionMode.Size = New System.Drawing.Size(134, 21)
        Me.cboWriteProtectionMode.TabIndex = 956
        Me.cboWriteProtectionMode.Text = "Password"
        '
        'cboWriteProtectionSection
        '
        Me.cboWriteProtectionSection.FormattingEnabled = True
        Me.cboWriteProtectionSection.Items.AddRange(New Object() {"No Protection", "Configuration", "Reserved", "Protect All"})
        Me.cboWriteProtectionSection.Location = New System.Drawing.Point(275, 193)
        Me.cboWriteProtectionSection.Name = "cboWriteProtectionSection"
        Me.cboWriteProtectionSection.Size = New System.Drawing.Size(134, 21)
        Me.cboWriteProtectionSection.TabIndex = 957
        Me.cboWriteProtectionSection.Text = "No Protection"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(105, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 958
        Me.Label7.Text = "Read:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(272, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 959
        Me.Label8.Text = "Write:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(215, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 13)
        Me.Label10.TabIndex = 960
        Me.Label10.Text = "Protection Testing"
        '
        'cboChipType
        '
        Me.cboChipType.FormattingEnabled = True
        Me.cboChipType.Items.AddRange(New Object() {"FPGA", "Silicon"})
        Me.cboChipType.Location = New System.Drawing.Point(287, 97)
        Me.cboChipType.Name = "cboChipType"
        Me.cboChipType.Size = New System.Drawing.Size(65, 21)
        Me.cboChipType.TabIndex = 962
        Me.cboChipType.Text = "Silicon"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(272, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 963
        Me.Label11.Text = "Chip Type:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 121)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(429, 13)
        Me.Label12.TabIndex = 964
        Me.Label12.Text = "Note: if chip type is FPGA, the board must be reset and config file reloaded afte" & _
    "r each test"
        '
        'SvidRegMapControls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(663, 268)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboChipType)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboWriteProtectionSection)
        Me.Controls.Add(Me.cboWriteProtectionMode)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDeviceAddress)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnRunTest)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboReadProtectionSection)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboReadProtectionMode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboProtectionType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboDeviceFamily)
        Me.Controls.Add(Me.btnWriteAllRegister)
        Me.Controls.Add(Me.btnReadAllRegister)
        Me.Controls.Add(Me.txtByteData)
        Me.Controls.Add(Me.txtByteAddress)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.lblSvidAddress)
        Me.Controls.Add(Me.btnSvidWrite)
        Me.Controls.Add(Me.nudSvidAddress)
        Me.Controls.Add(Me.btnSvidRead)
        Me.Name = "SvidRegMapControls"
        Me.Text = "SvidRegMapControls"
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Assigning a WithEvents field, as InitializeComponent does, attaches every handler that names
    ''' it in a Handles clause; setting it to another control moves those handlers to the new one.
    ''' </summary>
    Friend WithEvents btnWriteAllRegister As System.Windows.Forms.Button
    Friend WithEvents btnReadAllRegister As System.Windows.Forms.Button
    ''' <summary>
    ''' MaxLength caps typed text at two characters here and four in the address box below, with
    ''' "00" and "0000" as the starting text.
    ''' </summary>
    Friend WithEvents txtByteData As System.Windows.Forms.TextBox
    Friend WithEvents txtByteAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text "Loop" makes this label the caption for nudSvidAddress beside it.
    ''' </summary>
    Friend WithEvents lblSvidAddress As System.Windows.Forms.Label
    Friend WithEvents btnSvidWrite As System.Windows.Forms.Button
    ''' <summary>
    ''' The range is 0 to 13, since Minimum keeps its default of 0.
    ''' </summary>
    Friend WithEvents nudSvidAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSvidRead As System.Windows.Forms.Button
    ''' <summary>
    ''' DropDownStyle keeps its default, DropDown, on every combo in this form, so the user can type
    ''' text that matches no item; this one starts with Text "Acadia".
    ''' </summary>
    Friend WithEvents cboDeviceFamily As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboProtectionType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' The read and write mode combos list the same four items in the same order, so one
    ''' SelectedIndex means the same mode in both.
    ''' </summary>
    Friend WithEvents cboReadProtectionMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboReadProtectionSection As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' UseVisualStyleBackColor is True only on this button; the other buttons set it False with
    ''' BackColor Control.
    ''' </summary>
    Friend WithEvents btnRunTest As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Label6 text "0x" sits in front of this box, so the default "10" reads as 0x10, decimal
    ''' 16.
    ''' </summary>
    Friend WithEvents txtDeviceAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboWriteProtectionMode As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Index 2 here is "Reserved", but in cboReadProtectionSection it is "All but Telemetry". The
    ''' same SelectedIndex therefore names different sections in the two combos.
    ''' </summary>
    Friend WithEvents cboWriteProtectionSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Items are FPGA then Silicon, with Silicon as the starting text; Label12 tells the user that
    ''' with FPGA the board must be reset and the config file reloaded after each test.
    ''' </summary>
    Friend WithEvents cboChipType As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' The &amp; joins the two literal pieces into one caption, so the split in the middle of
    ''' "after" does not show in the label.
    ''' </summary>
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
