''' <summary>
''' Plain data holder whose fields are public (Dim in a Structure): a serial string, three high/low
''' version byte pairs, a 32-bit signature and a code.
''' </summary>
Public Structure DeviceInfo
    Dim SerialString As String
    Dim BL_FW_ver_high As Byte
    Dim BL_FW_ver_low As Byte
    Dim USBX_FWLib_ver_high As Byte
    Dim USBX_FWLib_ver_low As Byte
    Dim App_FW_ver_high As Byte
    Dim App_FW_ver_low As Byte
    Dim signature As UInt32
    Dim devCode As Byte
End Structure
