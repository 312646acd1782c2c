' Passes a buffer list to the USB I2C write routine for one device, only when online and that
' device's I2C link is flagged OK or forced.
Imports System.Windows.Forms

Partial Public Class AcadieR0RegisterMapUC
    Inherits System.Windows.Forms.UserControl

#Region "PMBus Code"

    Public Function WriteBufferList(deviceIndex As Integer, bufferList As List(Of BufferClass)) As Integer
        Dim res As Integer = 0
        If OnlineMode Then
            If Device(deviceIndex).i2cOK Or ForceI2cPMBusOk Then
                res = UsbCommandModule.i2cWriteBufferList(deviceIndex, bufferList)
            Else
                ' -2 marks that no write was attempted because the device's I2C link is not OK.
                res = -2
            End If
        Else
            res = 0  ' Not connected
        End If
        Return res
    End Function


#End Region

End Class
