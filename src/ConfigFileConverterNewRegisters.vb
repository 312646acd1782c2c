Public Class ConfigFileConverterNewRegisters
    Public lstNewRegisters As New List(Of stRegisterList)
    Public dictNewRegisters As New Dictionary(Of stRegisterList, Integer)
    Public strSourceConfigurationFile() As String
    Private deviceFamily As String = ""
    Private registerSize As Integer = 8

    ''' <summary>
    ''' The list must hold at least one register, since the first one is loaded at once.
    ''' </summary>
    Public Sub New(ByVal lstIncomingData As List(Of stRegisterList), ByVal sourceConfigurationFile() As String, ByVal targetDeviceFamily As String)

        Me.InitializeComponent()

        'Initialize values from the calling form
        Me.lstNewRegisters = lstIncomingData
        Me.strSourceConfigurationFile = sourceConfigurationFile
        Me.deviceFamily = targetDeviceFamily

        'Declare the device's critical values
        Select Case targetDeviceFamily
            Case "Acadia", "AcadiaR1", "AcadiaR2", "Rocky", "RockyR2"
                registerSize = 16
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                registerSize = 8
        End Select

        'Load the first register
        LoadItem(0)

    End Sub

    ''' <summary>
    ''' LoadItem's parameter hides this field; the click handlers advance this field and pass it in.
    ''' </summary>
    Private index As Integer = 0
    Private Sub LoadItem(ByVal index As Integer)

        'Set the form labels
        lblRegisterCounter.Text = "New Register " & (index + 1) & "/" & lstNewRegisters.Count
        lblRegName.Text = lstNewRegisters(index).Name
        ' Bits are counted down from the top of the register, e.g. a 16-bit register with Offset 0
        ' and Length 9 shows [15:7].
        lblTreeAddress.Text = "0x" & Bin2Hex(Int2Bin(Me.lstNewRegisters(index).Address, registerSize)) & "[" & registerSize - 1 - Me.lstNewRegisters(index).Offset & ":" & registerSize - 1 - Me.lstNewRegisters(index).Offset - (Me.lstNewRegisters(index).Length - 1) & "]"

        'Reset the numeric up-down value
        SetValue(nudTreeValue, 0)
        nudTreeValue.Minimum = 0
        ' A field Length bits wide holds at most 2^Length - 1, e.g. 9 bits gives 511.
        nudTreeValue.Maximum = (Math.Pow(2, Me.lstNewRegisters(index).Length)) - 1

        'Reset the hex value
        lblValueHex.Text = "0x" & "0".PadLeft(registerSize / 4, "0")

        'Load the decoder information
        txtRegisterDecoder.Text = DecodeRegisterValue(Me.deviceFamily, Me.lstNewRegisters(index).Name, 0, strSourceConfigurationFile)

    End Sub

    ''' <summary> Save the current register value and load the next register. </summary>
    Private Sub btnSaveRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveRegister.Click

        ' Add throws if the register is already a key, so each entry in the list must be distinct.
        Me.dictNewRegisters.Add(lstNewRegisters(index), nudTreeValue.Value)
        index += 1

        ' After the last register the dialog returns OK with one entry per register.
        If index = Me.lstNewRegisters.Count Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            LoadItem(index)
        End If

    End Sub

    ''' <summary> Do not save the current register value and load the next register. </summary>
    ''' <remarks> Indicates that the user would like to use the default PowerRail register value. </remarks>
    Private Sub btnSkipRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSkipRegister.Click

        ' -1 marks a skipped register, meaning keep the default; saved values are never negative
        ' because the up-down minimum is 0.
        Me.dictNewRegisters.Add(lstNewRegisters(index), -1)
        index += 1

        If index = Me.lstNewRegisters.Count Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            LoadItem(index)
        End If

    End Sub

    ''' <summary> Update the hex value as the user updates the value of the up-down control. </summary>
    ''' <remarks> Update the hex value as the user updates the value of the up-down control. </remarks>
    Private Sub nudTreeValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTreeValue.ValueChanged

        lblValueHex.Text = "0x" & Bin2Hex(Int2Bin(nudTreeValue.Value, registerSize))

        'Update the register decoder with the current value
        txtRegisterDecoder.Text = DecodeRegisterValue(Me.deviceFamily, Me.lstNewRegisters(index).Name, nudTreeValue.Value, strSourceConfigurationFile)

    End Sub


End Class
Public Class DeviceRegisterClass
    Public Overridable Property ConversionRegisterList As List(Of stRegisterList)
    Public UserPasswordRegister As stRegisterList

    Public Sub New()
        ConversionRegisterList = New List(Of stRegisterList)
    End Sub
End Class
