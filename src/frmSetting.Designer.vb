<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCOMn = New System.Windows.Forms.Label()
        Me.cmbCOMn = New System.Windows.Forms.ComboBox()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.cmbBaud = New System.Windows.Forms.ComboBox()
        Me.lblParity = New System.Windows.Forms.Label()
        Me.cmbParity = New System.Windows.Forms.ComboBox()
        Me.lblDataBits = New System.Windows.Forms.Label()
        Me.cmbDataBits = New System.Windows.Forms.ComboBox()
        Me.lblStopBits = New System.Windows.Forms.Label()
        Me.cmbStopBits = New System.Windows.Forms.ComboBox()
        Me.lblHandShaking = New System.Windows.Forms.Label()
        Me.cmbHandShaking = New System.Windows.Forms.ComboBox()
        Me.txtDefineSelf = New System.Windows.Forms.TextBox()
        Me.chkAutoLoad = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCOMn
        '
        Me.lblCOMn.Location = New System.Drawing.Point(12, 18)
        Me.lblCOMn.Name = "lblCOMn"
        Me.lblCOMn.Size = New System.Drawing.Size(90, 17)
        Me.lblCOMn.Text = "COM Port"
        '
        'cmbCOMn
        '
        Me.cmbCOMn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCOMn.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8", "COM9", "COM10", "COM11", "COM12", "COM13", "COM14", "COM15", "COM16"})
        Me.cmbCOMn.Location = New System.Drawing.Point(108, 15)
        Me.cmbCOMn.Name = "cmbCOMn"
        Me.cmbCOMn.Size = New System.Drawing.Size(150, 21)
        Me.cmbCOMn.TabIndex = 0
        '
        'lblBaud
        '
        Me.lblBaud.Location = New System.Drawing.Point(12, 48)
        Me.lblBaud.Name = "lblBaud"
        Me.lblBaud.Size = New System.Drawing.Size(90, 17)
        Me.lblBaud.Text = "Baud Rate"
        '
        'cmbBaud
        '
        Me.cmbBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaud.Items.AddRange(New Object() {"9600", "7200", "4800", "3600", "2400", "2000", "1800", "1200", "19200", "38400", "56000", "115200", "128000", "50", "75", "110", "134", "150", "300", "600", "User Define"})
        Me.cmbBaud.Location = New System.Drawing.Point(108, 45)
        Me.cmbBaud.Name = "cmbBaud"
        Me.cmbBaud.Size = New System.Drawing.Size(150, 21)
        Me.cmbBaud.TabIndex = 1
        '
        'lblParity
        '
        Me.lblParity.Location = New System.Drawing.Point(12, 78)
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Size = New System.Drawing.Size(90, 17)
        Me.lblParity.Text = "Parity"
        '
        'cmbParity
        '
        Me.cmbParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParity.Items.AddRange(New Object() {"None", "Even", "Odd", "Mark", "Space"})
        Me.cmbParity.Location = New System.Drawing.Point(108, 75)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(150, 21)
        Me.cmbParity.TabIndex = 2
        '
        'lblDataBits
        '
        Me.lblDataBits.Location = New System.Drawing.Point(12, 108)
        Me.lblDataBits.Name = "lblDataBits"
        Me.lblDataBits.Size = New System.Drawing.Size(90, 17)
        Me.lblDataBits.Text = "Data Bits"
        '
        'cmbDataBits
        '
        Me.cmbDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataBits.Items.AddRange(New Object() {"8", "7", "6", "5"})
        Me.cmbDataBits.Location = New System.Drawing.Point(108, 105)
        Me.cmbDataBits.Name = "cmbDataBits"
        Me.cmbDataBits.Size = New System.Drawing.Size(150, 21)
        Me.cmbDataBits.TabIndex = 3
        '
        'lblStopBits
        '
        Me.lblStopBits.Location = New System.Drawing.Point(12, 138)
        Me.lblStopBits.Name = "lblStopBits"
        Me.lblStopBits.Size = New System.Drawing.Size(90, 17)
        Me.lblStopBits.Text = "Stop Bits"
        '
        'cmbStopBits
        '
        Me.cmbStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStopBits.Items.AddRange(New Object() {"1", "1.5", "2", "None"})
        Me.cmbStopBits.Location = New System.Drawing.Point(108, 135)
        Me.cmbStopBits.Name = "cmbStopBits"
        Me.cmbStopBits.Size = New System.Drawing.Size(150, 21)
        Me.cmbStopBits.TabIndex = 4
        '
        'lblHandShaking
        '
        Me.lblHandShaking.Location = New System.Drawing.Point(12, 168)
        Me.lblHandShaking.Name = "lblHandShaking"
        Me.lblHandShaking.Size = New System.Drawing.Size(90, 17)
        Me.lblHandShaking.Text = "Handshaking"
        '
        'cmbHandShaking
        '
        Me.cmbHandShaking.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHandShaking.Items.AddRange(New Object() {"None", "RTS/CTS", "XOn/XOff", "RTS/CTS + XOn/XOff"})
        Me.cmbHandShaking.Location = New System.Drawing.Point(108, 165)
        Me.cmbHandShaking.Name = "cmbHandShaking"
        Me.cmbHandShaking.Size = New System.Drawing.Size(150, 21)
        Me.cmbHandShaking.TabIndex = 5
        '
        'txtDefineSelf
        '
        Me.txtDefineSelf.Location = New System.Drawing.Point(264, 45)
        Me.txtDefineSelf.Name = "txtDefineSelf"
        Me.txtDefineSelf.Size = New System.Drawing.Size(70, 20)
        Me.txtDefineSelf.TabIndex = 6
        '
        'chkAutoLoad
        '
        Me.chkAutoLoad.Location = New System.Drawing.Point(12, 195)
        Me.chkAutoLoad.Name = "chkAutoLoad"
        Me.chkAutoLoad.Size = New System.Drawing.Size(246, 20)
        Me.chkAutoLoad.TabIndex = 7
        Me.chkAutoLoad.Text = "Auto Load these settings next time."
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(178, 225)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(259, 225)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        '
        'frmSetting
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(346, 262)
        Me.Controls.Add(Me.lblCOMn)
        Me.Controls.Add(Me.cmbCOMn)
        Me.Controls.Add(Me.lblBaud)
        Me.Controls.Add(Me.cmbBaud)
        Me.Controls.Add(Me.lblParity)
        Me.Controls.Add(Me.cmbParity)
        Me.Controls.Add(Me.lblDataBits)
        Me.Controls.Add(Me.cmbDataBits)
        Me.Controls.Add(Me.lblStopBits)
        Me.Controls.Add(Me.cmbStopBits)
        Me.Controls.Add(Me.lblHandShaking)
        Me.Controls.Add(Me.cmbHandShaking)
        Me.Controls.Add(Me.txtDefineSelf)
        Me.Controls.Add(Me.chkAutoLoad)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RS-232 Setting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCOMn As System.Windows.Forms.Label
    Friend WithEvents cmbCOMn As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents cmbBaud As System.Windows.Forms.ComboBox
    Friend WithEvents lblParity As System.Windows.Forms.Label
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents lblDataBits As System.Windows.Forms.Label
    Friend WithEvents cmbDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents lblStopBits As System.Windows.Forms.Label
    Friend WithEvents cmbStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents lblHandShaking As System.Windows.Forms.Label
    Friend WithEvents cmbHandShaking As System.Windows.Forms.ComboBox
    Friend WithEvents txtDefineSelf As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoLoad As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
