Partial Class frmMultiSection
    Inherits System.Windows.Forms.Form

    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnContextMode As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Sec9End As System.Windows.Forms.TextBox
    Friend WithEvents Sec9Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec9Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec8End As System.Windows.Forms.TextBox
    Friend WithEvents Sec8Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec8Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec7End As System.Windows.Forms.TextBox
    Friend WithEvents Sec7Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec7Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec6End As System.Windows.Forms.TextBox
    Friend WithEvents Sec6Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec6Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec5End As System.Windows.Forms.TextBox
    Friend WithEvents Sec5Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec5Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec4End As System.Windows.Forms.TextBox
    Friend WithEvents Sec4Context As System.Windows.Forms.TextBox
End Class
