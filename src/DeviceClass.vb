#Region "Option Statements"

Option Explicit On

#End Region

''' <summary>
''' One controller chip, chosen by part number. It holds the family, product code, bus address,
''' per-loop settings in LoopNumber and a register image in the buffer. A part number that matches
''' no case leaves Family, LoopNumber and both buffers Nothing, NumberOfLoops at 0 and i2cAddress at
''' &amp;H8.
''' </summary>
Public Class DeviceClass
    Implements IDisposable
#Region "Definitions"

#Region "Private Class Variables"
    ''' <summary>
    ''' Holds the silicon version, set per family in New: 0 for Acadia, Evsanor and TERMINATORFPGA;
    ''' 1 for AcadiaR1, AcadiaR2 and AcadieR0; 2 for RockyR2; and 3 or 4 for the Manhattan parts.
    ''' Baxter, Comanche, Katahdin, Meldara, Rocky, Salem and M2 never assign it, so they keep the
    ''' Integer default 0. The public SiliconVersion setter can change it later without reloading
    ''' any default table.
    ''' </summary>
    Private _siliconVersion As Integer
    ''' <summary>
    ''' Family name text chosen in New from the part number. LoopClass.New branches on this same
    ''' text, so any family string added or renamed here must also match a case there, or that
    ''' family's loops fall into LoopClass's Case Else. MeldaraB is already in that position and
    ''' gets the generic loop defaults.
    ''' </summary>
    Private _family As String
    ''' <summary>
    ''' Several families share a code. Acadia, AcadiaR1, AcadiaR2 and TerminatorR0 all use &amp;H5.
    ''' Rocky and RockyR2 use &amp;H3. Meldara and MeldaraB use &amp;H7. The three ManhattanSVID
    ''' variants use &amp;H8. Code that must tell these apart has to read Family rather than
    ''' FamilyCode.
    ''' </summary>
    Private _familyCode As Byte
    ''' <summary>
    ''' Kept exactly as passed to New. The outer Select Case and every nested per-part Select Case
    ''' in New branch on this field, and it is also passed to the AcadiaR2 configuration check and
    ''' to LoopClass for the Manhattan families.
    ''' </summary>
    Private _partNumber As String
    ''' <summary>
    ''' Per-part product code. A part and its revision variants share one code, so IR35207,
    ''' IR35207R1 and IR35207R2 all take &amp;H56. IR3541 and CHL8225G both take &amp;H3.
    ''' TERMINATORFPGA sets none, so it keeps 0.
    ''' </summary>
    Private _productID As Byte
    ''' <summary>
    ''' Display text. It holds either the part number itself, the part number with its R0, R1 or R2
    ''' suffix cut off, or, for the ManhattanSVID families, a current-rating text that replaces the
    ''' part number entirely.
    ''' </summary>
    Private _deviceText As String
    ''' <summary>
    ''' Starts at 0 and changes only through I2CAddressOffset. Nothing in this class adds it to
    ''' _i2cAddress or to any LoopClass PMBus address, so whatever combines them lives outside this
    ''' class.
    ''' </summary>
    Private _i2cAddressOffset As Byte = 0
    Private _i2cAddress As Byte
    ''' <summary>
    ''' Starts at 0 and, like the I2C offset, is only stored and returned. It is not applied to the
    ''' PMBusAddress values that LoopClass.New assigns.
    ''' </summary>
    Private _pmbusAddressOffset As Byte = 0
    ''' <summary>
    ''' Every family case in New clears this Byte to 0, and an unmatched part number leaves it at
    ''' the same default. Afterwards it changes only through the i2cOK property.
    ''' </summary>
    Private _i2cOK As Byte
    ''' <summary>
    ''' Loop count that sizes LoopNumber. It is 1 for Katahdin, the Manhattan families,
    ''' TERMINATORFPGA, IR3590 and IR3590B; 5 for Rocky and RockyR2; and 2 for every other matched
    ''' part. It stays 0 for an unmatched part and for the AcadiaR2 file-error exit.
    ''' </summary>
    Private _numberOfLoops As Integer
    ''' <summary>
    ''' Per-loop phase limits, indexed like LoopNumber. Each entry is passed by value to the
    ''' matching LoopClass constructor, so changing an entry after New does not reach that loop's
    ''' MaxNumberofPhases.
    ''' </summary>
    Private _maxPhaseConfig() As Integer
    ''' <summary>
    ''' Register image with one two-character hex text per address. New fills it with "00" when
    ''' UsbOk is True and from the family default table otherwise. The Buffer indexer and the
    ''' array-valued Buffer property both expose this same array, so edits through either are seen
    ''' by both.
    ''' </summary>
    Private _buffer() As String
    Private _localBuffer() As String
    ''' <summary>
    ''' Only the Baxter and Salem cases fill these entries with "00". For every other family they
    ''' hold Nothing until set.
    ''' </summary>
    Private _muxedReadOnly(31) As String
    ''' <summary>
    ''' Thirty-two Integer slots exposed as MinMax. The Meldara and Salem cases clear all of them in
    ''' New. Being an Integer array, it already reads 0 in every family before any clearing runs.
    ''' </summary>
    Private _minMax(31) As Integer
    ''' <summary>
    ''' Eight per-phase current slots exposed as PhaseCurrent. Integer entries start at 0, so the
    ''' clearing loops in New leave the stored values as they already were on a new object.
    ''' </summary>
    Private _iPhase(7) As Integer
    ''' <summary>
    ''' Set to False explicitly by the Acadia, AcadiaR1, AcadiaR2, AcadieR0, Evsanor, Rocky, RockyR2
    ''' and TERMINATORFPGA cases. The other families keep the Boolean default, which is also False,
    ''' so every new device starts with CombinedCD False.
    ''' </summary>
    Private _combinedCD As Boolean
    Private _internalDriver As Boolean
    Private _configFile As String
    ''' <summary>
    ''' Starts as "Intel". The setter stores any text, so the three values named in the trailing
    ''' note are a convention only; nothing in this class checks against them.
    ''' </summary>
    Private _deviceMode As String = "Intel"              ' Intel, AMD, Custom
    ''' <summary>
    ''' Initial mode text. New does not change it for any part number, so every device starts with
    ''' this value until VRMode is set.
    ''' </summary>
    Private _vrMode As String = "VR12.0"
    ''' <summary>
    ''' Initial AMD mode text. Like the other mode strings, it is only stored and returned through
    ''' AMDMode; nothing here reads it to choose behaviour.
    ''' </summary>
    Private _amdMode As String = "SVI1"
    Private _i2cSaddr As Byte                           ' STD address
    Private _svidSaddr As Byte                          ' SVID address
    Private _i2cTemp1 As Byte                           ' Temp1 register value returned from PMBus read to verify I2C address found error
    Private _i2cTemp2 As Byte                           ' Temp2 register value returned from PMBus read to verify I2C address found error
    Private _i2cVcc As Single                           ' Vcc register value returned from PMBus read STATUS_VOUT register
    Private _phaseFault As Integer                      ' Phase Fault register value returned from PMBus read OCPHASEFAULT register
    Private _i2cVdrv As Single                          ' Vdrv register value returned from PMBus read STATUS_IOUT register
    Private _i2cVin As Single = 12                      ' Vin register value returned from PMBus read STATUS_INPUT register
    Private _i2cVaux As Single                          ' Vaux register value returned from PMBus read MFR_DEVICE_SETUP register
    Private _i2cVaux2 As Single                         ' Vaux2 register value returned from PMBus read MFR_AUX2 register
    ''' <summary>
    ''' The three voltage flags start False and change only through VauxLow, VinHigh and VinLow.
    ''' This class never derives them by comparing the stored Vin or Vaux readings against any
    ''' limit.
    ''' </summary>
    Private _vauxLow As Boolean = False
    Private _vinHigh As Boolean = False
    Private _vinLow As Boolean = False
    ''' <summary>
    ''' User-entered input voltage. Unlike _i2cVin, which starts at 12, this starts at the Single
    ''' default 0 until UserInputVin is set.
    ''' </summary>
    Private _userInputVin As Single
    Private _userInputAddrOffset As Byte                      ' Address offset from user input
    Private _wizardError As Boolean                           ' Write error from wizard
    Private _userInputIoutMax As Single                       ' IoutMax from user input (PSI config discovery)
    Private _loadDefaultValues As Boolean                   ' Load Eeprom Default values from Datasheet
    ''' <summary>
    ''' Exposed as InSync. It starts False and no code in this class sets it, so it reflects only
    ''' what callers store after comparing the register map themselves.
    ''' </summary>
    Private _regMapInSync As Boolean = False                             ' Checks if registermap is in sync
    ''' <summary>
    ''' The three remaining-count fields start at 0 and are stored and returned as set through
    ''' TrimMtpLeft, UserMtpLeft and MfrMtpLeft. Nothing here decrements them or checks them before
    ''' a write.
    ''' </summary>
    Private _trimMtpLeft As Integer = 0
    Private _userMtpLeft As Integer = 0
    Private _mfrMtpLeft As Integer = 0
    Private _trimMtpPtr As Integer
    Private _userMtpPtr As Integer
    Private _mfrMtpPtr As Integer
    Private _adcSaddr As Byte
    ''' <summary>
    ''' Exposed as MtpCRC. The neighbouring _mtpCrcFlag field is exposed under the shorter name
    ''' MtpFlag, so search for that name when tracing its use.
    ''' </summary>
    Private _mtpCRC As Byte
    Private _mtpCrcFlag As Integer
    ' Config Board nud variables
    Private _TOBnudPhaseCurrent As Single = 0
    ''' <summary>
    ''' Each TOB value starts at 0 and has a same-named public property with a plain getter and
    ''' setter. No family case in New touches them, so they are identical for every part number.
    ''' </summary>
    Private _TOBnudOCP As Single = 0
    Private _TOBnudAdcGainError As Single = 0
    Private _TOBnudNtcTol As Single = 0
    Private _TOBnudIsenseOffset As Single = 0
    Private _TOBnudDcrLotTol As Single = 0
    Private _TOBnudVID As Single = 0
    Private _TOBnudLoadline As Single = 0
    Private _TOBnudNphase As Single = 0
    Private _TOBnudTchange As Single = 0
    Private _TOBnudRipple As Single = 0
    Private _TOBnudDCR As Single = 0
    Private _TOBnudIoutMax As Single = 0
    Private _TOBnudTmismatch As Single = 0
    Private _TOBnudDcrUnitTol As Single = 0
    Private _TOBcboDevicePersonality As Integer = 0
    ''' <summary>
    ''' The RPL values likewise start at 0, are not set by any family case, and are read back
    ''' through same-named Single properties with no conversion.
    ''' </summary>
    Private _RPLnudCapInside As Single = 0
    Private _RPLnudCapOutside As Single = 0
    Private _RPLnudESL As Single = 0
    Private _RPLnudESR As Single = 0
    Private _RPLnudFsw As Single = 0
    Private _RPLnudInductor As Single = 0
    Private _RPLnudIoutMax As Single = 0
    Private _RPLnudIsat As Single = 0
    Private _RPLnudLoadLine As Single = 0
    Private _RPLnudLoadStep As Single = 0
    Private _RPLnudNphase As Single = 0
    Private _RPLnudVin As Single = 0
    Private _RPLnudVout As Single = 0

    ''' <summary>
    ''' Ambient temperature value starting at 25, stored and exposed as Integer with no range check.
    ''' </summary>
    Private _nudTambient As Integer = 25
    ''' <summary>
    ''' Single backing field for the Integer nudVsupply property. The getter converts it with CInt
    ''' on every read.
    ''' </summary>
    Private _nudVsupply As Single = 6
    Private _cboAirFlow As Integer = 0
    Private _chkSWAUseHalfSWCFsw As Boolean = False
#End Region

    ' LoopNumber
    Public LoopNumber() As LoopClass

#End Region

    'IDisposable 
    Private disposedValue As Boolean

    ''' <summary>
    ''' Standard dispose pattern. This overload releases nothing itself; the only lasting effect is
    ''' to record in disposedValue that disposal ran. Derived classes may override it and should
    ''' call this base version.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Repeat calls return at once, because disposedValue is set on the first call.
        If disposedValue Then
            Return
        End If
        If disposing Then
        End If
        disposedValue = True
    End Sub

    ''' <summary>
    ''' Public entry point. It calls the protected overload with True to mark a call from user code,
    ''' then SuppressFinalize so the runtime skips finalization for this object.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' ManualAddition matters only for the AcadiaR2 parts, where it decides whether the
    ''' configuration-file dialog is shown.
    ''' </summary>
    Public Sub New(pn As String, ManualAddition As Boolean)
        ' Stored before the Select Case so that every nested Select reads the field rather than
        ' pn. A Nothing or unknown pn matches no Case, so none of the family setup below runs.
        _partNumber = pn
        ' Baxter, Comanche, Katahdin, Meldara, Salem and M2 keep this address, Rocky sets &H30, and
        ' every other family sets &H10. The S suffix makes the literal a Short, which is narrowed
        ' to Byte.
        _i2cAddress = &H8S
        ' No case below changes this text, and loading an AcadiaR2 file does not update it either.
        _configFile = "No configuration file specified"

        ' construct the device based on the part number
        Select Case _partNumber
            ' Acadia parts with no revision suffix. Each gets two loops, the &H10 bus address,
            ' silicon version 0 and a 3072-entry image loaded from AcadiaDefaults when UsbOk is
            ' False.
            Case "IR35207", "IR35209", "IR35210", "IR35212", "IR35215"
                _family = "Acadia"
                _familyCode = &H5
                _deviceText = pn
                _i2cAddress = &H10S
                _siliconVersion = 0
                ' Two entries, one per loop, filled by the nested Select below. ReDim sets both to
                ' 0 first, so a part missing from the nested list would keep zero phases on both
                ' loops.
                ReDim _maxPhaseConfig(1)
                ' max number of phases by part number & loop  
                Select Case _partNumber
                    Case "IR35207"
                        _productID = &H56
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 1
                    Case "IR35209"
                        _productID = &H58
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 1
                    Case "IR35210"
                        _productID = &H59
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 1
                    Case "IR35212"
                        _productID = &H5A
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 1
                    Case "IR35215"
                        _productID = &H5D
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 4
                End Select
                _numberOfLoops = 2          ' 2 switchers
                ' Sized from the count just set. An upper bound of 1 yields LoopNumber(0) and
                ' LoopNumber(1), which the For loop below fills.
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                ' LoopClass gets the 1-based loop number i + 1, while LoopNumber is indexed from
                ' 0.
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next

                ' 3072 entries, addresses 0 to 3071. The 256-entry families use 0 to 255 and the
                ' Rocky families 0 to 6143, and Buffer(address) throws outside the range for the
                ' family.
                ReDim _buffer(3071)
                ReDim _localBuffer(3071)
                ' With UsbOk set the image starts as all "00". The family default table is copied
                ' only when UsbOk is False.
                If UsbOk Then
                    For i = 0 To 3071
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 3071
                        ' Copied entry by entry into the freshly sized array. Later writes to
                        ' _buffer therefore replace only its own elements and leave the shared
                        ' AcadiaDefaults table untouched.
                        _buffer(i) = DeviceClassConstants.AcadiaDefaults(i)
                    Next
                End If
                _combinedCD = False

            ' AcadiaR1 repeats the Acadia layout and adds IR35208R1, which allows three phases on
            ' each loop. Its other differences are silicon version 1, the stripped device text and
            ' the AcadiaR1Defaults table.
            Case "IR35207R1", "IR35208R1", "IR35209R1", "IR35210R1", "IR35212R1", "IR35215R1"
                _family = "AcadiaR1"
                _familyCode = &H5
                ' Strips the revision suffix, so "IR35207R1" becomes "IR35207". IndexOf finds the
                ' first "R1", which in these part numbers is always the suffix.
                _deviceText = pn.Substring(0, pn.IndexOf("R1"))
                _i2cAddress = &H10S
                _siliconVersion = 1
                ReDim _maxPhaseConfig(1)
                ' max number of phases by part number & loop  
                Select Case _partNumber
                    Case "IR35207R1"
                        _productID = &H56
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 1
                    Case "IR35208R1"
                        _productID = &H57
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 3
                    Case "IR35209R1"
                        _productID = &H58
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 1
                    Case "IR35210R1"
                        _productID = &H59
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 1
                    Case "IR35212R1"
                        _productID = &H5A
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 1
                    Case "IR35215R1"
                        _productID = &H5D
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 4
                End Select
                _numberOfLoops = 2          ' 2 switchers
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next

                ReDim _buffer(3071)
                ReDim _localBuffer(3071)
                If UsbOk Then
                    For i = 0 To 3071
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 3071
                        _buffer(i) = DeviceClassConstants.AcadiaR1Defaults(i)
                    Next
                End If
                _combinedCD = False
            ' AcadiaR2 is the only family whose image can come from a user choice. A dialog lists
            ' built-in defaults, a file from disk and per-part standard configurations, and the
            ' chosen three-column table is then copied into the buffer by address.
            Case "IR35207R2", "IR35208R2", "IR35209R2", "IR35210R2", "IR35212R2", "IR35215R2"
                _family = "AcadiaR2"
                _familyCode = &H5
                ' "IR35212R2" becomes "IR35212".
                _deviceText = pn.Substring(0, pn.IndexOf("R2"))
                _i2cAddress = &H10S
                _siliconVersion = 1
                ReDim _maxPhaseConfig(1)
                ' max number of phases by part number & loop  
                Dim AcadiaR2CdEepromContent As String(,) = Nothing

                ' Dialog form created here. It is disposed on both exits below: the early Exit Sub
                ' after an invalid file, and the normal path once the selection has been read.
                Dim dfContainer As New StandardConfigFileSelect
                ' These two entries must stay first and in this order, because the Select Case on
                ' SelectedIndex below depends on their positions.
                dfContainer.cboConfigFileSelector.Items.Add("(Go to Design Tools to Create Config File)")
                dfContainer.cboConfigFileSelector.Items.Add("(Load Custom Config File From Drive)")
                '-----------------------------------------------------------
                'NOTE - PARTNUMBER VALIDATION
                '-----------------------------------------------------------

                Select Case _partNumber
                    ' Part-specific standard files go after the two fixed entries. IR35208R2,
                    ' IR35209R2 and IR35210R2 add none, so only indices 0 and 1 can occur for
                    ' them.
                    Case "IR35207R2"
                        _productID = &H56
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 1
                        ' Standard configuration objects are added as items. The Case Else below
                        ' casts SelectedItem back to DefaultConfigurationFile, so anything added
                        ' in this Select must be of that type or the cast throws.
                        dfContainer.cboConfigFileSelector.Items.Add(IR35207_STD_3PLUS1_VDDQVPP)
                    Case "IR35208R2"
                        _productID = &H57
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 3
                    Case "IR35209R2"
                        _productID = &H58
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 1
                    Case "IR35210R2"
                        _productID = &H59
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 1
                    Case "IR35212R2"
                        _productID = &H5A
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 1
                        dfContainer.cboConfigFileSelector.Items.Add(IR35212_STD_6PLUS1_VCOREVSA)
                    Case "IR35215R2"
                        _productID = &H5D
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 4
                        dfContainer.cboConfigFileSelector.Items.Add(IR35215_VCOREVSA_6PLUS1)
                        dfContainer.cboConfigFileSelector.Items.Add(IR35215_TRAVELLER_6PLUS1_165W_VR13_SERVER)
                        ' IR35215R2 offers three standard files, which land at indices 2, 3 and 4
                        ' in the order added here.
                        dfContainer.cboConfigFileSelector.Items.Add(IR35215_TDA21470_8PLUS0_PMBUS)

                End Select
                ' Index 0 is preselected. When ManualAddition is False the dialog never shows, and
                ' when it closes unchanged the index stays the same, so both cases use the
                ' built-in AcadiaR2 defaults.
                dfContainer.cboConfigFileSelector.SelectedIndex = 0
                ' ShowDialog is modal, so the SelectedIndex read below happens only after the user
                ' closes the form, whichever way it was closed.
                If ManualAddition = True Then
                    dfContainer.ShowDialog()
                End If
                ' The indices follow the order of Items.Add above. Index 0, the Design Tools
                ' entry, takes the built-in defaults. Index 1 loads a file from disk. Index 2 and
                ' onward are DefaultConfigurationFile items. Inserting an entry before the first
                ' two shifts every case here.
                Select Case dfContainer.cboConfigFileSelector.SelectedIndex
                    Case 0
                        'Default Init Values
                        Dim DefaultInit(3071, 2) As String
                        For i = 0 To 3071
                            ' Column 0 is the address text built from i through Int2Bin and
                            ' Bin2Hex. The copy loop further down parses it back with an "&H"
                            ' prefix, so the two conversions must round-trip to the same number.
                            DefaultInit(i, 0) = Bin2Hex(Int2Bin(i, 16))
                            DefaultInit(i, 1) = DeviceClassConstants.AcadiaR2Defaults(i)
                            DefaultInit(i, 2) = DeviceClassConstants.AcadiaMask(i)
                        Next
                        ' Assigns the whole table. From here on both names refer to the same
                        ' array, which the copy loop reads later.
                        AcadiaR2CdEepromContent = DefaultInit
                    Case 1
                        ' Loads register content through the register-map control. A Nothing
                        ' result is treated as an invalid file just below; otherwise the result is
                        ' read as a flat array indexed by register address.
                        Dim AcadiaR2EEContent As String() = AcadiaR2RegisterMapUC.OpenAcadiaR2CRegisterMap()
                        If IsNothing(AcadiaR2EEContent) Then
                            MsgBox("A invalid configuration file was selected. Please double-check that the file is an AcadiaR2 configuration file.")
                            ' Leaves New early. LoopNumber, _buffer and _localBuffer stay Nothing
                            ' and NumberOfLoops stays 0, although Family, ProductID and the phase
                            ' limits are already set. Callers must not index the loops or the
                            ' buffer of a device built this way.
                            dfContainer.Dispose()
                            Exit Sub
                        End If
                        ' Receives the loaded content and the part number. New does not branch on
                        ' any outcome of this call; unless it throws, the table is built next.
                        AcadiaR2RegisterMapUC.CheckConfigFile(AcadiaR2EEContent, _partNumber)
                        Dim AcadiaR2CdEeprom(3071, 2) As String
                        ' The loaded content must hold at least 3072 entries; a shorter array
                        ' throws inside this loop.
                        For i = 0 To 3071
                            AcadiaR2CdEeprom(i, 0) = Bin2Hex(Int2Bin(i, 16))
                            ' Column 1 takes the file entry at the same index, so file position i
                            ' becomes register address i once the copy loop parses column 0.
                            AcadiaR2CdEeprom(i, 1) = AcadiaR2EEContent(i)
                            ' The mask column always comes from the built-in AcadiaMask, never
                            ' from the file, so a loaded file changes only the register values.
                            AcadiaR2CdEeprom(i, 2) = DeviceClassConstants.AcadiaMask(i)
                        Next
                        AcadiaR2CdEepromContent = AcadiaR2CdEeprom
                    Case Else
                        ' Only the items added from the part-number list can sit at index 2 or
                        ' higher, and this branch handles only those indices. ConfigurationFile
                        ' must be a three-column table with the hex address in column 0 and the
                        ' register content in column 1, because the copy loop below reads it that
                        ' way.
                        Dim DF As DefaultConfigurationFile = CType(dfContainer.cboConfigFileSelector.SelectedItem, DefaultConfigurationFile)
                        AcadiaR2CdEepromContent = DF.ConfigurationFile
                End Select
                dfContainer.Dispose()

                _numberOfLoops = 2          ' 2 switchers
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next

                ReDim _buffer(3071)
                ReDim _localBuffer(3071)
                ' With UsbOk set, the chosen configuration is not copied and the buffer starts as
                ' all "00". The dialog above still runs either way.
                If UsbOk Then
                    For i = 0 To 3071
                        _buffer(i) = "00"
                    Next
                Else
                    ' Length counts every cell of the two-dimensional table, so dividing by its
                    ' three columns gives the row count: 3072 rows × 3 columns = 9216 cells, and
                    ' 9216 / 3 = 3072, so i2 runs from 0 to 3071. Any table that reaches this loop
                    ' must have exactly three columns, or the row count comes out wrong.
                    For i2 As Integer = 0 To ((AcadiaR2CdEepromContent.Length / 3) - 1)
                        ' Column 0 holds the register address as hex text. Putting "&H" in front
                        ' lets the VB conversion read it as a number, so each row lands at the
                        ' address it names, not at its row position. An address above 3071 throws,
                        ' and an address the table never names keeps Nothing in the buffer.
                        Dim i = CType("&H" & AcadiaR2CdEepromContent(i2, 0), Integer)
                        ' Stored as text without conversion, so the buffer keeps whatever form the
                        ' chosen table uses for its register values.
                        Dim FileValue = AcadiaR2CdEepromContent(i2, 1)
                        _buffer(i) = FileValue
                    Next
                End If
                _combinedCD = False

            ' The only part in family AcadieR0. The nested Select below has this single case, and
            ' LoopClass has a separate AcadieR0 case with the same address, DCR and inductor
            ' values as Acadia.
            Case "XDPE11280AR0"
                _family = "AcadieR0"
                _familyCode = &HE
                ' "XDPE11280AR0" becomes "XDPE11280A".
                _deviceText = pn.Substring(0, pn.IndexOf("R0"))
                _i2cAddress = &H10S
                _siliconVersion = 1
                ReDim _maxPhaseConfig(1)
                ' max number of phases by part number & loop  
                Select Case _partNumber
                    Case "XDPE11280AR0"
                        _productID = &H77
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 4
                End Select
                _numberOfLoops = 2
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next
                ' Pages 0 to &HD (WriteTahoeDevice reaches &HD4C); config files hold 0 to 3071.
                ReDim _buffer(&HDFF)
                ReDim _localBuffer(&HDFF)
                If UsbOk Then
                    For i = 0 To &HDFF
                        _buffer(i) = "00"
                    Next
                Else
                    ' &HDFF is 3583, so this copies 3584 entries. AcadieR0Defaults must hold at
                    ' least that many, or the copy throws partway through.
                    For i = 0 To &HDFF
                        _buffer(i) = DeviceClassConstants.AcadieR0Defaults(i)
                    Next
                End If
                _combinedCD = False

            ' Baxter parts keep the initial &H8 bus address and set no silicon version. They fill
            ' a 256-entry image before the per-part Select, so that the loop configuration
            ' register can be patched afterwards.
            Case "IR3580", "IR3581", "ASP1257", "IR3584", "IR3594", "IR3591"
                _family = "Baxter"
                _familyCode = &H2
                _deviceText = pn
                ' 256 entries, addresses 0 to 255. The LOOPS_CONFIGURATION address used in the
                ' per-part Select below must fall inside this range.
                ReDim _buffer(255)
                ReDim _localBuffer(255)

                If UsbOk Then
                    For i = 0 To 255
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        _buffer(i) = DeviceClassConstants.BaxterDefaults(i)
                    Next
                End If
                ReDim _maxPhaseConfig(1)
                ' max number of phases by part number & loop  
                Select Case _partNumber
                    ' The LOOPS_CONFIGURATION value for each part is written after the buffer is
                    ' filled, so it holds over both the "00" fill and the default table. Moving
                    ' this Select above the fill would lose it.
                    Case "IR3580"
                        _productID = &H47
                        _maxPhaseConfig(0) = 8
                        ' IR3580 and ASP1257 give loop 2 a limit of 0. Two LoopClass objects are
                        ' still built below, with the second one allowed no phases.
                        _maxPhaseConfig(1) = 0
                        ' The address comes from the Baxter register list, so this patch follows
                        ' that list's definition rather than a fixed index. The value is stored as
                        ' text like every other buffer entry.
                        _buffer(BaxterRegisterList.Baxter.LOOPS_CONFIGURATION.Address) = "00"
                    Case "IR3581"
                        _productID = &H48
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 1
                        ' IR3581 writes "08", IR3584, IR3594 and IR3591 write "0A", and IR3580 and
                        ' ASP1257 write "00". These values are whatever each part's loop
                        ' configuration register needs; they are not interpreted here.
                        _buffer(BaxterRegisterList.Baxter.LOOPS_CONFIGURATION.Address) = "08"
                    Case "ASP1257"
                        _productID = &H46
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 0
                        _buffer(BaxterRegisterList.Baxter.LOOPS_CONFIGURATION.Address) = "00"
                    Case "IR3584"
                        _productID = &H4A
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 1
                        _buffer(BaxterRegisterList.Baxter.LOOPS_CONFIGURATION.Address) = "0A"
                    Case "IR3594"
                        _productID = &H4B
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 1
                        _buffer(BaxterRegisterList.Baxter.LOOPS_CONFIGURATION.Address) = "0A"
                    Case "IR3591"
                        _productID = &H4C
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 1
                        _buffer(BaxterRegisterList.Baxter.LOOPS_CONFIGURATION.Address) = "0A"
                End Select

                _numberOfLoops = 2          ' 2 switchers
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next


                ' The following only are used by Brettle
                For i = 0 To 31
                    _muxedReadOnly(i) = "00"
                    _minMax(0) = 0
                Next
                For i = 0 To 7
                    _iPhase(i) = 0
                Next

            ' Twelve Comanche parts, each with its own product code. They keep the initial &H8 bus
            ' address and a 256-entry image loaded from ComancheDefaults.
            Case "IR36021", "IR3585A", "IR3563B", "IR3564B", "IR3565B", "IR3566B", "IR3567B", "IR3570B", "IR3585B", "IR35211", "IR35218", "IR3570A"                   ' Comanche
                _family = "Comanche"
                _familyCode = &H1
                _deviceText = pn
                ReDim _maxPhaseConfig(1)
                ' max number of phases by part number & loop  
                Select Case _partNumber
                    ' Some cases here set _productID before the phase limits and some after. The
                    ' order has no effect, because each statement writes a different field.
                    Case "IR3570A"
                        _maxPhaseConfig(0) = 4                ' loopA
                        _maxPhaseConfig(1) = 2                ' loopB
                        _productID = &H24
                    Case "IR36021"
                        _productID = &H2D
                        _maxPhaseConfig(0) = 2
                        _maxPhaseConfig(1) = 1
                    Case "IR3585A"
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 2
                        _productID = &H2E
                    Case "IR3585B"
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 2
                        _productID = &H2F
                    Case "IR3563B"
                        _maxPhaseConfig(0) = 8
                        ' IR3563B gives loop 2 a limit of 0 while still getting a second LoopClass
                        ' object below.
                        _maxPhaseConfig(1) = 0
                        _productID = &H40
                    Case "IR3564B"
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 2
                        _productID = &H41
                    Case "IR3565B"
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 2
                        _productID = &H42
                    Case "IR3566B"
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 1
                        _productID = &H43
                    Case "IR3567B"
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 2
                        _productID = &H44
                    Case "IR3570B"
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 2
                        _productID = &H45
                    Case "IR35211"
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 1
                        _productID = &H54
                    Case "IR35218"
                        _productID = &H60
                        _maxPhaseConfig(0) = 5
                        _maxPhaseConfig(1) = 1
                End Select
                _numberOfLoops = 2          ' 2 switchers
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next
                ' Comanche sizes the buffer after building its loops. LoopClass.New does not touch
                ' the device buffer, so the order of these two steps makes no difference.
                ReDim _buffer(255)
                ReDim _localBuffer(255)

                If UsbOk Then
                    For i = 0 To 255
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        _buffer(i) = DeviceClassConstants.ComancheDefaults(i)
                    Next
                End If
                For i = 0 To 7
                    _iPhase(i) = 0
                Next


            ' Single-loop family: one phase limit, one LoopClass and a 256-entry image from
            ' KatahdinDefaults. The bus address stays at the initial &H8.
            Case "IR3588", "IR3596"
                _family = "Katahdin"
                _familyCode = &H4
                _deviceText = pn
                ' A single entry, so maxPhaseConfig(1) throws for this family.
                ReDim Me._maxPhaseConfig(0)       ' only 1 loop
                ' The Me. prefixes in this case refer to the same fields that other cases write
                ' without a prefix; the meaning is identical.
                Select Case Me._partNumber
                    Case "IR3588"
                        Me._productID = &H3E
                        Me._maxPhaseConfig(0) = 2
                    Case "IR3596"
                        Me._productID = &H3F
                        Me._maxPhaseConfig(0) = 3
                End Select
                ' Must stay 1 to match the one-entry _maxPhaseConfig. A larger count would index
                ' past that array in the loop below.
                Me._numberOfLoops = 1
                ReDim LoopNumber(Me._numberOfLoops - 1)
                Me._i2cOK = 0
                For i = 0 To Me._numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, Me._family, Me._maxPhaseConfig(i), "")
                Next
                ReDim Me._buffer(255)
                ReDim Me._localBuffer(255)
                If UsbOk Then
                    For i = 0 To 255
                        Me._buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        Me._buffer(i) = DeviceClassConstants.KatahdinDefaults(i)
                    Next
                End If

                ' Only entries 0 to 2 are cleared; entries 3 to 7 keep their initial 0.
                For i = 0 To 2
                    Me._iPhase(i) = 0
                Next

            Case "IR3590", "IR3595", "IR3590B", "IR3595B"
                ' The B parts differ only in family name and product code. They still load
                ' MeldaraDefaults.
                If _partNumber = "IR3590B" Or _partNumber = "IR3595B" Then
                    _family = "MeldaraB"
                Else
                    _family = "Meldara"
                End If
                ' Meldara and MeldaraB share family code &H7, the 256-entry MeldaraDefaults image
                ' and the generic LoopClass defaults.
                _familyCode = &H7
                _deviceText = pn
                ReDim _maxPhaseConfig(1)
                ' max number of phases by part number & loop  
                Select Case _partNumber
                    Case "IR3590"
                        _productID = &H2C
                        ' The loop count is set per part here, and _maxPhaseConfig keeps two
                        ' entries even for the one-loop parts.
                        _numberOfLoops = 1          ' only 1 loop
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 0
                    Case "IR3595"
                        _productID = &H27
                        _numberOfLoops = 2
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 2
                    Case "IR3590B"
                        _productID = &H61
                        _numberOfLoops = 1          ' only 1 loop
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 0
                    Case "IR3595B"
                        _productID = &H62
                        _numberOfLoops = 2
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 2
                End Select
                ' Built from the per-part count, so IR3590 and IR3590B get only LoopNumber(0).
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next
                ReDim _buffer(255)
                ReDim _localBuffer(255)
                If UsbOk Then
                    For i = 0 To 255
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        _buffer(i) = DeviceClassConstants.MeldaraDefaults(i)
                    Next
                End If

                For i = 0 To 31
                    ' All 32 MinMax slots are cleared here, as they are in the Salem case.
                    _minMax(i) = 0
                Next
                For i = 0 To 7
                    _iPhase(i) = 0
                Next



            ' Single-output parts whose only phase limit is 0. LoopClass receives the part number.
            ' _wizardError and _loadDefaultValues are assigned only in the Manhattan-family cases.
            Case "IR38060", "IR38062", "IR38063", "IR38064", "IR38060R3", "IR38062R3", "IR38063R3", "IR38064R3"     ' Manhattan
                _family = "Manhattan"
                _wizardError = False
                _familyCode = &H0
                _deviceText = pn
                _i2cAddress = &H10S
                _siliconVersion = 4 ' for VR Addressing purpose assuming as silicon version .4
                ' True only for the Manhattan families. Every other part leaves it False until
                ' LoadDefaultValues is set.
                _loadDefaultValues = True
                ' One entry, set to 0, matching the single loop built below.
                ReDim _maxPhaseConfig(0)
                _maxPhaseConfig(0) = 0
                Select Case _partNumber
                    Case "IR38060R3"
                        _productID = &H30
                        ' Overrides the 4 set above. The R3 parts share product codes with the
                        ' parts that have no suffix and differ from them only in silicon version.
                        _siliconVersion = 3

                    Case "IR38062R3"
                        _productID = &H32
                        _siliconVersion = 3

                    Case "IR38063R3"
                        _productID = &H33
                        _siliconVersion = 3

                    Case "IR38064R3"
                        _productID = &H34
                        _siliconVersion = 3

                    ' Suffix-free parts keep the silicon version 4 set before this Select.
                    Case "IR38060"
                        _productID = &H30

                    Case "IR38062"
                        _productID = &H32

                    Case "IR38063"
                        _productID = &H33

                    Case "IR38064"
                        _productID = &H34

                End Select

                _numberOfLoops = 1
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    ' The Manhattan families pass the part number so that LoopClass can pick the
                    ' address and loop name from it.
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), _partNumber)
                Next
                ReDim _buffer(255)
                ReDim _localBuffer(255)
                If UsbOk Then
                    For i = 0 To 255
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        _buffer(i) = DeviceClassConstants.ManhattanDefaults(i)
                    Next
                End If
            ' Six SVID parts in one family, with product codes &H63 to &H68. LoopClass picks each
            ' part's loop text and PMBus address from the part number.
            Case "IR38163", "IR38165", "IR38263", "IR38265", "IR38363", "IR38365"
                _family = "ManhattanSVID"
                _wizardError = False
                _familyCode = &H8
                ' IR38163, IR38165, IR38263 and IR38265 are "30A POL"; IR38363 and IR38365 fall
                ' through to "15A POL".
                Select Case pn
                    Case "IR38163", "IR38165", "IR38265", "IR38263"
                        _deviceText = "30A POL"
                    Case Else
                        _deviceText = "15A POL"
                End Select
                _i2cAddress = &H10S
                _siliconVersion = 4
                _loadDefaultValues = True
                ReDim _maxPhaseConfig(0)
                _maxPhaseConfig(0) = 0
                Select Case _partNumber
                    Case "IR38163"
                        _productID = &H63
                    Case "IR38165"
                        _productID = &H64
                    Case "IR38263"
                        _productID = &H65
                    Case "IR38265"
                        _productID = &H66
                    Case "IR38363"
                        _productID = &H67
                    Case "IR38365"
                        _productID = &H68
                End Select
                _numberOfLoops = 1
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), _partNumber)
                Next
                ReDim _buffer(255)
                ReDim _localBuffer(255)
                If UsbOk Then
                    For i = 0 To 255
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        _buffer(i) = DeviceClassConstants.ManhattanSVIDDefaults(i)
                    Next
                End If

            ' R1 copies of the ManhattanSVID parts. They use the same product codes, silicon
            ' version and default table; only the family name and the part-number texts differ.
            Case "IR38163R1", "IR38165R1", "IR38263R1", "IR38265R1", "IR38363R1", "IR38365R1"
                _family = "ManhattanSVIDR1"
                _wizardError = False
                _familyCode = &H8
                Select Case pn
                    Case "IR38163R1", "IR38165R1", "IR38265R1", "IR38263R1"
                        _deviceText = "30A POL"
                    Case Else
                        _deviceText = "15A POL"
                End Select
                _i2cAddress = &H10S
                _siliconVersion = 4
                _loadDefaultValues = True
                ReDim _maxPhaseConfig(0)
                _maxPhaseConfig(0) = 0
                Select Case _partNumber
                    Case "IR38163R1"
                        _productID = &H63
                    Case "IR38165R1"
                        _productID = &H64
                    Case "IR38263R1"
                        _productID = &H65
                    Case "IR38265R1"
                        _productID = &H66
                    Case "IR38363R1"
                        _productID = &H67
                    Case "IR38365R1"
                        _productID = &H68
                End Select
                _numberOfLoops = 1
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), _partNumber)
                Next
                ReDim _buffer(255)
                ReDim _localBuffer(255)
                If UsbOk Then
                    For i = 0 To 255
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        _buffer(i) = DeviceClassConstants.ManhattanSVIDDefaults(i)
                    Next
                End If

            Case "IR38164"
                ' IR38164 joins the ManhattanSVIDR1 family with its own product code, &H6D, and is
                ' always "30A POL".
                _family = "ManhattanSVIDR1"
                _wizardError = False
                _familyCode = &H8
                _deviceText = "30A POL"

                _i2cAddress = &H10S
                _siliconVersion = 4
                _loadDefaultValues = True
                ReDim _maxPhaseConfig(0)
                _maxPhaseConfig(0) = 0
                _productID = &H6D

                _numberOfLoops = 1
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), _partNumber)
                Next
                ReDim _buffer(255)
                ReDim _localBuffer(255)
                If UsbOk Then
                    For i = 0 To 255
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        ' ManhattanSVID, ManhattanSVIDR1 and IR38164 all load the same default
                        ' table.
                        _buffer(i) = DeviceClassConstants.ManhattanSVIDDefaults(i)
                    Next
                End If
            ' Single-part family allowing eight phases on both loops, with a 3072-entry image from
            ' EvsanorDefaults. Its LoopClass case leaves inductor and DCR at the field defaults,
            ' unlike the Acadia cases.
            Case "IR35221"                   ' Evsanor
                _family = "Evsanor"
                _familyCode = &H9
                _deviceText = pn
                _i2cAddress = &H10S
                ' max number of phases by part number & loop
                _siliconVersion = 0
                ReDim _maxPhaseConfig(1)
                Select Case _partNumber
                    Case "IR35221"
                        _productID = &H6C
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 8
                End Select
                _numberOfLoops = 2          ' 2 switchers
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next


                ReDim _buffer(3071)
                ReDim _localBuffer(3071)

                If UsbOk Then
                    For i = 0 To 3071
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 3071
                        _buffer(i) = DeviceClassConstants.EvsanorDefaults(i)
                    Next
                End If
                _combinedCD = False

            ' Five-loop part with four switchers and an LDO as loop 5. It uses a 6144-entry image
            ' and sets no silicon version, so that stays 0.
            Case "IRPS5401"
                _family = "Rocky"
                _familyCode = &H3
                _deviceText = pn
                ' Rocky is the only family on address &H30; RockyR2 uses &H10.
                _i2cAddress = &H30S
                _productID = &H52

                ' ReDim leaves all five entries at 0, so no Rocky loop gets a phase limit.
                ReDim _maxPhaseConfig(4)
                For i = 0 To NumberOfLoops - 1
                    _maxPhaseConfig(i) = 0
                Next
                ' Set after the phase loop above and before LoopNumber is sized. The sizing, the
                ' construction loop and the LoopNumber(4) override that follow all depend on it
                ' being 5.
                _numberOfLoops = 5
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    ' LoopClass picks the loop texts Switcher A to D and LDO from the 1-based
                    ' number. All five Rocky loops share one PMBus address.
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next
                ' LoopNumber(4) is loop 5, the LDO. Its output-current value drops from the
                ' LoopClass default of 2 to 0.5. This line must come after the loops are built.
                LoopNumber(4).nudIout = 0.5


                ' 6144 entries, addresses 0 to 6143, the largest image of any family.
                ReDim _buffer(6143)
                ReDim _localBuffer(6143)

                If UsbOk Then
                    For i = 0 To 6143
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 6143
                        _buffer(i) = DeviceClassConstants.RockyDefaults(i)
                    Next
                End If

                _combinedCD = False

            ' Keeps Rocky's five-loop layout. It differs in bus address, silicon version, default
            ' table and the loop defaults that LoopClass picks for RockyR2.
            Case "IRPS5401R2"
                _family = "RockyR2"
                _familyCode = &H3
                ' "IRPS5401R2" becomes "IRPS5401".
                _deviceText = pn.Substring(0, pn.IndexOf("R2"))
                _i2cAddress = &H10S
                _productID = &H52
                _siliconVersion = 2
                ReDim _maxPhaseConfig(4)
                For i = 0 To NumberOfLoops - 1
                    _maxPhaseConfig(i) = 0
                Next
                _numberOfLoops = 5
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next
                ' Same LDO override as for Rocky: loop 5 starts at 0.5 instead of 2.
                LoopNumber(4).nudIout = 0.5


                ReDim _buffer(6143)
                ReDim _localBuffer(6143)

                If UsbOk Then
                    For i = 0 To 6143
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 6143
                        _buffer(i) = DeviceClassConstants.RockyR2Defaults(i)
                    Next
                End If

                _combinedCD = False

            ' Five Salem parts with two loops each, on the 256-entry image from SalemDefaults.
            ' This case also clears all 32 MinMax slots and keeps the &H8 bus address.
            Case "IR35201", "ASP1405I", "IR35203", "IR35204", "IR35217"
                _family = "Salem"
                _familyCode = &H6
                _deviceText = pn
                ReDim _maxPhaseConfig(1)
                ' max number of phases by part number & loop  
                Select Case _partNumber
                    Case "IR35201"
                        _productID = &H4D
                        _maxPhaseConfig(0) = 8                ' LoopA
                        _maxPhaseConfig(1) = 2                ' LoopB
                    Case "ASP1405I"
                        _productID = &H4E
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 2
                    Case "IR35203"
                        _productID = &H4F
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 1
                    Case "IR35204"
                        _productID = &H50
                        _maxPhaseConfig(0) = 3
                        _maxPhaseConfig(1) = 1
                    Case "IR35217"
                        _productID = &H5F
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 2
                End Select
                _numberOfLoops = 2          ' 2 switchers
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next
                ReDim _buffer(255)
                ReDim _localBuffer(255)
                If UsbOk Then
                    For i = 0 To 255
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        _buffer(i) = DeviceClassConstants.SalemDefaults(i)
                    Next
                End If

                For i = 0 To 31
                    _muxedReadOnly(i) = "00"
                    _minMax(i) = 0
                Next
                For i = 0 To 7
                    _iPhase(i) = 0
                Next

            Case "TERMINATORFPGA"
                _family = "TerminatorR0"
                ' Reuses the Acadia family code &H5 and the AcadiaR2 default table.
                _familyCode = &H5
                _deviceText = pn
                _i2cAddress = &H10S
                _siliconVersion = 0
                ReDim _maxPhaseConfig(0)
                _maxPhaseConfig(0) = 1
                _numberOfLoops = 1          ' 1 switcher
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next

                ReDim _buffer(3071)
                ReDim _localBuffer(3071)
                If UsbOk Then
                    For i = 0 To 3071
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 3071
                        _buffer(i) = DeviceClassConstants.AcadiaR2Defaults(i)
                    Next
                End If
                _combinedCD = False

            ' Four M2 parts; IR3541 and CHL8225G are handled identically here. All keep the
            ' initial &H8 bus address and load M2Defaults.
            Case "IR3541", "CHL8225G", "CHL8228G", "IR3536"            ' M2
                _family = "M2"
                _familyCode = &HA
                _deviceText = pn

                ReDim _maxPhaseConfig(1)
                ' max number of phases by part number & loop
                Select Case _partNumber
                    ' IR3541 and CHL8225G share product code &H3 and the same phase limits.
                    Case "IR3541", "CHL8225G"
                        _productID = &H3
                        _maxPhaseConfig(0) = 4
                        _maxPhaseConfig(1) = 1
                    Case "IR3536"
                        _productID = &H7
                        _maxPhaseConfig(0) = 6
                        _maxPhaseConfig(1) = 2
                    Case "CHL8228G"
                        _maxPhaseConfig(0) = 8
                        _maxPhaseConfig(1) = 2
                        _productID = &HE
                End Select
                _numberOfLoops = 2          ' 2 switchers
                ReDim LoopNumber(_numberOfLoops - 1)
                _i2cOK = 0
                For i = 0 To _numberOfLoops - 1
                    LoopNumber(i) = New LoopClass(i + 1, _family, _maxPhaseConfig(i), "")
                Next
                ReDim _buffer(255)
                ReDim _localBuffer(255)
                If UsbOk Then
                    For i = 0 To 255
                        _buffer(i) = "00"
                    Next
                Else
                    For i = 0 To 255
                        _buffer(i) = DeviceClassConstants.M2Defaults(i)
                    Next
                End If


                ' Only the phase-current slots are cleared for M2. MinMax and MuxedReadOnly keep
                ' their initial values.
                For i = 0 To 7
                    _iPhase(i) = 0
                Next


        End Select

    End Sub

