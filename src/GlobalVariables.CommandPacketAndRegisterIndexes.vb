' Declares two value types shared through the GlobalVariables module: a USB command packet built
' from a 16-bit code, and one flat structure of Integer fields grouped by device family. Because
' stRegisterList has no constructor or initializers, every Integer field starts at zero, and the
' two enum fields start at the enum's zero value, until code assigns them. Any copy of a
' stRegisterList carries the fields of every family, whichever device it is used for.
Partial Module GlobalVariables
#Region "USB Command Protocol Structures"

    ''' <summary>
    ''' Data and Checksum are arrays, so assigning one packet to another copies the array
    ''' references, not their contents.
    ''' </summary>
    Public Structure stUsbCommandPacket
        Dim Length As Byte
        Dim Code As UInt16
        ''' <summary>
        ''' Declared without a size, so it is Nothing until a caller allocates it; reading it before
        ''' that throws.
        ''' </summary>
        Dim Data() As Byte
        Dim Checksum() As Byte

        ''' <summary>
        ''' Length is set to 3 and is not recomputed from Data or Checksum, which this constructor
        ''' leaves as Nothing. A packet made with New stUsbCommandPacket() and no argument keeps
        ''' Length 0 and Code 0.
        ''' </summary>
        Public Sub New(ByVal codeWord As UInt16)
            Length = 3
            Code = codeWord
        End Sub
    End Structure

#End Region

#Region "Registers Map Indexes"

    ''' <summary>
    ''' Every index field defaults to 0, so an index that was never assigned cannot be told apart
    ''' from one really set to 0.
    ''' </summary>
    Public Structure stRegisterList

#Region "Central Module Registers"

        ''' <summary>
        ''' FW_VERSION_STG1, FW_VERSION0 and FW_VERSION1 further down are separate fields, so
        ''' setting one leaves the others untouched.
        ''' </summary>
        Dim FW_VERSION As Integer


#End Region

#Region "Manhattan Registers"
        ''' <summary>
        ''' Manhattan PMBus Register List
        ''' </summary>
        Dim PMBUS_PAGE As Integer
        Dim VOUT_MODE As Integer
        ''' <summary>
        ''' Visual Basic identifiers ignore case, so a new field whose name differs from an existing
        ''' one only in case, such as VOUT_COMMAND, will not compile. Vout_MAX_VALUE and
        ''' Vout_NOMINAL below differ from VOUT_MAX by more than case, so they are distinct fields.
        ''' </summary>
        Dim Vout_COMMAND As Integer
        Dim VOUT_MAX As Integer
        Dim VOUT_MARGIN_HIGH As Integer
        Dim VOUT_MARGIN_LOW As Integer
        Dim OPERATION As Integer
        Dim VID_CODE As Integer
        Dim STATUS_WORD As Integer
        Dim STATUS_VOUT As Integer
        Dim STATUS_IOUT As Integer
        Dim STATUS_MFR_SPECIFIC As Integer
        Dim STATUS_TEMPERATURE As Integer
        Dim STATUS_CML As Integer
        Dim STORE_USER_ALL As Integer
        Dim IOUT_OC_FAULT_LIMIT As Integer
        Dim IOUT_OC_LV_FAULT_LIMIT As Integer
        Dim IOUT_OC_FAULT_RESPONSE As Integer
        Dim IOUT_OC_WARN_LIMIT As Integer
        Dim OT_WARN_LIMIT As Integer
        Dim OT_FAULT_LIMIT As Integer
        Dim OT_FAULT_RESPONSE As Integer
        Dim POWER_GOOD_ON As Integer
        ''' <summary>
        ''' READ_IOUT sits here, while READ_VOUT and READ_POUT are declared in the Rocky region; all
        ''' three are members of the same flat structure.
        ''' </summary>
        Dim READ_IOUT As Integer
        Dim READ_TEMPERATURE As Integer
        ''' <summary>
        ''' DEVICE_ID and ASIC_DEVICE_ID0 further down are separate fields from IC_DEVICE_ID.
        ''' </summary>
        Dim IC_DEVICE_ID As Integer
        Dim IC_DEVICE_REV As Integer
        Dim GET_FAULTS_INFO As Integer
        Dim OPERATION_LOADLINE As Integer
        Dim TEMPERATURE_CALIBRATION As Integer
        Dim ATE_CALIBRATION_VERSION As Integer
        Dim USER_CONFIGURATION As Integer

        ''' <summary>
        ''' Manhattan PMBus Extended Element
        ''' </summary>
        Dim INDIVIDUAL_VREF As Integer
        Dim VREF_BASE As Integer
        Dim VREF_CONTROL_BASE As Integer


        ''' <summary>
        ''' Manhattan PMBus Elements
        ''' </summary>
        Dim VMODE As Integer
        Dim Vout_MAX_VALUE As Integer
        Dim Vout_MARGIN_HIGH_VALUE As Integer
        Dim Vout_MARGIN_LOW_VALUE As Integer
        Dim Vout_NOMINAL_VALUE As Integer
        Dim Vout_NOMINAL As Integer

#End Region

