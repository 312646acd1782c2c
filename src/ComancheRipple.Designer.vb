<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComancheRipple
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl1CapVos = New System.Windows.Forms.Label()
        Me.lbl1CapVosSpec = New System.Windows.Forms.Label()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1CapIindPeak = New System.Windows.Forms.Label()
        Me.Label552 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1CapIinRipple = New System.Windows.Forms.Label()
        Me.Label548 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1CapIindRipple = New System.Windows.Forms.Label()
        Me.Label554 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1CapVoutRipple = New System.Windows.Forms.Label()
        Me.Label555 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label561 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RPLnudCapInside = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.RPLnudESL = New System.Windows.Forms.NumericUpDown()
        Me.RPLnudESR = New System.Windows.Forms.NumericUpDown()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.RPLnudCapOutside = New System.Windows.Forms.NumericUpDown()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label559 = New System.Windows.Forms.Label()
        Me.Label560 = New System.Windows.Forms.Label()
        Me.RPLnudIoutMax = New System.Windows.Forms.NumericUpDown()
        Me.Label557 = New System.Windows.Forms.Label()
        Me.Label558 = New System.Windows.Forms.Label()
        Me.RPLnudIsat = New System.Windows.Forms.NumericUpDown()
        Me.Label545 = New System.Windows.Forms.Label()
        Me.Label551 = New System.Windows.Forms.Label()
        Me.RPLnudFsw = New System.Windows.Forms.NumericUpDown()
        Me.Label547 = New System.Windows.Forms.Label()
        Me.RPLnudNphase = New System.Windows.Forms.NumericUpDown()
        Me.Label543 = New System.Windows.Forms.Label()
        Me.Label544 = New System.Windows.Forms.Label()
        Me.RPLnudInductor = New System.Windows.Forms.NumericUpDown()
        Me.RPLnudVin = New System.Windows.Forms.NumericUpDown()
        Me.Label535 = New System.Windows.Forms.Label()
        Me.Label536 = New System.Windows.Forms.Label()
        Me.Label532 = New System.Windows.Forms.Label()
        Me.Label534 = New System.Windows.Forms.Label()
        Me.RPLnudLoadStep = New System.Windows.Forms.NumericUpDown()
        Me.RPLnudVout = New System.Windows.Forms.NumericUpDown()
        Me.RPLnudLoadLine = New System.Windows.Forms.NumericUpDown()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label518 = New System.Windows.Forms.Label()
        Me.Label523 = New System.Windows.Forms.Label()
        Me.Label526 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.RPLnudCapInside, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudESL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudESR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudCapOutside, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudIoutMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudIsat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudNphase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudInductor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudVin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudLoadStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPLnudLoadLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl1CapVos
        '
        Me.lbl1CapVos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl1CapVos.AutoSize = True
        Me.lbl1CapVos.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1CapVos.ForeColor = System.Drawing.Color.Black
        Me.lbl1CapVos.Location = New System.Drawing.Point(164, 5)
        Me.lbl1CapVos.Name = "lbl1CapVos"
        Me.lbl1CapVos.Size = New System.Drawing.Size(33, 15)
        Me.lbl1CapVos.TabIndex = 479
        Me.lbl1CapVos.Text = "0 mV"
        Me.lbl1CapVos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl1CapVosSpec
        '
        Me.lbl1CapVosSpec.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl1CapVosSpec.AutoSize = True
        Me.lbl1CapVosSpec.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1CapVosSpec.ForeColor = System.Drawing.Color.Black
        Me.lbl1CapVosSpec.Location = New System.Drawing.Point(29, 5)
        Me.lbl1CapVosSpec.Name = "lbl1CapVosSpec"
        Me.lbl1CapVosSpec.Size = New System.Drawing.Size(91, 15)
        Me.lbl1CapVosSpec.TabIndex = 482
        Me.lbl1CapVosSpec.Text = "Vout Overshoot"
        Me.lbl1CapVosSpec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalculate
        '
        Me.btnCalculate.BackColor = System.Drawing.Color.White
        Me.btnCalculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculate.ForeColor = System.Drawing.Color.Black
        Me.btnCalculate.Location = New System.Drawing.Point(142, 405)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(110, 27)
        Me.btnCalculate.TabIndex = 621
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Wheat
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.94595!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.05405!))
        Me.TableLayoutPanel3.Controls.Add(Me.lbl1CapIindPeak, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label552, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(82, 367)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(213, 25)
        Me.TableLayoutPanel3.TabIndex = 619
        '
        'lbl1CapIindPeak
        '
        Me.lbl1CapIindPeak.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl1CapIindPeak.AutoSize = True
        Me.lbl1CapIindPeak.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1CapIindPeak.ForeColor = System.Drawing.Color.Black
        Me.lbl1CapIindPeak.Location = New System.Drawing.Point(168, 5)
        Me.lbl1CapIindPeak.Name = "lbl1CapIindPeak"
        Me.lbl1CapIindPeak.Size = New System.Drawing.Size(25, 15)
        Me.lbl1CapIindPeak.TabIndex = 479
        Me.lbl1CapIindPeak.Text = "0 A"
        Me.lbl1CapIindPeak.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label552
        '
        Me.Label552.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label552.AutoSize = True
        Me.Label552.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label552.ForeColor = System.Drawing.Color.Black
        Me.Label552.Location = New System.Drawing.Point(21, 1)
        Me.Label552.Name = "Label552"
        Me.Label552.Size = New System.Drawing.Size(107, 23)
        Me.Label552.TabIndex = 482
        Me.Label552.Text = "Inductor Max Peak Current"
        Me.Label552.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.NavajoWhite
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.94595!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.05405!))
        Me.TableLayoutPanel2.Controls.Add(Me.lbl1CapIinRipple, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label548, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(82, 301)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(213, 25)
        Me.TableLayoutPanel2.TabIndex = 617
        '
        'lbl1CapIinRipple
        '
        Me.lbl1CapIinRipple.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl1CapIinRipple.AutoSize = True
        Me.lbl1CapIinRipple.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1CapIinRipple.ForeColor = System.Drawing.Color.Black
        Me.lbl1CapIinRipple.Location = New System.Drawing.Point(168, 5)
        Me.lbl1CapIinRipple.Name = "lbl1CapIinRipple"
        Me.lbl1CapIinRipple.Size = New System.Drawing.Size(25, 15)
        Me.lbl1CapIinRipple.TabIndex = 479
        Me.lbl1CapIinRipple.Text = "0 A"
        Me.lbl1CapIinRipple.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label548
        '
        Me.Label548.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label548.AutoSize = True
        Me.Label548.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label548.ForeColor = System.Drawing.Color.Black
        Me.Label548.Location = New System.Drawing.Point(24, 5)
        Me.Label548.Name = "Label548"
        Me.Label548.Size = New System.Drawing.Size(102, 15)
        Me.Label548.TabIndex = 482
        Me.Label548.Text = "Icin Ripple (RMS)"
        Me.Label548.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Khaki
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.94595!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.05405!))
        Me.TableLayoutPanel4.Controls.Add(Me.lbl1CapIindRipple, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label554, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(82, 334)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(213, 25)
        Me.TableLayoutPanel4.TabIndex = 618
        '
        'lbl1CapIindRipple
        '
        Me.lbl1CapIindRipple.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl1CapIindRipple.AutoSize = True
        Me.lbl1CapIindRipple.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1CapIindRipple.ForeColor = System.Drawing.Color.Black
        Me.lbl1CapIindRipple.Location = New System.Drawing.Point(168, 5)
        Me.lbl1CapIindRipple.Name = "lbl1CapIindRipple"
        Me.lbl1CapIindRipple.Size = New System.Drawing.Size(25, 15)
        Me.lbl1CapIindRipple.TabIndex = 479
        Me.lbl1CapIindRipple.Text = "0 A"
        Me.lbl1CapIindRipple.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label554
        '
        Me.Label554.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label554.AutoSize = True
        Me.Label554.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label554.ForeColor = System.Drawing.Color.Black
        Me.Label554.Location = New System.Drawing.Point(8, 5)
        Me.Label554.Name = "Label554"
        Me.Label554.Size = New System.Drawing.Size(133, 15)
        Me.Label554.TabIndex = 482
        Me.Label554.Text = "Inductor Ripple Current"
        Me.Label554.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.NavajoWhite
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.94595!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.05405!))
        Me.TableLayoutPanel5.Controls.Add(Me.lbl1CapVoutRipple, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label555, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(82, 235)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(213, 25)
        Me.TableLayoutPanel5.TabIndex = 620
        '
        'lbl1CapVoutRipple
        '
        Me.lbl1CapVoutRipple.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl1CapVoutRipple.AutoSize = True
        Me.lbl1CapVoutRipple.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1CapVoutRipple.ForeColor = System.Drawing.Color.Black
        Me.lbl1CapVoutRipple.Location = New System.Drawing.Point(164, 5)
        Me.lbl1CapVoutRipple.Name = "lbl1CapVoutRipple"
        Me.lbl1CapVoutRipple.Size = New System.Drawing.Size(33, 15)
        Me.lbl1CapVoutRipple.TabIndex = 479
        Me.lbl1CapVoutRipple.Text = "0 mV"
        Me.lbl1CapVoutRipple.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label555
        '
        Me.Label555.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label555.AutoSize = True
        Me.Label555.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label555.ForeColor = System.Drawing.Color.Black
        Me.Label555.Location = New System.Drawing.Point(30, 5)
        Me.Label555.Name = "Label555"
        Me.Label555.Size = New System.Drawing.Size(89, 15)
        Me.Label555.TabIndex = 482
        Me.Label555.Text = "Vout Ripple p-p"
        Me.Label555.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Khaki
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.94595!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.05405!))
        Me.TableLayoutPanel1.Controls.Add(Me.lbl1CapVos, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl1CapVosSpec, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(82, 268)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(213, 25)
        Me.TableLayoutPanel1.TabIndex = 616
        '
        'Label561
        '
        Me.Label561.AutoSize = True
        Me.Label561.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label561.ForeColor = System.Drawing.Color.Red
        Me.Label561.Location = New System.Drawing.Point(98, 9)
        Me.Label561.Name = "Label561"
        Me.Label561.Size = New System.Drawing.Size(180, 15)
        Me.Label561.TabIndex = 615
        Me.Label561.Text = "All Variables for Simulation Only"
        Me.Label561.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(331, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 15)
        Me.Label1.TabIndex = 659
        Me.Label1.Text = "µF"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RPLnudCapInside
        '
        Me.RPLnudCapInside.AllowDrop = True
        Me.RPLnudCapInside.BackColor = System.Drawing.Color.White
        Me.RPLnudCapInside.Location = New System.Drawing.Point(266, 64)
        Me.RPLnudCapInside.Maximum = New Decimal(New Integer() {22000, 0, 0, 0})
        Me.RPLnudCapInside.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudCapInside.Name = "RPLnudCapInside"
        Me.RPLnudCapInside.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudCapInside.TabIndex = 658
        Me.RPLnudCapInside.Tag = ""
        Me.RPLnudCapInside.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudCapInside.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(192, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 26)
        Me.Label2.TabIndex = 657
        Me.Label2.Text = "Capacitor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Inside Socket"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label110.Location = New System.Drawing.Point(331, 39)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(21, 15)
        Me.Label110.TabIndex = 656
        Me.Label110.Text = "µF"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label97.Location = New System.Drawing.Point(331, 93)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(28, 15)
        Me.Label97.TabIndex = 655
        Me.Label97.Text = "mΩ"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Location = New System.Drawing.Point(330, 120)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(23, 15)
        Me.Label100.TabIndex = 654
        Me.Label100.Text = "pH"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RPLnudESL
        '
        Me.RPLnudESL.AllowDrop = True
        Me.RPLnudESL.Location = New System.Drawing.Point(266, 118)
        Me.RPLnudESL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.RPLnudESL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudESL.Name = "RPLnudESL"
        Me.RPLnudESL.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudESL.TabIndex = 653
        Me.RPLnudESL.Tag = ""
        Me.RPLnudESL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudESL.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'RPLnudESR
        '
        Me.RPLnudESR.AllowDrop = True
        Me.RPLnudESR.DecimalPlaces = 1
        Me.RPLnudESR.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.RPLnudESR.Location = New System.Drawing.Point(266, 91)
        Me.RPLnudESR.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RPLnudESR.Name = "RPLnudESR"
        Me.RPLnudESR.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudESR.TabIndex = 652
        Me.RPLnudESR.Tag = ""
        Me.RPLnudESR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudESR.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label107.Location = New System.Drawing.Point(204, 120)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(60, 15)
        Me.Label107.TabIndex = 651
        Me.Label107.Text = "Total ESL"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label108.Location = New System.Drawing.Point(202, 93)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(62, 15)
        Me.Label108.TabIndex = 650
        Me.Label108.Text = "Total ESR"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RPLnudCapOutside
        '
        Me.RPLnudCapOutside.AllowDrop = True
        Me.RPLnudCapOutside.BackColor = System.Drawing.Color.White
        Me.RPLnudCapOutside.Location = New System.Drawing.Point(266, 37)
        Me.RPLnudCapOutside.Maximum = New Decimal(New Integer() {22000, 0, 0, 0})
        Me.RPLnudCapOutside.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudCapOutside.Name = "RPLnudCapOutside"
        Me.RPLnudCapOutside.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudCapOutside.TabIndex = 649
        Me.RPLnudCapOutside.Tag = ""
        Me.RPLnudCapOutside.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudCapOutside.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(184, 34)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(80, 26)
        Me.Label111.TabIndex = 648
        Me.Label111.Text = "Capacitor " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Outside Socket"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label559
        '
        Me.Label559.AutoSize = True
        Me.Label559.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label559.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label559.Location = New System.Drawing.Point(65, 122)
        Me.Label559.Name = "Label559"
        Me.Label559.Size = New System.Drawing.Size(27, 15)
        Me.Label559.TabIndex = 646
        Me.Label559.Text = "Iout"
        Me.Label559.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label560
        '
        Me.Label560.AutoSize = True
        Me.Label560.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label560.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label560.Location = New System.Drawing.Point(159, 122)
        Me.Label560.Name = "Label560"
        Me.Label560.Size = New System.Drawing.Size(14, 15)
        Me.Label560.TabIndex = 645
        Me.Label560.Text = "A"
        Me.Label560.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RPLnudIoutMax
        '
        Me.RPLnudIoutMax.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RPLnudIoutMax.Location = New System.Drawing.Point(94, 118)
        Me.RPLnudIoutMax.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.RPLnudIoutMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudIoutMax.Name = "RPLnudIoutMax"
        Me.RPLnudIoutMax.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudIoutMax.TabIndex = 647
        Me.RPLnudIoutMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudIoutMax.Value = New Decimal(New Integer() {130, 0, 0, 0})
        '
        'Label557
        '
        Me.Label557.AutoSize = True
        Me.Label557.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label557.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label557.Location = New System.Drawing.Point(200, 174)
        Me.Label557.Name = "Label557"
        Me.Label557.Size = New System.Drawing.Size(64, 15)
        Me.Label557.TabIndex = 643
        Me.Label557.Text = "Ind. @ Isat"
        Me.Label557.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label558
        '
        Me.Label558.AutoSize = True
        Me.Label558.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label558.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label558.Location = New System.Drawing.Point(331, 174)
        Me.Label558.Name = "Label558"
        Me.Label558.Size = New System.Drawing.Size(23, 15)
        Me.Label558.TabIndex = 642
        Me.Label558.Text = "nH"
        Me.Label558.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RPLnudIsat
        '
        Me.RPLnudIsat.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RPLnudIsat.Location = New System.Drawing.Point(266, 173)
        Me.RPLnudIsat.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.RPLnudIsat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudIsat.Name = "RPLnudIsat"
        Me.RPLnudIsat.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudIsat.TabIndex = 644
        Me.RPLnudIsat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudIsat.Value = New Decimal(New Integer() {117, 0, 0, 0})
        '
        'Label545
        '
        Me.Label545.AutoSize = True
        Me.Label545.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label545.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label545.Location = New System.Drawing.Point(64, 205)
        Me.Label545.Name = "Label545"
        Me.Label545.Size = New System.Drawing.Size(29, 15)
        Me.Label545.TabIndex = 640
        Me.Label545.Text = "Fsw"
        Me.Label545.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label551
        '
        Me.Label551.AutoSize = True
        Me.Label551.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label551.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label551.Location = New System.Drawing.Point(160, 205)
        Me.Label551.Name = "Label551"
        Me.Label551.Size = New System.Drawing.Size(30, 15)
        Me.Label551.TabIndex = 639
        Me.Label551.Text = "KHz"
        Me.Label551.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RPLnudFsw
        '
        Me.RPLnudFsw.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RPLnudFsw.Location = New System.Drawing.Point(95, 199)
        Me.RPLnudFsw.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RPLnudFsw.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudFsw.Name = "RPLnudFsw"
        Me.RPLnudFsw.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudFsw.TabIndex = 641
        Me.RPLnudFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudFsw.Value = New Decimal(New Integer() {350, 0, 0, 0})
        '
        'Label547
        '
        Me.Label547.AutoSize = True
        Me.Label547.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label547.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label547.Location = New System.Drawing.Point(17, 179)
        Me.Label547.Name = "Label547"
        Me.Label547.Size = New System.Drawing.Size(77, 15)
        Me.Label547.TabIndex = 637
        Me.Label547.Text = "No. of Phase"
        Me.Label547.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RPLnudNphase
        '
        Me.RPLnudNphase.Location = New System.Drawing.Point(95, 173)
        Me.RPLnudNphase.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.RPLnudNphase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudNphase.Name = "RPLnudNphase"
        Me.RPLnudNphase.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudNphase.TabIndex = 638
        Me.RPLnudNphase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudNphase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label543
        '
        Me.Label543.AutoSize = True
        Me.Label543.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label543.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label543.Location = New System.Drawing.Point(213, 147)
        Me.Label543.Name = "Label543"
        Me.Label543.Size = New System.Drawing.Size(51, 15)
        Me.Label543.TabIndex = 635
        Me.Label543.Text = "Inductor"
        Me.Label543.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label544
        '
        Me.Label544.AutoSize = True
        Me.Label544.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label544.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label544.Location = New System.Drawing.Point(331, 147)
        Me.Label544.Name = "Label544"
        Me.Label544.Size = New System.Drawing.Size(23, 15)
        Me.Label544.TabIndex = 634
        Me.Label544.Text = "nH"
        Me.Label544.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RPLnudInductor
        '
        Me.RPLnudInductor.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RPLnudInductor.Location = New System.Drawing.Point(266, 145)
        Me.RPLnudInductor.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.RPLnudInductor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudInductor.Name = "RPLnudInductor"
        Me.RPLnudInductor.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudInductor.TabIndex = 636
        Me.RPLnudInductor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudInductor.Value = New Decimal(New Integer() {210, 0, 0, 0})
        '
        'RPLnudVin
        '
        Me.RPLnudVin.DecimalPlaces = 1
        Me.RPLnudVin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.RPLnudVin.Location = New System.Drawing.Point(94, 37)
        Me.RPLnudVin.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.RPLnudVin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudVin.Name = "RPLnudVin"
        Me.RPLnudVin.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudVin.TabIndex = 633
        Me.RPLnudVin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudVin.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label535
        '
        Me.Label535.AutoSize = True
        Me.Label535.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label535.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label535.Location = New System.Drawing.Point(159, 39)
        Me.Label535.Name = "Label535"
        Me.Label535.Size = New System.Drawing.Size(14, 15)
        Me.Label535.TabIndex = 632
        Me.Label535.Text = "V"
        Me.Label535.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label536
        '
        Me.Label536.AutoSize = True
        Me.Label536.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label536.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label536.Location = New System.Drawing.Point(68, 39)
        Me.Label536.Name = "Label536"
        Me.Label536.Size = New System.Drawing.Size(24, 15)
        Me.Label536.TabIndex = 631
        Me.Label536.Text = "Vin"
        Me.Label536.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label532
        '
        Me.Label532.AutoSize = True
        Me.Label532.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label532.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label532.Location = New System.Drawing.Point(30, 150)
        Me.Label532.Name = "Label532"
        Me.Label532.Size = New System.Drawing.Size(63, 15)
        Me.Label532.TabIndex = 629
        Me.Label532.Text = "Load Step"
        Me.Label532.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label534
        '
        Me.Label534.AutoSize = True
        Me.Label534.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label534.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label534.Location = New System.Drawing.Point(160, 150)
        Me.Label534.Name = "Label534"
        Me.Label534.Size = New System.Drawing.Size(14, 15)
        Me.Label534.TabIndex = 628
        Me.Label534.Text = "A"
        Me.Label534.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RPLnudLoadStep
        '
        Me.RPLnudLoadStep.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RPLnudLoadStep.Location = New System.Drawing.Point(95, 145)
        Me.RPLnudLoadStep.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.RPLnudLoadStep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RPLnudLoadStep.Name = "RPLnudLoadStep"
        Me.RPLnudLoadStep.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudLoadStep.TabIndex = 630
        Me.RPLnudLoadStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudLoadStep.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'RPLnudVout
        '
        Me.RPLnudVout.DecimalPlaces = 3
        Me.RPLnudVout.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.RPLnudVout.Location = New System.Drawing.Point(95, 64)
        Me.RPLnudVout.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RPLnudVout.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.RPLnudVout.Name = "RPLnudVout"
        Me.RPLnudVout.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudVout.TabIndex = 627
        Me.RPLnudVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudVout.Value = New Decimal(New Integer() {1200, 0, 0, 196608})
        '
        'RPLnudLoadLine
        '
        Me.RPLnudLoadLine.DecimalPlaces = 1
        Me.RPLnudLoadLine.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.RPLnudLoadLine.Location = New System.Drawing.Point(95, 91)
        Me.RPLnudLoadLine.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RPLnudLoadLine.Name = "RPLnudLoadLine"
        Me.RPLnudLoadLine.Size = New System.Drawing.Size(63, 20)
        Me.RPLnudLoadLine.TabIndex = 626
        Me.RPLnudLoadLine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RPLnudLoadLine.Value = New Decimal(New Integer() {8, 0, 0, 65536})
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label114.Location = New System.Drawing.Point(160, 93)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(28, 15)
        Me.Label114.TabIndex = 625
        Me.Label114.Text = "mΩ"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label518
        '
        Me.Label518.AutoSize = True
        Me.Label518.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label518.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label518.Location = New System.Drawing.Point(31, 93)
        Me.Label518.Name = "Label518"
        Me.Label518.Size = New System.Drawing.Size(62, 15)
        Me.Label518.TabIndex = 624
        Me.Label518.Text = "Load Line"
        Me.Label518.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label523
        '
        Me.Label523.AutoSize = True
        Me.Label523.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label523.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label523.Location = New System.Drawing.Point(160, 65)
        Me.Label523.Name = "Label523"
        Me.Label523.Size = New System.Drawing.Size(14, 15)
        Me.Label523.TabIndex = 623
        Me.Label523.Text = "V"
        Me.Label523.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label526
        '
        Me.Label526.AutoSize = True
        Me.Label526.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label526.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label526.Location = New System.Drawing.Point(62, 65)
        Me.Label526.Name = "Label526"
        Me.Label526.Size = New System.Drawing.Size(31, 15)
        Me.Label526.TabIndex = 622
        Me.Label526.Text = "Vout"
        Me.Label526.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComancheRipple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 444)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RPLnudCapInside)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label110)
        Me.Controls.Add(Me.Label97)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.RPLnudESL)
        Me.Controls.Add(Me.RPLnudESR)
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.Label108)
        Me.Controls.Add(Me.RPLnudCapOutside)
        Me.Controls.Add(Me.Label111)
        Me.Controls.Add(Me.Label559)
        Me.Controls.Add(Me.Label560)
        Me.Controls.Add(Me.RPLnudIoutMax)
        Me.Controls.Add(Me.Label557)
        Me.Controls.Add(Me.Label558)
        Me.Controls.Add(Me.RPLnudIsat)
        Me.Controls.Add(Me.Label545)
        Me.Controls.Add(Me.Label551)
        Me.Controls.Add(Me.RPLnudFsw)
        Me.Controls.Add(Me.Label547)
        Me.Controls.Add(Me.RPLnudNphase)
        Me.Controls.Add(Me.Label543)
        Me.Controls.Add(Me.Label544)
        Me.Controls.Add(Me.RPLnudInductor)
        Me.Controls.Add(Me.RPLnudVin)
        Me.Controls.Add(Me.Label535)
        Me.Controls.Add(Me.Label536)
        Me.Controls.Add(Me.Label532)
        Me.Controls.Add(Me.Label534)
        Me.Controls.Add(Me.RPLnudLoadStep)
        Me.Controls.Add(Me.RPLnudVout)
        Me.Controls.Add(Me.RPLnudLoadLine)
        Me.Controls.Add(Me.Label114)
        Me.Controls.Add(Me.Label518)
        Me.Controls.Add(Me.Label523)
        Me.Controls.Add(Me.Label526)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label561)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ComancheRipple"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comanche Ripple"
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.RPLnudCapInside, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudESL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudESR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudCapOutside, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudIoutMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudIsat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudNphase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudInductor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudVin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudLoadStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPLnudLoadLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl1CapVos As System.Windows.Forms.Label
    Friend WithEvents lbl1CapVosSpec As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl1CapIindPeak As System.Windows.Forms.Label
    Friend WithEvents Label552 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl1CapIinRipple As System.Windows.Forms.Label
    Friend WithEvents Label548 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl1CapIindRipple As System.Windows.Forms.Label
    Friend WithEvents Label554 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl1CapVoutRipple As System.Windows.Forms.Label
    Friend WithEvents Label555 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label561 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents RPLnudCapInside As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Public WithEvents RPLnudESL As System.Windows.Forms.NumericUpDown
    Public WithEvents RPLnudESR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Public WithEvents RPLnudCapOutside As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label559 As System.Windows.Forms.Label
    Friend WithEvents Label560 As System.Windows.Forms.Label
    Friend WithEvents RPLnudIoutMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label557 As System.Windows.Forms.Label
    Friend WithEvents Label558 As System.Windows.Forms.Label
    Friend WithEvents RPLnudIsat As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label545 As System.Windows.Forms.Label
    Friend WithEvents Label551 As System.Windows.Forms.Label
    Friend WithEvents RPLnudFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label547 As System.Windows.Forms.Label
    Friend WithEvents RPLnudNphase As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label543 As System.Windows.Forms.Label
    Friend WithEvents Label544 As System.Windows.Forms.Label
    Friend WithEvents RPLnudInductor As System.Windows.Forms.NumericUpDown
    Friend WithEvents RPLnudVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label535 As System.Windows.Forms.Label
    Friend WithEvents Label536 As System.Windows.Forms.Label
    Friend WithEvents Label532 As System.Windows.Forms.Label
    Friend WithEvents Label534 As System.Windows.Forms.Label
    Friend WithEvents RPLnudLoadStep As System.Windows.Forms.NumericUpDown
    Friend WithEvents RPLnudVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents RPLnudLoadLine As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label518 As System.Windows.Forms.Label
    Friend WithEvents Label523 As System.Windows.Forms.Label
    Friend WithEvents Label526 As System.Windows.Forms.Label
End Class
