' Shows a register map for the currently selected device. The constructor runs AddRegisterMap,
' picks a register table by part number into reg, then calls AddRegTreeNode. RefreshRegMap copies
' the device's 256 buffer entries and 32 muxed read-only entries into the labels and colours each
' address by range. On load, the status strip shows the device's InSync flag, after clearing it
' when the link is not usable.
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class SalemRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Replaced in New by whichever register table the part number selects.
    ''' </summary>
    Private reg(500, 7) As String
    Private regHashTable As New Hashtable
    Private treeViewReadRegGo As Boolean = False
    Private treeViewSelected As Boolean = False

    ''' <summary>
    ''' Index equals register address 0 to 255; RefreshRegMap needs every element set before it
    ''' runs.
    ''' </summary>
    Dim lblRegisterMap(255) As Label
    Dim lblMuxedReadOnly(31) As Label
    Dim SiliconVersion As String = "0"


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AddRegisterMap()

        ' Part ASP1405I uses the Briveria table; any other part number uses the Designer table.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "ASP1405I" Then
            reg = SalemRegisterBriveria.SalemBriveriaReg
        Else
            reg = SalemRegisterDesigner.SalemDesignerReg
        End If

        AddRegTreeNode()
    End Sub

    Public Sub RefreshRegMap()
        Dim i As Integer

        For i = 0 To 255
            lblRegisterMap(i).Text = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(i)
        Next

        For i = 0 To 31
            lblMuxedReadOnly(i).Text = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).MuxedReadOnly(i)
        Next

        'Selection Color
        For i = 0 To 255
            ' WhiteSmoke stays only for addresses outside all listed ranges. Select Case takes the
            ' first matching case, so where ranges overlap the earlier colour wins.
            lblRegisterMap(i).BackColor = Color.WhiteSmoke
            Select Case i
                Case 0 To SalemRegisterList.Salem.MtpTrimEnd
                    lblRegisterMap(i).BackColor = Color.Khaki
                Case SalemRegisterList.Salem.MtpUserStart To SalemRegisterList.Salem.MtpUserEnd
                    lblRegisterMap(i).BackColor = Color.PeachPuff
                Case SalemRegisterList.Salem.MtpMfrStart To SalemRegisterList.Salem.MtpMfrEnd
                    lblRegisterMap(i).BackColor = Color.LightBlue
                Case SalemRegisterList.Salem.MtpReadOnlyStart To SalemRegisterList.Salem.MtpReadOnlyEnd
                    lblRegisterMap(i).BackColor = Color.BurlyWood
                Case SalemRegisterList.Salem.MtpReadWriteStart To SalemRegisterList.Salem.MtpReadWriteEnd
                    lblRegisterMap(i).BackColor = Color.LightSteelBlue
                Case SalemRegisterList.Salem.MtpUserReadOnlyStart To SalemRegisterList.Salem.MtpUserReadOnlyEnd
                    lblRegisterMap(i).BackColor = Color.BurlyWood
            End Select

        Next

        For i = 0 To 31
            lblMuxedReadOnly(i).BackColor = Color.BurlyWood
        Next


    End Sub

    Private Sub RegisterMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If UsbCommandModule.UsbOk = True Then
            ' The empty Then branch leaves InSync unchanged only when USB is up, online mode is
            ' on, and i2cOK is 2 or the link is forced; every other case clears it.
            If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Or UsbCommandModule.ForceI2cPMBusOk = True) And GlobalVariables.OnlineMode = True Then
            Else
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).InSync = False
            End If


        Else
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).InSync = False
        End If

        ' Only reports the flag.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).InSync Then
            tssSync.BackColor = Color.YellowGreen
            tssSync.Text = "In Sync"
        Else
            tssSync.BackColor = Color.Yellow
            tssSync.Text = "Off Sync"
        End If


    End Sub
End Class
