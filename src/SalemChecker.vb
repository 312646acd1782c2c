Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SalemChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows a form where the user picks one platform with a radio button and presses Check. The
    ''' matching check routine runs, then the misc and IGain/IScale checks, all filling
    ''' GlobalVariables.CheckerList and its count. The list view is then rebuilt with one row per
    ''' entry: register name, address with bit range, current and new values, explanation and
    ''' warning. Mode records a label for the platform last checked.
    ''' </summary>
    Private Mode As String
    ''' <summary>
    ''' Upper bound 6 gives seven slots, one for each list column.
    ''' </summary>
    Private columnWidthCoefficient(6) As Single
    Private formLoaded As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, since every control field stays Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit Dispose call (disposing is True), not
            ' when a finalizer calls in.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This is in Finally so the base form is disposed even if components.Dispose throws.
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
        Me.btnCheck = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnFixX = New System.Windows.Forms.Button
        Me.btnFixAll = New System.Windows.Forms.Button
        Me.lvwChecker = New System.Windows.Forms.ListView
        Me.No = New System.Windows.Forms.ColumnHeader
        Me.Register = New System.Windows.Forms.ColumnHeader
        Me.Address = New System.Windows.Forms.ColumnHeader
        Me.CurrentValue = New System.Windows.Forms.ColumnHeader
        Me.NewValue = New System.Windows.Forms.ColumnHeader
        Me.Explained = New System.Windows.Forms.ColumnHeader
        Me.MarkX = New System.Windows.Forms.ColumnHeader
        Me.radIMVP8S = New System.Windows.Forms.RadioButton
        Me.radVR13 = New System.Windows.Forms.RadioButton
        Me.radMPOLVDDVTT = New System.Windows.Forms.RadioButton
        Me.radVR125 = New System.Windows.Forms.RadioButton
        Me.radAMD = New System.Windows.Forms.RadioButton
        Me.radIMVP8DT = New System.Windows.Forms.RadioButton
        Me.radMPOLVDDVPP = New System.Windows.Forms.RadioButton
        Me.radTelecom = New System.Windows.Forms.RadioButton
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        'radIMVP8S
        '
        Me.radIMVP8S.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIMVP8S.AutoSize = True
        Me.radIMVP8S.Location = New System.Drawing.Point(765, 112)
        Me.radIMVP8S.Name = "radIMVP8S"
        Me.radIMVP8S.Size = New System.Drawing.Size(91, 17)
        Me.radIMVP8S.TabIndex = 914
        Me.radIMVP8S.Text = "IMVP8 Server"
        Me.radIMVP8S.UseVisualStyleBackColor = True
        '
        'radVR13
        '
        Me.radVR13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radVR13.AutoSize = True
        Me.radVR13.Location = New System.Drawing.Point(765, 87)
        Me.radVR13.Name = "radVR13"
        Me.radVR13.Size = New System.Drawing.Size(52, 17)
        Me.radVR13.TabIndex = 913
        Me.radVR13.Text = "VR13"
        Me.radVR13.UseVisualStyleBackColor = True
        '
        'radMPOLVDDVTT
        '
        Me.radMPOLVDDVTT.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radMPOLVDDVTT.AutoSize = True
        Me.radMPOLVDDVTT.Location = New System.Drawing.Point(765, 156)
        Me.radMPOLVDDVTT.Name = "radMPOLVDDVTT"
        Me.radMPOLVDDVTT.Size = New System.Drawing.Size(105, 17)
        Me.radMPOLVDDVTT.TabIndex = 912
        Me.radMPOLVDDVTT.Text = "MPOL VDD VTT"
        Me.radMPOLVDDVTT.UseVisualStyleBackColor = True
        '
        'radVR125
        '
        Me.radVR125.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radVR125.AutoSize = True
        Me.radVR125.Location = New System.Drawing.Point(765, 64)
        Me.radVR125.Name = "radVR125"
        Me.radVR125.Size = New System.Drawing.Size(61, 17)
        Me.radVR125.TabIndex = 911
        Me.radVR125.Text = "VR12.5"
        Me.radVR125.UseVisualStyleBackColor = True
        '
        'radAMD
        '
        Me.radAMD.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radAMD.AutoSize = True
        Me.radAMD.Checked = True
        Me.radAMD.Location = New System.Drawing.Point(765, 40)
        Me.radAMD.Name = "radAMD"
        Me.radAMD.Size = New System.Drawing.Size(49, 17)
        Me.radAMD.TabIndex = 910
        Me.radAMD.TabStop = True
        Me.radAMD.Text = "AMD"
        Me.radAMD.UseVisualStyleBackColor = True
        '
        'radIMVP8DT
        '
        Me.radIMVP8DT.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIMVP8DT.AutoSize = True
        Me.radIMVP8DT.Location = New System.Drawing.Point(765, 135)
        Me.radIMVP8DT.Name = "radIMVP8DT"
        Me.radIMVP8DT.Size = New System.Drawing.Size(100, 17)
        Me.radIMVP8DT.TabIndex = 915
        Me.radIMVP8DT.Text = "IMVP8 Desktop"
        Me.radIMVP8DT.UseVisualStyleBackColor = True
        '
        'radMPOLVDDVPP
        '
        Me.radMPOLVDDVPP.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radMPOLVDDVPP.AutoSize = True
        Me.radMPOLVDDVPP.Location = New System.Drawing.Point(765, 179)
        Me.radMPOLVDDVPP.Name = "radMPOLVDDVPP"
        Me.radMPOLVDDVPP.Size = New System.Drawing.Size(105, 17)
        Me.radMPOLVDDVPP.TabIndex = 916
        Me.radMPOLVDDVPP.Text = "MPOL VDD VPP"
        Me.radMPOLVDDVPP.UseVisualStyleBackColor = True
        '
        'radTelecom
        '
        Me.radTelecom.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radTelecom.AutoSize = True
        Me.radTelecom.Location = New System.Drawing.Point(765, 202)
        Me.radTelecom.Name = "radTelecom"
        Me.radTelecom.Size = New System.Drawing.Size(66, 17)
        Me.radTelecom.TabIndex = 917
        Me.radTelecom.Text = "Telecom"
        Me.radTelecom.UseVisualStyleBackColor = True
        '
        'SalemChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 384)
        Me.Controls.Add(Me.radTelecom)
        Me.Controls.Add(Me.radMPOLVDDVPP)
        Me.Controls.Add(Me.radIMVP8DT)
        Me.Controls.Add(Me.radIMVP8S)
        Me.Controls.Add(Me.radVR13)
        Me.Controls.Add(Me.radMPOLVDDVTT)
        Me.Controls.Add(Me.radVR125)
        Me.Controls.Add(Me.radAMD)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnFixX)
        Me.Controls.Add(Me.btnFixAll)
        Me.Controls.Add(Me.lvwChecker)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SalemChecker"
        Me.Text = "Salem Configuration Checker"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Declaring these WithEvents is what lets Handles clauses such as btnCheck.Click attach to
    ''' them.
    ''' </summary>
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnFixX As System.Windows.Forms.Button
    Friend WithEvents btnFixAll As System.Windows.Forms.Button
    Friend WithEvents lvwChecker As System.Windows.Forms.ListView
    Friend WithEvents No As System.Windows.Forms.ColumnHeader
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address As System.Windows.Forms.ColumnHeader
    Friend WithEvents CurrentValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents Explained As System.Windows.Forms.ColumnHeader
    Friend WithEvents MarkX As System.Windows.Forms.ColumnHeader
    Friend WithEvents radIMVP8S As System.Windows.Forms.RadioButton
    Friend WithEvents radVR13 As System.Windows.Forms.RadioButton
    Friend WithEvents radMPOLVDDVTT As System.Windows.Forms.RadioButton
    Friend WithEvents radVR125 As System.Windows.Forms.RadioButton
    Friend WithEvents radAMD As System.Windows.Forms.RadioButton
    Friend WithEvents radIMVP8DT As System.Windows.Forms.RadioButton
    Friend WithEvents radMPOLVDDVPP As System.Windows.Forms.RadioButton
    Friend WithEvents radTelecom As System.Windows.Forms.RadioButton

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        ' The count is reset before any check runs, and the loop below shows only entries with an
        ' index below it.
        GlobalVariables.TotalCheckerList = 0
        ' Only the first checked button in this chain runs. The radio buttons share one container,
        ' so exactly one is checked, and radAMD starts checked.
        If radAMD.Checked Then
            CheckAMD()
            Mode = "AMD"

        ElseIf radVR125.Checked Then
            CheckVR125()
            Mode = "VR125"

        ElseIf radVR13.Checked Then
            CheckVR13()
            Mode = "VR13"
        ElseIf radIMVP8S.Checked Then
            CheckIMVP8Server()
            Mode = "IMVP8"
        ElseIf radIMVP8DT.Checked Then
            CheckIMVP8DT()
            Mode = "IMVP8"
        ElseIf radMPOLVDDVTT.Checked Then
            CheckMPOLVDDVTT()
            Mode = "MPOL"
        ElseIf radMPOLVDDVPP.Checked Then
            ' Mode is not set for MPOL VDD VPP or Telecom, so it keeps whatever the previous click
            ' left. Both IMVP8 options share the label "IMVP8".
            CheckMPOLVDDVPP()
        ElseIf radTelecom.Checked Then
            CheckTelecom()
        End If
        ' These two checks run after the platform check, whatever platform is selected.
        CheckMisc()
        CheckIGainIScale()
        Dim i As Integer

        Dim lvi As ListViewItem
        Dim addr As String
        Dim start_reg As String
        Dim end_reg As String
        Dim coloring(1) As System.Drawing.Color
        coloring(0) = Color.White
        coloring(1) = Color.LightGray
        ' Clearing first keeps rows from piling up when Check is pressed again.
        lvwChecker.Items.Clear()
        ' A count of zero skips the loop and leaves the list empty.
        For i = 0 To GlobalVariables.TotalCheckerList - 1
            ' If an entry throws, the rest of its sub-items are skipped, the row already added
            ' is removed from the list, and the error is shown in the status bar.
            lvi = Nothing
            Try
                lvi = lvwChecker.Items.Add((i + 1).ToString)

                lvi.SubItems.Add(GlobalVariables.CheckerList(i).Register.Name)
                ' Hex gives uppercase digits with no leading zeros; 42 shows as "x2A".
                addr = Hex(GlobalVariables.CheckerList(i).Register.Address)
                ' Offset counts down from bit 7, so the label reads high bit to low bit. For
                ' example, Offset 2 and Length 3 give [5:3].
                start_reg = (7 - GlobalVariables.CheckerList(i).Register.Offset).ToString
                ' Offset 0 with Length 8 gives [7:0], the whole byte, and Offset 7 with Length 1
                ' gives [0:0].
                end_reg = (8 - GlobalVariables.CheckerList(i).Register.Offset - GlobalVariables.CheckerList(i).Register.Length).ToString
                lvi.SubItems.Add("x" & addr & "[" & start_reg & ":" & end_reg & "]")
                lvi.SubItems.Add(GlobalVariables.CheckerList(i).Value.ToString)
                lvi.SubItems.Add(GlobalVariables.CheckerList(i).NewValue.ToString)
                lvi.SubItems.Add(GlobalVariables.CheckerList(i).Explained)
                lvi.SubItems.Add(GlobalVariables.CheckerList(i).Warning)

                ' Rows alternate, with even indexes white and odd indexes light gray.
                lvi.SubItems(0).BackColor = coloring(i Mod 2)
            Catch ex As Exception
                ' Row numbers and colours come from i, not the row's position. A removed row
                ' therefore leaves a gap in the numbering, and later rows keep their own shading.
                If lvi IsNot Nothing Then lvi.Remove()
                ' Each failure overwrites the status text, so after the loop only the last failing
                ' entry's message is visible.
                tssMessage.Text = "Entry " & (i + 1).ToString & ": " & ex.Message
            End Try
        Next

    End Sub

End Class
