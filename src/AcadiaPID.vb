''' <summary>
''' PID host form of the Acadia, AcadiaR1, AcadiaR2 and Evsanor families, on the pattern of
''' SalemPID: one PID user control of the selected device's family per loop, placed directly on
''' the form (the controls cast their Parent to AcadiaPID and report through its tssMessage), and a
''' loop selector. The controls write their own registers, so OK and Cancel only close the form.
''' </summary>
Public Class AcadiaPID
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusStrip1 As New StatusStrip
    Friend WithEvents tssMessage As New ToolStripStatusLabel("Ready")
    Friend WithEvents btnHelp As New Button
    Friend WithEvents btnCancel As New Button
    Friend WithEvents btnOK As New Button
    Friend WithEvents Label1 As New Label
    Friend WithEvents cboLoop As New ComboBox
    ''' <summary>
    ''' One control per loop of the device, index = loop index.
    ''' </summary>
    Protected LoopControls As New List(Of UserControl)

    Public Sub New()
        Me.Text = "PID Tuning"
        Me.ClientSize = New Size(581, 577)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        tssMessage.AutoSize = False
        tssMessage.Size = New Size(560, 17)
        tssMessage.TextAlign = ContentAlignment.MiddleLeft
        StatusStrip1.Items.Add(tssMessage)
        Label1.AutoSize = True
        Label1.Location = New Point(42, 508)
        Label1.Text = "Select Loop"
        cboLoop.DropDownStyle = ComboBoxStyle.DropDownList
        cboLoop.Location = New Point(24, 524)
        cboLoop.Size = New Size(104, 21)
        btnOK.Text = "OK"
        btnOK.Location = New Point(248, 517)
        btnCancel.Text = "Cancel"
        btnCancel.Location = New Point(342, 517)
        btnCancel.DialogResult = DialogResult.Cancel
        btnHelp.Text = "Help"
        btnHelp.Location = New Point(470, 517)
        For Each b As Button In New Button() {btnOK, btnCancel, btnHelp}
            b.Size = New Size(70, 24)
        Next
        Me.Controls.AddRange(New Control() {Label1, cboLoop, btnOK, btnCancel, btnHelp, StatusStrip1})
        Me.CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' The control for loop loopIndex (0-based) of the selected device's family.
    ''' </summary>
    Protected Overridable Function CreateLoopControl(ByVal loopIndex As Integer) As UserControl
        Select Case Device(SelectedDeviceIndex).Family
            Case "AcadiaR1"
                Return New AcadiaR1PIDUC(loopIndex)
            Case "AcadiaR2"
                Return New AcadiaR2PIDUC(loopIndex)
            Case "Evsanor"
                Return New EvsanorPIDUC(loopIndex)
            Case Else
                Return New AcadiaPIDUC(loopIndex)
        End Select
    End Function

    Private Sub AcadiaPID_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim loopColors() As Color = {Color.LemonChiffon, Color.PaleGoldenrod}
        cboLoop.Items.Clear()
        For i As Integer = 0 To Math.Max(1, Device(SelectedDeviceIndex).NumberOfLoops) - 1
            Dim uc As UserControl = CreateLoopControl(i)
            uc.Location = New Point(0, 0)
            uc.BackColor = loopColors(i Mod 2)
            uc.Visible = False
            Me.Controls.Add(uc)
            LoopControls.Add(uc)
            cboLoop.Items.Add("Loop " & (i + 1).ToString)
        Next
        cboLoop.SelectedIndex = 0
    End Sub

    Private Sub cboLoop_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoop.SelectedIndexChanged
        For i As Integer = 0 To LoopControls.Count - 1
            LoopControls(i).Visible = (i = cboLoop.SelectedIndex)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        LaunchHelpFile(AcadiaR2HelpDocuments.PIDBodePlot)
    End Sub

End Class
