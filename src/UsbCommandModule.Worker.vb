Imports System.Threading

''' <summary>
''' The part of UsbCommandModule that opens the dongle and drives it: OpenUsbDevice allocates the
''' buffers, opens device 0 and reads its build number; a worker thread carries out the requests
''' that UsbTxRequest, pmbTxRequest and ReadingAllPMBusDevices post through their busy flags; the
''' USB timer polls the board and device status between requests.
'''
''' Layout of ScanBuffer after I2cScanAddress (command 0x0B, 640 bytes, five blocks of 128 bytes,
''' each indexed by the 7-bit I2C address a):
'''   ScanBuffer(&H000 + a)  nonzero when a device answers at I2C address a
'''   ScanBuffer(&H080 + a)  its product ID (ValidPartNumber, IDtoPN)
'''   ScanBuffer(&H100 + a)  its silicon version
'''   ScanBuffer(&H180 + a)  7-bit PMBus address of its first loop, 0 if none
'''   ScanBuffer(&H200 + a)  7-bit PMBus address of its second loop, 0 if none
''' PMBus addresses are reported only in the last two blocks, never as devices of their own.
''' </summary>
Partial Module UsbCommandModule
    Public UsbOk As Boolean
    Public ForceI2cPMBusOk As Boolean
    Public CheckBoardStatus As Boolean = True
    Public CheckDeviceStatus As Integer
    Public offlineWarning As Boolean
    Public MrwNoCommand As Integer
    Public CalranexPrebiasError As String = ""

    ' Result codes the callers compare UsbError and the write results with.
    Public Const FT_OK As Integer = 0
    Public Const ERROR_SUCCESS As Integer = 0
    Public Const UsbApiSuccess As Integer = 0

    Private WithEvents UsbTimer As System.Windows.Forms.Timer
    Private UsbWorker As Thread

    ''' <summary>
    ''' Allocates the transfer buffers, starts the worker thread and opens dongle 0. Returns True
    ''' (and sets UsbOk) when the dongle answered its build number; without the USBXpress library
    ''' or without a dongle it returns False and the program runs offline.
    ''' </summary>
    Public Function OpenUsbDevice() As Boolean
        Dim numDevices As Integer

        ReDim UsbIOBuffer(4095)
        ReDim ScanBuffer(639)
        ReDim SmbReadData(255)
        ReDim FpgaRxData(63)
        ReDim AvsRxData(1023)
        ReDim FpgaTxFrame(15, 8)
        ReDim MrwCmdBuffer(400)
        FillManhattanAddressDicts()

        If UsbWorker Is Nothing Then
            UsbWorker = New Thread(AddressOf UsbWorkerLoop)
            UsbWorker.IsBackground = True
            UsbWorker.Start()
        End If

        UsbOk = False
        Try
            If SI_GetNumDevices(numDevices) = 0 And numDevices > 0 Then
                If SI_Open(0, hUSBDevice) = 0 Then
                    SI_SetTimeouts(1000, 1000)
                    GetBuildNumber()
                    UsbOk = (UsbError = 0)
                    If Not UsbOk Then SI_Close(hUSBDevice)
                End If
            End If
        Catch ex As DllNotFoundException
            UsbOk = False
        Catch ex As EntryPointNotFoundException
            UsbOk = False
        End Try
        Return UsbOk
    End Function

    Public Sub StartUsbTimer()
        If UsbTimer Is Nothing Then
            UsbTimer = New System.Windows.Forms.Timer
            UsbTimer.Interval = 1000
        End If
        UsbTimer.Start()
    End Sub

    Public Sub StopUsbTimer()
        If UsbTimer IsNot Nothing Then UsbTimer.Stop()
    End Sub

    ' Runs on the UI thread, so it never overlaps a direct transfer; it skips the poll while the
    ' worker thread holds the dongle for a posted request.
    Private Sub UsbTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles UsbTimer.Tick
        If Not UsbOk Or i2cTxRxBusy Or pmbTxRxBusy Or ReadingAllPMBusGo Or TotalDevice = 0 Then Exit Sub
        Try
            If CheckBoardStatus Then
                GetBoardStatus()
                CalranexRequest()
            End If
            If CheckDeviceStatus > 0 Then GetDeviceStatus()
        Catch ex As Exception
            UsbError = -1
        End Try
    End Sub

    ' The thread i2cTxRx, pmbTxRx and the PMBus read-all run on: each busy flag is cleared once
    ' its transfer is done, which ends the caller's wait.
    Private Sub UsbWorkerLoop()
        Do
            Try
                If i2cTxRxBusy Then
                    i2cTxRx()
                    Thread.MemoryBarrier()
                    i2cTxRxBusy = False
                ElseIf pmbTxRxBusy Then
                    pmbTxRx()
                    Thread.MemoryBarrier()
                    pmbTxRxBusy = False
                ElseIf ReadingAllPMBusGo Then
                    For d As Integer = 0 To TotalDevice - 1
                        For l As Integer = 0 To Device(d).NumberOfLoops - 1
                            ReadPMBusCommand(d, l)
                        Next
                    Next
                    ReadingAllPMBusGo = False
                Else
                    Thread.Sleep(1)
                End If
            Catch ex As Exception
                UsbError = -1
                i2cTxRxBusy = False
                pmbTxRxBusy = False
                ReadingAllPMBusGo = False
            End Try
        Loop
    End Sub

    ' Fills the Manhattan maps from PMBus command code to Buffer index out of the register
    ' tables: a one-byte command sits at the field of its own name, a word at its "_high" field
    ' (the low byte follows), and the SMBALERT_MASK of each STATUS_x command at "mask_x_status".
    Private Sub FillManhattanAddressDicts()
        ManhattanAddressDict = MakeAddressDict(ManhattanPMBusCommand, ManhattanSVIDFAERegister.ManhattanSVIDFAEReg)
        ManhattanSVIDR1AddressDict = MakeAddressDict(ManhattanSVIDR1PMBusCommand, ManhattanSVIDR1FAERegister.ManhattanSVIDR1FAEReg)
        ManhattanStatusMaskAddressDict = MakeStatusMaskDict(ManhattanSVIDFAERegister.ManhattanSVIDFAEReg)
        ManhattanSVIDR1StatusMaskAddressDict = MakeStatusMaskDict(ManhattanSVIDR1FAERegister.ManhattanSVIDR1FAEReg)
    End Sub

    Private Function MakeAddressDict(ByVal commands() As GlobalVariables.stPMBusCommand, ByVal table(,) As String) As Dictionary(Of Byte, Integer)
        Dim dict As New Dictionary(Of Byte, Integer)
        Dim address As Integer
        For Each command As GlobalVariables.stPMBusCommand In commands
            If command.Type <> "W" And Not dict.ContainsKey(command.Code) Then
                address = FieldAddress(table, command.Command.ToLower)
                If address < 0 Then address = FieldAddress(table, command.Command.ToLower & "_high")
                If address >= 0 Then dict.Add(command.Code, address)
            End If
        Next
        Return dict
    End Function

    Private Function MakeStatusMaskDict(ByVal table(,) As String) As Dictionary(Of Byte, Integer)
        Dim dict As New Dictionary(Of Byte, Integer)
        Dim codes() As Byte = {&H7A, &H7B, &H7C, &H7D, &H7E}
        Dim names() As String = {"vout", "iout", "input", "temp", "cml"}
        Dim address As Integer
        For i As Integer = 0 To codes.Length - 1
            address = FieldAddress(table, "mask_" & names(i) & "_status")
            If address >= 0 Then dict.Add(codes(i), address)
        Next
        Return dict
    End Function

    ' Column 3 of a register table row is the field name, column 4 its register address in hex.
    Private Function FieldAddress(ByVal table(,) As String, ByVal fieldName As String) As Integer
        For row As Integer = 0 To table.GetUpperBound(0)
            If table(row, 3).ToLower = fieldName Then Return CInt("&H" & table(row, 4))
        Next
        Return -1
    End Function
End Module
