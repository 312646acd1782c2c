''' <summary>
''' Second page of ManhattanDesignWizardOld: switching frequency, PMBus and I2C addresses (hex) and
''' the startup condition.
''' </summary>
Public Class UserSetup
    Inherits System.Windows.Forms.UserControl

    Friend txtFsw As New TextBox With {.Text = "600"}
    Friend txtPMBusAddress As New TextBox With {.Text = "40"}
    Friend txtI2CAddress As New TextBox With {.Text = "10"}
    Friend cboStartupCondition As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}

    Public Sub New()
        cboStartupCondition.Items.AddRange({"Start when Vin is valid", "Respond to OPERATION on/off only", "Respond to Enable pin only", "Respond to OPERATION and Enable pin"})
        cboStartupCondition.SelectedIndex = 0
        Me.Dock = DockStyle.Fill
        UserInputs.AddRows(Me, {"Switching Frequency (kHz)", "PMBus Address (hex)", "I2C Address (hex)", "Startup Condition"}, {txtFsw, txtPMBusAddress, txtI2CAddress, cboStartupCondition})
        cboStartupCondition.Width = 240
    End Sub

    ''' <summary>
    ''' True while the frequency is not a positive whole number, an address is not a 7-bit hex
    ''' value, or no startup condition is chosen.
    ''' </summary>
    Public ReadOnly Property ErrorStatusForm As Boolean
        Get
            Return InputErrors().Count > 0
        End Get
    End Property

    Private Function InputErrors() As List(Of Control)
        Dim errors As New List(Of Control)
        Dim value As Integer
        If Not Integer.TryParse(txtFsw.Text, value) OrElse value <= 0 Then errors.Add(txtFsw)
        For Each box As TextBox In {txtPMBusAddress, txtI2CAddress}
            If Not Integer.TryParse(box.Text, Globalization.NumberStyles.HexNumber, Nothing, value) OrElse value > &H7F Then errors.Add(box)
        Next
        If cboStartupCondition.SelectedIndex < 0 Then errors.Add(cboStartupCondition)
        Return errors
    End Function

    ''' <summary>
    ''' Colours the invalid inputs pink and the valid ones white.
    ''' </summary>
    Public Sub MarkUserErrors()
        Dim errors As List(Of Control) = InputErrors()
        For Each box As Control In {txtFsw, txtPMBusAddress, txtI2CAddress, cboStartupCondition}
            box.BackColor = If(errors.Contains(box), Color.Pink, Color.White)
        Next
    End Sub

End Class
