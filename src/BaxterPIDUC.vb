Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BaxterPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Disposing this container disposes every component that was added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Friend WithEvents field can be reached from anywhere in the assembly and lets methods
    ''' bind to the control's events with Handles clauses. Assigning another control to the field
    ''' detaches those handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown keeps Value between Minimum and Maximum, and setting Value outside that
    ''' range throws ArgumentOutOfRangeException, so code that copies numbers into any of these
    ''' boxes must keep them in range.
    ''' </summary>
    Friend WithEvents nudBank3Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFsw As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfPhases As System.Windows.Forms.Label
    Friend WithEvents nudVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label535 As System.Windows.Forms.Label
    Friend WithEvents Label536 As System.Windows.Forms.Label
    Friend WithEvents lblHsMosfet As System.Windows.Forms.Label
    Friend WithEvents nudVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLsMosfet As System.Windows.Forms.Label
    Friend WithEvents Label523 As System.Windows.Forms.Label
    Friend WithEvents Label526 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls added to a GroupBox become its children, so hiding, disabling or moving the group
    ''' applies to all of them together.
    ''' </summary>
    Friend WithEvents grpMLCC1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudBank4ESL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents nudBank4ESR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents nudBank4Cap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents nudBank4Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpBulk As System.Windows.Forms.GroupBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents nudBank1Quantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpMLCC2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudBank2ESL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents nudBank2ESR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents nudBank2Cap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents Label185 As System.Windows.Forms.Label
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents nudBank2Quantity As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' A PictureBox shows whatever Image is assigned to it and shows nothing while Image is
    ''' Nothing.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A TabPage appears only after it is added to a TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents tabZoutPlot As System.Windows.Forms.TabPage
    Friend WithEvents picZoutPlot As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label

    ''' <summary>
    ''' At class level, Dim makes this field Private, and as an Integer it reads 0 until it is
    ''' assigned.
    ''' </summary>
    Dim _loopNumber As Integer
    Private Kp As Single
    ''' <summary>
    ''' Visual Basic names are case-insensitive, so this class cannot also declare a member named
    ''' Ki. Respelling ki as Ki to match Kp and Kd changes nothing but its appearance.
    ''' </summary>
    Private ki As Single
    Private Kd As Single
    ''' <summary>
    ''' Single fields such as these hold about seven significant decimal digits and read 0 until
    ''' they are assigned.
    ''' </summary>
    Private lpf0 As Single
    Private lpf1 As Single
    Private lpf2 As Single
    ''' <summary>
    ''' switchingFreq and Fsw are separate fields, so assigning one leaves the other unchanged.
    ''' </summary>
    Private switchingFreq As Single
    ''' <summary>
    ''' Dividing by this Integer with \ throws DivideByZeroException while it is still 0, whereas /
    ''' converts to Double and yields infinity or NaN instead.
    ''' </summary>
    Private numberOfPhases As Integer
    Private Fsw As Single
    Private AvpBW As Single
    ''' <summary>
    ''' A Boolean field reads False until it is assigned.
    ''' </summary>
    Private loadlineEn As Boolean
    Private loadline As Single
    Private bodeCrossoverFreq As Single
    Private bodePhaseMargin As Single
    Private bodeGainMargin As Single

    Private L As Single
    Private DCR As Single
    ''' <summary>
    ''' This reference is Nothing until an instance is assigned, so member access before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private helpCapacitor1 As BaxterPIDHelpCapacitor

    ''' <summary>
    ''' Dividing a Single by zero does not throw but gives infinity or NaN, which then carries into
    ''' any value computed from it.
    ''' </summary>
    Dim ZoutOLMax As Single
    Dim ZoutMax As Single
End Class
