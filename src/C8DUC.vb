''' <summary>
''' Panel for the PMBus READ_TEMPERATURE_1 reading (command 141, 0x8D). Its help text is fixed and
''' is filled once at Load, so it needs no per-family call.
''' </summary>
Public Class C8DUC

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    '##################################################################################################################################
    ' This property updates the displayed temperature from the given data bytes
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value() As Byte)

            ' Extract the exponent in (signed) binary format
            Dim ReadBin As String = Byte2Bin(value(1)) & Byte2Bin(value(0))        ' Full data word 
            ' This is the same Linear11 decode as the current panel, but "##0" rounds to whole
            ' degrees. Example: word &HF065 has exponent -2 and mantissa 101, giving 25.25, which
            ' shows "25°C".
            Dim CurrentBin As String = ReadBin.Substring(5)                        ' Mantissa
            Dim ExponentBin As String = ReadBin.Substring(0, 5)                    ' Exponent, signed

            ' Compute the temperature in degrees C and display
            lblVout.Text = Format(Sbin2Sng(CurrentBin) * (2 ^ Sbin2Sng(ExponentBin)), "##0") & "°C"

            ' Reset the read indicator
            picRead.Image = Nothing

        End Set
    End Property

    ' This routine controls the Read pushbutton behavior
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click

        ' The address is doubled into a Byte below, so the stored address must be 127 or less.
        Dim pmbData(1) As Byte          ' Response from I2C has two bytes of data
        Dim PMBusAddress As Byte        ' Keeps the address readout

        ' Get the SM address
        PMBusAddress = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        ' Reset the read indicator
        picRead.Image = Nothing

        ' Excecute command and check for errors during USB operations
        pmbData = pmbReadWord(PMBusAddress, 141)

        ' On failure the cross replaces the cleared indicator and the label keeps its last
        ' reading.
        If (UsbError = 0) Then
            ' If no USB errors, add a green check
            picRead.Image = My.Resources.Ok

            picRead.Image = My.Resources.Ok

            ' Extract the exponent in (signed) binary format
            Dim ReadBin As String = Byte2Bin(pmbData(1)) & Byte2Bin(pmbData(0))        ' Full data word 
            Dim CurrentBin As String = ReadBin.Substring(5)                        ' Mantissa
            Dim ExponentBin As String = ReadBin.Substring(0, 5)                    ' Exponent, signed

            ' Compute the temperature in degrees C and display
            lblVout.Text = Format(Sbin2Sng(CurrentBin) * (2 ^ Sbin2Sng(ExponentBin)), "##0") & "°C"

        Else
            ' If USB errors, add a red cross
            picRead.Image = My.Resources.Close
        End If

    End Sub

    '##################################################################################################################################
    ' This code initializes the form
    Private Sub C8DUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Generic code that fills the text with a default help
        txtHelp.Clear()
        AppendRegularText(txtHelp, "The READ_TEMPERATURE_1 command returns the measured  temperature, in degrees C, with a resolution of 1 C. " & _
                                    "The two data bytes are formatted in the 11 Bit Linear Data format.")

        txtHelp.ReadOnly = True        ' This statement makes the textbox readonly

    End Sub

End Class