#Region "Private class variable properties"
    ''' <summary>
    ''' Read-write, unlike Family and FamilyCode. Setting it does not reload the default table
    ''' already chosen in New.
    ''' </summary>
    Public Property SiliconVersion() As Integer
        Get
            Return Me._siliconVersion
        End Get
        Set(value As Integer)
            Me._siliconVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only and fixed by New. It is Nothing for an unmatched part number.
    ''' </summary>
    Public ReadOnly Property Family() As String
        Get
            Return Me._family
        End Get
    End Property

    ''' <summary>
    ''' Read-only. It reads 0 both for Manhattan parts and for an unmatched part number, so check
    ''' Family to tell these apart.
    ''' </summary>
    Public ReadOnly Property FamilyCode() As Byte
        Get
            Return Me._familyCode
        End Get
    End Property

    ''' <summary>
    ''' Setting this only stores the text. Family, product code, loops and buffers stay as New built
    ''' them.
    ''' </summary>
    Public Property PartNumber() As String
        Get
            Return Me._partNumber
        End Get
        Set(value As String)
            Me._partNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only. It is 0 when no case set it, as happens for TERMINATORFPGA.
    ''' </summary>
    Public ReadOnly Property ProductID() As Byte
        Get
            Return Me._productID
        End Get
    End Property

    ''' <summary>
    ''' As the default property, device(1) reads maxPhaseConfig(1). Valid indices are 0 only for the
    ''' Katahdin, Manhattan and TerminatorR0 families, 0 to 4 for Rocky, and 0 to 1 for the rest.
    ''' </summary>
    Default Public ReadOnly Property maxPhaseConfig(ByVal i As Integer) As Integer
        Get
            Return Me._maxPhaseConfig(i)
        End Get
    End Property

    ''' <summary>
    ''' Writable display text. The setter does not touch PartNumber, ProductID or the
    ''' stripped-suffix logic in New.
    ''' </summary>
    Public Property DeviceText() As String
        Get
            Return Me._deviceText
        End Get
        Set(value As String)
            Me._deviceText = value
        End Set
    End Property

    Public Property I2CAddressOffset() As Byte
        Get
            Return Me._i2cAddressOffset
        End Get
        Set(value As Byte)
            Me._i2cAddressOffset = value
        End Set
    End Property

    ''' <summary>
    ''' The setter overrides the family address chosen in New. LoopClass PMBus addresses are kept
    ''' separately and do not follow it.
    ''' </summary>
    Public Property i2cAddress() As Byte
        Get
            Return Me._i2cAddress
        End Get
        Set(value As Byte)
            Me._i2cAddress = value
        End Set
    End Property

    Public Property PMBusAddressOffset() As Byte
        Get
            Return Me._pmbusAddressOffset
        End Get
        Set(value As Byte)
            Me._pmbusAddressOffset = value
        End Set
    End Property

    Public Property i2cOK() As Byte
        Get
            Return Me._i2cOK
        End Get
        Set(value As Byte)
            Me._i2cOK = value
        End Set
    End Property

    ''' <summary>
    ''' Writable count. The setter does not resize LoopNumber, so code that walks the loops after a
    ''' change should rely on LoopNumber.Length instead.
    ''' </summary>
    Public Property NumberOfLoops() As Integer
        Get
            Return Me._numberOfLoops
        End Get
        Set(value As Integer)
            Me._numberOfLoops = value
        End Set
    End Property

    ''' <summary>
    ''' The valid address range depends on the family: 0 to 255, 0 to 3071 or 0 to 6143.
    ''' </summary>
    Public Property Buffer(ByVal address As Integer) As String
        Get
            ' Reads and writes go straight to _buffer, including a replacement array set through
            ' BufferLoadDesign, whose length then defines the valid range.
            Return Me._buffer(address)
        End Get
        Set(value As String)
            Me._buffer(address) = value
        End Set
    End Property

    ''' <summary>
    ''' Sized like _buffer in New but never filled there, so every entry reads Nothing until
    ''' written.
    ''' </summary>
    Public Property LocalBuffer(ByVal address As Integer) As String
        Get
            Return Me._localBuffer(address)
        End Get
        Set(value As String)
            Me._localBuffer(address) = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the array as a whole. The new length becomes the valid range for Buffer(address),
    ''' while _localBuffer keeps its old size. An AcadieR0 design holds 3072 entries; the image keeps
    ''' its own past them (page &amp;HD).
    ''' </summary>
    Public WriteOnly Property BufferLoadDesign() As String()
        Set(value As String())
            ' Example: a 3072-entry design on the 3584-entry AcadieR0 image keeps its 3072 values,
            ' and Skip(3072) appends the image's last 512 entries, so the length stays 3584. A
            ' design at least as long as the image gets nothing appended.
            If _family = "AcadieR0" Then value = value.Concat(_buffer.Skip(value.Length)).ToArray()
            ' For families other than AcadieR0, the caller's own array becomes the image, so later
            ' changes the caller makes to that array show up in Buffer.
            Me._buffer = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live array, not a copy, so writing to its elements changes the device image.
    ''' </summary>
    Public ReadOnly Property Buffer() As String()
        Get
            Return Me._buffer
        End Get
    End Property

    Public Property MuxedReadOnly(ByVal index As Integer) As String
        Get
            ' Indices 0 to 31; an index outside that range throws IndexOutOfRangeException.
            Return Me._muxedReadOnly(index)
        End Get
        Set(value As String)
            Me._muxedReadOnly(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Indices 0 to 31.
    ''' </summary>
    Public Property MinMax(ByVal index As Integer) As Integer
        Get
            Return Me._minMax(index)
        End Get
        Set(value As Integer)
            Me._minMax(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Indices 0 to 7.
    ''' </summary>
    Public Property PhaseCurrent(ByVal index As Integer) As Integer
        Get
            Return Me._iPhase(index)
        End Get
        Set(value As Integer)
            Me._iPhase(index) = value
        End Set
    End Property

    Public Property CombinedCD() As Boolean
        Get
            Return Me._combinedCD
        End Get
        Set(value As Boolean)
            Me._combinedCD = value
        End Set
    End Property

    ''' <summary>
    ''' Never set in New, so it reads False until assigned.
    ''' </summary>
    Public Property InternalDriver() As Boolean
        Get
            Return Me._internalDriver
        End Get
        Set(value As Boolean)
            Me._internalDriver = value
        End Set
    End Property

    Public Property TrimMtpLeft() As Integer
        Get
            Return Me._trimMtpLeft
        End Get
        Set(value As Integer)
            Me._trimMtpLeft = value
        End Set
    End Property
    Public Property UserMtpLeft() As Integer
        Get
            Return Me._userMtpLeft
        End Get
        Set(value As Integer)
            Me._userMtpLeft = value
        End Set
    End Property
    Public Property MfrMtpLeft() As Integer
        Get
            Return Me._mfrMtpLeft
        End Get
        Set(value As Integer)
            Me._mfrMtpLeft = value
        End Set
    End Property

    Public Property UserMtpPtr() As Integer
        Get
            Return Me._userMtpPtr
        End Get
        Set(value As Integer)
            Me._userMtpPtr = value
        End Set
    End Property
    Public Property MfrMtpPtr() As Integer
        Get
            Return Me._mfrMtpPtr
        End Get
        Set(value As Integer)
            Me._mfrMtpPtr = value
        End Set
    End Property


    ''' <summary>
    ''' Starts at 0 and is only stored. It is independent of i2cSaddr and svidSaddr.
    ''' </summary>
    Public Property AdcSaddr() As Byte
        Get
            Return Me._adcSaddr
        End Get
        Set(value As Byte)
            Me._adcSaddr = value
        End Set
    End Property

    Public Property MtpCRC() As Byte
        Get
            Return Me._mtpCRC
        End Get
        Set(value As Byte)
            Me._mtpCRC = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by _mtpCrcFlag. It starts at 0 and is only stored and returned.
    ''' </summary>
    Public Property MtpFlag() As Integer
        Get
            Return Me._mtpCrcFlag
        End Get
        Set(value As Integer)
            Me._mtpCrcFlag = value
        End Set
    End Property

#End Region


#Region "Device properties"
    Public Property ConfigFile() As String
        Get
            Return Me._configFile
        End Get
        Set(value As String)
            Me._configFile = value
        End Set
    End Property
    Public Property DeviceMode() As String
        Get
            Return Me._deviceMode
        End Get
        Set(value As String)
            Me._deviceMode = value
        End Set
    End Property
    Public Property VRMode() As String
        Get
            Return Me._vrMode
        End Get
        Set(value As String)
            Me._vrMode = value
        End Set
    End Property
    Public Property AMDMode() As String
        Get
            Return Me._amdMode
        End Get
        Set(value As String)
            Me._amdMode = value
        End Set
    End Property
    ''' <summary>
    ''' Stored address bytes for the standard and SVID buses. New sets neither, so both read 0 until
    ''' assigned.
    ''' </summary>
    Public Property i2cSaddr() As Byte
        Get
            Return Me._i2cSaddr
        End Get
        Set(value As Byte)
            Me._i2cSaddr = value
        End Set
    End Property
    Public Property svidSaddr() As Byte
        Get
            Return Me._svidSaddr
        End Get
        Set(value As Byte)
            Me._svidSaddr = value
        End Set
    End Property
    Public Property i2cTemp1() As Byte
        Get
            Return Me._i2cTemp1
        End Get
        Set(value As Byte)
            Me._i2cTemp1 = value
        End Set
    End Property
    Public Property i2cTemp2() As Byte
        Get
            Return Me._i2cTemp2
        End Get
        Set(value As Byte)
            Me._i2cTemp2 = value
        End Set
    End Property
    Public Property i2cVcc() As Single
        Get
            Return Me._i2cVcc
        End Get
        Set(value As Single)
            Me._i2cVcc = value
        End Set
    End Property
    Public Property phaseFault() As Integer
        Get
            Return Me._phaseFault
        End Get
        Set(value As Integer)
            Me._phaseFault = value
        End Set
    End Property
    Public Property i2cVdrv() As Single
        Get
            Return Me._i2cVdrv
        End Get
        Set(value As Single)
            Me._i2cVdrv = value
        End Set
    End Property
    ''' <summary>
    ''' Reads 12 until a value is stored.
    ''' </summary>
    Public Property Vin() As Single
        Get
            Return Me._i2cVin
        End Get
        Set(value As Single)
            Me._i2cVin = value
        End Set
    End Property
    Public Property Vaux() As Single
        Get
            Return Me._i2cVaux
        End Get
        Set(value As Single)
            Me._i2cVaux = value
        End Set
    End Property
    Public Property Vaux2() As Single
        Get
            Return Me._i2cVaux2
        End Get
        Set(value As Single)
            Me._i2cVaux2 = value
        End Set
    End Property
    Public Property VauxLow As Boolean
        Get
            Return Me._vauxLow
        End Get
        Set(value As Boolean)
            Me._vauxLow = value
        End Set
    End Property
    Public Property UserInputVin() As Single
        Get
            Return Me._userInputVin
        End Get
        Set(value As Single)
            Me._userInputVin = value
        End Set
    End Property
    Public Property UserInputAddrOffset() As Byte
        Get
            Return Me._userInputAddrOffset
        End Get
        Set(value As Byte)
            Me._userInputAddrOffset = value
        End Set
    End Property

    Public Property UserInputIoutMax() As Single
        Get
            Return Me._userInputIoutMax
        End Get
        Set(value As Single)
            Me._userInputIoutMax = value
        End Set
    End Property

    Public Property VinLow() As Boolean
        Get
            Return Me._vinLow
        End Get
        Set(value As Boolean)
            Me._vinLow = value
        End Set
    End Property

    Public Property VinHigh() As Boolean
        Get
            Return Me._vinHigh
        End Get
        Set(value As Boolean)
            Me._vinHigh = value
        End Set
    End Property

    ''' <summary>
    ''' Reads False at start for every part. The Manhattan cases assign False explicitly, which
    ''' changes nothing on a new object.
    ''' </summary>
    Public Property WizardError() As Boolean
        Get
            Return Me._wizardError
        End Get
        Set(value As Boolean)
            Me._wizardError = value
        End Set
    End Property

    Public Property LoadDefaultValues() As Boolean
        Get
            Return Me._loadDefaultValues
        End Get
        Set(value As Boolean)
            Me._loadDefaultValues = value
        End Set
    End Property
    Public Property InSync() As Boolean
        Get
            Return Me._regMapInSync
        End Get
        Set(value As Boolean)
            Me._regMapInSync = value
        End Set
    End Property
#End Region

#Region "ConfigBoard-nuds"
    Public Property TOBnudPhaseCurrent() As Single
        Get
            Return Me._TOBnudPhaseCurrent
        End Get
        Set(value As Single)
            Me._TOBnudPhaseCurrent = value
        End Set
    End Property
    Public Property TOBnudOCP() As Single
        Get
            Return Me._TOBnudOCP
        End Get
        Set(value As Single)
            Me._TOBnudOCP = value
        End Set
    End Property
    Public Property TOBnudAdcGainError() As Single
        Get
            Return Me._TOBnudAdcGainError
        End Get
        Set(value As Single)
            Me._TOBnudAdcGainError = value
        End Set
    End Property
    Public Property TOBnudNtcTol() As Single
        Get
            Return Me._TOBnudNtcTol
        End Get
        Set(value As Single)
            Me._TOBnudNtcTol = value
        End Set
    End Property
    Public Property TOBnudIsenseOffset() As Single
        Get
            Return Me._TOBnudIsenseOffset
        End Get
        Set(value As Single)
            Me._TOBnudIsenseOffset = value
        End Set
    End Property
    Public Property TOBnudDcrLotTol() As Single
        Get
            Return Me._TOBnudDcrLotTol
        End Get
        Set(value As Single)
            Me._TOBnudDcrLotTol = value
        End Set
    End Property
    Public Property TOBnudVID() As Single
        Get
            Return Me._TOBnudVID
        End Get
        Set(value As Single)
            Me._TOBnudVID = value
        End Set
    End Property
    Public Property TOBnudLoadline() As Single
        Get
            Return Me._TOBnudLoadline
        End Get
        Set(value As Single)
            Me._TOBnudLoadline = value
        End Set
    End Property
    Public Property TOBnudNphase() As Single
        Get
            Return Me._TOBnudNphase
        End Get
        Set(value As Single)
            Me._TOBnudNphase = value
        End Set
    End Property
    Public Property TOBnudTchange() As Single
        Get
            Return Me._TOBnudTchange
        End Get
        Set(value As Single)
            Me._TOBnudTchange = value
        End Set
    End Property
    Public Property TOBnudRipple() As Single
        Get
            Return Me._TOBnudRipple
        End Get
        Set(value As Single)
            Me._TOBnudRipple = value
        End Set
    End Property
    Public Property TOBnudDCR() As Single
        Get
            Return Me._TOBnudDCR
        End Get
        Set(value As Single)
            Me._TOBnudDCR = value
        End Set
    End Property

    Public Property TOBnudIoutMax() As Single
        Get
            Return Me._TOBnudIoutMax
        End Get
        Set(value As Single)
            Me._TOBnudIoutMax = value
        End Set
    End Property
    Public Property TOBnudTmismatch() As Single
        Get
            Return Me._TOBnudTmismatch
        End Get
        Set(value As Single)
            Me._TOBnudTmismatch = value
        End Set
    End Property
    Public Property TOBnudDcrUnitTol() As Single
        Get
            Return Me._TOBnudDcrUnitTol
        End Get
        Set(value As Single)
            Me._TOBnudDcrUnitTol = value
        End Set
    End Property
    ''' <summary>
    ''' The only Integer among the TOB values; the rest are Single.
    ''' </summary>
    Public Property TOBcboDevicePersonality() As Integer
        Get
            Return Me._TOBcboDevicePersonality
        End Get
        Set(value As Integer)
            Me._TOBcboDevicePersonality = value
        End Set
    End Property
#End Region

#Region "RPLnud"
    Public Property RPLnudCapInside() As Single
        Get
            Return Me._RPLnudCapInside
        End Get
        Set(value As Single)
            Me._RPLnudCapInside = value
        End Set
    End Property
    Public Property RPLnudCapOutside() As Single
        Get
            Return Me._RPLnudCapOutside
        End Get
        Set(value As Single)
            Me._RPLnudCapOutside = value
        End Set
    End Property
    Public Property RPLnudESL() As Single
        Get
            Return Me._RPLnudESL
        End Get
        Set(value As Single)
            Me._RPLnudESL = value
        End Set
    End Property
    Public Property RPLnudESR() As Single
        Get
            Return Me._RPLnudESR
        End Get
        Set(value As Single)
            Me._RPLnudESR = value
        End Set
    End Property
    Public Property RPLnudFsw() As Single
        Get
            Return Me._RPLnudFsw
        End Get
        Set(value As Single)
            Me._RPLnudFsw = value
        End Set
    End Property
    Public Property RPLnudInductor() As Single
        Get
            Return Me._RPLnudInductor
        End Get
        Set(value As Single)
            Me._RPLnudInductor = value
        End Set
    End Property
    Public Property RPLnudIoutMax() As Single
        Get
            Return Me._RPLnudIoutMax
        End Get
        Set(value As Single)
            Me._RPLnudIoutMax = value
        End Set
    End Property
    Public Property RPLnudIsat() As Single
        Get
            Return Me._RPLnudIsat
        End Get
        Set(value As Single)
            Me._RPLnudIsat = value
        End Set
    End Property
    Public Property RPLnudLoadLine() As Single
        Get
            Return Me._RPLnudLoadLine
        End Get
        Set(value As Single)
            Me._RPLnudLoadLine = value
        End Set
    End Property
    Public Property RPLnudLoadStep() As Single
        Get
            Return Me._RPLnudLoadStep
        End Get
        Set(value As Single)
            Me._RPLnudLoadStep = value
        End Set
    End Property
    Public Property RPLnudNphase() As Single
        Get
            Return Me._RPLnudNphase
        End Get
        Set(value As Single)
            Me._RPLnudNphase = value
        End Set
    End Property
    Public Property RPLnudVin() As Single
        Get
            Return Me._RPLnudVin
        End Get
        Set(value As Single)
            Me._RPLnudVin = value
        End Set
    End Property
    Public Property RPLnudVout() As Single
        Get
            Return Me._RPLnudVout
        End Get
        Set(value As Single)
            Me._RPLnudVout = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Starts at 25 and has no range check.
    ''' </summary>
    Public Property nudTambient() As Integer
        Get
            Return Me._nudTambient
        End Get
        Set(value As Integer)
            Me._nudTambient = value
        End Set
    End Property
    ''' <summary>
    ''' The setter takes an Integer and the initial value 6 is whole, so CInt in the getter never
    ''' has a fraction to round.
    ''' </summary>
    Public Property nudVsupply() As Integer
        Get
            Return CInt(Me._nudVsupply)
        End Get
        Set(value As Integer)
            Me._nudVsupply = value
        End Set
    End Property
    Public Property cboAirFlow() As Integer
        Get
            Return Me._cboAirFlow
        End Get
        Set(value As Integer)
            Me._cboAirFlow = value
        End Set
    End Property
    ''' <summary>
    ''' Power-stage channel type, "N Channel Mosfet" or another text for P channel. Nothing until set.
    ''' </summary>
    Public Property MosfetType() As String

#Region "Nested class; LoopClass"
    ' LoopClass
    Public Class LoopClass
        ''' <summary>
        ''' Holds the constructor argument. DeviceClass passes the _maxPhaseConfig entry for this
        ''' loop, or 0 when the family allows none.
        ''' </summary>
        Private _maxNumberofPhases As Integer = 0
        Private _numberOfPhases As Integer = 0

        Private _failCode As Byte
        Private _statusWord As Integer
        ''' <summary>
        ''' Six readings indexed by the LOOPSTATUS_* constants. The telemetry properties below each
        ''' read one fixed slot of this array.
        ''' </summary>
        Private _loopStatus(5) As Single
        ''' <summary>
        ''' Nothing unless the family case in New sets it, which happens for example for Acadia loop
        ''' numbers other than 1 or 2.
        ''' </summary>
        Private _loopText As String

        ''' <summary>
        ''' Set in New per family: &amp;H40 for most of the newer families, &amp;H70 for Rocky, 0
        ''' for some ManhattanSVID parts, and 112 plus the loop index otherwise.
        ''' </summary>
        Private _pmbAddress As Byte
        Private _pmbOK As Byte = 0
        ''' <summary>
        ''' Created in New with a type-name text. Its two-index default member backs both
        ''' PMBusReadBuffer properties.
        ''' </summary>
        Private _pmbReadBuffer As PMBusReadBufferClass

        Private _operation As Byte
        Private _onOffConfig As Byte

        Private _voutDroop As Single
        Private _switchFrequency As Single

        ''' <summary>
        ''' Ten PID and ten ATA presets, all created at the end of New for every family.
        ''' </summary>
        Private _arrayPresetPID(9) As PresetPID
        Private _arrayPresetATA(9) As PresetATA

        Private _presetATA(9, 4) As String


#Region "BRETTLE"
        ''' <summary>
        ''' Loop-level design values with fixed starting points. Only the Acadia, AcadieR0,
        ''' TerminatorR0 and RockyR2 cases in New replace some of them.
        ''' </summary>
        Private _nudPoleZeroGain As Integer = 2
        Private _nudPole1 As Integer = 200
        Private _nudPole2 As Integer = 200
        Private _nudZero1 As Integer = 88
        Private _nudZero2 As Integer = 1822
        Private _chkPIDTuningOn As Boolean = False

        Private _nudBank1Cap As Integer = 22
        Private _nudBank1ESR As Single = 2.0
        Private _nudBank1ESL As Single = 40
        Private _nudBank1Quantity As Integer = 0
        Private _nudBank2Cap As Integer = 22
        Private _nudBank2ESR As Single = 2.0
        Private _nudBank2ESL As Single = 40
        Private _nudBank2Quantity As Integer = 24
        Private _nudBank3Cap As Integer = 22
        Private _nudBank3ESR As Single = 2.0
        Private _nudBank3ESL As Single = 40
        Private _nudBank3Quantity As Integer = 0
        Private _nudBank4Cap As Integer = 22
        Private _nudBank4ESR As Single = 2.0
        Private _nudBank4ESL As Single = 40
        Private _nudBank4Quantity As Integer = 0
        Private _nudLpcb As Integer = 64
        Private _nudRpcb As Single = 0.3
        Private _nudVin As Single = 12
        Private _blnVinChange As Boolean = False
        Private _nudVout As Single = 1
        Private _nudIout As Single = 2
        Private _cboHsMosfet As Integer = 0
        Private _cboLsMosfet As Integer = 0
        Private _nudBetaConst As Integer = 3435
        Private _nudRth As Integer = 10
        Private _nudRseries As Single = 10
        Private _nudRcs As Integer = 130
        Private _cboCcs As Integer = 10
        Private _cboCsen As Integer = 1
        Private _chkEnableR2 As Boolean = False
        Private _nudInductor As Single = 100
        Private _nudCapacitor As Single = 92
        Private _nudDCR As Single = 0.86
        Private _AvpBW As Single = 500
        Private _radDcr As Boolean = False
        ''' <summary>
        ''' Integer backing for the Boolean radRdsOn property.
        ''' </summary>
        Private _radRdsOn As Integer = -1
        Private _nudRdsOnR1 As Integer = 384
        Private _nudRdsOnR2 As Integer = 326
        Private _nudIsen As Integer = 264
#End Region
#Region "ATA"
        ''' <summary>
        ''' ATA tuning starts with all gains at 0 and tuning off, while the recommended-values flag
        ''' starts on.
        ''' </summary>
        Private _chkATATuningOn As Boolean = False

        Private _nudKp As Integer = 0
        Private _nudKi As Integer = 0
        Private _nudKd As Integer = 0
        Private _nudKpole1 As Integer = 0
        Private _nudKpole2 As Integer = 0

        Private _nudLMB1 As Integer = 1
        Private _nudRMB1 As Single = 0.5
        Private _nudLMB2 As Integer = 1
        Private _nudRMB2 As Single = 0.5

        Private _nudVinRipplePP As Integer = 120 'mVolts
        Private _nudVoutRipplePPRate As Integer = 1 'Load decrements in percent
        Private _nudMaxVoutTranUnderOvershootRate As Integer = 3 'Load decrements in percent
        Private _nudInductorRippleCurrentPercent As Integer = 33 '%
        Private _nudTolerance As Integer = 20
        Private _nudSaturationCurrent As Single = 6 ' A
        Private _nudInductanceAtLSAT As Single = 0.7 ' uH
        Private _nudILoadStepAmp As Single = 1.2 ' A
        Private _nudCrossoverFreq As Integer = 60 'per 10 kHz
        Private _chkUseRecommendedValues As Boolean = True
        Private _nudInductorCoreLoss As Single = 0.004
#End Region

        ''' <summary>
        ''' Status flags start False and the power state starts at 0. New sets none of them.
        ''' </summary>
        Private _smbAlert As Boolean = False
        Private _chipEnable As Boolean = False
        Private _powerState As Integer = 0
        ''' <summary>
        ''' Every loop starts as a switcher. Only loop 5 of the Rocky families is changed to LDO.
        ''' </summary>
        Private _switcherType As String = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER

        ''' <summary>
        ''' partnumber is read only by the ManhattanSVID and ManhattanSVIDR1 cases. DeviceClass
        ''' passes the real part number for the Manhattan families and "" for all others.
        ''' </summary>
        Public Sub New(loopNo As Integer, family As String, maxNumberOfPhases As Integer, Optional partnumber As String = "")
            ' NumberOfPhases starts at 0, and its setter does not compare the new value against
            ' this limit.
            _maxNumberofPhases = maxNumberOfPhases
            ' Branches on the family text that DeviceClass passes, which must match these literals
            ' exactly. MeldaraB and other unlisted names take Case Else.
            Select Case family
                ' The three Acadia revisions share the address, inductor and DCR defaults. A
                ' loopNo other than 1 or 2 leaves LoopText and the read buffer Nothing.
                Case "Acadia", "AcadiaR1", "AcadiaR2"
                    Me._pmbAddress = &H40S
                    Me._nudDCR = 0.3
                    Me._nudInductor = 170
                    Select Case loopNo
                        Case 1
                            Me._loopText = "Loop 1"
                            ' The two Acadia loops get separate read-buffer objects built from the
                            ' same type text.
                            Me._pmbReadBuffer = New PMBusReadBufferClass("Acadia Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 2
                            Me._loopText = "Loop 2"
                            Me._pmbReadBuffer = New PMBusReadBufferClass("Acadia Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER

                    End Select

                ' Same address, DCR and inductor values as Acadia, but with its own read-buffer
                ' type text.
                Case "AcadieR0"
                    Me._pmbAddress = &H40S
                    Me._nudDCR = 0.3
                    Me._nudInductor = 170
                    Select Case loopNo
                        Case 1
                            Me._loopText = "Loop 1"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("AcadieR0 Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 2
                            Me._loopText = "Loop 2"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("AcadieR0 Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER

                    End Select

                ' Sets only the address, loop text and read buffer, so inductor and DCR keep their
                ' field defaults of 100 and 0.86.
                Case "Evsanor"
                    Me._pmbAddress = &H40S
                    Select Case loopNo
                        Case 1
                            Me._loopText = "Loop 1"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("Evsanor Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 2
                            Me._loopText = "Loop 2"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("Evsanor Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                    End Select

                Case "Rocky"
                    ' All five Rocky loops share the address &H70, instead of adding the loop
                    ' index as the Case Else rule does.
                    Me._pmbAddress = &H70S
                    Select Case loopNo
                        Case 1
                            Me._loopText = "Switcher A"

                            ' The four switcher loops share the "Rocky Switcher" type; loop 5 gets
                            ' the LDO type.
                            Me._pmbReadBuffer = New PMBusReadBufferClass("Rocky Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 2
                            Me._loopText = "Switcher B"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("Rocky Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 3
                            Me._loopText = "Switcher C"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("Rocky Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 4
                            Me._loopText = "Switcher D"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("Rocky Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 5
                            Me._loopText = "LDO"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("Rocky LDO")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_LDO
                    End Select

                Case "RockyR2"
                    ' RockyR2 uses &H40, not the &H70 of Rocky. It also replaces the capacitor
                    ' defaults for banks 1 to 3, while bank 4 keeps the field initializers.
                    Me._pmbAddress = &H40S
                    ' The inductor default drops from 100 to 1 for every RockyR2 loop, the LDO
                    ' included.
                    Me._nudInductor = 1
                    Me._nudBank1Cap = 25
                    Me._nudBank1ESL = 0.5
                    Me._nudBank1ESR = 5
                    Me._nudBank1Quantity = 1
                    Me._nudBank2Cap = 11
                    Me._nudBank2ESL = 0.4
                    Me._nudBank2ESR = 5
                    Me._nudBank2Quantity = 6
                    Me._nudBank3Cap = 1
                    Me._nudBank3ESL = 0.03
                    Me._nudBank3ESR = 10
                    Me._nudBank3Quantity = 1

                    Select Case loopNo
                        Case 1
                            Me._loopText = "Switcher A"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("RockyR2 Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 2
                            Me._loopText = "Switcher B"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("RockyR2 Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 3
                            Me._loopText = "Switcher C"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("RockyR2 Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 4
                            Me._loopText = "Switcher D"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("RockyR2 Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                        Case 5
                            Me._loopText = "LDO"

                            Me._pmbReadBuffer = New PMBusReadBufferClass("RockyR2 LDO")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_LDO
                    End Select

                ' The loop text comes from the number, so the single Manhattan loop reads "Loop
                ' 1". The read buffer takes the family name itself as its type text.
                Case "Manhattan"
                    Me._pmbAddress = &H40S
                    Me._loopText = "Loop " & CStr(loopNo)

                    Me._pmbReadBuffer = New PMBusReadBufferClass(family)
                    Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER

                Case "ManhattanSVID"
                    Select Case partnumber
                        Case "IR38165", "IR38265", "IR38365"
                            ' IR38165, IR38265 and IR38365 get PMBus address 0, and the other
                            ' parts of this family get &H40.
                            Me._pmbAddress = 0
                        Case Else
                            Me._pmbAddress = &H40S
                    End Select

                    ' A second Select on the part number sets the loop text. Each of the six parts
                    ' DeviceClass lists for this family matches one of these three cases.
                    Select Case partnumber
                        Case "IR38163", "IR38165"
                            Me._loopText = "VCCIO"
                        Case "IR38363", "IR38365"
                            Me._loopText = "VMCP"
                        Case "IR38263", "IR38265"
                            Me._loopText = "PVID"
                    End Select

                    Me._pmbReadBuffer = New PMBusReadBufferClass(family)
                    Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER

                Case "ManhattanSVIDR1"
                    Select Case partnumber
                        Case "IR38165R1", "IR38265R1", "IR38365R1"
                            ' IR38164 is not listed here, so it falls into Case Else and gets
                            ' &H40.
                            Me._pmbAddress = 0
                        Case Else
                            Me._pmbAddress = &H40S
                    End Select

                    Select Case partnumber
                        ' IR38164 shares the VCCIO text with IR38163R1 and IR38165R1.
                        Case "IR38163R1", "IR38165R1", "IR38164"
                            Me._loopText = "VCCIO"
                        Case "IR38363R1", "IR38365R1"
                            Me._loopText = "VMCP"
                        Case "IR38263R1", "IR38265R1"
                            Me._loopText = "PVID"
                    End Select

                    Me._pmbReadBuffer = New PMBusReadBufferClass(family)
                    Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER

                Case "TerminatorR0"
                    Me._pmbAddress = &H40S
                    Me._nudDCR = 0.3
                    Me._nudInductor = 170
                    Select Case loopNo
                        ' Only loop 1 is handled, which matches the single loop DeviceClass builds
                        ' for TERMINATORFPGA.
                        Case 1
                            Me._loopText = "Loop 1"
                            Me._pmbReadBuffer = New PMBusReadBufferClass("Terminator Switcher")
                            Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER
                    End Select

                Case Else
                    Me._loopText = "Loop " & CStr(loopNo)
                    ' Families without a case of their own get one address per loop, starting at
                    ' 112 (&H70): loop 1 gets 112 and loop 2 gets 113. Of the families DeviceClass
                    ' creates, this covers Baxter, Comanche, Katahdin, Meldara, MeldaraB, Salem and
                    ' M2.
                    Me._pmbAddress = 112 + (loopNo - 1)

                    ' Unlisted families pass their own name as the read-buffer type text.
                    Me._pmbReadBuffer = New PMBusReadBufferClass(family)
                    Me._switcherType = DeviceClassConstants.CONST_SWITCHERTYPE_SWITCHER

            End Select
            ' Runs after the family switch for every family. All ten PID and ATA presets therefore
            ' exist before PresetPIDLoadDesign or PresetATALoadDesign writes into them.
            For i = 0 To 9
                Me._arrayPresetPID(i) = New PresetPID()
                Me._arrayPresetATA(i) = New PresetATA()
            Next
        End Sub
        Public Property NumberOfPhases() As Integer
            Get
                Return Me._numberOfPhases
            End Get
            Set(value As Integer)
                Me._numberOfPhases = value
            End Set
        End Property
        ''' <summary>
        ''' Fixed at construction; there is no setter.
        ''' </summary>
        Public ReadOnly Property MaxNumberofPhases() As Integer
            Get
                Return Me._maxNumberofPhases
            End Get
        End Property
        ''' <summary>
        ''' Stored as set. LoopClass does not derive it from StatusWord.
        ''' </summary>
        Public Property FailCode() As Byte
            Get
                Return Me._failCode
            End Get
            Set(value As Byte)
                Me._failCode = value
            End Set
        End Property
        Public Property StatusWord() As Integer
            Get
                Return Me._statusWord
            End Get
            Set(value As Integer)
                Me._statusWord = value
            End Set
        End Property
        ''' <summary>
        ''' Default property: loop(3) reads LoopStatus(3). Valid indices are 0 to 5.
        ''' </summary>
        Default Public Property LoopStatus(ByVal index As Integer) As Single
            Get
                Return Me._loopStatus(index)
            End Get
            Set(value As Single)
                Me._loopStatus(index) = value
            End Set
        End Property
        Public Property LoopText() As String
            Get
                Return Me._loopText
            End Get
            Set(value As String)
                Me._loopText = value
            End Set
        End Property
        ''' <summary>
        ''' The setter overrides the per-family address chosen in New.
        ''' </summary>
        Public Property PMBusAddress() As Byte
            Get
                Return Me._pmbAddress
            End Get
            Set(value As Byte)
                Me._pmbAddress = value
            End Set
        End Property

        Public Property PMBusOK() As Byte
            Get
                Return Me._pmbOK
            End Get
            Set(value As Byte)
                Me._pmbOK = value
            End Set
        End Property

        ''' <summary>
        ''' The read buffer is Nothing when the family case did not create one for this loop number,
        ''' for example Acadia loop 3. Access then throws NullReferenceException.
        ''' </summary>
        Public Property PMBusReadBuffer(listIndex As Integer, byteIndex As Integer) As Byte
            Get
                Return Me._pmbReadBuffer(listIndex, byteIndex)
            End Get
            Set(value As Byte)
                Me._pmbReadBuffer(listIndex, byteIndex) = value
            End Set
        End Property
        ''' <summary>
        ''' The value byte of a one-byte command, which its row keeps in slot 1.
        ''' </summary>
        Public ReadOnly Property PMBusReadBuffer(listIndex As Integer) As Byte
            Get
                Return Me._pmbReadBuffer(listIndex, 1)
            End Get
        End Property

#Region "Telemetry by name"
        ''' <summary>
        ''' Reads of LoopStatus by name, in the LOOPSTATUS_* order that the status poll fills and
        ''' the board status panel shows: 0 Vin, 1 Iin, 2 Vout, 3 Iout, 4 temperature, 5 Vcc.
        ''' </summary>
        Public Function Read(ByVal index As Integer) As Single
            ' Same slot lookup as the default LoopStatus property. An index outside 0 to 5 throws
            ' IndexOutOfRangeException.
            Return Me._loopStatus(index)
        End Function
        Public ReadOnly Property Vin() As Single
            Get
                Return Me._loopStatus(DeviceClassConstants.LOOPSTATUS_VIN)
            End Get
        End Property
        Public ReadOnly Property Iin() As Single
            Get
                Return Me._loopStatus(DeviceClassConstants.LOOPSTATUS_IIN)
            End Get
        End Property
        Public ReadOnly Property Vout() As Single
            Get
                Return Me._loopStatus(DeviceClassConstants.LOOPSTATUS_VOUT)
            End Get
        End Property
        Public ReadOnly Property Iout() As Single
            Get
                Return Me._loopStatus(DeviceClassConstants.LOOPSTATUS_IOUT)
            End Get
        End Property
        ''' <summary>
        ''' Loop output current under the names the status pages of some families use.
        ''' </summary>
        Public ReadOnly Property outputCurrent() As Single
            Get
                ' Returns Iout unchanged, so it reads the same LoopStatus slot.
                Return Iout
            End Get
        End Property
        Public ReadOnly Property IoutLSB() As Single
            Get
                ' Returns the same value as Iout; no scaling is applied in this code despite the
                ' name.
                Return Iout
            End Get
        End Property
        ''' <summary>
        ''' index is the LoopStatus slot and defaults to the temperature slot.
        ''' </summary>
        Public Function Temperature(Optional ByVal index As Integer = DeviceClassConstants.LOOPSTATUS_TEMP) As Single
            ' With no argument it reads the LOOPSTATUS_TEMP slot. Any slot index from 0 to 5 can
            ' be passed instead.
            Return Me._loopStatus(index)
        End Function
#End Region

        Public Property Operation() As Byte
            Get
                Return Me._operation
            End Get
            Set(value As Byte)
                Me._operation = value
            End Set
        End Property
        Public Property OnOffConfig() As Byte
            Get
                Return Me._onOffConfig
            End Get
            Set(value As Byte)
                Me._onOffConfig = value
            End Set
        End Property
#Region "PMBus defined fields"

        ''' <summary>
        ''' Stored as set. No unit conversion happens in LoopClass.
        ''' </summary>
        Public Property VoutDroop() As Single
            Get
                Return Me._voutDroop
            End Get
            Set(value As Single)
                Me._voutDroop = value
            End Set
        End Property
        Public Property SwitchFrequency() As Single
            Get
                Return Me._switchFrequency
            End Get
            Set(value As Single)
                Me._switchFrequency = value
            End Set
        End Property

#End Region

#Region "Brettle"
        ''' <summary>
        ''' Five Integer gains per preset, all 0 until PresetPIDLoadDesign or a caller sets them.
        ''' </summary>
        Public Class PresetPID
            Private _Kp As Integer = 0
            Private _Ki As Integer = 0
            Private _Kd As Integer = 0
            Private _Kpole1 As Integer = 0
            Private _Kpole2 As Integer = 0
            Public Property Kp() As Integer
                Get
                    Return Me._Kp
                End Get
                Set(value As Integer)
                    Me._Kp = value
                End Set
            End Property
            Public Property Ki() As Integer
                Get
                    Return Me._Ki
                End Get
                Set(value As Integer)
                    Me._Ki = value
                End Set
            End Property
            Public Property Kd() As Integer
                Get
                    Return Me._Kd
                End Get
                Set(value As Integer)
                    Me._Kd = value
                End Set
            End Property
            Public Property Kpole1() As Integer
                Get
                    Return Me._Kpole1
                End Get
                Set(value As Integer)
                    Me._Kpole1 = value
                End Set
            End Property
            Public Property Kpole2() As Integer
                Get
                    Return Me._Kpole2
                End Get
                Set(value As Integer)
                    Me._Kpole2 = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Writes into the ten PresetPID objects that already exist rather than replacing them. Any
        ''' reference obtained earlier through PresetPIDs sees the new values.
        ''' </summary>
        Public WriteOnly Property PresetPIDLoadDesign() As Byte()
            Set(value As Byte())
                ' Ten presets of five bytes each, so value needs at least 50 entries. Preset 3,
                ' for example, reads value(15) to value(19) as Kp, Ki, Kd, Kpole1 and Kpole2. Each
                ' byte widens to Integer.
                For i = 0 To 9
                    Me._arrayPresetPID(i).Kp = value((i * 5) + 0)
                    Me._arrayPresetPID(i).Ki = value((i * 5) + 1)
                    Me._arrayPresetPID(i).Kd = value((i * 5) + 2)
                    Me._arrayPresetPID(i).Kpole1 = value((i * 5) + 3)
                    Me._arrayPresetPID(i).Kpole2 = value((i * 5) + 4)
                Next
            End Set
        End Property

        ''' <summary>
        ''' Indices 0 to 9. The setter swaps in a new object, and later PresetPIDLoadDesign calls
        ''' write into that replacement.
        ''' </summary>
        Public Property PresetPIDs(ByVal index As Integer) As PresetPID
            Get
                Return Me._arrayPresetPID(index)
            End Get
            Set(value As PresetPID)
                Me._arrayPresetPID(index) = value
            End Set
        End Property

#End Region
#Region "ATA"
        ''' <summary>
        ''' Five Integer fields and one Boolean, matching the six strings per preset that
        ''' PresetATALoadDesign reads.
        ''' </summary>
        Public Class PresetATA
            Private _P As Integer = 0
            Private _D As Integer = 0
            Private _Hth As Integer = 0
            Private _Lth As Integer = 0
            Private _Shape As Integer = 0
            Private _DiodeBrake As Boolean = False

            Public Property P() As Integer
                Get
                    Return Me._P
                End Get
                Set(value As Integer)
                    Me._P = value
                End Set
            End Property
            Public Property D() As Integer
                Get
                    Return Me._D
                End Get
                Set(value As Integer)
                    Me._D = value
                End Set
            End Property
            Public Property Hth() As Integer
                Get
                    Return Me._Hth
                End Get
                Set(value As Integer)
                    Me._Hth = value
                End Set
            End Property
            Public Property Lth() As Integer
                Get
                    Return Me._Lth
                End Get
                Set(value As Integer)
                    Me._Lth = value
                End Set
            End Property
            Public Property Shape() As Integer
                Get
                    Return Me._Shape
                End Get
                Set(value As Integer)
                    Me._Shape = value
                End Set
            End Property
            Public Property DiodeBrake() As Boolean
                Get
                    Return Me._DiodeBrake
                End Get
                Set(value As Boolean)
                    Me._DiodeBrake = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Fills the ten PresetATA objects created in New in place; they are not replaced.
        ''' </summary>
        Public WriteOnly Property PresetATALoadDesign() As String()
            Set(value As String())
                ' Each preset takes six consecutive strings, so value needs at least 60 entries;
                ' preset 2, for example, reads value(12) to value(17). The strings convert
                ' implicitly, so "12" becomes 12, and DiodeBrake expects text such as "True" or
                ' "False". Text that does not convert throws InvalidCastException.
                For i = 0 To 9
                    Me._arrayPresetATA(i).P = value((i * 6) + 0)
                    Me._arrayPresetATA(i).D = value((i * 6) + 1)
                    Me._arrayPresetATA(i).Hth = value((i * 6) + 2)
                    Me._arrayPresetATA(i).Lth = value((i * 6) + 3)
                    Me._arrayPresetATA(i).Shape = value((i * 6) + 4)
                    Me._arrayPresetATA(i).DiodeBrake = value((i * 6) + 5)
                Next
            End Set
        End Property

        ''' <summary>
        ''' Indices 0 to 9. A replacement set here is what PresetATALoadDesign fills next.
        ''' </summary>
        Public Property PresetATAs(ByVal index As Integer) As PresetATA
            Get
                Return Me._arrayPresetATA(index)
            End Get
            Set(value As PresetATA)
                Me._arrayPresetATA(index) = value
            End Set
        End Property

#End Region
        Public Property smbAlert() As Boolean
            Get
                Return Me._smbAlert
            End Get
            Set(value As Boolean)
                Me._smbAlert = value
            End Set
        End Property
        Public Property ChipEnable() As Boolean
            Get
                Return Me._chipEnable
            End Get
            Set(value As Boolean)
                Me._chipEnable = value
            End Set
        End Property
        Public Property PowerState() As Integer
            Get
                Return Me._powerState
            End Get
            Set(value As Integer)
                Me._powerState = value
            End Set
        End Property
        ''' <summary>
        ''' The setter accepts any text. New itself assigns only the switcher and LDO constants.
        ''' </summary>
        Public Property SwitcherType() As String
            Get
                Return Me._switcherType
            End Get
            Set(value As String)
                Me._switcherType = value
            End Set
        End Property
#Region "Brettle"
        ''' <summary>
        ''' Starts at 1, as nudLMB2 does. The matching resistances, nudRMB1 and nudRMB2, start at
        ''' 0.5.
        ''' </summary>
        Public Property nudLMB1() As Integer
            Get
                Return Me._nudLMB1
            End Get
            Set(value As Integer)
                Me._nudLMB1 = value
            End Set
        End Property
        Public Property nudRMB1() As Single
            Get
                Return Me._nudRMB1
            End Get
            Set(value As Single)
                Me._nudRMB1 = value
            End Set
        End Property
        Public Property nudLMB2() As Integer
            Get
                Return Me._nudLMB2
            End Get
            Set(value As Integer)
                Me._nudLMB2 = value
            End Set
        End Property
        Public Property nudRMB2() As Single
            Get
                Return Me._nudRMB2
            End Get
            Set(value As Single)
                Me._nudRMB2 = value
            End Set
        End Property
        Public Property nudVinRipplePP() As Integer
            Get
                Return Me._nudVinRipplePP
            End Get
            Set(value As Integer)
                Me._nudVinRipplePP = value
            End Set
        End Property
        Public Property nudVoutRipplePPRate() As Integer
            Get
                Return Me._nudVoutRipplePPRate
            End Get
            Set(value As Integer)
                Me._nudVoutRipplePPRate = value
            End Set
        End Property
        Public Property nudMaxVoutTranUnderOvershootRate() As Integer
            Get
                Return Me._nudMaxVoutTranUnderOvershootRate
            End Get
            Set(value As Integer)
                Me._nudMaxVoutTranUnderOvershootRate = value
            End Set
        End Property
        Public Property nudInductorCoreLoss() As Single
            Get
                Return Me._nudInductorCoreLoss
            End Get
            Set(value As Single)
                Me._nudInductorCoreLoss = value
            End Set
        End Property
        Public Property nudInductorRippleCurrentPercent() As Integer
            Get
                Return Me._nudInductorRippleCurrentPercent
            End Get
            Set(value As Integer)
                Me._nudInductorRippleCurrentPercent = value
            End Set
        End Property
        Public Property nudTolerance() As Integer
            Get
                Return Me._nudTolerance
            End Get
            Set(value As Integer)
                Me._nudTolerance = value
            End Set
        End Property
        Public Property nudSaturationCurrent() As Single
            Get
                Return Me._nudSaturationCurrent
            End Get
            Set(value As Single)
                Me._nudSaturationCurrent = value
            End Set
        End Property
        Public Property nudInductanceAtLSAT() As Single
            Get
                Return Me._nudInductanceAtLSAT
            End Get
            Set(value As Single)
                Me._nudInductanceAtLSAT = value
            End Set
        End Property
        Public Property nudILoadStepAmp() As Single
            Get
                Return Me._nudILoadStepAmp
            End Get
            Set(value As Single)
                Me._nudILoadStepAmp = value
            End Set
        End Property
        Public Property nudCrossoverFreq() As Integer
            Get
                Return Me._nudCrossoverFreq
            End Get
            Set(value As Integer)
                Me._nudCrossoverFreq = value
            End Set
        End Property
        ''' <summary>
        ''' The only ATA flag that starts True.
        ''' </summary>
        Public Property chkUseRecommendedValues() As Boolean
            Get
                Return Me._chkUseRecommendedValues
            End Get
            Set(value As Boolean)
                Me._chkUseRecommendedValues = value
            End Set
        End Property
        Public Property nudPoleZeroGain() As Integer
            Get
                Return Me._nudPoleZeroGain
            End Get
            Set(value As Integer)
                Me._nudPoleZeroGain = value
            End Set
        End Property
        Public Property nudPole1() As Integer
            Get
                Return Me._nudPole1
            End Get
            Set(value As Integer)
                Me._nudPole1 = value
            End Set
        End Property
        Public Property nudPole2() As Integer
            Get
                Return Me._nudPole2
            End Get
            Set(value As Integer)
                Me._nudPole2 = value
            End Set
        End Property
        Public Property nudZero1() As Integer
            Get
                Return Me._nudZero1
            End Get
            Set(value As Integer)
                Me._nudZero1 = value
            End Set
        End Property
        Public Property nudZero2() As Integer
            Get
                Return Me._nudZero2
            End Get
            Set(value As Integer)
                Me._nudZero2 = value
            End Set
        End Property
        Public Property chkPIDTuningOn() As Boolean
            Get
                Return Me._chkPIDTuningOn
            End Get
            Set(value As Boolean)
                Me._chkPIDTuningOn = value
            End Set
        End Property
        ''' <summary>
        ''' Bank 1 starts with quantity 0 and bank 2 with 24, except for RockyR2, where New sets
        ''' banks 1 to 3 to quantities 1, 6 and 1.
        ''' </summary>
        Public Property nudBank1Cap() As Integer
            Get
                Return Me._nudBank1Cap
            End Get
            Set(value As Integer)
                Me._nudBank1Cap = value
            End Set
        End Property
        Public Property nudBank1ESR() As Single
            Get
                Return Me._nudBank1ESR
            End Get
            Set(value As Single)
                Me._nudBank1ESR = value
            End Set
        End Property
        Public Property nudBank1ESL() As Single
            Get
                Return Me._nudBank1ESL
            End Get
            Set(value As Single)
                Me._nudBank1ESL = value
            End Set
        End Property
        Public Property nudBank1Quantity() As Integer
            Get
                Return Me._nudBank1Quantity
            End Get
            Set(value As Integer)
                Me._nudBank1Quantity = value
            End Set
        End Property
        Public Property nudBank2Cap() As Integer
            Get
                Return Me._nudBank2Cap
            End Get
            Set(value As Integer)
                Me._nudBank2Cap = value
            End Set
        End Property
        Public Property nudBank2ESR() As Single
            Get
                Return Me._nudBank2ESR
            End Get
            Set(value As Single)
                Me._nudBank2ESR = value
            End Set
        End Property
        Public Property nudBank2ESL() As Single
            Get
                Return Me._nudBank2ESL
            End Get
            Set(value As Single)
                Me._nudBank2ESL = value
            End Set
        End Property
        Public Property nudBank2Quantity() As Integer
            Get
                Return Me._nudBank2Quantity
            End Get
            Set(value As Integer)
                Me._nudBank2Quantity = value
            End Set
        End Property
        Public Property nudBank3Cap() As Integer
            Get
                Return Me._nudBank3Cap
            End Get
            Set(value As Integer)
                Me._nudBank3Cap = value
            End Set
        End Property
        Public Property nudBank3ESR() As Single
            Get
                Return Me._nudBank3ESR
            End Get
            Set(value As Single)
                Me._nudBank3ESR = value
            End Set
        End Property
        Public Property nudBank3ESL() As Single
            Get
                Return Me._nudBank3ESL
            End Get
            Set(value As Single)
                Me._nudBank3ESL = value
            End Set
        End Property
        Public Property nudBank3Quantity() As Integer
            Get
                Return Me._nudBank3Quantity
            End Get
            Set(value As Integer)
                Me._nudBank3Quantity = value
            End Set
        End Property
        Public Property nudBank4Cap() As Integer
            Get
                Return Me._nudBank4Cap
            End Get
            Set(value As Integer)
                Me._nudBank4Cap = value
            End Set
        End Property
        Public Property nudBank4ESR() As Single
            Get
                Return Me._nudBank4ESR
            End Get
            Set(value As Single)
                Me._nudBank4ESR = value
            End Set
        End Property
        ''' <summary>
        ''' Only whole numbers ever reach the backing Single, through the Integer setter or the
        ''' initial 40, so the CInt read loses nothing. The other banks expose their ESL as Single.
        ''' </summary>
        Public Property nudBank4ESL() As Integer
            Get
                Return CInt(Me._nudBank4ESL)
            End Get
            Set(value As Integer)
                Me._nudBank4ESL = value
            End Set
        End Property
        Public Property nudBank4Quantity() As Integer
            Get
                Return Me._nudBank4Quantity
            End Get
            Set(value As Integer)
                Me._nudBank4Quantity = value
            End Set
        End Property
        Public Property nudLpcb() As Integer
            Get
                Return Me._nudLpcb
            End Get
            Set(value As Integer)
                Me._nudLpcb = value
            End Set
        End Property
        Public Property nudRpcb() As Single
            Get
                Return Me._nudRpcb
            End Get
            Set(value As Single)
                Me._nudRpcb = value
            End Set
        End Property
        Public Property nudVin() As Single
            Get
                Return Me._nudVin
            End Get
            Set(value As Single)
                Me._nudVin = value
            End Set
        End Property
        ''' <summary>
        ''' Backed by _blnVinChange. It starts False and no code in this class sets it.
        ''' </summary>
        Public Property vinChange() As Boolean
            Get
                Return Me._blnVinChange
            End Get
            Set(value As Boolean)
                Me._blnVinChange = value
            End Set
        End Property

        Public Property nudVout() As Single
            Get
                Return Me._nudVout
            End Get
            Set(value As Single)
                Me._nudVout = value
            End Set
        End Property
        Public Property nudIout() As Single
            Get
                Return Me._nudIout
            End Get
            Set(value As Single)
                Me._nudIout = value
            End Set
        End Property
        Public Property cboHsMosfet() As Integer
            Get
                Return Me._cboHsMosfet
            End Get
            Set(value As Integer)
                Me._cboHsMosfet = value
            End Set
        End Property
        Public Property cboLsMosfet() As Integer
            Get
                Return Me._cboLsMosfet
            End Get
            Set(value As Integer)
                Me._cboLsMosfet = value
            End Set
        End Property
        Public Property nudBetaConst() As Integer
            Get
                Return Me._nudBetaConst
            End Get
            Set(value As Integer)
                Me._nudBetaConst = value
            End Set
        End Property
        Public Property nudRth() As Integer
            Get
                Return Me._nudRth
            End Get
            Set(value As Integer)
                Me._nudRth = value
            End Set
        End Property
        ''' <summary>
        ''' Same pattern: the Integer setter and the initial 10 keep the Single whole, so CInt
        ''' returns it unchanged.
        ''' </summary>
        Public Property nudRseries() As Integer
            Get
                Return CInt(Me._nudRseries)
            End Get
            Set(value As Integer)
                Me._nudRseries = value
            End Set
        End Property

        Public Property nudRcs() As Integer
            Get
                Return Me._nudRcs
            End Get
            Set(value As Integer)
                Me._nudRcs = value
            End Set
        End Property
        Public Property cboCcs() As Integer
            Get
                Return Me._cboCcs
            End Get
            Set(value As Integer)
                Me._cboCcs = value
            End Set
        End Property
        Public Property cboCsen() As Integer
            Get
                Return Me._cboCsen
            End Get
            Set(value As Integer)
                Me._cboCsen = value
            End Set
        End Property
        Public Property chkEnableR2() As Boolean
            Get
                Return Me._chkEnableR2
            End Get
            Set(value As Boolean)
                Me._chkEnableR2 = value
            End Set
        End Property

        ''' <summary>
        ''' Starts at 100. Acadia, AcadieR0 and TerminatorR0 loops start at 170, and RockyR2 loops
        ''' at 1.
        ''' </summary>
        Public Property nudInductor() As Single
            Get
                Return Me._nudInductor
            End Get
            Set(value As Single)
                Me._nudInductor = value
            End Set
        End Property
        Public Property nudCapacitor() As Single
            Get
                Return Me._nudCapacitor
            End Get
            Set(value As Single)
                Me._nudCapacitor = value
            End Set
        End Property
        ''' <summary>
        ''' Starts at 0.86. The Acadia, AcadieR0 and TerminatorR0 cases in New set it to 0.3.
        ''' </summary>
        Public Property nudDCR() As Single
            Get
                Return Me._nudDCR
            End Get
            Set(value As Single)
                Me._nudDCR = value
            End Set
        End Property
        Public Property AVPBW() As Single
            Get
                Return Me._AvpBW
            End Get
            Set(value As Single)
                Me._AvpBW = value
            End Set
        End Property
        ''' <summary>
        ''' A plain Boolean that starts False, while radRdsOn starts True through its Integer
        ''' backing.
        ''' </summary>
        Public Property radDcr() As Boolean
            Get
                Return Me._radDcr
            End Get
            Set(value As Boolean)
                Me._radDcr = value
            End Set
        End Property
        Public Property radRdsOn() As Boolean
            Get
                ' The value is stored as an Integer. In VB, CInt(True) is -1 and CInt(False) is 0.
                ' The initial -1 therefore reads back as True, and any nonzero value reads True.
                Return (Not Me._radRdsOn = 0)
            End Get
            Set(value As Boolean)
                Me._radRdsOn = CInt(value)
            End Set
        End Property
        Public Property nudRdsOnR1() As Integer
            Get
                Return Me._nudRdsOnR1
            End Get
            Set(value As Integer)
                Me._nudRdsOnR1 = value
            End Set
        End Property
        Public Property nudRdsOnR2() As Integer
            Get
                Return Me._nudRdsOnR2
            End Get
            Set(value As Integer)
                Me._nudRdsOnR2 = value
            End Set
        End Property
        Public Property nudIsen() As Integer
            Get
                Return Me._nudIsen
            End Get
            Set(value As Integer)
                Me._nudIsen = value
            End Set
        End Property
#End Region

#Region "ATA"

        ''' <summary>
        ''' These single gains are separate from the ten PresetPID objects; loading presets does not
        ''' change them.
        ''' </summary>
        Public Property nudKp() As Integer
            Get
                Return Me._nudKp
            End Get
            Set(value As Integer)
                Me._nudKp = value
            End Set
        End Property
        Public Property nudKi() As Integer
            Get
                Return Me._nudKi
            End Get
            Set(value As Integer)
                Me._nudKi = value
            End Set
        End Property
        Public Property nudKd() As Integer
            Get
                Return Me._nudKd
            End Get
            Set(value As Integer)
                Me._nudKd = value
            End Set
        End Property


        Public Property nudKpole1() As Integer
            Get
                Return Me._nudKpole1
            End Get
            Set(value As Integer)
                Me._nudKpole1 = value
            End Set
        End Property
        Public Property nudKpole2() As Integer
            Get
                Return Me._nudKpole2
            End Get
            Set(value As Integer)
                Me._nudKpole2 = value
            End Set
        End Property

        ''' <summary>
        ''' Starts False and is only stored and returned.
        ''' </summary>
        Public Property chkATATuningOn() As Boolean
            Get
                Return Me._chkATATuningOn
            End Get
            Set(value As Boolean)
                Me._chkATATuningOn = value
            End Set
        End Property

#End Region
    End Class
#End Region

End Class
