' Shows explanatory text in a small form chosen by the constructor's integer: 0 and 1 each set
' their own message and resize the form and its text box, while any other value keeps the designer
' defaults.
Imports System.ComponentModel

Public Class InformationToolTip


    Private NoCRC8File As Integer = 0
    Private CRC8File As Integer = 1

    Public Sub New(ByVal selectedButton As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetInformationText(selectedButton)
    End Sub

    Private Sub SetInformationText(ByVal selectedButton As Integer)
        Select Case selectedButton
            Case Is = NoCRC8File

                rtbInformation.Text = "Typically for customers purchasing programmed parts from a distributor such as Obmerio."
                Me.Size = New System.Drawing.Size(277, 80)
                rtbInformation.Size = New System.Drawing.Size(210, 100)

            ' This message is longer and has a line break, so the form and text box are made
            ' taller.
            Case Is = CRC8File
                rtbInformation.Text = "For customers programming parts using Pelrebex Gang Programmer or parts programmed by Pelrebex Production. " & vbCrLf & "ATE/FT2 requires MIC file with CRC8 value."
                Me.Size = New System.Drawing.Size(277, 100)
                rtbInformation.Size = New System.Drawing.Size(220, 110)

        End Select
    End Sub

End Class
