' Reads and writes a signed margin value over PMBus command 0xDE for the selected device loop,
' shows it as a percentage from -15% to +15% in 3% steps, and marks each transfer with an Ok or
' Close image. The read button and the UpdateUC setter both turn the raw byte into a signed number
' and pass it to SetMarginValue, which picks the combo box entry. The write button maps the chosen
' entry back to a byte. CustomizeUC fills the help text and makes it read-only.
Imports System.ComponentModel
Public Class CDEUC
     ''' <summary>
     ''' Only the first byte is used, and an empty array throws. Bytes above 127 are read as two's
     ''' complement, so 239 becomes -17.
     ''' </summary>
     Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal Value As Byte())
            Dim myShort As Integer
            
            If Value(0) > 127 Then
                myShort = Value(0) - 256
            Else
                myShort = Value(0)
            End If

            SetMarginValue(myShort)
            picRead.Image = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Buckets the signed code by the same thresholds (17, 35, 52, 70, 87) that btnWrite sends, so
    ''' each written code reads back as its own entry: 16 gives "0%", 17 and 20 give "3%", and -17
    ''' gives "-3%". Zero takes the negative branch and lands on "0%".
    ''' </summary>
    Private Sub SetMarginValue(ByVal marginValue As Integer)

        If marginValue > 0 Then
            Select Case marginValue
                Case Is < 17 : cboMarginValue.SelectedItem = "0%"
                Case Is < 35 : cboMarginValue.SelectedItem = "3%"
                Case Is < 52 : cboMarginValue.SelectedItem = "6%"
                Case Is < 70 : cboMarginValue.SelectedItem = "9%"
                Case Is < 87 : cboMarginValue.SelectedItem = "12%"
                Case Else : cboMarginValue.SelectedItem = "15%"
            End Select
        Else
            Select Case marginValue
                Case Is > -17 : cboMarginValue.SelectedItem = "0%"
                Case Is > -35 : cboMarginValue.SelectedItem = "-3%"
                Case Is > -52 : cboMarginValue.SelectedItem = "-6%"
                Case Is > -70 : cboMarginValue.SelectedItem = "-9%"
                Case Is > -87 : cboMarginValue.SelectedItem = "-12%"
                Case Else : cboMarginValue.SelectedItem = "-15%"
            End Select
        End If
    End Sub

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        ' The PMBus address is doubled into the form the read and write helpers take, and the
        ' result must fit in a Byte.
        Dim slvid As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim Reading4 As Byte
        Dim myValue As Integer

        picRead.Image = Nothing
        picWrite.Image = Nothing
        
        Reading4 = pmbReadByte(slvid, &HDE)
        If Reading4 > 127 Then
            myValue = Reading4 - 256
        Else
            myValue = Reading4
        End If

        ' The read value is applied only when the shared UsbError flag shows that the transfer
        ' succeeded.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            SetMarginValue(myValue)
        Else
            picRead.Image = My.Resources.Close
        End If

    End Sub

    Public Sub CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, "Allows margining of the LDO voltage from -15% to +15% in increments of 3%. This value is a linear 2s complement number with exponent=0. The ldo_standard_source_amp_offset register (in REGMAP_LDO) allows trimming of the standard LDO to a 500mV reference target. The Q-level of the offset trim is ~0.86mV." & vbCrLf & vbCrLf)

        AppendRegularText(txtHelp, "For margining, a 3% step equates to (0.03*500mV =) 15mV, which is equivalent to a (15mV/0.86mV =~) 17.5 decimal code change from the nominal source_amp_offset trim code. The margin code is added to or subtracted from the nomimal trim code to perform the margining." & vbCrLf & vbCrLf)
        AppendRegularText(txtHelp, "   +/-3% : +/-17 codes" & vbCrLf)
        AppendRegularText(txtHelp, "   +/-6% : +/-35 codes" & vbCrLf)
        AppendRegularText(txtHelp, "   +/-9% : +/-52 codes" & vbCrLf)
        AppendRegularText(txtHelp, "   +/-12% : +/-70 codes" & vbCrLf)
        AppendRegularText(txtHelp, "   +/-15% : +/-87 codes" & vbCrLf & vbCrLf)
        AppendRegularText(txtHelp, "The nominal trim is roughly centered around the middle code in the 8-bit trim range. Margining +/-15% changes the nominal trim code by approximately +/- 88 decimal codes, so we have adequate range to support offset trim and margining with manipulation of the same trim register bits.")
        txtHelp.ReadOnly = True
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Dim slvid As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim Data As Byte
        Dim Index As Integer
        

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Negative steps are sent as two's complement bytes, 256 minus the code, so -3% is 256 -
        ' 17 = 239. If nothing is selected, Data stays 0 and a 0% margin is written.
        Select Case cboMarginValue.SelectedItem
            Case "15%" : Data = 87
            Case "12%" : Data = 70
            Case "9%" :  Data = 52
            Case "6%" :  Data = 35
            Case "3%" :  Data = 17
            Case "0%" :  Data = 0
            Case "-3%" : Data = 239
            Case "-6%" : Data = 221
            Case "-9%" : Data = 204
            Case "-12%": Data = 186
            Case "-15%": Data = 169
        End Select

        Index = pmbWriteByte(slvid, &HDE, Data)

        ' pmbWriteByte returning zero is treated as success.
        If Index = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If

    End Sub

End Class
