' Stand-in for IntelVRTTControl, the control library of the electronic-load (VRTT) tool, a host
' program that is not on this machine. It keeps the load's state from the commands it is given
' ("<loop> Write IccStatic <A>", "<loop> Write Load On|Off") and answers 0 (no error).
Public Module IntelVRTTControl
    Private connectedLoop As Integer = -1
    Private ReadOnly iccStatic As New Dictionary(Of String, String)
    Private ReadOnly loadOn As New Dictionary(Of String, Boolean)

    ''' <summary>Connects to the tool for a loop; returns the loop, or -1 when it can't.</summary>
    Public Function InitializeVRTT(loopNumber As Integer) As Integer
        connectedLoop = loopNumber
        Return loopNumber
    End Function

    ''' <summary>Runs one tool command: 0 = no error, 1 = a command the tool doesn't know.</summary>
    Public Function GeneralAccess(command As String, ByRef output As String, mask As Integer) As Integer
        Dim words = command.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If words.Length < 3 OrElse connectedLoop < 0 Then Return 1
        Dim target = words(0)
        Select Case words(1).ToUpperInvariant() & " " & words(2).ToUpperInvariant()
            Case "WRITE ICCSTATIC"
                If words.Length < 4 Then Return 1
                iccStatic(target) = words(3)
            Case "WRITE LOAD"
                If words.Length < 4 Then Return 1
                loadOn(target) = words(3).Equals("On", StringComparison.OrdinalIgnoreCase)
            Case Else
                Return 1
        End Select
        Return 0
    End Function
End Module
