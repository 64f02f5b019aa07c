Partial Class frmDynaDimmer
    Inherits System.Windows.Forms.Form

    Friend WithEvents pbxGangProgrammingState As System.Windows.Forms.PictureBox
    Friend WithEvents btnUsbRead As System.Windows.Forms.Button
    Friend WithEvents lblLN1Text7 As System.Windows.Forms.Label
    Friend WithEvents lblLN1Text8 As System.Windows.Forms.Label
    Friend WithEvents lblLN1Text6 As System.Windows.Forms.Label
    Friend WithEvents trbTijd1 As System.Windows.Forms.TrackBar
    Friend WithEvents SetUpButton As System.Windows.Forms.Button
    Friend WithEvents rbCOM As System.Windows.Forms.RadioButton
    Friend WithEvents rbUSB As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblTotalSavingCost As System.Windows.Forms.Label
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents cmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents USBDetection As System.Windows.Forms.Timer
End Class
