''' <summary>
''' Last page of ManhattanDesignWizardOld: the settings the wizard is about to write, one caption
''' and one value label per setting (the wizard fills the values).
''' </summary>
Public Class UserValidation
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each of the 34 names gets its own new Label. The wizard writes the values through these
    ''' fields, so they must stay the same objects that the constructor places.
    ''' </summary>
    Friend lblPMBusAddress, lblI2CAddress, lblFCCM, lblVinSupply, lblIoutPeak, lblStartupConditions, lblEnablePinPolarity, lblEnablePinBehavior,
           lblTON_DELAY, lblTON_RISE, lblTOFF_DELAY, lblTOFF_FALL, lblVOUT_COMMAND, lblVOUT_SCALE_LOOP, lblVOUT_MARGIN_HIGH, lblVOUT_MARGIN_LOW,
           lblVOUT_TRANSITION_RATE, lblFREQUENCY_SWITCH, lblVOUT_OV_FAULT_LIMIT, lblVOUT_OV_FAULT_RESPONSE, lblVOUT_OV_WARN_LIMIT, lblVOUT_UV_WARN_LIMIT,
           lblVOUT_UV_FAULT_LIMIT, lblVOUT_UV_FAULT_RESPONSE, lblIOUT_OC_FAULT_LIMIT, lblIOUT_OC_FAULT_RESPONSE, lblIOUT_OC_WARN_LIMIT, lblOT_FAULT_LIMIT,
           lblOT_FAULT_RESPONSE, lblOT_WARN_LIMIT, lblVIN_OV_FAULT_LIMIT, lblVIN_OV_FAULT_RESPONSE, lblVIN_ON, lblVIN_OFF As New Label

    Public Sub New()
        Me.Dock = DockStyle.Fill
        ' The grid reaches about x 630 and y 400, so the page scrolls when it is shown smaller
        ' than that.
        Me.AutoScroll = True
        ' Index i of this array pairs with index i of captions. The loop runs over values.Length
        ' and reads captions(i), so captions needs at least as many entries, and reordering one
        ' array without the other mislabels the values.
        Dim values() As Label = {lblPMBusAddress, lblI2CAddress, lblFCCM, lblVinSupply, lblIoutPeak, lblStartupConditions, lblEnablePinPolarity, lblEnablePinBehavior,
                                 lblTON_DELAY, lblTON_RISE, lblTOFF_DELAY, lblTOFF_FALL, lblVOUT_COMMAND, lblVOUT_SCALE_LOOP, lblVOUT_MARGIN_HIGH, lblVOUT_MARGIN_LOW,
                                 lblVOUT_TRANSITION_RATE, lblFREQUENCY_SWITCH, lblVOUT_OV_FAULT_LIMIT, lblVOUT_OV_FAULT_RESPONSE, lblVOUT_OV_WARN_LIMIT, lblVOUT_UV_WARN_LIMIT,
                                 lblVOUT_UV_FAULT_LIMIT, lblVOUT_UV_FAULT_RESPONSE, lblIOUT_OC_FAULT_LIMIT, lblIOUT_OC_FAULT_RESPONSE, lblIOUT_OC_WARN_LIMIT, lblOT_FAULT_LIMIT,
                                 lblOT_FAULT_RESPONSE, lblOT_WARN_LIMIT, lblVIN_OV_FAULT_LIMIT, lblVIN_OV_FAULT_RESPONSE, lblVIN_ON, lblVIN_OFF}
        Dim captions() As String = {"PMBus Address", "I2C Address", "FCCM", "Vin Supply (V)", "Iout Peak (A)", "Startup Conditions", "Enable Pin Polarity", "Enable Pin Behavior",
                                    "TON_DELAY (ms)", "TON_RISE (ms)", "TOFF_DELAY (ms)", "TOFF_FALL (ms)", "VOUT_COMMAND (V)", "VOUT_SCALE_LOOP", "VOUT_MARGIN_HIGH (V)", "VOUT_MARGIN_LOW (V)",
                                    "VOUT_TRANSITION_RATE (mV/us)", "FREQUENCY_SWITCH (kHz)", "VOUT_OV_FAULT_LIMIT (V)", "VOUT_OV_FAULT_RESPONSE", "VOUT_OV_WARN_LIMIT (V)", "VOUT_UV_WARN_LIMIT (V)",
                                    "VOUT_UV_FAULT_LIMIT (V)", "VOUT_UV_FAULT_RESPONSE", "IOUT_OC_FAULT_LIMIT (A)", "IOUT_OC_FAULT_RESPONSE", "IOUT_OC_WARN_LIMIT (A)", "OT_FAULT_LIMIT (°C)",
                                    "OT_FAULT_RESPONSE", "OT_WARN_LIMIT (°C)", "VIN_OV_FAULT_LIMIT (V)", "VIN_OV_FAULT_RESPONSE", "VIN_ON (V)", "VIN_OFF (V)"}
        For i As Integer = 0 To values.Length - 1
            ' Seventeen rows per column give two columns for 34 settings. For example, i = 20
            ' gives column 1 and row 3, so its caption goes at (420, 88) and its value at (630,
            ' 88).
            Dim column As Integer = i \ 17, row As Integer = i Mod 17
            Me.Controls.Add(New Label With {.Text = captions(i), .AutoSize = True, .Location = New Point(20 + column * 400, 16 + row * 24)})
            values(i).AutoSize = True
            ' Each value sits 210 pixels right of its caption, on the same row.
            values(i).Location = New Point(230 + column * 400, 16 + row * 24)
            Me.Controls.Add(values(i))
        Next
    End Sub

End Class
