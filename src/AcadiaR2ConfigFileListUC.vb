''' <summary>
''' Lets the user pick a text config file by clicking a label, then loads its register bytes into
''' the shared AcadiaConfigData table under the integer ID held in the label's Tag. Only addresses
''' below &amp;HC00 are kept. After loading, one bit of the loaded data is checked and a warning is
''' shown if it is set. FileName exposes the chosen path, and checkConfigFile tells callers whether
''' a file has been chosen yet.
''' </summary>
Public Class AcadiaR2ConfigFileListUC

    ''' <summary>
    ''' Full path of the chosen file; after a click the label shows only the part after the last
    ''' backslash.
    ''' </summary>
    Private _configFile As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub lblConfigFile_Click(sender As Object, e As System.EventArgs) Handles lblConfigFile.Click
        Dim _addr As Int32
        Dim _data As String

        Dim ofd = New OpenFileDialog

        Dim _cfgID As Int32
        ' The Tag must parse as an integer config ID; otherwise the click does nothing and no
        ' dialog opens.
        If Not Int32.TryParse(DirectCast(sender, Label).Tag.ToString, _cfgID) Then
            Exit Sub
        End If

        With ofd
            .DefaultExt = "txt"
            .Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
        End With

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.lblConfigFile.Text = ofd.FileName.Substring(ofd.FileName.LastIndexOf("\") + 1)

            _configFile = ofd.FileName

            'add config file value to arrays
            'open config file
            Dim r As IO.StreamReader = Nothing
            Dim s As String

            Try
                r = New IO.StreamReader(ofd.FileName)
                s = r.ReadLine

                ' In VB a Nothing string equals "", so reading stops at end of file or at the
                ' first blank line.
                Do Until s = ""
                    If s.Substring(0, 2) = "//" Then
                    Else
                        ' Text before the first space is read as hex, so "0041 04" gives address
                        ' 65 and data "04", while "0C00 FF" fails the &HC00 test and is dropped.
                        _addr = CInt("&H" + s.Substring(0, s.IndexOf(" ")))

                        If _addr < &HC00 Then
                            _data = s.Substring(s.IndexOf(" ") + 1, 2).ToUpper
                            AcadiaPublic.AcadiaConfigData(_cfgID, _addr) = _data

                        End If
                    End If

                    s = r.ReadLine
                Loop
                'verify auto_low_power_en bit to be 0, or popup a message to change to 0 
                If CDbl(Hex2Bin(AcadiaConfigData(_cfgID, AcadiaR2.AUTO_LOW_POWER_EN.Address + 1), -1).Substring(5, 1)) = 1 Then
                    ' Reached when the sixth character of the Hex2Bin form of the byte one address
                    ' above AUTO_LOW_POWER_EN.Address is 1; the file stays loaded either way.
                    MsgBox("Warning: auto_low_power_en 0x0040[10:10] must be set to 0 always.", MsgBoxStyle.Critical)
                End If
            Catch ex As Exception
                ' Values stored before the failing line remain in AcadiaConfigData.
                MsgBox("Error reading config file " & ofd.FileName & ": " & ex.Message, MsgBoxStyle.Critical)
            Finally
                If r IsNot Nothing Then
                    r.Close()
                End If
            End Try
            ' Runs whether or not reading succeeded.
            lblConfigFile.ForeColor = System.Drawing.Color.Black
            ofd.InitialDirectory = IO.Path.GetDirectoryName(ofd.FileName)
            ofd.Dispose()
            ofd = Nothing

        End If
    End Sub

    Public Property FileName() As String
        Get
            Return _configFile
        End Get
        Set(ByVal value As String)
            _configFile = value
            ' Unlike a click, this shows the whole value, path included.
            lblConfigFile.Text = value
        End Set
    End Property

    Public Function checkConfigFile()
        ' True means no file is selected, so callers treat True as a reason to stop.
        checkConfigFile = False

        If Me.lblConfigFile.Text = "Click to select a config file" Then ' no config file selected, can not load a register file
            MsgBox("Please select a config file.", MsgBoxStyle.Information)
            checkConfigFile = True
        End If

    End Function

End Class
