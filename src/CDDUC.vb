''' <summary>
''' Shows a maximum temperature read with PMBus command DD from the selected device loop, either
''' pushed in as a two-byte word through UpdateUC or fetched by the Read button. Both paths put the
''' high byte first, take the first five bits as the exponent and the rest as the mantissa, and show
''' mantissa times two to the exponent in °C.
''' </summary>
Public Class CDDUC

    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim Exp, Man, MFR_Word As String
            MFR_Word = Byte2Bin(value(1)) & Byte2Bin(value(0))
            Man = MFR_Word.Substring(5)
            Exp = MFR_Word.Substring(0, 5)
            lblVout.Text = Format(Sbin2Sng(Man) * 2 ^ Sbin2Sng(Exp), "##0") & "°C"
            picRead.Image = Nothing
        End Set
    End Property


    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim tempBuff(1) As Byte
        ' Doubling shifts the loop's PMBus address one bit left before it is passed to
        ' pmbReadWord.
        Dim Address As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing

        tempBuff = pmbReadWord(Address, &HDD)
        ' A UsbError of zero counts as a good read; otherwise only the failure icon is shown, and
        ' lblVout keeps its previous text.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok

            Dim Exp, Man As String
            Dim MFR_Word As String = Byte2Bin(tempBuff(1)) & Byte2Bin(tempBuff(0))
            Man = MFR_Word.Substring(5)
            Exp = MFR_Word.Substring(0, 5)
            lblVout.Text = Format(Sbin2Sng(Man) * 2 ^ Sbin2Sng(Exp), "##0") & "°C"
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Public Sub CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, " The value in this register represents the maximum Temperature since the previous read (or reset). Reading this register clears the value." & vbCrLf & vbCrLf)
        txtHelp.ReadOnly = True
    End Sub

End Class
