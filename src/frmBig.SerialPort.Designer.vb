Partial Class frmBig
    Inherits System.Windows.Forms.Form

    Private WithEvents SerialPort1 As System.IO.Ports.SerialPort
End Class
