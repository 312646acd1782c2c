Option Explicit On

Imports System.Text.RegularExpressions

Partial Module UtilityModule

#Region "Acadia Family Register Decoding"

    ' The Acadia families keep the meaning of a field's values in the description column of their
    ' register designer tables, so these decoders read it from there. A field or value that the
    ' description does not name returns Nothing, as in the other families' decoders.

    Private Function DecodeRegisterValueAcadia(ByVal family As String, ByVal command As String, ByVal value As Integer) As String
        Return DecodeRegisterDescription(AcadiaRegisterDesigner.AcadiaRegDesigner, command, value)
    End Function

    Private Function DecodeRegisterValueAcadiaR1(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap() As String) As String
        Return DecodeRegisterDescription(AcadiaR1RegisterDesigner.AcadiaR1RegDesigner, command, value)
    End Function

    Private Function DecodeRegisterValueAcadiaR2(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap() As String) As String
        Return DecodeRegisterDescription(AcadiaR2RegisterDesigner.AcadiaR2RegDesigner, command, value)
    End Function

    Private Function DecodeRegisterValueAcadieR0(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap() As String) As String
        Return DecodeRegisterDescription(AcadieR0RegisterDesigner.AcadieR0RegDesigner, command, value)
    End Function

    ''' <summary>
    ''' Finds the row whose register name (column 3) is command and returns the text its
    ''' description (column 7) gives for value, written either as "ENUMBEGIN{'text'=>n, ...}ENUMEND"
    ''' or as "n = text." For example "0 = dont release.  1 = release." gives "release" for 1.
    ''' </summary>
    Private Function DecodeRegisterDescription(ByVal table(,) As String, ByVal command As String, ByVal value As Integer) As String
        For row As Integer = 0 To table.GetUpperBound(0)
            If String.Equals(table(row, 3), command, StringComparison.OrdinalIgnoreCase) Then
                Dim description As String = table(row, 7)

                For Each enumEntry As Match In Regex.Matches(description, "'([^']*)'\s*=>\s*(\d+)")
                    If CInt(enumEntry.Groups(2).Value) = value Then Return enumEntry.Groups(1).Value
                Next

                Dim marks As MatchCollection = Regex.Matches(description, "(?<![\w.])(\d+) = ")
                For k As Integer = 0 To marks.Count - 1
                    If CInt(marks(k).Groups(1).Value) = value Then
                        Dim textStart As Integer = marks(k).Index + marks(k).Length
                        Dim textEnd As Integer = If(k < marks.Count - 1, marks(k + 1).Index, description.Length)
                        Dim text As String = description.Substring(textStart, textEnd - textStart)
                        If text.IndexOf(". ") >= 0 Then text = text.Substring(0, text.IndexOf(". "))
                        Return text.Trim().TrimEnd("."c, ","c).Trim()
                    End If
                Next
                Return Nothing
            End If
        Next
        Return Nothing
    End Function

#End Region

End Module
