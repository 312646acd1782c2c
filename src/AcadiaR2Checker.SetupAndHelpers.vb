' Checks device registers against expected values or ranges and lists what differs, and sets up
' the list view and radio buttons when the form loads. Each check helper reads one register word
' from the device at SelectedDeviceIndex. When the check fails, the helper writes an entry to the
' shared CheckerList array at index TotalCheckerList and then advances that counter. Load stores
' each column's width as a fraction of the list view's width, then sets formLoaded so that later
' resizes scale the columns by those fractions.
Partial Public Class AcadiaR2Checker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These initializers read the registers once, when the form is constructed, from whichever
    ''' device SelectedDeviceIndex points to at that moment.
    ''' </summary>
    Private l1IccMax As Integer = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L0_ICC_MAX)
    Private l2IccMax As Integer = GetWordRegisterValue(SelectedDeviceIndex, Acadia.L1_ICC_MAX)

    ''' <summary>
    ''' The suggested NewValue is correctValue itself; the caller must ensure CheckerList has a slot
    ''' at TotalCheckerList.
    ''' </summary>
    Private Sub CheckRegisterValue(ByVal register As stRegisterList, ByVal correctValue As Integer, ByVal reason As String)
        Dim currentValue As Integer = 0
        currentValue = GetWordRegisterValue(SelectedDeviceIndex, register)

        ' A matching value records nothing, so the empty branch is intentional.
        If currentValue = correctValue Then
        Else
            Dim itemToAdd As New stCheckerList
            itemToAdd.Register = register
            itemToAdd.Value = currentValue
            itemToAdd.NewValue = correctValue
            itemToAdd.Explained = reason
            itemToAdd.Warning = ""
            CheckerList(TotalCheckerList) = itemToAdd
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' The bounds are inclusive. The suggestion is the midpoint, rounded by CInt: min 10 and max 15
    ''' give "12.5", which CInt rounds to even, giving 12.
    ''' </summary>
    Private Sub CheckRegisterRange(ByVal register As stRegisterList, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim currentValue As Integer = 0
        currentValue = GetWordRegisterValue(SelectedDeviceIndex, register)

        If currentValue < min Or currentValue > max Then
            Dim itemToAdd As New stCheckerList
            itemToAdd.Register = register
            itemToAdd.Value = currentValue
            itemToAdd.NewValue = CInt(((min + max) / 2).ToString())
            itemToAdd.Explained = reason
            itemToAdd.Warning = ""
            CheckerList(TotalCheckerList) = itemToAdd
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' A register passes if it equals value exactly or lies within min..max. Only when both tests
    ''' fail is it reported, and the suggestion is the range midpoint, not value: with value 0 and
    ''' range 5..9, a reading of 0 passes, while 3 is reported with 7.
    ''' </summary>
    Private Sub CheckValueOrRange(ByVal register As stRegisterList, ByVal value As Integer, ByVal min As Integer, ByVal max As Integer, ByVal reason As String)
        Dim currentValue As Integer = GetWordRegisterValue(SelectedDeviceIndex, register)

        If currentValue <> value And (currentValue < min Or currentValue > max) Then
            Dim itemToAdd As New stCheckerList
            itemToAdd.Register = register
            itemToAdd.Value = currentValue
            itemToAdd.NewValue = CInt(((min + max) / 2).ToString())
            itemToAdd.Explained = reason
            itemToAdd.Warning = ""
            CheckerList(TotalCheckerList) = itemToAdd
            TotalCheckerList += 1
        End If
    End Sub

    ''' <summary>
    ''' There are seven slots (0–6), so the width loops assume the list view has at most seven
    ''' columns.
    ''' </summary>
    Private columnWidthCoefficient(6) As Single

    ''' <summary>
    ''' Stays False until Load has stored the ratios, so any earlier resize events don't apply zero
    ''' coefficients to the columns.
    ''' </summary>
    Private formLoaded As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub AcadiaR2Checker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To lvwChecker.Columns.Count - 1
            ' This is floating-point division: a 150-pixel column in a 600-pixel list gives 0.25,
            ' and it becomes 200 pixels when the list widens to 800.
            columnWidthCoefficient(i) = lvwChecker.Columns(i).Width / lvwChecker.Size.Width
        Next

        ' Part numbers not listed here leave the radio buttons as the designer set them.
        Select Case Device(SelectedDeviceIndex).PartNumber
            Case "IR35207R1", "IR35207R2"
                radIR3520731VDDVPPVR13.Checked = True
            Case "IR35212R1", "IR35212R2"
                radIR3521251VR13.Checked = True
            Case "IR35215R1", "IR35215R2"
                radIR3521561VR13.Checked = True
        End Select

        formLoaded = True
    End Sub

    Private Sub lvwChecker_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChecker.SizeChanged
        If formLoaded Then
            For i As Integer = 0 To lvwChecker.Columns.Count - 1
                lvwChecker.Columns(i).Width = CInt(columnWidthCoefficient(i) * lvwChecker.Size.Width)
            Next
        End If
    End Sub

End Class
