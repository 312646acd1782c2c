<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RockyR2DefaultPCDFile
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNo6 = New System.Windows.Forms.Label()
        Me.pnlFileNo6 = New System.Windows.Forms.Panel()
        Me.lblNo6Iout = New System.Windows.Forms.Label()
        Me.lblNo6Vout = New System.Windows.Forms.Label()
        Me.pnlFileNo12 = New System.Windows.Forms.Panel()
        Me.lblNo12Iout = New System.Windows.Forms.Label()
        Me.lblNo12Vout = New System.Windows.Forms.Label()
        Me.lblNo12 = New System.Windows.Forms.Label()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.pnlFileNo5 = New System.Windows.Forms.Panel()
        Me.lblNo5Iout = New System.Windows.Forms.Label()
        Me.lblNo5Vout = New System.Windows.Forms.Label()
        Me.lblNo5 = New System.Windows.Forms.Label()
        Me.pnlFileNo4 = New System.Windows.Forms.Panel()
        Me.lblNo4Iout = New System.Windows.Forms.Label()
        Me.lblNo4Vout = New System.Windows.Forms.Label()
        Me.lblNo4 = New System.Windows.Forms.Label()
        Me.pnlFileNo3 = New System.Windows.Forms.Panel()
        Me.lblNo3Iout = New System.Windows.Forms.Label()
        Me.lblNo3Vout = New System.Windows.Forms.Label()
        Me.lblNo3 = New System.Windows.Forms.Label()
        Me.pnlFileNo1 = New System.Windows.Forms.Panel()
        Me.lblNo1Iout = New System.Windows.Forms.Label()
        Me.lblNo1Vout = New System.Windows.Forms.Label()
        Me.lblNo1 = New System.Windows.Forms.Label()
        Me.pnlFileNo2 = New System.Windows.Forms.Panel()
        Me.lblNo2Iout = New System.Windows.Forms.Label()
        Me.lblNo2Vout = New System.Windows.Forms.Label()
        Me.lblNo2 = New System.Windows.Forms.Label()
        Me.pnlFileNo7 = New System.Windows.Forms.Panel()
        Me.lblNo7Iout = New System.Windows.Forms.Label()
        Me.lblNo7Vout = New System.Windows.Forms.Label()
        Me.lblNo7 = New System.Windows.Forms.Label()
        Me.pnlFileNo9 = New System.Windows.Forms.Panel()
        Me.lblNo9Iout = New System.Windows.Forms.Label()
        Me.lblNo9Vout = New System.Windows.Forms.Label()
        Me.lblNo9 = New System.Windows.Forms.Label()
        Me.pnlFileNo8 = New System.Windows.Forms.Panel()
        Me.lblNo8Iout = New System.Windows.Forms.Label()
        Me.lblNo8Vout = New System.Windows.Forms.Label()
        Me.lblNo8 = New System.Windows.Forms.Label()
        Me.pnlFileNo10 = New System.Windows.Forms.Panel()
        Me.lblNo10Iout = New System.Windows.Forms.Label()
        Me.lblNo10Vout = New System.Windows.Forms.Label()
        Me.lblNo10 = New System.Windows.Forms.Label()
        Me.pnlFileNo11 = New System.Windows.Forms.Panel()
        Me.lblNo11Iout = New System.Windows.Forms.Label()
        Me.lblNo11Vout = New System.Windows.Forms.Label()
        Me.lblNo11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlFileNo13 = New System.Windows.Forms.Panel()
        Me.lblNo13Iout = New System.Windows.Forms.Label()
        Me.lblNo13Vout = New System.Windows.Forms.Label()
        Me.lblNo13 = New System.Windows.Forms.Label()
        Me.pnlFileNo14 = New System.Windows.Forms.Panel()
        Me.lblNo14Iout = New System.Windows.Forms.Label()
        Me.lblNo14Vout = New System.Windows.Forms.Label()
        Me.lblNo14 = New System.Windows.Forms.Label()
        Me.pnlFileNo15 = New System.Windows.Forms.Panel()
        Me.lblNo15Iout = New System.Windows.Forms.Label()
        Me.lblNo15Vout = New System.Windows.Forms.Label()
        Me.lblNo15 = New System.Windows.Forms.Label()
        Me.pnlFileNo16 = New System.Windows.Forms.Panel()
        Me.lblNo16Iout = New System.Windows.Forms.Label()
        Me.lblNo16Vout = New System.Windows.Forms.Label()
        Me.lblNo16 = New System.Windows.Forms.Label()
        Me.pnlFileNo17 = New System.Windows.Forms.Panel()
        Me.lblNo17Iout = New System.Windows.Forms.Label()
        Me.lblNo17Vout = New System.Windows.Forms.Label()
        Me.lblNo17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lnkXilinx = New System.Windows.Forms.LinkLabel()
        Me.lnkAltera = New System.Windows.Forms.LinkLabel()
        Me.pnlFileNo6.SuspendLayout()
        Me.pnlFileNo12.SuspendLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFileNo5.SuspendLayout()
        Me.pnlFileNo4.SuspendLayout()
        Me.pnlFileNo3.SuspendLayout()
        Me.pnlFileNo1.SuspendLayout()
        Me.pnlFileNo2.SuspendLayout()
        Me.pnlFileNo7.SuspendLayout()
        Me.pnlFileNo9.SuspendLayout()
        Me.pnlFileNo8.SuspendLayout()
        Me.pnlFileNo10.SuspendLayout()
        Me.pnlFileNo11.SuspendLayout()
        Me.pnlFileNo13.SuspendLayout()
        Me.pnlFileNo14.SuspendLayout()
        Me.pnlFileNo15.SuspendLayout()
        Me.pnlFileNo16.SuspendLayout()
        Me.pnlFileNo17.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(349, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Choose one base to start..."
        '
        'lblNo6
        '
        Me.lblNo6.AutoSize = True
        Me.lblNo6.BackColor = System.Drawing.Color.Transparent
        Me.lblNo6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo6.ForeColor = System.Drawing.Color.Black
        Me.lblNo6.Location = New System.Drawing.Point(17, 3)
        Me.lblNo6.Name = "lblNo6"
        Me.lblNo6.Size = New System.Drawing.Size(111, 39)
        Me.lblNo6.TabIndex = 4
        Me.lblNo6.Text = "Zu02/03/04/05/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     06/07/09" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CG-EG SERDES"
        '
        'pnlFileNo6
        '
        Me.pnlFileNo6.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo6.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo6.Controls.Add(Me.lblNo6Iout)
        Me.pnlFileNo6.Controls.Add(Me.lblNo6Vout)
        Me.pnlFileNo6.Controls.Add(Me.lblNo6)
        Me.pnlFileNo6.Location = New System.Drawing.Point(771, 61)
        Me.pnlFileNo6.Name = "pnlFileNo6"
        Me.pnlFileNo6.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo6.TabIndex = 5
        '
        'lblNo6Iout
        '
        Me.lblNo6Iout.AutoSize = True
        Me.lblNo6Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo6Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo6Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo6Iout.Location = New System.Drawing.Point(16, 81)
        Me.lblNo6Iout.Name = "lblNo6Iout"
        Me.lblNo6Iout.Size = New System.Drawing.Size(112, 30)
        Me.lblNo6Iout.TabIndex = 6
        Me.lblNo6Iout.Text = " Iout: 1.4A, 1.0A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         3.0A, 3.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo6Vout
        '
        Me.lblNo6Vout.AutoSize = True
        Me.lblNo6Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo6Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo6Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo6Vout.Location = New System.Drawing.Point(15, 44)
        Me.lblNo6Vout.Name = "lblNo6Vout"
        Me.lblNo6Vout.Size = New System.Drawing.Size(114, 30)
        Me.lblNo6Vout.TabIndex = 5
        Me.lblNo6Vout.Text = "Vout: 3.3V, 1.8V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.9V, 1.2V"
        '
        'pnlFileNo12
        '
        Me.pnlFileNo12.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo12.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo12.Controls.Add(Me.lblNo12Iout)
        Me.pnlFileNo12.Controls.Add(Me.lblNo12Vout)
        Me.pnlFileNo12.Controls.Add(Me.lblNo12)
        Me.pnlFileNo12.Location = New System.Drawing.Point(773, 223)
        Me.pnlFileNo12.Name = "pnlFileNo12"
        Me.pnlFileNo12.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo12.TabIndex = 6
        '
        'lblNo12Iout
        '
        Me.lblNo12Iout.AutoSize = True
        Me.lblNo12Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo12Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo12Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo12Iout.Location = New System.Drawing.Point(13, 84)
        Me.lblNo12Iout.Name = "lblNo12Iout"
        Me.lblNo12Iout.Size = New System.Drawing.Size(110, 30)
        Me.lblNo12Iout.TabIndex = 8
        Me.lblNo12Iout.Text = " Iout: 20A, 1.2A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "          4.0A, 2.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo12Vout
        '
        Me.lblNo12Vout.AutoSize = True
        Me.lblNo12Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo12Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo12Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo12Vout.Location = New System.Drawing.Point(11, 46)
        Me.lblNo12Vout.Name = "lblNo12Vout"
        Me.lblNo12Vout.Size = New System.Drawing.Size(122, 30)
        Me.lblNo12Vout.TabIndex = 7
        Me.lblNo12Vout.Text = "Vout: 0.72V, 1.2V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "          0.85V, 1.8V"
        '
        'lblNo12
        '
        Me.lblNo12.AutoSize = True
        Me.lblNo12.BackColor = System.Drawing.Color.Transparent
        Me.lblNo12.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo12.ForeColor = System.Drawing.Color.Black
        Me.lblNo12.Location = New System.Drawing.Point(31, 3)
        Me.lblNo12.Name = "lblNo12"
        Me.lblNo12.Size = New System.Drawing.Size(83, 26)
        Me.lblNo12.TabIndex = 4
        Me.lblNo12.Text = "Zu06/07/09" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CG-EG ( * )"
        '
        'picClose
        '
        Me.picClose.BackColor = System.Drawing.Color.Transparent
        Me.picClose.BackgroundImage = Global.ElviNex.My.Resources.Resources.Close
        Me.picClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picClose.Location = New System.Drawing.Point(889, -1)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(34, 32)
        Me.picClose.TabIndex = 7
        Me.picClose.TabStop = False
        '
        'pnlFileNo5
        '
        Me.pnlFileNo5.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo5.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo5.Controls.Add(Me.lblNo5Iout)
        Me.pnlFileNo5.Controls.Add(Me.lblNo5Vout)
        Me.pnlFileNo5.Controls.Add(Me.lblNo5)
        Me.pnlFileNo5.Location = New System.Drawing.Point(619, 61)
        Me.pnlFileNo5.Name = "pnlFileNo5"
        Me.pnlFileNo5.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo5.TabIndex = 7
        '
        'lblNo5Iout
        '
        Me.lblNo5Iout.AutoSize = True
        Me.lblNo5Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo5Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo5Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo5Iout.Location = New System.Drawing.Point(13, 81)
        Me.lblNo5Iout.Name = "lblNo5Iout"
        Me.lblNo5Iout.Size = New System.Drawing.Size(109, 30)
        Me.lblNo5Iout.TabIndex = 6
        Me.lblNo5Iout.Text = " Iout: 25A, 1.5A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.0A, 4.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo5Vout
        '
        Me.lblNo5Vout.AutoSize = True
        Me.lblNo5Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo5Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo5Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo5Vout.Location = New System.Drawing.Point(11, 44)
        Me.lblNo5Vout.Name = "lblNo5Vout"
        Me.lblNo5Vout.Size = New System.Drawing.Size(122, 30)
        Me.lblNo5Vout.TabIndex = 5
        Me.lblNo5Vout.Text = "Vout: 0.85V, 1.2V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.8V, 1.8V"
        '
        'lblNo5
        '
        Me.lblNo5.AutoSize = True
        Me.lblNo5.BackColor = System.Drawing.Color.Transparent
        Me.lblNo5.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo5.ForeColor = System.Drawing.Color.Black
        Me.lblNo5.Location = New System.Drawing.Point(26, 3)
        Me.lblNo5.Name = "lblNo5"
        Me.lblNo5.Size = New System.Drawing.Size(92, 26)
        Me.lblNo5.TabIndex = 4
        Me.lblNo5.Text = "Zu06/07/09" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CG-EG-EV ( * )"
        '
        'pnlFileNo4
        '
        Me.pnlFileNo4.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo4.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo4.Controls.Add(Me.lblNo4Iout)
        Me.pnlFileNo4.Controls.Add(Me.lblNo4Vout)
        Me.pnlFileNo4.Controls.Add(Me.lblNo4)
        Me.pnlFileNo4.Location = New System.Drawing.Point(467, 61)
        Me.pnlFileNo4.Name = "pnlFileNo4"
        Me.pnlFileNo4.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo4.TabIndex = 8
        '
        'lblNo4Iout
        '
        Me.lblNo4Iout.AutoSize = True
        Me.lblNo4Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo4Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo4Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo4Iout.Location = New System.Drawing.Point(13, 81)
        Me.lblNo4Iout.Name = "lblNo4Iout"
        Me.lblNo4Iout.Size = New System.Drawing.Size(109, 30)
        Me.lblNo4Iout.TabIndex = 6
        Me.lblNo4Iout.Text = " Iout: 16A, 1.5A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.0A, 4.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo4Vout
        '
        Me.lblNo4Vout.AutoSize = True
        Me.lblNo4Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo4Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo4Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo4Vout.Location = New System.Drawing.Point(11, 44)
        Me.lblNo4Vout.Name = "lblNo4Vout"
        Me.lblNo4Vout.Size = New System.Drawing.Size(122, 30)
        Me.lblNo4Vout.TabIndex = 5
        Me.lblNo4Vout.Text = "Vout: 0.85V, 1.2V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.8V, 1.8V"
        '
        'lblNo4
        '
        Me.lblNo4.AutoSize = True
        Me.lblNo4.BackColor = System.Drawing.Color.Transparent
        Me.lblNo4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo4.ForeColor = System.Drawing.Color.Black
        Me.lblNo4.Location = New System.Drawing.Point(20, 2)
        Me.lblNo4.Name = "lblNo4"
        Me.lblNo4.Size = New System.Drawing.Size(105, 26)
        Me.lblNo4.TabIndex = 4
        Me.lblNo4.Text = "Zu02/03/04/05" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CG-EG-EV"
        '
        'pnlFileNo3
        '
        Me.pnlFileNo3.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo3.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo3.Controls.Add(Me.lblNo3Iout)
        Me.pnlFileNo3.Controls.Add(Me.lblNo3Vout)
        Me.pnlFileNo3.Controls.Add(Me.lblNo3)
        Me.pnlFileNo3.Location = New System.Drawing.Point(315, 61)
        Me.pnlFileNo3.Name = "pnlFileNo3"
        Me.pnlFileNo3.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo3.TabIndex = 9
        '
        'lblNo3Iout
        '
        Me.lblNo3Iout.AutoSize = True
        Me.lblNo3Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo3Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo3Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo3Iout.Location = New System.Drawing.Point(17, 81)
        Me.lblNo3Iout.Name = "lblNo3Iout"
        Me.lblNo3Iout.Size = New System.Drawing.Size(112, 30)
        Me.lblNo3Iout.TabIndex = 6
        Me.lblNo3Iout.Text = " Iout: 0.5A, 1.5A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         3.3A, 2.5A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo3Vout
        '
        Me.lblNo3Vout.AutoSize = True
        Me.lblNo3Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo3Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo3Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo3Vout.Location = New System.Drawing.Point(15, 44)
        Me.lblNo3Vout.Name = "lblNo3Vout"
        Me.lblNo3Vout.Size = New System.Drawing.Size(114, 30)
        Me.lblNo3Vout.TabIndex = 5
        Me.lblNo3Vout.Text = "Vout: 1.8V, 5V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         3.3V, 0.85V"
        '
        'lblNo3
        '
        Me.lblNo3.AutoSize = True
        Me.lblNo3.BackColor = System.Drawing.Color.Transparent
        Me.lblNo3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo3.ForeColor = System.Drawing.Color.Black
        Me.lblNo3.Location = New System.Drawing.Point(34, 2)
        Me.lblNo3.Name = "lblNo3"
        Me.lblNo3.Size = New System.Drawing.Size(77, 26)
        Me.lblNo3.TabIndex = 4
        Me.lblNo3.Text = "UltraZED" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zu03/Zu02"
        '
        'pnlFileNo1
        '
        Me.pnlFileNo1.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo1.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo1.Controls.Add(Me.lblNo1Iout)
        Me.pnlFileNo1.Controls.Add(Me.lblNo1Vout)
        Me.pnlFileNo1.Controls.Add(Me.lblNo1)
        Me.pnlFileNo1.Location = New System.Drawing.Point(11, 61)
        Me.pnlFileNo1.Name = "pnlFileNo1"
        Me.pnlFileNo1.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo1.TabIndex = 11
        '
        'lblNo1Iout
        '
        Me.lblNo1Iout.AutoSize = True
        Me.lblNo1Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo1Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo1Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo1Iout.Location = New System.Drawing.Point(16, 81)
        Me.lblNo1Iout.Name = "lblNo1Iout"
        Me.lblNo1Iout.Size = New System.Drawing.Size(112, 30)
        Me.lblNo1Iout.TabIndex = 6
        Me.lblNo1Iout.Text = " Iout: 0.5A, 1.7A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.6A, 3.7A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo1Vout
        '
        Me.lblNo1Vout.AutoSize = True
        Me.lblNo1Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo1Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo1Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo1Vout.Location = New System.Drawing.Point(11, 44)
        Me.lblNo1Vout.Name = "lblNo1Vout"
        Me.lblNo1Vout.Size = New System.Drawing.Size(122, 30)
        Me.lblNo1Vout.TabIndex = 5
        Me.lblNo1Vout.Text = "Vout: 1.8V, 1.8V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.85V, 0.85V"
        '
        'lblNo1
        '
        Me.lblNo1.AutoSize = True
        Me.lblNo1.BackColor = System.Drawing.Color.Transparent
        Me.lblNo1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo1.ForeColor = System.Drawing.Color.Black
        Me.lblNo1.Location = New System.Drawing.Point(41, 2)
        Me.lblNo1.Name = "lblNo1"
        Me.lblNo1.Size = New System.Drawing.Size(77, 26)
        Me.lblNo1.TabIndex = 4
        Me.lblNo1.Text = "UltraZED " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zu03/Zu02"
        '
        'pnlFileNo2
        '
        Me.pnlFileNo2.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo2.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo2.Controls.Add(Me.lblNo2Iout)
        Me.pnlFileNo2.Controls.Add(Me.lblNo2Vout)
        Me.pnlFileNo2.Controls.Add(Me.lblNo2)
        Me.pnlFileNo2.Location = New System.Drawing.Point(163, 61)
        Me.pnlFileNo2.Name = "pnlFileNo2"
        Me.pnlFileNo2.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo2.TabIndex = 10
        '
        'lblNo2Iout
        '
        Me.lblNo2Iout.AutoSize = True
        Me.lblNo2Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo2Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo2Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo2Iout.Location = New System.Drawing.Point(11, 81)
        Me.lblNo2Iout.Name = "lblNo2Iout"
        Me.lblNo2Iout.Size = New System.Drawing.Size(112, 30)
        Me.lblNo2Iout.TabIndex = 6
        Me.lblNo2Iout.Text = " Iout: 1.2A, 0.6A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         2.0A, 4.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo2Vout
        '
        Me.lblNo2Vout.AutoSize = True
        Me.lblNo2Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo2Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo2Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo2Vout.Location = New System.Drawing.Point(11, 44)
        Me.lblNo2Vout.Name = "lblNo2Vout"
        Me.lblNo2Vout.Size = New System.Drawing.Size(122, 30)
        Me.lblNo2Vout.TabIndex = 5
        Me.lblNo2Vout.Text = "Vout: 1.2V, 0.85V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         3.3V, 0.85V"
        '
        'lblNo2
        '
        Me.lblNo2.AutoSize = True
        Me.lblNo2.BackColor = System.Drawing.Color.Transparent
        Me.lblNo2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo2.ForeColor = System.Drawing.Color.Black
        Me.lblNo2.Location = New System.Drawing.Point(34, 2)
        Me.lblNo2.Name = "lblNo2"
        Me.lblNo2.Size = New System.Drawing.Size(77, 26)
        Me.lblNo2.TabIndex = 4
        Me.lblNo2.Text = "UltraZED" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zu03/Zu02"
        '
        'pnlFileNo7
        '
        Me.pnlFileNo7.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo7.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo7.Controls.Add(Me.lblNo7Iout)
        Me.pnlFileNo7.Controls.Add(Me.lblNo7Vout)
        Me.pnlFileNo7.Controls.Add(Me.lblNo7)
        Me.pnlFileNo7.Location = New System.Drawing.Point(13, 223)
        Me.pnlFileNo7.Name = "pnlFileNo7"
        Me.pnlFileNo7.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo7.TabIndex = 16
        '
        'lblNo7Iout
        '
        Me.lblNo7Iout.AutoSize = True
        Me.lblNo7Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo7Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo7Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo7Iout.Location = New System.Drawing.Point(11, 84)
        Me.lblNo7Iout.Name = "lblNo7Iout"
        Me.lblNo7Iout.Size = New System.Drawing.Size(112, 30)
        Me.lblNo7Iout.TabIndex = 6
        Me.lblNo7Iout.Text = " Iout: 9.0A, 2.0A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         7.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo7Vout
        '
        Me.lblNo7Vout.AutoSize = True
        Me.lblNo7Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo7Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo7Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo7Vout.Location = New System.Drawing.Point(11, 46)
        Me.lblNo7Vout.Name = "lblNo7Vout"
        Me.lblNo7Vout.Size = New System.Drawing.Size(122, 30)
        Me.lblNo7Vout.TabIndex = 5
        Me.lblNo7Vout.Text = "Vout: 0.72V, 3.3V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.85V, 0.85V"
        '
        'lblNo7
        '
        Me.lblNo7.AutoSize = True
        Me.lblNo7.BackColor = System.Drawing.Color.Transparent
        Me.lblNo7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo7.ForeColor = System.Drawing.Color.Black
        Me.lblNo7.Location = New System.Drawing.Point(17, 11)
        Me.lblNo7.Name = "lblNo7"
        Me.lblNo7.Size = New System.Drawing.Size(111, 13)
        Me.lblNo7.TabIndex = 4
        Me.lblNo7.Text = "Zu04EV/Zu05EV"
        '
        'pnlFileNo9
        '
        Me.pnlFileNo9.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo9.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo9.Controls.Add(Me.lblNo9Iout)
        Me.pnlFileNo9.Controls.Add(Me.lblNo9Vout)
        Me.pnlFileNo9.Controls.Add(Me.lblNo9)
        Me.pnlFileNo9.Location = New System.Drawing.Point(317, 223)
        Me.pnlFileNo9.Name = "pnlFileNo9"
        Me.pnlFileNo9.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo9.TabIndex = 14
        '
        'lblNo9Iout
        '
        Me.lblNo9Iout.AutoSize = True
        Me.lblNo9Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo9Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo9Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo9Iout.Location = New System.Drawing.Point(17, 84)
        Me.lblNo9Iout.Name = "lblNo9Iout"
        Me.lblNo9Iout.Size = New System.Drawing.Size(112, 30)
        Me.lblNo9Iout.TabIndex = 6
        Me.lblNo9Iout.Text = " Iout: 1.0A, 1.5A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         4.0A, 1.5A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo9Vout
        '
        Me.lblNo9Vout.AutoSize = True
        Me.lblNo9Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo9Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo9Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo9Vout.Location = New System.Drawing.Point(15, 46)
        Me.lblNo9Vout.Name = "lblNo9Vout"
        Me.lblNo9Vout.Size = New System.Drawing.Size(114, 30)
        Me.lblNo9Vout.TabIndex = 5
        Me.lblNo9Vout.Text = "Vout: 1.8V, 1.2V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.8V, 2.5V"
        '
        'lblNo9
        '
        Me.lblNo9.AutoSize = True
        Me.lblNo9.BackColor = System.Drawing.Color.Transparent
        Me.lblNo9.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo9.ForeColor = System.Drawing.Color.Black
        Me.lblNo9.Location = New System.Drawing.Point(14, 4)
        Me.lblNo9.Name = "lblNo9"
        Me.lblNo9.Size = New System.Drawing.Size(117, 39)
        Me.lblNo9.TabIndex = 4
        Me.lblNo9.Text = "Zu04EV/Zu05EV/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zu07EV" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "No SERDES"
        '
        'pnlFileNo8
        '
        Me.pnlFileNo8.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo8.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo8.Controls.Add(Me.lblNo8Iout)
        Me.pnlFileNo8.Controls.Add(Me.lblNo8Vout)
        Me.pnlFileNo8.Controls.Add(Me.lblNo8)
        Me.pnlFileNo8.Location = New System.Drawing.Point(165, 223)
        Me.pnlFileNo8.Name = "pnlFileNo8"
        Me.pnlFileNo8.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo8.TabIndex = 15
        '
        'lblNo8Iout
        '
        Me.lblNo8Iout.AutoSize = True
        Me.lblNo8Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo8Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo8Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo8Iout.Location = New System.Drawing.Point(14, 84)
        Me.lblNo8Iout.Name = "lblNo8Iout"
        Me.lblNo8Iout.Size = New System.Drawing.Size(109, 30)
        Me.lblNo8Iout.TabIndex = 6
        Me.lblNo8Iout.Text = " Iout: 15A, 2.0A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         7.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo8Vout
        '
        Me.lblNo8Vout.AutoSize = True
        Me.lblNo8Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo8Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo8Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo8Vout.Location = New System.Drawing.Point(11, 46)
        Me.lblNo8Vout.Name = "lblNo8Vout"
        Me.lblNo8Vout.Size = New System.Drawing.Size(122, 30)
        Me.lblNo8Vout.TabIndex = 5
        Me.lblNo8Vout.Text = "Vout: 0.72V, 3.3V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.85V, 0.85V"
        '
        'lblNo8
        '
        Me.lblNo8.AutoSize = True
        Me.lblNo8.BackColor = System.Drawing.Color.Transparent
        Me.lblNo8.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo8.ForeColor = System.Drawing.Color.Black
        Me.lblNo8.Location = New System.Drawing.Point(44, 11)
        Me.lblNo8.Name = "lblNo8"
        Me.lblNo8.Size = New System.Drawing.Size(56, 13)
        Me.lblNo8.TabIndex = 4
        Me.lblNo8.Text = "Zu07EV"
        '
        'pnlFileNo10
        '
        Me.pnlFileNo10.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo10.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo10.Controls.Add(Me.lblNo10Iout)
        Me.pnlFileNo10.Controls.Add(Me.lblNo10Vout)
        Me.pnlFileNo10.Controls.Add(Me.lblNo10)
        Me.pnlFileNo10.Location = New System.Drawing.Point(469, 223)
        Me.pnlFileNo10.Name = "pnlFileNo10"
        Me.pnlFileNo10.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo10.TabIndex = 13
        '
        'lblNo10Iout
        '
        Me.lblNo10Iout.AutoSize = True
        Me.lblNo10Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo10Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo10Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo10Iout.Location = New System.Drawing.Point(17, 84)
        Me.lblNo10Iout.Name = "lblNo10Iout"
        Me.lblNo10Iout.Size = New System.Drawing.Size(112, 30)
        Me.lblNo10Iout.TabIndex = 6
        Me.lblNo10Iout.Text = " Iout: 2.0A, 1.5A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         2.5A, 2.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo10Vout
        '
        Me.lblNo10Vout.AutoSize = True
        Me.lblNo10Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo10Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo10Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo10Vout.Location = New System.Drawing.Point(15, 46)
        Me.lblNo10Vout.Name = "lblNo10Vout"
        Me.lblNo10Vout.Size = New System.Drawing.Size(114, 30)
        Me.lblNo10Vout.TabIndex = 5
        Me.lblNo10Vout.Text = "Vout: 0.9V, 1.2V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "          1.8V, 1.2V"
        '
        'lblNo10
        '
        Me.lblNo10.AutoSize = True
        Me.lblNo10.BackColor = System.Drawing.Color.Transparent
        Me.lblNo10.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo10.ForeColor = System.Drawing.Color.Black
        Me.lblNo10.Location = New System.Drawing.Point(14, 4)
        Me.lblNo10.Name = "lblNo10"
        Me.lblNo10.Size = New System.Drawing.Size(117, 39)
        Me.lblNo10.TabIndex = 4
        Me.lblNo10.Text = "Zu04EV/Zu05EV/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zu07EV" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SERDES"
        '
        'pnlFileNo11
        '
        Me.pnlFileNo11.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo11.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo11.Controls.Add(Me.lblNo11Iout)
        Me.pnlFileNo11.Controls.Add(Me.lblNo11Vout)
        Me.pnlFileNo11.Controls.Add(Me.lblNo11)
        Me.pnlFileNo11.Location = New System.Drawing.Point(621, 223)
        Me.pnlFileNo11.Name = "pnlFileNo11"
        Me.pnlFileNo11.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo11.TabIndex = 12
        '
        'lblNo11Iout
        '
        Me.lblNo11Iout.AutoSize = True
        Me.lblNo11Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo11Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo11Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo11Iout.Location = New System.Drawing.Point(13, 84)
        Me.lblNo11Iout.Name = "lblNo11Iout"
        Me.lblNo11Iout.Size = New System.Drawing.Size(112, 30)
        Me.lblNo11Iout.TabIndex = 6
        Me.lblNo11Iout.Text = " Iout: 9.0A, 1.5A, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         4.0A, 2.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo11Vout
        '
        Me.lblNo11Vout.AutoSize = True
        Me.lblNo11Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo11Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo11Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo11Vout.Location = New System.Drawing.Point(11, 46)
        Me.lblNo11Vout.Name = "lblNo11Vout"
        Me.lblNo11Vout.Size = New System.Drawing.Size(122, 30)
        Me.lblNo11Vout.TabIndex = 5
        Me.lblNo11Vout.Text = "Vout: 0.72V, 1.2V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.85V, 1.8V"
        '
        'lblNo11
        '
        Me.lblNo11.AutoSize = True
        Me.lblNo11.BackColor = System.Drawing.Color.Transparent
        Me.lblNo11.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo11.ForeColor = System.Drawing.Color.Black
        Me.lblNo11.Location = New System.Drawing.Point(20, 4)
        Me.lblNo11.Name = "lblNo11"
        Me.lblNo11.Size = New System.Drawing.Size(105, 26)
        Me.lblNo11.TabIndex = 4
        Me.lblNo11.Text = "Zu02/03/04/05" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CG-EG"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 524)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(313, 26)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "* Zu11/15/17/19 - EG with modification to chA" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note: Some Zynq US+ require 2 PMICs."
        '
        'pnlFileNo13
        '
        Me.pnlFileNo13.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo13.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo13.Controls.Add(Me.lblNo13Iout)
        Me.pnlFileNo13.Controls.Add(Me.lblNo13Vout)
        Me.pnlFileNo13.Controls.Add(Me.lblNo13)
        Me.pnlFileNo13.Location = New System.Drawing.Point(13, 385)
        Me.pnlFileNo13.Name = "pnlFileNo13"
        Me.pnlFileNo13.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo13.TabIndex = 18
        '
        'lblNo13Iout
        '
        Me.lblNo13Iout.AutoSize = True
        Me.lblNo13Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo13Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo13Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo13Iout.Location = New System.Drawing.Point(2, 84)
        Me.lblNo13Iout.Name = "lblNo13Iout"
        Me.lblNo13Iout.Size = New System.Drawing.Size(142, 30)
        Me.lblNo13Iout.TabIndex = 6
        Me.lblNo13Iout.Text = " Iout: 0.14A, 0.003A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "          0.215A, 0.018A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo13Vout
        '
        Me.lblNo13Vout.AutoSize = True
        Me.lblNo13Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo13Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo13Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo13Vout.Location = New System.Drawing.Point(11, 46)
        Me.lblNo13Vout.Name = "lblNo13Vout"
        Me.lblNo13Vout.Size = New System.Drawing.Size(114, 30)
        Me.lblNo13Vout.TabIndex = 5
        Me.lblNo13Vout.Text = "Vout: 1.2V, 3.3V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.8V, 2.5V"
        '
        'lblNo13
        '
        Me.lblNo13.AutoSize = True
        Me.lblNo13.BackColor = System.Drawing.Color.Transparent
        Me.lblNo13.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo13.ForeColor = System.Drawing.Color.Black
        Me.lblNo13.Location = New System.Drawing.Point(34, 3)
        Me.lblNo13.Name = "lblNo13"
        Me.lblNo13.Size = New System.Drawing.Size(80, 26)
        Me.lblNo13.TabIndex = 4
        Me.lblNo13.Text = "Cyclone 5V" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10CL016"
        '
        'pnlFileNo14
        '
        Me.pnlFileNo14.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo14.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo14.Controls.Add(Me.lblNo14Iout)
        Me.pnlFileNo14.Controls.Add(Me.lblNo14Vout)
        Me.pnlFileNo14.Controls.Add(Me.lblNo14)
        Me.pnlFileNo14.Location = New System.Drawing.Point(165, 385)
        Me.pnlFileNo14.Name = "pnlFileNo14"
        Me.pnlFileNo14.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo14.TabIndex = 19
        '
        'lblNo14Iout
        '
        Me.lblNo14Iout.AutoSize = True
        Me.lblNo14Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo14Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo14Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo14Iout.Location = New System.Drawing.Point(13, 81)
        Me.lblNo14Iout.Name = "lblNo14Iout"
        Me.lblNo14Iout.Size = New System.Drawing.Size(106, 45)
        Me.lblNo14Iout.TabIndex = 6
        Me.lblNo14Iout.Text = " Iout: 0.5A, 0.6A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.0A, 0.6A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.5A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo14Vout
        '
        Me.lblNo14Vout.AutoSize = True
        Me.lblNo14Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo14Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo14Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo14Vout.Location = New System.Drawing.Point(11, 35)
        Me.lblNo14Vout.Name = "lblNo14Vout"
        Me.lblNo14Vout.Size = New System.Drawing.Size(114, 45)
        Me.lblNo14Vout.TabIndex = 5
        Me.lblNo14Vout.Text = "Vout: 3.3V, 1.8V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.2V, 2.5V" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         2.5V"
        '
        'lblNo14
        '
        Me.lblNo14.AutoSize = True
        Me.lblNo14.BackColor = System.Drawing.Color.Transparent
        Me.lblNo14.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo14.ForeColor = System.Drawing.Color.Black
        Me.lblNo14.Location = New System.Drawing.Point(25, 3)
        Me.lblNo14.Name = "lblNo14"
        Me.lblNo14.Size = New System.Drawing.Size(95, 26)
        Me.lblNo14.TabIndex = 4
        Me.lblNo14.Text = "Cyclone" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CL00 to CL25"
        '
        'pnlFileNo15
        '
        Me.pnlFileNo15.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo15.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo15.Controls.Add(Me.lblNo15Iout)
        Me.pnlFileNo15.Controls.Add(Me.lblNo15Vout)
        Me.pnlFileNo15.Controls.Add(Me.lblNo15)
        Me.pnlFileNo15.Location = New System.Drawing.Point(317, 385)
        Me.pnlFileNo15.Name = "pnlFileNo15"
        Me.pnlFileNo15.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo15.TabIndex = 20
        '
        'lblNo15Iout
        '
        Me.lblNo15Iout.AutoSize = True
        Me.lblNo15Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo15Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo15Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo15Iout.Location = New System.Drawing.Point(13, 81)
        Me.lblNo15Iout.Name = "lblNo15Iout"
        Me.lblNo15Iout.Size = New System.Drawing.Size(106, 45)
        Me.lblNo15Iout.TabIndex = 6
        Me.lblNo15Iout.Text = " Iout: 1.0A, 1.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         4.0A, 1.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.5A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo15Vout
        '
        Me.lblNo15Vout.AutoSize = True
        Me.lblNo15Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo15Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo15Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo15Vout.Location = New System.Drawing.Point(11, 35)
        Me.lblNo15Vout.Name = "lblNo15Vout"
        Me.lblNo15Vout.Size = New System.Drawing.Size(114, 45)
        Me.lblNo15Vout.TabIndex = 5
        Me.lblNo15Vout.Text = "Vout: 2.5V, 1.8V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.2V, 3.3V" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.2V"
        '
        'lblNo15
        '
        Me.lblNo15.AutoSize = True
        Me.lblNo15.BackColor = System.Drawing.Color.Transparent
        Me.lblNo15.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo15.ForeColor = System.Drawing.Color.Black
        Me.lblNo15.Location = New System.Drawing.Point(25, 3)
        Me.lblNo15.Name = "lblNo15"
        Me.lblNo15.Size = New System.Drawing.Size(103, 26)
        Me.lblNo15.TabIndex = 4
        Me.lblNo15.Text = "Cyclone" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CL40 to CL120"
        '
        'pnlFileNo16
        '
        Me.pnlFileNo16.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo16.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo16.Controls.Add(Me.lblNo16Iout)
        Me.pnlFileNo16.Controls.Add(Me.lblNo16Vout)
        Me.pnlFileNo16.Controls.Add(Me.lblNo16)
        Me.pnlFileNo16.Location = New System.Drawing.Point(469, 385)
        Me.pnlFileNo16.Name = "pnlFileNo16"
        Me.pnlFileNo16.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo16.TabIndex = 21
        '
        'lblNo16Iout
        '
        Me.lblNo16Iout.AutoSize = True
        Me.lblNo16Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo16Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo16Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo16Iout.Location = New System.Drawing.Point(13, 81)
        Me.lblNo16Iout.Name = "lblNo16Iout"
        Me.lblNo16Iout.Size = New System.Drawing.Size(106, 45)
        Me.lblNo16Iout.TabIndex = 6
        Me.lblNo16Iout.Text = " Iout: 1.5A, 1.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         3.0A, 2.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.5A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo16Vout
        '
        Me.lblNo16Vout.AutoSize = True
        Me.lblNo16Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo16Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo16Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo16Vout.Location = New System.Drawing.Point(11, 35)
        Me.lblNo16Vout.Name = "lblNo16Vout"
        Me.lblNo16Vout.Size = New System.Drawing.Size(114, 45)
        Me.lblNo16Vout.TabIndex = 5
        Me.lblNo16Vout.Text = "Vout: 1.0V, 1.2V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.0V, 1.8V" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.8V"
        '
        'lblNo16
        '
        Me.lblNo16.AutoSize = True
        Me.lblNo16.BackColor = System.Drawing.Color.Transparent
        Me.lblNo16.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo16.ForeColor = System.Drawing.Color.Black
        Me.lblNo16.Location = New System.Drawing.Point(25, 3)
        Me.lblNo16.Name = "lblNo16"
        Me.lblNo16.Size = New System.Drawing.Size(83, 26)
        Me.lblNo16.TabIndex = 4
        Me.lblNo16.Text = "Zynq 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7010 - 7030"
        '
        'pnlFileNo17
        '
        Me.pnlFileNo17.BackColor = System.Drawing.Color.Transparent
        Me.pnlFileNo17.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardSingleFileBackground
        Me.pnlFileNo17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFileNo17.Controls.Add(Me.lblNo17Iout)
        Me.pnlFileNo17.Controls.Add(Me.lblNo17Vout)
        Me.pnlFileNo17.Controls.Add(Me.lblNo17)
        Me.pnlFileNo17.Location = New System.Drawing.Point(621, 385)
        Me.pnlFileNo17.Name = "pnlFileNo17"
        Me.pnlFileNo17.Size = New System.Drawing.Size(144, 127)
        Me.pnlFileNo17.TabIndex = 22
        '
        'lblNo17Iout
        '
        Me.lblNo17Iout.AutoSize = True
        Me.lblNo17Iout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo17Iout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo17Iout.ForeColor = System.Drawing.Color.Black
        Me.lblNo17Iout.Location = New System.Drawing.Point(13, 81)
        Me.lblNo17Iout.Name = "lblNo17Iout"
        Me.lblNo17Iout.Size = New System.Drawing.Size(106, 45)
        Me.lblNo17Iout.TabIndex = 6
        Me.lblNo17Iout.Text = " Iout: 1.0A, 2.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         3.0A, 2.0A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.5A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblNo17Vout
        '
        Me.lblNo17Vout.AutoSize = True
        Me.lblNo17Vout.BackColor = System.Drawing.Color.Transparent
        Me.lblNo17Vout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo17Vout.ForeColor = System.Drawing.Color.Black
        Me.lblNo17Vout.Location = New System.Drawing.Point(11, 35)
        Me.lblNo17Vout.Name = "lblNo17Vout"
        Me.lblNo17Vout.Size = New System.Drawing.Size(114, 45)
        Me.lblNo17Vout.TabIndex = 5
        Me.lblNo17Vout.Text = "Vout: 1.8V, 1.5V, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         1.0V, 3.3V" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         0.75V"
        '
        'lblNo17
        '
        Me.lblNo17.AutoSize = True
        Me.lblNo17.BackColor = System.Drawing.Color.Transparent
        Me.lblNo17.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo17.ForeColor = System.Drawing.Color.Black
        Me.lblNo17.Location = New System.Drawing.Point(38, 11)
        Me.lblNo17.Name = "lblNo17"
        Me.lblNo17.Size = New System.Drawing.Size(69, 13)
        Me.lblNo17.TabIndex = 4
        Me.lblNo17.Text = "Spartan 7"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(720, 524)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(197, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "For design information, visit:"
        '
        'lnkXilinx
        '
        Me.lnkXilinx.AutoSize = True
        Me.lnkXilinx.BackColor = System.Drawing.Color.Transparent
        Me.lnkXilinx.Location = New System.Drawing.Point(594, 541)
        Me.lnkXilinx.Name = "lnkXilinx"
        Me.lnkXilinx.Size = New System.Drawing.Size(152, 13)
        Me.lnkXilinx.TabIndex = 24
        Me.lnkXilinx.TabStop = True
        Me.lnkXilinx.Text = "http://www.pelrebex.com/xilinx"
        Me.lnkXilinx.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lnkAltera
        '
        Me.lnkAltera.AutoSize = True
        Me.lnkAltera.BackColor = System.Drawing.Color.Transparent
        Me.lnkAltera.Location = New System.Drawing.Point(761, 541)
        Me.lnkAltera.Name = "lnkAltera"
        Me.lnkAltera.Size = New System.Drawing.Size(156, 13)
        Me.lnkAltera.TabIndex = 25
        Me.lnkAltera.TabStop = True
        Me.lnkAltera.Text = "http://www.pelrebex.com/altera"
        Me.lnkAltera.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'RockyR2DefaultPCDFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyDesignWizardDefaultPCDFileBackground
        Me.ClientSize = New System.Drawing.Size(927, 559)
        Me.Controls.Add(Me.lnkAltera)
        Me.Controls.Add(Me.lnkXilinx)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pnlFileNo17)
        Me.Controls.Add(Me.pnlFileNo16)
        Me.Controls.Add(Me.pnlFileNo15)
        Me.Controls.Add(Me.pnlFileNo14)
        Me.Controls.Add(Me.pnlFileNo13)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlFileNo7)
        Me.Controls.Add(Me.pnlFileNo1)
        Me.Controls.Add(Me.pnlFileNo9)
        Me.Controls.Add(Me.pnlFileNo3)
        Me.Controls.Add(Me.pnlFileNo8)
        Me.Controls.Add(Me.pnlFileNo2)
        Me.Controls.Add(Me.pnlFileNo10)
        Me.Controls.Add(Me.pnlFileNo11)
        Me.Controls.Add(Me.pnlFileNo4)
        Me.Controls.Add(Me.pnlFileNo5)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.pnlFileNo12)
        Me.Controls.Add(Me.pnlFileNo6)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "RockyR2DefaultPCDFile"
        Me.pnlFileNo6.ResumeLayout(False)
        Me.pnlFileNo6.PerformLayout()
        Me.pnlFileNo12.ResumeLayout(False)
        Me.pnlFileNo12.PerformLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFileNo5.ResumeLayout(False)
        Me.pnlFileNo5.PerformLayout()
        Me.pnlFileNo4.ResumeLayout(False)
        Me.pnlFileNo4.PerformLayout()
        Me.pnlFileNo3.ResumeLayout(False)
        Me.pnlFileNo3.PerformLayout()
        Me.pnlFileNo1.ResumeLayout(False)
        Me.pnlFileNo1.PerformLayout()
        Me.pnlFileNo2.ResumeLayout(False)
        Me.pnlFileNo2.PerformLayout()
        Me.pnlFileNo7.ResumeLayout(False)
        Me.pnlFileNo7.PerformLayout()
        Me.pnlFileNo9.ResumeLayout(False)
        Me.pnlFileNo9.PerformLayout()
        Me.pnlFileNo8.ResumeLayout(False)
        Me.pnlFileNo8.PerformLayout()
        Me.pnlFileNo10.ResumeLayout(False)
        Me.pnlFileNo10.PerformLayout()
        Me.pnlFileNo11.ResumeLayout(False)
        Me.pnlFileNo11.PerformLayout()
        Me.pnlFileNo13.ResumeLayout(False)
        Me.pnlFileNo13.PerformLayout()
        Me.pnlFileNo14.ResumeLayout(False)
        Me.pnlFileNo14.PerformLayout()
        Me.pnlFileNo15.ResumeLayout(False)
        Me.pnlFileNo15.PerformLayout()
        Me.pnlFileNo16.ResumeLayout(False)
        Me.pnlFileNo16.PerformLayout()
        Me.pnlFileNo17.ResumeLayout(False)
        Me.pnlFileNo17.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents lblNo6 As Label
    Friend WithEvents pnlFileNo6 As Panel
    Friend WithEvents pnlFileNo12 As Panel
    Friend WithEvents lblNo12 As Label
    Friend WithEvents lblNo6Iout As Label
    Friend WithEvents lblNo6Vout As Label
    Friend WithEvents lblNo12Iout As Label
    Friend WithEvents lblNo12Vout As Label
    Friend WithEvents picClose As PictureBox
    Friend WithEvents pnlFileNo5 As Panel
    Friend WithEvents lblNo5Iout As Label
    Friend WithEvents lblNo5Vout As Label
    Friend WithEvents lblNo5 As Label
    Friend WithEvents pnlFileNo4 As Panel
    Friend WithEvents lblNo4Iout As Label
    Friend WithEvents lblNo4Vout As Label
    Friend WithEvents lblNo4 As Label
    Friend WithEvents pnlFileNo3 As Panel
    Friend WithEvents lblNo3Iout As Label
    Friend WithEvents lblNo3Vout As Label
    Friend WithEvents lblNo3 As Label
    Friend WithEvents pnlFileNo1 As Panel
    Friend WithEvents lblNo1Iout As Label
    Friend WithEvents lblNo1Vout As Label
    Friend WithEvents lblNo1 As Label
    Friend WithEvents pnlFileNo2 As Panel
    Friend WithEvents lblNo2Iout As Label
    Friend WithEvents lblNo2Vout As Label
    Friend WithEvents lblNo2 As Label
    Friend WithEvents pnlFileNo7 As Panel
    Friend WithEvents lblNo7Iout As Label
    Friend WithEvents lblNo7Vout As Label
    Friend WithEvents lblNo7 As Label
    Friend WithEvents pnlFileNo9 As Panel
    Friend WithEvents lblNo9Iout As Label
    Friend WithEvents lblNo9Vout As Label
    Friend WithEvents lblNo9 As Label
    Friend WithEvents pnlFileNo8 As Panel
    Friend WithEvents lblNo8Iout As Label
    Friend WithEvents lblNo8Vout As Label
    Friend WithEvents lblNo8 As Label
    Friend WithEvents pnlFileNo10 As Panel
    Friend WithEvents lblNo10Iout As Label
    Friend WithEvents lblNo10Vout As Label
    Friend WithEvents lblNo10 As Label
    Friend WithEvents pnlFileNo11 As Panel
    Friend WithEvents lblNo11Iout As Label
    Friend WithEvents lblNo11Vout As Label
    Friend WithEvents lblNo11 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents pnlFileNo13 As Panel
    Friend WithEvents lblNo13Iout As Label
    Friend WithEvents lblNo13Vout As Label
    Friend WithEvents lblNo13 As Label
    Friend WithEvents pnlFileNo14 As Panel
    Friend WithEvents lblNo14Iout As Label
    Friend WithEvents lblNo14Vout As Label
    Friend WithEvents lblNo14 As Label
    Friend WithEvents pnlFileNo15 As Panel
    Friend WithEvents lblNo15Iout As Label
    Friend WithEvents lblNo15Vout As Label
    Friend WithEvents lblNo15 As Label
    Friend WithEvents pnlFileNo16 As Panel
    Friend WithEvents lblNo16Iout As Label
    Friend WithEvents lblNo16Vout As Label
    Friend WithEvents lblNo16 As Label
    Friend WithEvents pnlFileNo17 As Panel
    Friend WithEvents lblNo17Iout As Label
    Friend WithEvents lblNo17Vout As Label
    Friend WithEvents lblNo17 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lnkXilinx As LinkLabel
    Friend WithEvents lnkAltera As LinkLabel
End Class
