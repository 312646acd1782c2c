Partial Class PvidR1WizardExtendedUC
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboStartupCondition As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents picI2CAddrWarning As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudI2cAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents picPMBusAddrWarning As System.Windows.Forms.PictureBox
    Friend WithEvents lblPMBusAddr As System.Windows.Forms.Label
    Friend WithEvents nudPMbusAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPvidVoltage7 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage6 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage5 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage4 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents nudPvidVoltage7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPvidVoltage3 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage2 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage1 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage0 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudPvidVoltage3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents picPVID3Warning As System.Windows.Forms.PictureBox
    Friend WithEvents picPVID2Warning As System.Windows.Forms.PictureBox
    Friend WithEvents picPVID1Warning As System.Windows.Forms.PictureBox
    Friend WithEvents picPVID0Warning As System.Windows.Forms.PictureBox
    Friend WithEvents btnVIDTable As System.Windows.Forms.Button
    Friend WithEvents pnlAddrOffset As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtAddrOffset As System.Windows.Forms.TextBox
    Friend WithEvents pnlActualAddr As System.Windows.Forms.Panel
    Friend WithEvents lblPMBus As System.Windows.Forms.Label
    Friend WithEvents lblActualPMBusAddr As System.Windows.Forms.Label
    Friend WithEvents lblI2C As System.Windows.Forms.Label
    Friend WithEvents lblActualI2CAddr As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboOCPFaultLimit As System.Windows.Forms.ComboBox
    Friend WithEvents picIoutOCFaultLimitWarning As System.Windows.Forms.PictureBox
    Friend WithEvents nudOCPFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents epWizard As System.Windows.Forms.ErrorProvider

End Class
