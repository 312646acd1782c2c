''' <summary>
''' Module members are shared by every panel, so a change here is seen by all readers.
''' </summary>
Module GlobalVariables

    Public Xscale As Single
    Public Yscale As Single

    Public RegisterModified As Boolean = False
    Public ShowFloatingStatus As Boolean = False
    Public OnlineMode As Boolean = True

    Public LastEnergyCountIn As Single = 0
    Public LastEnergyCountOut As Single = 0
    Public LastSampleCountIn As Integer = 0
    Public LastSampleCountOut As Integer = 0

    Public MaxDirectFormatValue As Single = 8.380416E+10F
    ''' <summary>
    ''' &amp;HFFFFFF is 16,777,215, the largest 24-bit count.
    ''' </summary>
    Public MaxSampleCount As Integer = &HFFFFFF

    Public ShowRegisterMapFirst As Boolean = True
    Public EnableTelemetryUpdate As Boolean = True
    Public ValidValue As Boolean = True
    Public SalemPH7PH8Update As Boolean = False

    Public tempRangeAccepted As Boolean = False

    Public ValidLicense As Boolean = False

    Public Const CONST_CONFIG_FILE As Integer = 1
    Public Const CONST_ATE_FILE As Integer = 2
    Public Const CONST_INTEL_HEX_FILE As Integer = 3

    'Array of detected device
    Public Device As List(Of DeviceClass) = New List(Of DeviceClass)
    Public DeviceStatus As List(Of DeviceStatusUC) = New List(Of DeviceStatusUC)
    ''' <summary>
    ''' Bounds are inclusive: 100 slots, indices 0 to MAXDEVICE.
    ''' </summary>
    Public ConfigFile(99) As DeviceClass
#Region "Global Constant Variables"
    Public VccRegister(7) As String
    Public VdrvRegister(7) As String
    Public TempRegister0(7) As String
    Public TempRegister1(7) As String
    ''' <summary>
    ''' The second dimension runs 0 to 4, giving five slots, one more than MAXLOOPS.
    ''' </summary>
    Public VinRegister(7, 4) As String
    Public VoutModeRegister(7, 4) As String
    Public VoutRegister(7, 4) As String
    Public IoutRegister(7, 4) As String
    Public FaultRegister(7, 4) As String

    Public Board As New BoardClass

    Public TotalDevice As Integer = 0
    ''' <summary>
    ''' CDDUC indexes Device and LoopNumber with these directly, so they must point at existing
    ''' entries before a read.
    ''' </summary>
    Public SelectedDeviceIndex As Integer = 0
    Public SelectedLoopIndex As Integer = 0
    Public CsvSeparator As String = ","
    Public StartupMainUI As String = "GUI Design"

    Public VR1256Mode As Boolean = False
    Public ActiveDesign As String = ""

    Public SkipReservedAddresses As Boolean = True

    ''' <summary>
    ''' The register arrays above use 7 and 4 as literal bounds rather than these constants.
    ''' </summary>
    Public Const MAXLOOPS As Integer = 4
    Public Const MAXDEVICE As Integer = 99

    Public OTFaultLimit As Integer
    Public OTWarnLimit As Integer

    Public PowerStage As String

#End Region

    ''' <summary>
    ''' One row of a per-family command table. CommandCode2Structure returns a copy of the first row
    ''' whose Code matches. A default instance has Code 0 and Command Nothing, which is also what a
    ''' failed Manhattan-family lookup returns. Rows without data bytes ("W" commands) leave
    ''' NumberOfBytes at 0.
    ''' </summary>
    Public Structure stPMBusCommand
        Dim Code As Byte
        Dim Command As String
        Dim Type As String
        Dim NumberOfBytes As Integer


        Sub New(ByVal Code As Byte, ByVal Command As String, ByVal Type As String, Optional ByVal NumberOfBytes As Integer = 0)
            Me.Code = Code
            Me.Command = Command
            Me.Type = Type
            Me.NumberOfBytes = NumberOfBytes

        End Sub

        ''' <summary>
        ''' Equal only when code, command, type and byte count all match; And evaluates every
        ''' comparison.
        ''' </summary>
        Public Shared Operator =(ByVal st1 As stPMBusCommand, ByVal st2 As stPMBusCommand)
            If st1.Code = st2.Code And _
                st1.Command = st2.Command And _
                st1.Type = st2.Type And _
                st1.NumberOfBytes = st2.NumberOfBytes Then
                Return True
            Else
                Return False
            End If
        End Operator

        ''' <summary>
        ''' Defined through = so the two operators cannot disagree.
        ''' </summary>
        Public Shared Operator <>(ByVal st1 As stPMBusCommand, ByVal st2 As stPMBusCommand)
            If Not st1 = st2 Then
                Return True
            Else
                Return False
            End If
        End Operator


        ''' <summary>
        ''' Predicate for Array.FindIndex over a command table: Command holds the two hex digits of
        ''' a code read from a file, and a row matches when its Code has that value.
        ''' </summary>
        Public Function FindByCommand(ByVal row As stPMBusCommand) As Boolean
            Return row.Code = Convert.ToInt32(Command, 16)
        End Function
    End Structure

    ''' <summary>
    ''' One SMBALERT_MASK entry of a PMBus configuration file: Command is the status command whose
    ''' mask is set. FindByCommand is the predicate that finds it in a list of mask commands.
    ''' </summary>
    Public Structure stSmbAlertMask
        Dim Command As Integer

        Public Function FindByCommand(ByVal maskCommand As Byte) As Boolean
            Return maskCommand = Command
        End Function
    End Structure

    ''' <summary>
    ''' Holds one register's current and proposed values as integers, with text for the explanation
    ''' and the warning.
    ''' </summary>
    Public Structure stCheckerList
        Dim Register As Global.ElviNex.stRegisterList
        Dim Value As Integer
        Dim NewValue As Integer
        Dim Explained As String
        Dim Warning As String           ' It will be used as a warning (orange)

        Sub New(ByVal register As Global.ElviNex.stRegisterList, ByVal value As Integer, ByVal newValue As Integer, ByVal explained As String, ByVal warning As String)
            Me.Register = register
            Me.Value = value
            Me.NewValue = newValue
            Me.Explained = explained
            Me.Warning = warning
        End Sub
    End Structure

    ''' <summary>
    ''' Same as stCheckerList but keeps both values as hex strings.
    ''' </summary>
    Public Structure stManhattanCheckerList
        Dim Register As Global.ElviNex.stRegisterList
        Dim ValueHex As String
        Dim NewValueHex As String
        Dim Explained As String
        Dim Warning As String           ' It will be used as a warning (orange)

        Sub New(ByVal register As Global.ElviNex.stRegisterList, ByVal valueHex As String, ByVal newValueHex As String, ByVal explained As String, ByVal warning As String)
            Me.Register = register
            Me.ValueHex = valueHex
            Me.NewValueHex = newValueHex
            Me.Explained = explained
            Me.Warning = warning
        End Sub
    End Structure
    ''' <summary>
    ''' Each array has 401 slots, 0 to 400.
    ''' </summary>
    Public CheckerList(400) As stCheckerList
    Public ManhattanCheckerList(400) As stManhattanCheckerList

    ''' <summary>
    ''' Every field, addresses included, is stored as text.
    ''' </summary>
    Public Structure DetectedDevice
        Dim i2cAddress As String
        Dim pmbusAddress1 As String
        Dim pmbusAddress2 As String
        Dim partNumber As String
        Dim siliconVersion As String


        Sub New(ByVal i2cAddress As String, ByVal pmbusAddress1 As String, ByVal pmbusAddress2 As String, ByVal partNumber As String, ByVal siliconVersion As String)
            Me.i2cAddress = i2cAddress
            Me.pmbusAddress1 = pmbusAddress1
            Me.pmbusAddress2 = pmbusAddress2
            Me.partNumber = partNumber
            Me.siliconVersion = siliconVersion
        End Sub
    End Structure

    ''' <summary>
    ''' Members take the values 0 to 17 in declared order; inserting one renumbers every later
    ''' member.
    ''' </summary>
    Public Enum MuxedMinMax

        LOOP_1_CURRENT_MIN
        LOOP_1_CURRENT_MAX
        LOOP_2_CURRENT_MIN
        LOOP_2_CURRENT_MAX
        LOOP_1_INPUT_CURRENT_MIN
        LOOP_1_INPUT_CURRENT_MAX
        LOOP_2_INPUT_CURRENT_MIN
        LOOP_2_INPUT_CURRENT_MAX
        LOOP_1_OUTPUT_VOLTAGE_MIN
        LOOP_1_OUTPUT_VOLTAGE_MAX
        LOOP_2_OUTPUT_VOLTAGE_MIN
        LOOP_2_OUTPUT_VOLTAGE_MAX
        INPUT_VOLTAGE_MIN
        INPUT_VOLTAGE_MAX
        TEMP1_MIN
        TEMP1_MAX
        TEMP2_MIN
        TEMP2_MAX

    End Enum

    Public AutoWrite As Boolean
    Public AutoLoadFormerDesign As Boolean
    Public ActivePanel As String
    Public EnableMouseOverTip As Boolean

    Public SvidTxLoopEn As Boolean

    Public TotalCheckerList As Integer
    Public NackPosition As Integer
    Public ReceivedPEC As String
    Public CalculatedPEC As String
    Public CorrectTxPEC As String
    Public TransmittedPEC As String

    Public ClearFaultsGo As Boolean

End Module
''' <summary>
''' The constructor takes the name first, unlike the field order.
''' </summary>
Public Structure stRegisterList
    Dim Address As Integer
    Dim Offset As Integer
    Dim Length As Integer   ' In Bits
    Dim Name As String

    Sub New(ByVal name As String, ByVal address As Integer, ByVal offset As Integer, ByVal length As Integer)
        Me.Address = address
        Me.Offset = offset
        Me.Length = length
        Me.Name = name
    End Sub
End Structure

''' <summary>
''' One MOSFET or power stage of the PID tools' loss model, as filled by their InitializeMosfet.
''' </summary>
Public Structure stMosfet
    Dim PartNo As String
    Dim Rds As Single
    Dim Rds10v As Single
    Dim Rg As Single
    Dim Vsp As Single
    Dim Vth As Single
    Dim Ciss As Single
    Dim Coss As Single
    Dim Qg As Single
    Dim Qgs As Single
    Dim Qrr As Single
End Structure

''' <summary>
''' One point of a Bode plot: phase in degrees and gain in dB.
''' </summary>
Public Structure stBode
    Dim Phase As Single
    Dim Gain As Single
End Structure
