Partial Public Class KatahdinPID
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Determines whether the form has been loaded or not
    ''' </summary>
    ''' <remarks>Prevents event handlers from running before the form gets loaded.</remarks>
    Private formLoaded As Boolean = False

    ''' <summary>
    ''' Upper bounds, not sizes: 271 points each, indexes 0 to 270.
    ''' </summary>
    Private bodePhase(270) As Single
    Private bodeGain(270) As Single

    'Holds how many MOSFETs are to be selected as per the user input
    Private mosfetCount As Integer = 7

    'Holds the arraylist of selected mosfets
    Private powIRstages As New ArrayList

    'Define new arrays for High-Side and Low-Side MOSFETS with the dimension given below
    Private hsMosfet(50) As stMosfet
    ''' <summary>
    ''' Each holds 51 entries, indexes 0 to 50.
    ''' </summary>
    Private lsMosfet(50) As stMosfet

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, never from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
