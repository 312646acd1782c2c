<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BaxterChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only one of these mode buttons can be checked at a time because they share the form. The
    ''' VR12 button starts checked, so a mode is selected on first use.
    ''' </summary>
    Friend WithEvents radPVIDGPU As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This button and the next are created with Visible set to False, and btnCheck_Click tests
    ''' neither of them.
    ''' </summary>
    Friend WithEvents radAmdSvi1 As System.Windows.Forms.RadioButton
    Friend WithEvents radAmdSvi2 As System.Windows.Forms.RadioButton
    Friend WithEvents radMpolVDDVTT As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelVR125 As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelVR12 As System.Windows.Forms.RadioButton
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnFixX As System.Windows.Forms.Button
    Friend WithEvents btnFixAll As System.Windows.Forms.Button
    ''' <summary>
    ''' Each row btnCheck_Click builds fills the seven columns in order: No., Register, Address,
    ''' Val, New, Explained and X.
    ''' </summary>
    Friend WithEvents lvwChecker As System.Windows.Forms.ListView
    Friend WithEvents No As System.Windows.Forms.ColumnHeader
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address As System.Windows.Forms.ColumnHeader
    Friend WithEvents CurrentValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents Explained As System.Windows.Forms.ColumnHeader
    Friend WithEvents MarkX As System.Windows.Forms.ColumnHeader
    Friend WithEvents radMPOLVDDVPP As System.Windows.Forms.RadioButton
    Friend WithEvents radPMBusTelecom As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' The VR12, VR12.5, MPOL VDD VTT and PVID GPU branches of btnCheck_Click set this tag. The
    ''' MPOL VDD VPP and PMBus branches leave it as it was, so it keeps the tag of an earlier run.
    ''' </summary>
    Dim Mode As String

    ''' <summary>
    ''' An upper bound of 6 gives seven entries, the same count as the list's columns.
    ''' </summary>
    Private columnWidthCoefficient(6) As Single
    Dim formLoaded As Boolean = False

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent creates every control, so nothing may touch a control before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block lets the base form dispose even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, where disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.radPVIDGPU = New System.Windows.Forms.RadioButton()
        Me.radAmdSvi1 = New System.Windows.Forms.RadioButton()
        Me.radAmdSvi2 = New System.Windows.Forms.RadioButton()
        Me.radMpolVDDVTT = New System.Windows.Forms.RadioButton()
        Me.radIntelVR125 = New System.Windows.Forms.RadioButton()
        Me.radIntelVR12 = New System.Windows.Forms.RadioButton()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnFixX = New System.Windows.Forms.Button()
        Me.btnFixAll = New System.Windows.Forms.Button()
        Me.lvwChecker = New System.Windows.Forms.ListView()
        Me.No = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Register = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Address = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CurrentValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NewValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Explained = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MarkX = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.radMPOLVDDVPP = New System.Windows.Forms.RadioButton()
        Me.radPMBusTelecom = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'radPVIDGPU
        '
        Me.radPVIDGPU.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radPVIDGPU.AutoSize = True
        Me.radPVIDGPU.Location = New System.Drawing.Point(738, 156)
        Me.radPVIDGPU.Name = "radPVIDGPU"
        Me.radPVIDGPU.Size = New System.Drawing.Size(76, 17)
        Me.radPVIDGPU.TabIndex = 915
        Me.radPVIDGPU.Text = "PVID GPU"
        Me.radPVIDGPU.UseVisualStyleBackColor = True
        '
        'radAmdSvi1
        '
        Me.radAmdSvi1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radAmdSvi1.AutoSize = True
        Me.radAmdSvi1.Location = New System.Drawing.Point(765, 27)
        Me.radAmdSvi1.Name = "radAmdSvi1"
        Me.radAmdSvi1.Size = New System.Drawing.Size(78, 17)
        Me.radAmdSvi1.TabIndex = 914
        Me.radAmdSvi1.Text = "AMD SVI 1"
        Me.radAmdSvi1.UseVisualStyleBackColor = True
        Me.radAmdSvi1.Visible = False
        '
        'radAmdSvi2
        '
        Me.radAmdSvi2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radAmdSvi2.AutoSize = True
        Me.radAmdSvi2.Location = New System.Drawing.Point(765, 4)
        Me.radAmdSvi2.Name = "radAmdSvi2"
        Me.radAmdSvi2.Size = New System.Drawing.Size(78, 17)
        Me.radAmdSvi2.TabIndex = 913
        Me.radAmdSvi2.Text = "AMD SVI 2"
        Me.radAmdSvi2.UseVisualStyleBackColor = True
        Me.radAmdSvi2.Visible = False
        '
        'radMpolVDDVTT
        '
        Me.radMpolVDDVTT.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radMpolVDDVTT.AutoSize = True
        Me.radMpolVDDVTT.Location = New System.Drawing.Point(738, 110)
        Me.radMpolVDDVTT.Name = "radMpolVDDVTT"
        Me.radMpolVDDVTT.Size = New System.Drawing.Size(105, 17)
        Me.radMpolVDDVTT.TabIndex = 912
        Me.radMpolVDDVTT.Text = "MPOL VDD VTT"
        Me.radMpolVDDVTT.UseVisualStyleBackColor = True
        '
        'radIntelVR125
        '
        Me.radIntelVR125.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIntelVR125.AutoSize = True
        Me.radIntelVR125.Location = New System.Drawing.Point(738, 87)
        Me.radIntelVR125.Name = "radIntelVR125"
        Me.radIntelVR125.Size = New System.Drawing.Size(61, 17)
        Me.radIntelVR125.TabIndex = 911
        Me.radIntelVR125.Text = "VR12.5"
        Me.radIntelVR125.UseVisualStyleBackColor = True
        '
        'radIntelVR12
        '
        Me.radIntelVR12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIntelVR12.AutoSize = True
        Me.radIntelVR12.Checked = True
        Me.radIntelVR12.Location = New System.Drawing.Point(738, 64)
        Me.radIntelVR12.Name = "radIntelVR12"
        Me.radIntelVR12.Size = New System.Drawing.Size(52, 17)
        Me.radIntelVR12.TabIndex = 910
        Me.radIntelVR12.TabStop = True
        Me.radIntelVR12.Text = "VR12"
        Me.radIntelVR12.UseVisualStyleBackColor = True
        '
        'btnCheck
        '
        Me.btnCheck.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCheck.Location = New System.Drawing.Point(765, 236)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(75, 23)
        Me.btnCheck.TabIndex = 909
        Me.btnCheck.Text = "Check"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 362)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(902, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 908
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.BackColor = System.Drawing.Color.White
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(900, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFixX
        '
        Me.btnFixX.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixX.Location = New System.Drawing.Point(765, 276)
        Me.btnFixX.Name = "btnFixX"
        Me.btnFixX.Size = New System.Drawing.Size(75, 23)
        Me.btnFixX.TabIndex = 907
        Me.btnFixX.Text = "Fix X"
        Me.btnFixX.UseVisualStyleBackColor = True
        '
        'btnFixAll
        '
        Me.btnFixAll.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnFixAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFixAll.Location = New System.Drawing.Point(765, 316)
        Me.btnFixAll.Name = "btnFixAll"
        Me.btnFixAll.Size = New System.Drawing.Size(75, 24)
        Me.btnFixAll.TabIndex = 906
        Me.btnFixAll.Text = "Fix All"
        Me.btnFixAll.UseVisualStyleBackColor = False
        '
        'lvwChecker
        '
        Me.lvwChecker.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwChecker.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.No, Me.Register, Me.Address, Me.CurrentValue, Me.NewValue, Me.Explained, Me.MarkX})
        Me.lvwChecker.FullRowSelect = True
        Me.lvwChecker.GridLines = True
        Me.lvwChecker.Location = New System.Drawing.Point(1, 2)
        Me.lvwChecker.Name = "lvwChecker"
        Me.lvwChecker.Size = New System.Drawing.Size(699, 358)
        Me.lvwChecker.TabIndex = 905
        Me.lvwChecker.UseCompatibleStateImageBehavior = False
        Me.lvwChecker.View = System.Windows.Forms.View.Details
        '
        'No
        '
        Me.No.Text = "No."
        Me.No.Width = 29
        '
        'Register
        '
        Me.Register.Text = "Register"
        Me.Register.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Register.Width = 190
        '
        'Address
        '
        Me.Address.Text = "Address"
        Me.Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Address.Width = 71
        '
        'CurrentValue
        '
        Me.CurrentValue.Text = "Val"
        Me.CurrentValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CurrentValue.Width = 32
        '
        'NewValue
        '
        Me.NewValue.Text = "New"
        Me.NewValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NewValue.Width = 35
        '
        'Explained
        '
        Me.Explained.Text = "Explained"
        Me.Explained.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Explained.Width = 293
        '
        'MarkX
        '
        Me.MarkX.Text = "X"
        Me.MarkX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MarkX.Width = 20
        '
        'radMPOLVDDVPP
        '
        Me.radMPOLVDDVPP.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radMPOLVDDVPP.AutoSize = True
        Me.radMPOLVDDVPP.Location = New System.Drawing.Point(738, 133)
        Me.radMPOLVDDVPP.Name = "radMPOLVDDVPP"
        Me.radMPOLVDDVPP.Size = New System.Drawing.Size(105, 17)
        Me.radMPOLVDDVPP.TabIndex = 916
        Me.radMPOLVDDVPP.Text = "MPOL VDD VPP"
        Me.radMPOLVDDVPP.UseVisualStyleBackColor = True
        '
        'radPMBusTelecom
        '
        Me.radPMBusTelecom.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radPMBusTelecom.AutoSize = True
        Me.radPMBusTelecom.Location = New System.Drawing.Point(738, 179)
        Me.radPMBusTelecom.Name = "radPMBusTelecom"
        Me.radPMBusTelecom.Size = New System.Drawing.Size(152, 17)
        Me.radPMBusTelecom.TabIndex = 917
        Me.radPMBusTelecom.Text = "PMBus Telecom with Sync"
        Me.radPMBusTelecom.UseVisualStyleBackColor = True
        '
        'BaxterChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 384)
        Me.Controls.Add(Me.radPMBusTelecom)
        Me.Controls.Add(Me.radMPOLVDDVPP)
        Me.Controls.Add(Me.radPVIDGPU)
        Me.Controls.Add(Me.radAmdSvi1)
        Me.Controls.Add(Me.radAmdSvi2)
        Me.Controls.Add(Me.radMpolVDDVTT)
        Me.Controls.Add(Me.radIntelVR125)
        Me.Controls.Add(Me.radIntelVR12)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnFixX)
        Me.Controls.Add(Me.btnFixAll)
        Me.Controls.Add(Me.lvwChecker)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BaxterChecker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Baxter Configuration Checker"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' The selected check fills GlobalVariables.CheckerList, and TotalCheckerList says how many of
    ''' its entries count. This handler then rebuilds the list view from those entries.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        ' Reset the count so the rows listed below hold only what this run's checks produce.
        GlobalVariables.TotalCheckerList = 0
        ' The tests run in a fixed order, and the first checked button decides which check runs.
        If radIntelVR12.Checked Then
            CheckVR12()
            Mode = "VR12"
        ElseIf radIntelVR125.Checked Then
            CheckVR125()
            Mode = "VR125"
        ElseIf radMpolVDDVTT.Checked Then
            CheckMPOLVDDVTT()
            Mode = "MPOL"
        ElseIf radMPOLVDDVPP.Checked Then 'MPOLVDD VPP
            CheckMPOLVDDVPP()
        ElseIf radPVIDGPU.Checked Then
            CheckPVIDGPU()
            Mode = "AMDGPU"
        ElseIf radPMBusTelecom.Checked = True Then
            CheckPMBusTelecomwithSync()
        End If

        ' These checks run whichever mode is selected, and also when no mode button is checked.
        CheckMisc()
        CheckIGainIScale()

        Dim iCounter As Integer
        Dim ListItem As ListViewItem
        Dim StrAddress, StrOffset, StrLSB As String
        ' Row colours are picked by iCounter Mod 2, so this array needs exactly two entries.
        Dim Color() As System.Drawing.Color = {System.Drawing.Color.White, System.Drawing.Color.LightGray}

        ' Clear the old rows first, or the results of an earlier check would stay in the list.
        lvwChecker.Items.Clear()
        ' When TotalCheckerList is 0, the loop does not run and the cleared list stays empty.
        For iCounter = 0 To GlobalVariables.TotalCheckerList - 1
            ListItem = Me.lvwChecker.Items.Add((iCounter + 1).ToString)
            ListItem.SubItems.Add(GlobalVariables.CheckerList(iCounter).Register.Name)
            ' Hex gives digits with no prefix, so "x" is added when the address text is built.
            StrAddress = Hex(GlobalVariables.CheckerList(iCounter).Register.Address)
            ' Offset is measured from the high end of the byte, so the field's top bit is 7 -
            ' Offset.
            StrOffset = (7 - GlobalVariables.CheckerList(iCounter).Register.Offset).ToString
            ' Bits are counted down from bit 7, so the field's low bit is 8 - Offset - Length. For
            ' example, Offset 2 and Length 3 give "[5:3]".
            StrLSB = (8 - GlobalVariables.CheckerList(iCounter).Register.Offset - GlobalVariables.CheckerList(iCounter).Register.Length).ToString
            ' With Address 43, Offset 0 and Length 8, Hex gives "2B", the top bit is 7 and the low
            ' bit is 8 - 0 - 8 = 0. The cell then reads "x2B[7:0]".
            ListItem.SubItems.Add("x" + StrAddress + "[" + StrOffset + ":" + StrLSB + "]")
            ' The sub-items must be added in column order, or the values land under the wrong
            ' headers.
            ListItem.SubItems.Add(GlobalVariables.CheckerList(iCounter).Value.ToString)
            ListItem.SubItems.Add(GlobalVariables.CheckerList(iCounter).NewValue.ToString)
            ListItem.SubItems.Add(GlobalVariables.CheckerList(iCounter).Explained)
            ' The Warning text goes in the narrow X column.
            ListItem.SubItems.Add(GlobalVariables.CheckerList(iCounter).Warning)
            ' Rows alternate by position: the first row is white, the second light gray, and so
            ' on.
            ListItem.SubItems(0).BackColor = Color(iCounter Mod 2)
        Next iCounter
    End Sub
End Class
