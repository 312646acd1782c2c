''' <summary>
''' First page of ManhattanDesignWizardOld: input voltage, output voltage, output current and the
''' VOUT_SCALE_LOOP divider (1, 1/2, 1/4, 1/8, index n meaning 1/2^n).
''' </summary>
Public Class UserInputs
    Inherits System.Windows.Forms.UserControl

    Friend txtVin As New TextBox With {.Text = "12"}
    Friend txtVout As New TextBox With {.Text = "1.0"}
    Friend txtIout As New TextBox With {.Text = "10"}
    Friend cboVoutScaleLoop As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}

    Public Sub New()
        cboVoutScaleLoop.Items.AddRange({"1", "1/2", "1/4", "1/8"})
        cboVoutScaleLoop.SelectedIndex = 0
        Me.Dock = DockStyle.Fill
        AddRows(Me, {"Input Voltage (V)", "Output Voltage (V)", "Output Current (A)", "VOUT Scale Loop"}, {txtVin, txtVout, txtIout, cboVoutScaleLoop})
    End Sub

    ''' <summary>
    ''' Lays out one caption and one input per row.
    ''' </summary>
    Friend Shared Sub AddRows(ByVal page As Control, ByVal captions() As String, ByVal inputs() As Control)
        For i As Integer = 0 To captions.Length - 1
            page.Controls.Add(New Label With {.Text = captions(i), .AutoSize = True, .Location = New Point(20, 24 + i * 32)})
            inputs(i).Location = New Point(200, 20 + i * 32)
            inputs(i).Size = New Size(120, 20)
            page.Controls.Add(inputs(i))
        Next
    End Sub

    ''' <summary>
    ''' True while an input is not a positive number (the current a whole number) or no divider is
    ''' chosen.
    ''' </summary>
    Public ReadOnly Property ErrorStatusForm As Boolean
        Get
            Return InputErrors().Count > 0
        End Get
    End Property

    Private Function InputErrors() As List(Of Control)
        Dim errors As New List(Of Control)
        Dim value As Double
        For Each box As TextBox In {txtVin, txtVout}
            If Not Double.TryParse(box.Text, value) OrElse value <= 0 Then errors.Add(box)
        Next
        Dim current As Integer
        If Not Integer.TryParse(txtIout.Text, current) OrElse current <= 0 Then errors.Add(txtIout)
        If cboVoutScaleLoop.SelectedIndex < 0 Then errors.Add(cboVoutScaleLoop)
        Return errors
    End Function

    ''' <summary>
    ''' Colours the invalid inputs pink and the valid ones white.
    ''' </summary>
    Public Sub MarkUserErrors()
        Dim errors As List(Of Control) = InputErrors()
        For Each box As Control In {txtVin, txtVout, txtIout, cboVoutScaleLoop}
            box.BackColor = If(errors.Contains(box), Color.Pink, Color.White)
        Next
    End Sub

End Class
