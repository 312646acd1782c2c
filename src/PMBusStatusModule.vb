''' <summary>
''' Display text for every bit of each PMBus status register, one table per device family and
''' register, plus functions that pick a table and derive per-bit enable flags from it. Each entry
''' is either a label or the exact text "Not Supported", and that text alone marks a bit as unused.
''' </summary>
Module PMBusStatusModule
    ''' <summary>
    ''' These values do two jobs. They are labels in the WORD and BYTE tables for the summary bits
    ''' that point at a sub-register, and they are the statusName keys the DetermineStatusLabel
    ''' functions match. Changing a value changes both the shown text and the key callers must pass.
    ''' </summary>
    Public Const CONST_CML As String = "CML"
    Public Const CONST_TEMPERATURE As String = "TEMPERATURE"
    Public Const CONST_INPUT As String = "INPUT"
    Public Const CONST_IOUT As String = "IOUT"
    Public Const CONST_MFR_SPECIFIC As String = "MFR_SPECIFIC"
    Public Const CONST_VOUT As String = "VOUT"
    ''' <summary>
    ''' WORD and BYTE are only keys and never appear as labels. The temperature key is
    ''' "TEMPERATURE", even though the tables are named _TEMP.
    ''' </summary>
    Public Const CONST_WORD As String = "WORD"
    Public Const CONST_BYTE As String = "BYTE"

    'Initialize global array for  STATUS_LABELS for all device families
    '***************************************************************************************************
    '**********Acadia********************************************
    Public ACADIA_STATUS_WORD As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported", _      'BUSY - Manual states this bit is reserved
        "Not Supported", _      'UNKNOWN - Manual states this bit is reserved
        "Not Supported", _      'OTHER - Manual states this bit is reserved
        "Not Supported", _      'FANS - Manual says Reserved in ACADIA
        "POWER_GOOD#", _        'POWER_GOOD#
        CONST_MFR_SPECIFIC, _   'MFR_SPECIFIC
        CONST_INPUT, _          'INPUT
        CONST_IOUT, _           'IOUT/POUT
        CONST_VOUT}             'VOUT
    ''' <summary>
    ''' BYTE tables hold 8 entries and WORD tables 16, in bit order with bit 0 first. In the PMBus
    ''' layout the status byte is the low byte of the status word, so entries 0 to 7 of a family's
    ''' WORD table describe the same bits as its BYTE table. An edit to one should be checked
    ''' against the other. In the word tables, POWER_GOOD# follows the PMBus convention that a set
    ''' bit means the power-good signal is negated.
    ''' </summary>
    Public ACADIA_STATUS_BYTE As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported"}        'BUSY
    ''' <summary>
    ''' An entry is disabled on screen only when its text is exactly "Not Supported". Any other
    ''' text, even a near spelling, leaves the bit enabled. Removing or adding an entry shifts every
    ''' later label onto a different bit, and nothing here checks the length.
    ''' </summary>
    Public ACADIA_STATUS_VOUT As String() = {
        "Not Supported", _
        "Not Supported", _
        "TON_MAX_FAULT", _
        "VOUT_MAX_WARNING", _
        "VOUT_UV_FAULT", _
        "VOUT_UV_WARNING", _
        "VOUT_OV_WARNING", _
        "VOUT_OV_FAULT"}
    ''' <summary>
    ''' This is the default Acadia IOUT table. DetermineStatusLabelAcadia returns it unless the
    ''' board customer check selects ACADIA_STATUS_IOUT_HP.
    ''' </summary>
    Public ACADIA_STATUS_IOUT As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _          'Not Supported
        "IOUT Current Share Warn", _                'IOUT Current Share Warn
        "Not Supported", _      'Not Supported
        "IOUT_OC_WARNING", _      'IOUT_OC_WARNING
        "Not Supported", _      'Not Supported
        "IOUT_OC_FAULT"}         'IOUT_OC_FAULT
    ''' <summary>
    ''' Identical to ACADIA_STATUS_IOUT except for entry 3. Entry 3 reads "IOUT Phase Current
    ''' Imbalance" here and "IOUT Current Share Warn" there, so both tables give the same enable
    ''' flags.
    ''' </summary>
    Public ACADIA_STATUS_IOUT_HP As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _          'Not Supported
        "IOUT Phase Current Imbalance", _                    'Phase Current Imbalance
        "Not Supported", _      'Not Supported
        "IOUT_OC_WARNING", _      'IOUT_OC_WARNING
        "Not Supported", _      'Not Supported
        "IOUT_OC_FAULT"}         'IOUT_OC_FAULT
    Public ACADIA_STATUS_INPUT As String() = {
        "Not Supported", _      'Not Supported
        "IIN_OC_WARNING", _
        "Not Supported", _      'Not Supported
        "Off due to VIN_UV", _
        "Not Supported", _
        "VIN_UV_WARNING", _      '!!!Changed to VIN_UV_WARNINGS for Baxter
        "Not Supported", _           'Not Supported
        "VIN_OV_FAULT"}          'VIN_OV_FAULT
    Public ACADIA_STATUS_TEMP As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _       'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _               'Not Supported
        "Not Supported", _
        "Not Supported", _           'Not Supported
        "OT_WARNING", _
        "OT_FAULT"}
    Public ACADIA_STATUS_CML As String() = {
        "Not Supported", _      'Not Supported
        "Other Communication Errors", _       'Other Communication Errors
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "PEC Check Failed", _           'PEC Check Failed
        "Invalid/Unsupported Data", _               'Invalid/Unsupported Data
        "Invalid/Unsupported Command"}          'Invalid/Unsupported Command
    Public ACADIA_STATUS_MFR_SPECIFIC As String() = {
        "Phase Fault", _      'Phase Fault
        "TSEN Fault", _       'TSEN Fault
        "VAUX UV Fault", _      'VAUX UV Fault
        "Cycle-by-cycle Current Limit", _           'Cycle-by-cycle Current Limit
        "Not Supported", _      'Not Supported
        "Not Supported", _           'Not Supported
        "Not Supported", _               'Not Supported
        "Phase Fault"}

    '**********Baxter********************************************
    Public BAXTER_STATUS_WORD As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported", _      'BUSY - Manual states this bit is reserved
        "Not Supported", _      'UNKNOWN - Manual states this bit is reserved
        "Not Supported", _      'OTHER - Manual states this bit is reserved
        "Not Supported", _      'FANS - Manual says Reserved in ACADIA
        "POWER_GOOD#", _        'POWER_GOOD#
        CONST_MFR_SPECIFIC, _   'MFR_SPECIFIC
        CONST_INPUT, _          'INPUT
        CONST_IOUT, _           'IOUT/POUT
        CONST_VOUT}             'VOUT
    ''' <summary>
    ''' Baxter has its own arrays, even where the contents match Acadia's, so an edit to an Acadia
    ''' table does not carry over here.
    ''' </summary>
    Public BAXTER_STATUS_BYTE As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported"}        'BUSY

    Public BAXTER_STATUS_VOUT As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _      'Not Supported
        "TON_MAX_FAULT", _           'TON_MAX_FAULT
        "VOUT_MAX_WARNING", _
        "VOUT_UV_FAULT", _       'VOUT_UV_FAULT
        "VOUT_UV_WARNING", _       'VOUT_UV_WARNING
        "VOUT_OV_WARNING", _       'VOUT_OV_WARNING
        "VOUT_OV_FAULT"}
    Public BAXTER_STATUS_IOUT As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _           'Not Supported
        "Phase Current Imbalance", _
        "Not Supported", _       'Not Supported
        "IOUT_OC_WARNING", _
        "Not Supported", _      'Not Supported
        "IOUT_OC_FAULT"}         'IOUT_OC_FAULT
    Public BAXTER_STATUS_INPUT As String() = {
        "Not Supported", _      'Not Supported
        "IIN_OC_WARNING", _
        "Not Supported", _
        "Off due to VIN_UV", _
        "VIN_UV_FAULT", _
        "VIN_UV_WARNING", _       '!!!Changed to VIN_UV_WARNINGS for Baxter
        "Not Supported", _           'Not Supported
        "VIN_OV_FAULT"}          'VIN_OV_FAULT
    Public BAXTER_STATUS_TEMP As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _       'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _               'Not Supported
        "Not Supported", _
        "Not Supported", _           'Not Supported
        "OT_WARNING", _
        "OT_FAULT"}
    Public BAXTER_STATUS_CML As String() = {
        "Not Supported", _      'Not Supported
        "Other Communication Errors", _                'Other Communication Errors
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "PEC Check Failed", _           '1 - PEC Check Failed
        "Invalid/Unsupported Data", _      '1 - Invalid/Unsupported Data
        "Invalid/Unsupported Command"}          '1 - Invalid/Unsupported Command
    ''' <summary>
    ''' Bits 0 to 3 are used and 4 to 7 are off. SALEM_STATUS_MFR_SPECIFIC has the same contents but
    ''' is a separate array, so each must be edited on its own.
    ''' </summary>
    Public BAXTER_STATUS_MFR_SPECIFIC As String() = {
        "External Over Temp Fault", _
        "Unpopulated Phase", _
        "Driver Fault", _
        "Loss of Sync", _
        "Not Supported", _ 'Not Supported
        "Not Supported", _           'Not Supported
        "Not Supported", _   'Not Supported
        "Not Supported"}

    '-----------------------------------------------------------------------
    'Comanche family - Derivative of Acadia
    Public COMANCHE_STATUS_WORD As String() = {
        "Not Supported", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "Not Supported", _ 'UNIT IS OFF
        "Not Supported", _      'BUSY
        "Not Supported", _ 'UNKNOWN
        "Not Supported", _      'OTHER
        "Not Supported", _ 'FANS
        "POWER_GOOD#", _        'POWER_GOOD#
        CONST_MFR_SPECIFIC, _ 'MFR_SPECIFIC
        CONST_INPUT, _          'INPUT
        CONST_IOUT, _           'IOUT
        CONST_VOUT}             'VOUT
    ''' <summary>
    ''' Unlike Acadia, bits 0 and 6 are "Not Supported" here and in the Comanche WORD table, so
    ''' those bits come out disabled for this family.
    ''' </summary>
    Public COMANCHE_STATUS_BYTE As String() = {
        "Not Supported", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "Not Supported", _ 'UNIT IS OFF
        "Not Supported"}        'BUSY

    ''' <summary>
    ''' Every entry is "Not Supported", so GenerateStatusEnable returns eight False flags for this
    ''' register. The Comanche WORD table still labels the VOUT, IOUT and INPUT summary bits.
    ''' </summary>
    Public COMANCHE_STATUS_VOUT As String() = {
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}
    Public COMANCHE_STATUS_IOUT As String() = {
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _  'IOUT_OC_WARNING
        "Not Supported", _  'Not Supported
        "Not Supported"}
    Public COMANCHE_STATUS_INPUT As String() = {
        "Not Supported", _  'Reserved
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _
        "Not Supported", _  'Not Supported
        "Not Supported"}
    Public COMANCHE_STATUS_TEMP As String() = {
        "Not Supported", _  'Reserved
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "OT_WARNING", _
        "OT_FAULT"}
    Public COMANCHE_STATUS_CML As String() = {
        "Not Supported", _  'Not Supported
        "Other Communication Errors", _ 'Other Communication Errors
        "Not Supported", _  'Access to an invalid Device Address
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "PEC Check Failed", _  'PEC Check Failed
        "Invalid/Unsupported Data", _   'Invalid/Unsupported Data
        "Invalid/Unsupported Command"}  'Invalid/Unsupported Command
    ''' <summary>
    ''' Only bit 0 is used. This matches the MFR_SPECIFIC label at bit 12 of the Comanche WORD
    ''' table.
    ''' </summary>
    Public COMANCHE_STATUS_MFR_SPECIFIC As String() = {
        "Unpopulated Phase", _  'Unpopulated Phase
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _  'Not Supported
        "Not Supported", _   'Not Supported
        "Not Supported"}    'Not Supported

    '---------------------------------------------------
    'M2 Status Bits
    Public M2_STATUS_WORD As String() = {
        "Not Supported", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _            'UNIT IS OFF
        "BUSY", _               'BUSY
        "Not Supported", _            'UNKNOWN
        "Not Supported", _                   'OTHER
        "Not Supported", _              'FANS
        "Loop is not ready", _                   'Loop is not ready
        "Not Supported", _           'MANUFACTURE_SPECIFIC_FAULT
        CONST_INPUT, _          'INPUT
        CONST_IOUT, _           'IOUT
        CONST_VOUT}             'VOUT
    ''' <summary>
    ''' The M2 WORD table above marks bit 0 "Not Supported" and labels bit 7 "BUSY", while this
    ''' table does the opposite for those two bits. The enable state of those bits therefore depends
    ''' on which register is shown. The M2 WORD table also labels bit 11 "Loop is not ready" in
    ''' place of POWER_GOOD#.
    ''' </summary>
    Public M2_STATUS_BYTE As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported"}        'BUSY
    ''' <summary>
    ''' All M2 sub-register tables except TEMP and CML are fully "Not Supported", so only those two
    ''' give any enabled bits.
    ''' </summary>
    Public M2_STATUS_VOUT As String() = {
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}
    Public M2_STATUS_IOUT As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _          'Not Supported
        "Not Supported", _                'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _      'IOUT_OC_WARNING
        "Not Supported", _      'Not Supported
        "Not Supported"}         'IOUT_OC_FAULT
    Public M2_STATUS_INPUT As String() = {
        "Not Supported", _  'Not Supported
        "Not Supported", _ 'Not Supported
        "Not Supported", _          'Not Supported
        "Not Supported", _          'Not Supported
        "Not Supported", _ 'Not Supported
        "Not Supported", _           'VIN_UV_WARNINGS
        "Not Supported", _              'Not Supported
        "Not Supported"}          'VIN_OV_FAULT
    Public M2_STATUS_TEMP As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _       'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _               'Not Supported
        "Not Supported", _
        "Not Supported", _           'Not Supported
        "OT_WARNING", _
        "OT_FAULT"}
    ''' <summary>
    ''' Only bit 5 is enabled here, while other families also enable bits 1, 6 and 7.
    ''' </summary>
    Public M2_STATUS_CML As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _          'Not Supported
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _ 'Not Supported
        "PEC Check Failed", _           'PEC Check Failed
        "Not Supported", _                'Not Supported
        "Not Supported"}
    Public M2_STATUS_MFR_SPECIFIC As String() = {
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}

    '---------------------------------------------------
    'Manhattan Status bits
    Public MANHATTAN_STATUS_WORD As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported", _      'BUSY - Manual states this bit is reserved
        "Not Supported", _      'UNKNOWN - Manual states this bit is reserved
        "Not Supported", _      'OTHER - Manual states this bit is reserved
        "Not Supported", _      'FANS - Manual says Reserved in ACADIA
        "POWER_GOOD#", _        'POWER_GOOD#
        CONST_MFR_SPECIFIC, _   'MFR_SPECIFIC
        CONST_INPUT, _          'INPUT
        CONST_IOUT, _           'IOUT/POUT
        CONST_VOUT}             'VOUT
    ''' <summary>
    ''' The three Manhattan family names in DetermineStatusLabel all resolve to these same
    ''' MANHATTAN_ arrays.
    ''' </summary>
    Public MANHATTAN_STATUS_BYTE As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported"}        'BUSY
    Public MANHATTAN_STATUS_VOUT As String() = {
        "Not Supported", _
        "Not Supported", _
        "TON_MAX_FAULT", _
        "VOUT_MAX_WARNING", _
        "VOUT_UV_FAULT", _
        "VOUT_UV_WARNING", _
        "VOUT_OV_WARNING", _
        "VOUT_OV_FAULT"}
    Public MANHATTAN_STATUS_IOUT As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _          'Not Supported
        "Not Supported", _                'Not Supported
        "Not Supported", _      'Not Supported
        "IOUT_OC_WARNING", _      'IOUT_OC_WARNING
        "Not Supported", _      'Not Supported
        "IOUT_OC_FAULT"}         'IOUT_OC_FAULT
    ''' <summary>
    ''' Bit 4 is "Not Supported" here, while Rocky, Baxter and Salem label it VIN_UV_FAULT.
    ''' </summary>
    Public MANHATTAN_STATUS_INPUT As String() = {
        "Not Supported", _  'Not Supported
        "Not Supported", _               'Not Supported
        "Not Supported", _
        "Off due to VIN_UV", _
        "Not Supported", _
        "VIN_UV_WARNING", _       'VIN_UV WARNING - FPGA v.47-09 and beyond
        "Not Supported", _           'Not Supported
        "VIN_OV_FAULT"}          'VIN_OV_FAULT
    Public MANHATTAN_STATUS_TEMP As String() = {
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _               'Not Supported
        "Not Supported", _   'Reserved
        "Not Supported", _           'Not Supported
        "OT_WARNING", _
        "OT_FAULT"}
    Public MANHATTAN_STATUS_CML As String() = {
        "Not Supported", _      'Not Supported
        "Other Communication Errors", _       'Other Communication Errors
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "PEC Check Failed", _           '1 - PEC Check Failed
        "Invalid/Unsupported Data", _               '1 - Invalid/Unsupported Data
        "Invalid/Unsupported Command"}          '1 - Invalid/Unsupported Command
    Public MANHATTAN_STATUS_MFR_SPECIFIC As String() = {
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported"}

    '---------------------------------------------------
    'Rocky Status Bits
    Public ROCKY_STATUS_WORD As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "BUSY", _               'BUSY
        "Not Supported", _            'UNKNOWN
        "Not Supported", _                   'OTHER
        "Not Supported", _              'FANS
        "POWER_GOOD#", _                   'POWER_GOOD#
        "Not Supported", _           'MANUFACTURE_SPECIFIC_FAULT
        CONST_INPUT, _          'INPUT
        "IOUT_POUT", _           'IOUT
        CONST_VOUT}             'VOUT
    ''' <summary>
    ''' The Rocky and RockyR2 WORD tables label bit 14 "IOUT_POUT" rather than CONST_IOUT, so that
    ''' label is not one of the keys DetermineStatusLabelRocky accepts. Rocky marks BUSY as
    ''' supported in both its word and byte tables, and RockyR2 in neither.
    ''' </summary>
    Public ROCKY_STATUS_BYTE As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "BUSY"}        'BUSY
    Public ROCKY_STATUS_VOUT As String() = {
        "Not Supported", _
        "Not Supported", _
        "TON_MAX_FAULT", _
        "VOUT_MAX_WARNING", _
        "VOUT_UV_FAULT", _
        "VOUT_UV_WARNING", _
        "VOUT_OV_WARNING", _
        "VOUT_OV_FAULT"}
    Public ROCKY_STATUS_IOUT As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _          'Not Supported
        "Not Supported", _                'Not Supported
        "Not Supported", _      'Not Supported
        "IOUT_OC_WARNING", _      'IOUT_OC_WARNING
        "Not Supported", _      'Not Supported
        "IOUT_OC_FAULT"}         'IOUT_OC_FAULT
    Public ROCKY_STATUS_INPUT As String() = {
        "Not Supported", _  'Not Supported
        "Not Supported", _               'Not Supported
        "Not Supported", _
        "Off due to VIN_UV", _
        "VIN_UV_FAULT", _
        "VIN_UV_WARNING", _       'VIN_UV WARNING - FPGA v.47-09 and beyond
        "Not Supported", _           'Not Supported
        "VIN_OV_FAULT"}          'VIN_OV_FAULT
    Public ROCKY_STATUS_TEMP As String() = {
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _               'Not Supported
        "Not Supported", _   'Reserved
        "Not Supported", _           'Not Supported
        "OT_WARNING", _
        "OT_FAULT"}
    ''' <summary>
    ''' Rocky and RockyR2 use their own CML wording. Only the displayed text differs, because the
    ''' enable flags depend solely on the "Not Supported" text.
    ''' </summary>
    Public ROCKY_STATUS_CML As String() = {
        "Not Supported", _      'Not Supported
        "Other communication faults", _       'Other Communication Errors
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Packet error check failed", _           '1 - PEC Check Failed
        "Invalid/unsupported data received", _               '1 - Invalid/Unsupported Data
        "Invalid/unsupported command received"}          '1 - Invalid/Unsupported Command
    Public ROCKY_STATUS_MFR_SPECIFIC As String() = {
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}

    'RockyR2 Status Bits
    Public ROCKYR2_STATUS_WORD As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported", _               'BUSY - Manual states this bit is reserved
        "Not Supported", _            'UNKNOWN
        "Not Supported", _                   'OTHER
        "Not Supported", _              'FANS
        "POWER_GOOD#", _                   'POWER_GOOD#
        "Not Supported", _           'MANUFACTURE_SPECIFIC_FAULT
        CONST_INPUT, _          'INPUT
        "IOUT_POUT", _           'IOUT
        CONST_VOUT}             'VOUT
    ''' <summary>
    ''' Matches ROCKY_STATUS_BYTE except bit 7, which is "Not Supported" here.
    ''' </summary>
    Public ROCKYR2_STATUS_BYTE As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported"}        'BUSY
    Public ROCKYR2_STATUS_VOUT As String() = {
        "Not Supported", _
        "Not Supported", _
        "TON_MAX_FAULT", _
        "VOUT_MAX_WARNING", _
        "VOUT_UV_FAULT", _
        "VOUT_UV_WARNING", _
        "VOUT_OV_WARNING", _
        "VOUT_OV_FAULT"}
    Public ROCKYR2_STATUS_IOUT As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _                'Not Supported
        "Not Supported", _          'Not Supported
        "Not Supported", _                'Not Supported
        "Not Supported", _      'Not Supported
        "IOUT_OC_WARNING", _      'IOUT_OC_WARNING
        "Not Supported", _      'Not Supported
        "IOUT_OC_FAULT"}         'IOUT_OC_FAULT
    ''' <summary>
    ''' Unlike Rocky, RockyR2 enables bit 1 (IIN_OC_WARNING) and disables bit 4.
    ''' </summary>
    Public ROCKYR2_STATUS_INPUT As String() = {
        "Not Supported", _      'Not Supported
        "IIN_OC_WARNING", _
        "Not Supported", _
        "Off due to VIN_UV", _
        "Not Supported", _
        "VIN_UV_WARNING", _
        "Not Supported", _           'Not Supported
        "VIN_OV_FAULT"}          'VIN_OV_FAULT
    Public ROCKYR2_STATUS_TEMP As String() = {
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _               'Not Supported
        "Not Supported", _   'Reserved
        "Not Supported", _           'Not Supported
        "OT_WARNING", _
        "OT_FAULT"}
    Public ROCKYR2_STATUS_CML As String() = {
        "Not Supported", _      'Not Supported
        "Other communication faults", _                    'Other Communication Errors
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Packet error check failed", _              '1 - PEC Check Failed
        "Invalid/unsupported data received", _              '1 - Invalid/Unsupported Data
        "Invalid/unsupported command received"}          '1 - Invalid/Unsupported Command
    Public ROCKYR2_STATUS_MFR_SPECIFIC As String() = {
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}

    '-----------------------------------------------------
    'Salem Status bits
    Public SALEM_STATUS_WORD As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported", _      'BUSY - Manual states this bit is reserved
        "Not Supported", _      'UNKNOWN - Manual states this bit is reserved
        "Not Supported", _      'OTHER - Manual states this bit is reserved
        "Not Supported", _      'FANS - Manual says Reserved in ACADIA
        "POWER_GOOD#", _        'POWER_GOOD#
        CONST_MFR_SPECIFIC, _   'MFR_SPECIFIC
        CONST_INPUT, _          'INPUT
        CONST_IOUT, _           'IOUT/POUT
        CONST_VOUT}             'VOUT
    Public SALEM_STATUS_BYTE As String() = {
        "NONE OF THE ABOVE", _  'OPERATION
        CONST_CML, _            'CML
        CONST_TEMPERATURE, _    'TEMPERATURE
        "VIN_UV_FAULT", _       'VIN_UV_FAULT
        "IOUT_OC_FAULT", _      'IOUT_OC FAULT
        "VOUT_OV_FAULT", _      'VOUT_OV FAULT
        "OFF", _                'UNIT IS OFF
        "Not Supported"}        'BUSY
    Public SALEM_STATUS_VOUT As String() = {
        "Not Supported", _
        "Not Supported", _
        "TON_MAX_FAULT", _
        "VOUT_MAX_WARNING", _
        "VOUT_UV_FAULT", _
        "VOUT_UV_WARNING", _
        "VOUT_OV_WARNING", _
        "VOUT_OV_FAULT"}
    ''' <summary>
    ''' Salem labels bit 3 "Phase Current Imbalance" and bit 5 IOUT_OC_WARNING, like Baxter.
    ''' Acadia's tables use different bit 3 text.
    ''' </summary>
    Public SALEM_STATUS_IOUT As String() = {
        "Not Supported", _      'Not Supported
        "Not Supported", _      'Not Supported
        "Not Supported", _
        "Phase Current Imbalance", _
        "Not Supported", _      'RESERVED 4
        "IOUT_OC_WARNING", _      'IOUT_OC_WARNING
        "Not Supported", _      'Not Supported
        "IOUT_OC_FAULT"}        'IOUT_OC_FAULT
    Public SALEM_STATUS_INPUT As String() = {
        "Not Supported", _      'Not Supported
        "IIN_OC_WARNING", _
        "Not Supported", _
        "Off due to VIN_UV", _
        "VIN_UV_FAULT", _
        "VIN_UV_WARNING", _
        "Not Supported", _           'Not Supported
        "VIN_OV_FAULT"}          'VIN_OV_FAULT
    Public SALEM_STATUS_TEMP As String() = {
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _   'Reserved
        "Not Supported", _               'Not Supported
        "Not Supported", _   'Reserved
        "Not Supported", _           'Not Supported
        "OT_WARNING", _
        "OT_FAULT"}
    Public SALEM_STATUS_CML As String() = {
        "Not Supported", _      'Not Supported
        "Other Communication Errors", _                    'Other Communication Errors
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "PEC Check Failed", _              '1 - PEC Check Failed
        "Invalid/Unsupported Data", _              '1 - Invalid/Unsupported Data
        "Invalid/Unsupported Command"}          '1 - Invalid/Unsupported Command
    Public SALEM_STATUS_MFR_SPECIFIC As String() = {
        "External Over Temp Fault", _
        "Unpopulated Phase", _
        "Driver Fault", _
        "Loss of Sync", _
        "Not Supported", _ 'Not Supported
        "Not Supported", _           'Not Supported
        "Not Supported", _   'Not Supported
        "Not Supported"}

    '---------------------------------------------------
    'Function Returns the array of booleans for each bit to be enabled in the DLG based on the label name
    'Input for needed_status_label is the text name for the bit
    'Returns  a boolean array
    Public Function GenerateStatusEnable(ByVal statusLabel() As String) As Boolean()

        ' The result has one flag per label, in the same order, so flag n belongs to the same bit
        ' as label n. Example: ACADIA_STATUS_TEMP gives False for entries 0 to 5 and True for
        ' entries 6 and 7.
        Dim ENABLE_STATUS() As Boolean                      'Create the return variable
        ' The upper bound is Count - 1, so an empty label array gives a zero-length result and the
        ' loop below does not run. A Nothing argument throws here, which happens when an unmatched
        ' DetermineStatusLabel call's result is passed straight in.
        ReDim ENABLE_STATUS(statusLabel.Count - 1)          'Resize the variable 

        For iCount As Integer = 0 To statusLabel.Count - 1
            ' This literal must stay exactly in step with the "Not Supported" text used in the
            ' tables. A table entry spelled differently is treated as a supported bit.
            If (statusLabel(iCount) <> "Not Supported") Then  'Check if status is used in that family
                ENABLE_STATUS(iCount) = True                'Enable status byte if bit is used
            Else
                ENABLE_STATUS(iCount) = False               'Disable status byte if bit is not used
            End If
        Next

        ' A new array is built on each call, so changing the returned flags does not affect the
        ' label tables.
        Return ENABLE_STATUS
    End Function

    '---------------------------------------------------
    'Function to determine proper status label array based on device family
    'Returns Status Label list for status family sent in
    Public Function DetermineStatusLabel(ByVal deviceFamily As String, ByVal statusName As String) As String()
        ' Stays unassigned when no Case matches, so an unknown family name makes this function
        ' return Nothing.
        Dim CALLED_STATUS_LABEL() As String         'Return Variable

        Select Case deviceFamily
            ' Family names must match these strings exactly. Several device revisions share one
            ' table set, so adding a new revision that reuses an existing family's tables only
            ' needs its name added to that Case.
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                CALLED_STATUS_LABEL = DetermineStatusLabelAcadia(statusName)

            Case "Baxter"
                CALLED_STATUS_LABEL = DetermineStatusLabelBaxter(statusName)

            Case "Comanche"
                CALLED_STATUS_LABEL = DetermineStatusLabelComanche(statusName)

            Case "M2"
                CALLED_STATUS_LABEL = DetermineStatusLabelM2(statusName)

            ' The SVID variants use the same Manhattan tables, so a change there applies to all
            ' three names.
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                CALLED_STATUS_LABEL = DetermineStatusLabelManhattan(statusName)

            Case "Rocky"
                CALLED_STATUS_LABEL = DetermineStatusLabelRocky(statusName)

            Case "RockyR2"
                CALLED_STATUS_LABEL = DetermineStatusLabelRockyR2(statusName)

            Case "Salem"
                CALLED_STATUS_LABEL = DetermineStatusLabelSalem(statusName)

        End Select

        ' This is the shared module-level array itself, not a copy. Writing into it changes the
        ' labels for every later lookup of that family and register, and for any code reading the
        ' public field.
        Return CALLED_STATUS_LABEL
    End Function

    '---------------------------------------------------
    'Function to determine status label for Acadia family
    Public Function DetermineStatusLabelAcadia(ByVal statusName As String) As String()
        ' A statusName that matches no Case falls out of the Select without a Return, so the
        ' function returns Nothing. Callers must pass one of the CONST_ keys, for example
        ' CONST_TEMPERATURE rather than "TEMP".
        Select Case statusName
            Case CONST_WORD
                Return ACADIA_STATUS_WORD
            Case CONST_BYTE
                Return ACADIA_STATUS_BYTE
            Case CONST_VOUT
                Return ACADIA_STATUS_VOUT
            Case CONST_IOUT
                ' The customer setting is read on every call, so the IOUT table returned for
                ' Acadia follows the current board. The two possible tables differ only in the
                ' text of bit 3.
                If GlobalVariables.Board.Customer = "IXVEVO" Then
                    Return ACADIA_STATUS_IOUT_HP
                Else
                    Return ACADIA_STATUS_IOUT
                End If

            ' The key is CONST_TEMPERATURE, the same string that labels bit 2 in the WORD and BYTE
            ' tables.
            Case CONST_TEMPERATURE
                Return ACADIA_STATUS_TEMP
            Case CONST_INPUT
                Return ACADIA_STATUS_INPUT
            Case CONST_CML
                Return ACADIA_STATUS_CML
            Case CONST_MFR_SPECIFIC
                Return ACADIA_STATUS_MFR_SPECIFIC
        End Select

    End Function

    '---------------------------------------------------
    'Function to determine status label for Baxter family
    Public Function DetermineStatusLabelBaxter(ByVal statusName As String) As String()
        ' Same key set as DetermineStatusLabelAcadia, but with no customer-dependent IOUT choice.
        ' An unmatched statusName returns Nothing.
        Select Case statusName
            Case CONST_WORD
                Return BAXTER_STATUS_WORD
            Case CONST_BYTE
                Return BAXTER_STATUS_BYTE
            Case CONST_VOUT
                Return BAXTER_STATUS_VOUT
            Case CONST_IOUT
                Return BAXTER_STATUS_IOUT
            Case CONST_TEMPERATURE
                Return BAXTER_STATUS_TEMP
            Case CONST_INPUT
                Return BAXTER_STATUS_INPUT
            Case CONST_CML
                Return BAXTER_STATUS_CML
            Case CONST_MFR_SPECIFIC
                Return BAXTER_STATUS_MFR_SPECIFIC
        End Select
    End Function

    '---------------------------------------------------
    'Function to determine status label for Comanche family
    'Comanche based off Acadia because lots of similarities there
    Public Function DetermineStatusLabelComanche(ByVal statusName As String) As String()
        ' The returned arrays are Comanche's own, so edits to Acadia tables do not reach this
        ' family. An unmatched statusName returns Nothing.
        Select Case statusName
            Case CONST_WORD
                Return COMANCHE_STATUS_WORD
            Case CONST_BYTE
                Return COMANCHE_STATUS_BYTE
            Case CONST_VOUT
                Return COMANCHE_STATUS_VOUT
            Case CONST_IOUT
                Return COMANCHE_STATUS_IOUT
            Case CONST_TEMPERATURE
                Return COMANCHE_STATUS_TEMP
            Case CONST_INPUT
                Return COMANCHE_STATUS_INPUT
            Case CONST_CML
                Return COMANCHE_STATUS_CML
            Case CONST_MFR_SPECIFIC
                Return COMANCHE_STATUS_MFR_SPECIFIC
        End Select
    End Function

    '---------------------------------------------------
    'Function to determine status label for M2 family
    Public Function DetermineStatusLabelM2(ByVal statusName As String) As String()
        ' An unmatched statusName returns Nothing. Most M2 sub-register tables returned here are
        ' entirely "Not Supported".
        Select Case statusName
            Case CONST_WORD
                Return M2_STATUS_WORD
            Case CONST_BYTE
                Return M2_STATUS_BYTE
            Case CONST_VOUT
                Return M2_STATUS_VOUT
            Case CONST_IOUT
                Return M2_STATUS_IOUT
            Case CONST_TEMPERATURE
                Return M2_STATUS_TEMP
            Case CONST_INPUT
                Return M2_STATUS_INPUT
            Case CONST_CML
                Return M2_STATUS_CML
            Case CONST_MFR_SPECIFIC
                Return M2_STATUS_MFR_SPECIFIC
        End Select
    End Function

    '---------------------------------------------------
    'Function to determine status label for Manhattan family
    Public Function DetermineStatusLabelManhattan(ByVal statusName As String) As String()
        ' An unmatched statusName returns Nothing.
        Select Case statusName
            Case CONST_WORD
                Return MANHATTAN_STATUS_WORD
            Case CONST_BYTE
                Return MANHATTAN_STATUS_BYTE
            Case CONST_VOUT
                Return MANHATTAN_STATUS_VOUT
            Case CONST_IOUT
                Return MANHATTAN_STATUS_IOUT
            Case CONST_TEMPERATURE
                Return MANHATTAN_STATUS_TEMP
            Case CONST_INPUT
                Return MANHATTAN_STATUS_INPUT
            Case CONST_CML
                Return MANHATTAN_STATUS_CML
            Case CONST_MFR_SPECIFIC
                Return MANHATTAN_STATUS_MFR_SPECIFIC
        End Select
    End Function
    '---------------------------------------------------
    'Function to determine status label for Rocky family
    Public Function DetermineStatusLabelRocky(ByVal statusName As String) As String()
        ' An unmatched statusName returns Nothing. The "IOUT_POUT" label from the Rocky WORD table
        ' is not a key here, so only CONST_IOUT selects ROCKY_STATUS_IOUT.
        Select Case statusName
            Case CONST_WORD
                Return ROCKY_STATUS_WORD
            Case CONST_BYTE
                Return ROCKY_STATUS_BYTE
            Case CONST_VOUT
                Return ROCKY_STATUS_VOUT
            Case CONST_IOUT
                Return ROCKY_STATUS_IOUT
            Case CONST_TEMPERATURE
                Return ROCKY_STATUS_TEMP
            Case CONST_INPUT
                Return ROCKY_STATUS_INPUT
            Case CONST_CML
                Return ROCKY_STATUS_CML
            Case CONST_MFR_SPECIFIC
                Return ROCKY_STATUS_MFR_SPECIFIC
        End Select
    End Function

    '---------------------------------------------------
    'Function to determine status label for RockyR2 family
    Public Function DetermineStatusLabelRockyR2(ByVal statusName As String) As String()
        ' An unmatched statusName returns Nothing. As with Rocky, only CONST_IOUT selects the IOUT
        ' table.
        Select Case statusName
            Case CONST_WORD
                Return ROCKYR2_STATUS_WORD
            Case CONST_BYTE
                Return ROCKYR2_STATUS_BYTE
            Case CONST_VOUT
                Return ROCKYR2_STATUS_VOUT
            Case CONST_IOUT
                Return ROCKYR2_STATUS_IOUT
            Case CONST_TEMPERATURE
                Return ROCKYR2_STATUS_TEMP
            Case CONST_INPUT
                Return ROCKYR2_STATUS_INPUT
            Case CONST_CML
                Return ROCKYR2_STATUS_CML
            Case CONST_MFR_SPECIFIC
                Return ROCKYR2_STATUS_MFR_SPECIFIC
        End Select
    End Function


    '---------------------------------------------------
    'Function to determine status label for Salem family
    Public Function DetermineStatusLabelSalem(ByVal statusName As String) As String()
        ' An unmatched statusName returns Nothing.
        Select Case statusName
            Case CONST_WORD
                Return SALEM_STATUS_WORD
            Case CONST_BYTE
                Return SALEM_STATUS_BYTE
            Case CONST_VOUT
                Return SALEM_STATUS_VOUT
            Case CONST_IOUT
                Return SALEM_STATUS_IOUT
            Case CONST_TEMPERATURE
                Return SALEM_STATUS_TEMP
            Case CONST_INPUT
                Return SALEM_STATUS_INPUT
            Case CONST_CML
                Return SALEM_STATUS_CML
            Case CONST_MFR_SPECIFIC
                Return SALEM_STATUS_MFR_SPECIFIC
        End Select
    End Function

End Module