#Region "Manhattan R1 & R2 Registers"
        ''' <summary>
        ''' Manhattan PMBus Register List
        ''' </summary>
        Dim FAULT_STATUS_INIT As Integer
        Dim FAULT_STATUS1 As Integer
        Dim FAULT_STATUS2 As Integer
        Dim IMON_CAL As Integer
        Dim BASELOAD_CURRENT_OFFSET As Integer
        Dim TMON_VOLTAGE As Integer
        Dim FILTER_CONFIG As Integer
        Dim TRACK_CONFIG As Integer

        ''' <summary>
        ''' Manhattan PMBus Elements
        ''' </summary>
        Dim CHANNEL_STATUS1_EN As ManhattanRegisterList.Manhattan_ConfigurationStatusOnOff
        Dim CHANNEL_STATUS0_EN As ManhattanRegisterList.Manhattan_ConfigurationStatusOnOff

#End Region

#Region "Manhattan SVID Registers"
        ''' <summary>
        ''' Manhattan SVID PMBus Register List
        ''' </summary>
        Dim SVID_COMMANDS As Integer
        Dim VOUT_D_V_UP As Integer
        Dim VOUT_D_V_DOWN As Integer
        Dim CHANNEL_CONFIG As Integer
        Dim LOADLINE_CONFIG As Integer

        ''' <summary>
        ''' Manhattan SVID PMBus Elements
        ''' </summary>
        Dim SVID_VOUT_MARGIN_HIGH As Integer
        Dim SVID_VOUT_MARGIN_LOW As Integer
        Dim SVID_T_ALERT As Integer
        Dim SVID_T_THERM As Integer
#End Region

#Region "Manhattan SVID R1 Registers"
        ''' <summary>
        ''' Manhattan SVID R1 PMBus Register List
        ''' </summary>
        Dim SVID_VR_TYPE1 As Integer
        Dim SVID_VR_PLATFORM1 As Integer
        Dim SVID_RESPONSE_SPEED As Integer
        Dim CHANNEL_CONFIG2 As Integer

#End Region

#Region "Comanche Registers"
        'Comanche registers list
        Dim DEVICE_ID As Integer
        Dim DEVICE_FAMILY As Integer
        Dim ROM_CRC_LSW As Integer
        Dim ROM_CRC_MSW As Integer
        Dim LOCAL_PMBUS_ADDR As Integer
        Dim PMBUS_PASSCODE As Integer
        Dim NVM_STATE As Integer
        Dim NVM_KEYS As Integer
        Dim LOCK_VALUE As Integer
        Dim LATCHED_SNAPSHOT_ADDR As Integer
        Dim LIVE_SNAPSHOT_ADDR As Integer
        Dim LIVE_SNAPSHOT_TRIGGER As Integer
        Dim REVISION_ID As Integer
        Dim GLOBAL_PRIM_PHASE_COUNT As Integer
        Dim GLOBAL_SEC_PHASE_COUNT As Integer
        Dim GLOBAL_STATUS_WORD As Integer
        Dim TOPOLOGY_TYPE As Integer
        Dim FW_VERSION_STG1 As Integer
        Dim IPC_REG_BANK As Integer
        Dim IPC_DATA_BUFFER As Integer
        Dim IPC_OP_STATUS As Integer

        'Comanche elements
        Dim SERIAL_NUMBER_BYTE0 As Integer
        Dim SERIAL_NUMBER_BYTE1 As Integer
        Dim SERIAL_NUMBER_BYTE2 As Integer
        Dim SERIAL_NUMBER_BYTE3 As Integer
        Dim SERIAL_NUMBER_BYTE4 As Integer
        Dim SERIAL_NUMBER_BYTE5 As Integer
        Dim SERIAL_NUMBER_BYTE6 As Integer
        Dim SERIAL_NUMBER_BYTE7 As Integer
        Dim SERIAL_NUMBER_BYTE8 As Integer
        Dim SERIAL_NUMBER_BYTE9 As Integer
        Dim SERIAL_NUMBER_BYTE10 As Integer
        Dim SERIAL_NUMBER_BYTE11 As Integer
        Dim SERIAL_NUMBER_BYTE12 As Integer
        Dim SERIAL_NUMBER_BYTE13 As Integer
        Dim SERIAL_NUMBER_BYTE14 As Integer
        Dim SERIAL_NUMBER_BYTE15 As Integer
        ''' <summary>
        ''' The package assembly date uses the same layout, six separate fields numbered 0 to 5.
        ''' </summary>
        Dim PACKAGE_ASSEMBLY_DATE_BYTE0 As Integer
        Dim PACKAGE_ASSEMBLY_DATE_BYTE1 As Integer
        Dim PACKAGE_ASSEMBLY_DATE_BYTE2 As Integer
        Dim PACKAGE_ASSEMBLY_DATE_BYTE3 As Integer
        Dim PACKAGE_ASSEMBLY_DATE_BYTE4 As Integer
        Dim PACKAGE_ASSEMBLY_DATE_BYTE5 As Integer
        Dim PRODUCTION_SITE_BYTE0 As Integer
        Dim PRODUCTION_SITE_BYTE1 As Integer
        Dim IPC_FAULT As Integer
        Dim IPC_BANK_ACK As Integer
        Dim IPC_REPLY_COMMAND As Integer
        Dim IPC_RESULT_CODE As Integer

#End Region

#Region "Rocky Registers"
        ''' <summary>
        ''' Unlike the other regions, the Rocky region has no summary comment.
        ''' </summary>
        Dim ROCKY_REVISION_REGISTER As Integer
        Dim FW_VERSION0 As Integer
        Dim FW_VERSION1 As Integer
        Dim ASIC_DEVICE_ID0 As Integer
        Dim ASIC_DEVICE_ID1 As Integer
        Dim ASIC_DEVICE_REV As Integer
        Dim READ_VOUT As Integer
        Dim READ_POUT As Integer
#End Region

    End Structure

#End Region

End Module
