''' <summary>
''' Form that maps a packed package-config string onto three pin-function combo boxes and packs the
''' user's choices back into an integer. The constructor decodes the string passed in, but only the
''' part number "XDPE11280AR0" fills and selects the boxes. SaveSettings rebuilds the field string
''' from the boxes' selected indices and sets savedSuccess to show whether all three boxes had a
''' selection. The Load handler sets the pin-number captions from the part number of the globally
''' selected device, which is separate from the part number given to the constructor.
''' </summary>
Public Class AcadieR0PackageConfigSettings
    ''' <summary>
    ''' Each value equals the position at which that function is added to its combo box, which is
    ''' also the field value decoded and saved.
    ''' </summary>
    Const PIN_37_VAUXSEN = 2
    Const PIN_37_IINSEN = 1
    Const PIN_37_VINSEN2 = 0
    Const PIN_33_CAT_FLT = 1
    Const PIN_33_ID = 0
    Const PIN_20_IMON = 1
    Const PIN_20_VR_EN2 = 0

    Const VAUXSEN = "VAUXSEN"
    Const IINSEN = "IINSEN"
    Const VINSEN2 = "VINSEN2"
    Const ID = "ID"
    Const IMON = "IMON"
    Const CAT_FAULT = "CAT_FAULT"
    Const VR_EN2 = "VR_EN2"
    Const NOT_COMPATIBLE = "Not Compatible"
    Public savedSuccess As Boolean = False
    ''' <summary>
    ''' Filled in Load in the order Pin37, Pin33, Pin20; each label's position here is the index it
    ''' reads in the caption arrays below.
    ''' </summary>
    Dim label As New List(Of Label)
    ''' <summary>
    ''' Each caption array has seven entries, but Load reads only the first three, one per label; an
    ''' empty string leaves that label blank.
    ''' </summary>
    Dim labelIR35207 As String() = New String() _
               {
               "", _
               "Pin 37", _
               "Pin 35", _
               "Pin 34", _
               "Pin 33", _
               "Pin 20", _
               "Pin 11"
               }
    Dim labelIR35209 As String() = New String() _
            {
            "Pin 38", _
            "", _
            "Pin 34", _
            "Pin 33", _
            "", _
            "Pin 18", _
            "Pin 8"
            }
    Dim labelIR35210 As String() = New String() _
                 {
                  "Pin 38", _
                  "", _
                  "Pin 34", _
                  "Pin 33", _
                  "", _
                  "Pin 18", _
                  "Pin 8"
                }
    Dim labelIR35212 As String() = New String() _
                  {
                   "Pin 46", _
                   "", _
                   "Pin 42", _
                   "Pin 40", _
                   "Pin 39", _
                   "Pin 20", _
                   "Pin 10"
                 }
    Dim labelIR35215 As String() = New String() _
                  {
                   "", _
                   "Pin 37", _
                   "Pin 35", _
                   "Pin 34", _
                   "Pin 33", _
                   "Pin 20", _
                   "Pin 11"
                 }

    Public Sub New(ByVal devicePartNumber As String, ByVal strPackageConfig As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DecodePackageConfig(devicePartNumber, strPackageConfig)


    End Sub

    Private Sub DecodePackageConfig(ByVal devicePartNumber As String, ByVal strPackageConfig As String)

        Select Case devicePartNumber
            Case "XDPE11280AR0"
                cboPin37.Items.Add(VINSEN2)
                cboPin37.Items.Add(IINSEN)
                cboPin37.Items.Add(VAUXSEN)
                ' Characters 0 and 1 hold the pin 37 field; any value other than 0, 1 or 2 leaves
                ' the box with no selection, and Substring throws if the string is shorter than
                ' four characters.
                If (Bin2Int(strPackageConfig.Substring(0, 2), False) = 0) Then
                    cboPin37.SelectedItem = VINSEN2
                ElseIf (Bin2Int(strPackageConfig.Substring(0, 2), False) = 1) Then
                    cboPin37.SelectedItem = IINSEN
                ElseIf (Bin2Int(strPackageConfig.Substring(0, 2), False) = 2) Then
                    cboPin37.SelectedItem = VAUXSEN
                End If

                cboPin33.Items.Add(ID)
                cboPin33.Items.Add(CAT_FAULT)
                ' Character 2 is the one-character pin 33 field.
                If (Bin2Int(strPackageConfig.Substring(2, 1), False) = 0) Then
                    cboPin33.SelectedItem = ID
                ElseIf (Bin2Int(strPackageConfig.Substring(2, 1), False) = 1) Then
                    cboPin33.SelectedItem = CAT_FAULT
                Else
                    cboPin33.SelectedItem = Nothing
                End If

                cboPin20.Items.Add(VR_EN2)
                cboPin20.Items.Add(IMON)
                ' Character 3 is the one-character pin 20 field.
                If (Bin2Int(strPackageConfig.Substring(3, 1), False) = 0) Then
                    cboPin20.SelectedItem = VR_EN2
                ElseIf (Bin2Int(strPackageConfig.Substring(3, 1), False) = 1) Then
                    cboPin20.SelectedItem = IMON
                Else
                    cboPin20.SelectedItem = Nothing
                End If

        End Select

    End Sub

    Public Function SaveSettings(ByVal partNumber As String) As Integer
        Dim package_config As String = ""

        ' If any box has no selection, package_config stays empty, so callers should check
        ' savedSuccess before using the return value.
        If (cboPin20.SelectedItem <> Nothing) And (cboPin33.SelectedItem <> Nothing) And (cboPin37.SelectedItem <> Nothing) Then

            ' Each field is prepended, so the result reads pin 37 (2 characters), pin 33 (1), then
            ' pin 20 (1), matching the positions decoded above. For example, indices 2, 0 and 1
            ' give Int2Bin(2,2) + Int2Bin(0,1) + Int2Bin(1,1).
            package_config = Int2Bin(cboPin20.SelectedIndex, 1) + package_config
            package_config = Int2Bin(cboPin33.SelectedIndex, 1) + package_config
            package_config = Int2Bin(cboPin37.SelectedIndex, 2) + package_config
            savedSuccess = True
        Else
            savedSuccess = False

        End If
        Return Bin2Int(package_config, False)
    End Function

    Private Sub AcadiaR1R2PackageConfigSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim selectedLabel() As String
        Try
            label.Add(lblPin37)
            label.Add(lblPin33)
            label.Add(lblPin20)

            ' For any other part number selectedLabel stays unassigned, so indexing it throws and
            ' the empty Catch leaves the designer captions unchanged.
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                Case "IR35207R1", "IR35207R2"
                    selectedLabel = labelIR35207
                Case "IR35209R1", "IR35209R2"
                    selectedLabel = labelIR35209
                Case "IR35210R1", "IR35210R2"
                    selectedLabel = labelIR35210
                Case "IR35212R1", "IR35212R2"
                    selectedLabel = labelIR35212
                Case "IR35215R1", "IR35215R2"
                    selectedLabel = labelIR35215
            End Select

            For i As Integer = 0 To label.Count - 1
                label(i).Text = selectedLabel(i)
            Next

        Catch ex As Exception

        End Try


    End Sub

End Class
