Partial Class frmMultiSection
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnContextMode = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSecChkSum = New System.Windows.Forms.Button()
        Me.txtChkSum23 = New System.Windows.Forms.TextBox()
        Me.txtChkSum22 = New System.Windows.Forms.TextBox()
        Me.txtChkSum21 = New System.Windows.Forms.TextBox()
        Me.txtChkSum20 = New System.Windows.Forms.TextBox()
        Me.txtChkSum19 = New System.Windows.Forms.TextBox()
        Me.txtChkSum18 = New System.Windows.Forms.TextBox()
        Me.txtChkSum17 = New System.Windows.Forms.TextBox()
        Me.txtChkSum16 = New System.Windows.Forms.TextBox()
        Me.txtChkSum15 = New System.Windows.Forms.TextBox()
        Me.txtChkSum14 = New System.Windows.Forms.TextBox()
        Me.txtChkSum13 = New System.Windows.Forms.TextBox()
        Me.txtChkSum12 = New System.Windows.Forms.TextBox()
        Me.txtChkSum11 = New System.Windows.Forms.TextBox()
        Me.txtChkSum10 = New System.Windows.Forms.TextBox()
        Me.txtChkSum9 = New System.Windows.Forms.TextBox()
        Me.txtChkSum8 = New System.Windows.Forms.TextBox()
        Me.txtChkSum7 = New System.Windows.Forms.TextBox()
        Me.txtChkSum6 = New System.Windows.Forms.TextBox()
        Me.txtChkSum5 = New System.Windows.Forms.TextBox()
        Me.txtChkSum4 = New System.Windows.Forms.TextBox()
        Me.txtChkSum3 = New System.Windows.Forms.TextBox()
        Me.txtChkSum2 = New System.Windows.Forms.TextBox()
        Me.txtChkSum1 = New System.Windows.Forms.TextBox()
        Me.Sec1Head = New System.Windows.Forms.TextBox()
        Me.Sec1Context = New System.Windows.Forms.TextBox()
        Me.Sec1End = New System.Windows.Forms.TextBox()
        Me.Sec2Head = New System.Windows.Forms.TextBox()
        Me.Sec2Context = New System.Windows.Forms.TextBox()
        Me.Sec2End = New System.Windows.Forms.TextBox()
        Me.Sec3Head = New System.Windows.Forms.TextBox()
        Me.Sec3Context = New System.Windows.Forms.TextBox()
        Me.Sec3End = New System.Windows.Forms.TextBox()
        Me.Sec4Head = New System.Windows.Forms.TextBox()
        Me.Sec4Context = New System.Windows.Forms.TextBox()
        Me.Sec4End = New System.Windows.Forms.TextBox()
        Me.Sec5Head = New System.Windows.Forms.TextBox()
        Me.Sec5Context = New System.Windows.Forms.TextBox()
        Me.Sec5End = New System.Windows.Forms.TextBox()
        Me.Sec6Head = New System.Windows.Forms.TextBox()
        Me.Sec6Context = New System.Windows.Forms.TextBox()
        Me.Sec6End = New System.Windows.Forms.TextBox()
        Me.Sec7Head = New System.Windows.Forms.TextBox()
        Me.Sec7Context = New System.Windows.Forms.TextBox()
        Me.Sec7End = New System.Windows.Forms.TextBox()
        Me.Sec8Head = New System.Windows.Forms.TextBox()
        Me.Sec8Context = New System.Windows.Forms.TextBox()
        Me.Sec8End = New System.Windows.Forms.TextBox()
        Me.Sec9Head = New System.Windows.Forms.TextBox()
        Me.Sec9Context = New System.Windows.Forms.TextBox()
        Me.Sec9End = New System.Windows.Forms.TextBox()
        Me.Sec10Head = New System.Windows.Forms.TextBox()
        Me.Sec10Context = New System.Windows.Forms.TextBox()
        Me.Sec10End = New System.Windows.Forms.TextBox()
        Me.Sec11Head = New System.Windows.Forms.TextBox()
        Me.Sec11Context = New System.Windows.Forms.TextBox()
        Me.Sec11End = New System.Windows.Forms.TextBox()
        Me.Sec12Head = New System.Windows.Forms.TextBox()
        Me.Sec12Context = New System.Windows.Forms.TextBox()
        Me.Sec12End = New System.Windows.Forms.TextBox()
        Me.Sec13Head = New System.Windows.Forms.TextBox()
        Me.Sec13Context = New System.Windows.Forms.TextBox()
        Me.Sec13End = New System.Windows.Forms.TextBox()
        Me.Sec14Head = New System.Windows.Forms.TextBox()
        Me.Sec14Context = New System.Windows.Forms.TextBox()
        Me.Sec14End = New System.Windows.Forms.TextBox()
        Me.Sec15Head = New System.Windows.Forms.TextBox()
        Me.Sec15Context = New System.Windows.Forms.TextBox()
        Me.Sec15End = New System.Windows.Forms.TextBox()
        Me.Sec16Head = New System.Windows.Forms.TextBox()
        Me.Sec16Context = New System.Windows.Forms.TextBox()
        Me.Sec16End = New System.Windows.Forms.TextBox()
        Me.Sec17Head = New System.Windows.Forms.TextBox()
        Me.Sec17Context = New System.Windows.Forms.TextBox()
        Me.Sec17End = New System.Windows.Forms.TextBox()
        Me.Sec18Head = New System.Windows.Forms.TextBox()
        Me.Sec18Context = New System.Windows.Forms.TextBox()
        Me.Sec18End = New System.Windows.Forms.TextBox()
        Me.Sec19Head = New System.Windows.Forms.TextBox()
        Me.Sec19Context = New System.Windows.Forms.TextBox()
        Me.Sec19End = New System.Windows.Forms.TextBox()
        Me.Sec20Head = New System.Windows.Forms.TextBox()
        Me.Sec20Context = New System.Windows.Forms.TextBox()
        Me.Sec20End = New System.Windows.Forms.TextBox()
        Me.Sec21Head = New System.Windows.Forms.TextBox()
        Me.Sec21Context = New System.Windows.Forms.TextBox()
        Me.Sec21End = New System.Windows.Forms.TextBox()
        Me.Sec22Head = New System.Windows.Forms.TextBox()
        Me.Sec22Context = New System.Windows.Forms.TextBox()
        Me.Sec22End = New System.Windows.Forms.TextBox()
        Me.Sec23Head = New System.Windows.Forms.TextBox()
        Me.Sec23Context = New System.Windows.Forms.TextBox()
        Me.Sec23End = New System.Windows.Forms.TextBox()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.lblContext = New System.Windows.Forms.Label()
        Me.lblHead = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbSend_S = New System.Windows.Forms.RadioButton()
        Me.rbSend_T = New System.Windows.Forms.RadioButton()
        Me.rbSend_A = New System.Windows.Forms.RadioButton()
        Me.rbSend_U = New System.Windows.Forms.RadioButton()
        Me.rbSend_V = New System.Windows.Forms.RadioButton()
        Me.cmbUniversalM = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbSec1 = New System.Windows.Forms.RadioButton()
        Me.rbSec2 = New System.Windows.Forms.RadioButton()
        Me.rbSec3 = New System.Windows.Forms.RadioButton()
        Me.rbSec4 = New System.Windows.Forms.RadioButton()
        Me.rbSec5 = New System.Windows.Forms.RadioButton()
        Me.rbSec6 = New System.Windows.Forms.RadioButton()
        Me.rbSec7 = New System.Windows.Forms.RadioButton()
        Me.rbSec8 = New System.Windows.Forms.RadioButton()
        Me.rbSec9 = New System.Windows.Forms.RadioButton()
        Me.rbSec10 = New System.Windows.Forms.RadioButton()
        Me.rbSec11 = New System.Windows.Forms.RadioButton()
        Me.rbSec12 = New System.Windows.Forms.RadioButton()
        Me.rbSec13 = New System.Windows.Forms.RadioButton()
        Me.rbSec14 = New System.Windows.Forms.RadioButton()
        Me.rbSec15 = New System.Windows.Forms.RadioButton()
        Me.rbSec16 = New System.Windows.Forms.RadioButton()
        Me.rbSec17 = New System.Windows.Forms.RadioButton()
        Me.rbSec18 = New System.Windows.Forms.RadioButton()
        Me.rbSec19 = New System.Windows.Forms.RadioButton()
        Me.rbSec20 = New System.Windows.Forms.RadioButton()
        Me.rbSec21 = New System.Windows.Forms.RadioButton()
        Me.rbSec22 = New System.Windows.Forms.RadioButton()
        Me.rbSec23 = New System.Windows.Forms.RadioButton()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.chkMultiSecAutoLoad = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtMicroSec = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnFmBig = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.參數設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AAboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFormat = New System.Windows.Forms.Button()
        Me.btnCycle = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.txtTotalCS = New System.Windows.Forms.TextBox()
        Me.btnTotalCS = New System.Windows.Forms.Button()
        Me.chkPreTransM = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnClose.Font = New System.Drawing.Font("MS PGothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.InfoText
        Me.btnClose.Location = New System.Drawing.Point(381, 867)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(104, 30)
        Me.btnClose.TabIndex = 76
        Me.btnClose.Text = "Comm Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOpen
        '
        Me.btnOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpen.Font = New System.Drawing.Font("MS PGothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.ForeColor = System.Drawing.SystemColors.InfoText
        Me.btnOpen.Location = New System.Drawing.Point(273, 867)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(101, 30)
        Me.btnOpen.TabIndex = 75
        Me.btnOpen.Text = "Comm Open"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'btnContextMode
        '
        Me.btnContextMode.BackColor = System.Drawing.Color.Red
        Me.btnContextMode.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContextMode.ForeColor = System.Drawing.SystemColors.Info
        Me.btnContextMode.Location = New System.Drawing.Point(859, 867)
        Me.btnContextMode.Name = "btnContextMode"
        Me.btnContextMode.Size = New System.Drawing.Size(185, 30)
        Me.btnContextMode.TabIndex = 74
        Me.btnContextMode.Text = "Now is Binary Context"
        Me.btnContextMode.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Teal
        Me.btnClear.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.SystemColors.Info
        Me.btnClear.Location = New System.Drawing.Point(1197, 867)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(66, 30)
        Me.btnClear.TabIndex = 73
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.Color.Teal
        Me.btnLoad.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoad.ForeColor = System.Drawing.SystemColors.Info
        Me.btnLoad.Location = New System.Drawing.Point(1051, 867)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(66, 30)
        Me.btnLoad.TabIndex = 72
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Teal
        Me.btnSave.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.SystemColors.Info
        Me.btnSave.Location = New System.Drawing.Point(1124, 867)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(66, 30)
        Me.btnSave.TabIndex = 71
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.LightYellow
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label5.Location = New System.Drawing.Point(227, 982)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(722, 15)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Note : One Line One Section. Just input from beging, then send it direct. But mus" & _
    "t have the Context section. The none Character context isn't switch."
        '
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.Color.Teal
        Me.btnSend.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSend.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnSend.Location = New System.Drawing.Point(1269, 867)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(66, 30)
        Me.btnSend.TabIndex = 69
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightYellow
        Me.GroupBox2.Controls.Add(Me.btnSecChkSum)
        Me.GroupBox2.Controls.Add(Me.txtChkSum23)
        Me.GroupBox2.Controls.Add(Me.txtChkSum22)
        Me.GroupBox2.Controls.Add(Me.txtChkSum21)
        Me.GroupBox2.Controls.Add(Me.txtChkSum20)
        Me.GroupBox2.Controls.Add(Me.txtChkSum19)
        Me.GroupBox2.Controls.Add(Me.txtChkSum18)
        Me.GroupBox2.Controls.Add(Me.txtChkSum17)
        Me.GroupBox2.Controls.Add(Me.txtChkSum16)
        Me.GroupBox2.Controls.Add(Me.txtChkSum15)
        Me.GroupBox2.Controls.Add(Me.txtChkSum14)
        Me.GroupBox2.Controls.Add(Me.txtChkSum13)
        Me.GroupBox2.Controls.Add(Me.txtChkSum12)
        Me.GroupBox2.Controls.Add(Me.txtChkSum11)
        Me.GroupBox2.Controls.Add(Me.txtChkSum10)
        Me.GroupBox2.Controls.Add(Me.txtChkSum9)
        Me.GroupBox2.Controls.Add(Me.txtChkSum8)
        Me.GroupBox2.Controls.Add(Me.txtChkSum7)
        Me.GroupBox2.Controls.Add(Me.txtChkSum6)
        Me.GroupBox2.Controls.Add(Me.txtChkSum5)
        Me.GroupBox2.Controls.Add(Me.txtChkSum4)
        Me.GroupBox2.Controls.Add(Me.txtChkSum3)
        Me.GroupBox2.Controls.Add(Me.txtChkSum2)
        Me.GroupBox2.Controls.Add(Me.txtChkSum1)
        Me.GroupBox2.Controls.Add(Me.Sec1Head)
        Me.GroupBox2.Controls.Add(Me.Sec1Context)
        Me.GroupBox2.Controls.Add(Me.Sec1End)
        Me.GroupBox2.Controls.Add(Me.Sec2Head)
        Me.GroupBox2.Controls.Add(Me.Sec2Context)
        Me.GroupBox2.Controls.Add(Me.Sec2End)
        Me.GroupBox2.Controls.Add(Me.Sec3Head)
        Me.GroupBox2.Controls.Add(Me.Sec3Context)
        Me.GroupBox2.Controls.Add(Me.Sec3End)
        Me.GroupBox2.Controls.Add(Me.Sec4Head)
        Me.GroupBox2.Controls.Add(Me.Sec4Context)
        Me.GroupBox2.Controls.Add(Me.Sec4End)
        Me.GroupBox2.Controls.Add(Me.Sec5Head)
        Me.GroupBox2.Controls.Add(Me.Sec5Context)
        Me.GroupBox2.Controls.Add(Me.Sec5End)
        Me.GroupBox2.Controls.Add(Me.Sec6Head)
        Me.GroupBox2.Controls.Add(Me.Sec6Context)
        Me.GroupBox2.Controls.Add(Me.Sec6End)
        Me.GroupBox2.Controls.Add(Me.Sec7Head)
        Me.GroupBox2.Controls.Add(Me.Sec7Context)
        Me.GroupBox2.Controls.Add(Me.Sec7End)
        Me.GroupBox2.Controls.Add(Me.Sec8Head)
        Me.GroupBox2.Controls.Add(Me.Sec8Context)
        Me.GroupBox2.Controls.Add(Me.Sec8End)
        Me.GroupBox2.Controls.Add(Me.Sec9Head)
        Me.GroupBox2.Controls.Add(Me.Sec9Context)
        Me.GroupBox2.Controls.Add(Me.Sec9End)
        Me.GroupBox2.Controls.Add(Me.Sec10Head)
        Me.GroupBox2.Controls.Add(Me.Sec10Context)
        Me.GroupBox2.Controls.Add(Me.Sec10End)
        Me.GroupBox2.Controls.Add(Me.Sec11Head)
        Me.GroupBox2.Controls.Add(Me.Sec11Context)
        Me.GroupBox2.Controls.Add(Me.Sec11End)
        Me.GroupBox2.Controls.Add(Me.Sec12Head)
        Me.GroupBox2.Controls.Add(Me.Sec12Context)
        Me.GroupBox2.Controls.Add(Me.Sec12End)
        Me.GroupBox2.Controls.Add(Me.Sec13Head)
        Me.GroupBox2.Controls.Add(Me.Sec13Context)
        Me.GroupBox2.Controls.Add(Me.Sec13End)
        Me.GroupBox2.Controls.Add(Me.Sec14Head)
        Me.GroupBox2.Controls.Add(Me.Sec14Context)
        Me.GroupBox2.Controls.Add(Me.Sec14End)
        Me.GroupBox2.Controls.Add(Me.Sec15Head)
        Me.GroupBox2.Controls.Add(Me.Sec15Context)
        Me.GroupBox2.Controls.Add(Me.Sec15End)
        Me.GroupBox2.Controls.Add(Me.Sec16Head)
        Me.GroupBox2.Controls.Add(Me.Sec16Context)
        Me.GroupBox2.Controls.Add(Me.Sec16End)
        Me.GroupBox2.Controls.Add(Me.Sec17Head)
        Me.GroupBox2.Controls.Add(Me.Sec17Context)
        Me.GroupBox2.Controls.Add(Me.Sec17End)
        Me.GroupBox2.Controls.Add(Me.Sec18Head)
        Me.GroupBox2.Controls.Add(Me.Sec18Context)
        Me.GroupBox2.Controls.Add(Me.Sec18End)
        Me.GroupBox2.Controls.Add(Me.Sec19Head)
        Me.GroupBox2.Controls.Add(Me.Sec19Context)
        Me.GroupBox2.Controls.Add(Me.Sec19End)
        Me.GroupBox2.Controls.Add(Me.Sec20Head)
        Me.GroupBox2.Controls.Add(Me.Sec20Context)
        Me.GroupBox2.Controls.Add(Me.Sec20End)
        Me.GroupBox2.Controls.Add(Me.Sec21Head)
        Me.GroupBox2.Controls.Add(Me.Sec21Context)
        Me.GroupBox2.Controls.Add(Me.Sec21End)
        Me.GroupBox2.Controls.Add(Me.Sec22Head)
        Me.GroupBox2.Controls.Add(Me.Sec22Context)
        Me.GroupBox2.Controls.Add(Me.Sec22End)
        Me.GroupBox2.Controls.Add(Me.Sec23Head)
        Me.GroupBox2.Controls.Add(Me.Sec23Context)
        Me.GroupBox2.Controls.Add(Me.Sec23End)
        Me.GroupBox2.Controls.Add(Me.lblEnd)
        Me.GroupBox2.Controls.Add(Me.lblContext)
        Me.GroupBox2.Controls.Add(Me.lblHead)
        Me.GroupBox2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox2.Location = New System.Drawing.Point(12, 33)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1335, 802)
        Me.GroupBox2.TabIndex = 95
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Multi Section"
        '
        'btnSecChkSum
        '
        Me.btnSecChkSum.BackColor = System.Drawing.Color.Maroon
        Me.btnSecChkSum.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSecChkSum.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSecChkSum.Location = New System.Drawing.Point(1240, 9)
        Me.btnSecChkSum.Name = "btnSecChkSum"
        Me.btnSecChkSum.Size = New System.Drawing.Size(90, 30)
        Me.btnSecChkSum.TabIndex = 106
        Me.btnSecChkSum.Text = "ChkSUM"
        Me.btnSecChkSum.UseVisualStyleBackColor = False
        '
        'txtChkSum23
        '
        Me.txtChkSum23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum23.Location = New System.Drawing.Point(1243, 769)
        Me.txtChkSum23.Name = "txtChkSum23"
        Me.txtChkSum23.ReadOnly = True
        Me.txtChkSum23.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum23.TabIndex = 70
        Me.txtChkSum23.TabStop = False
        '
        'txtChkSum22
        '
        Me.txtChkSum22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum22.Location = New System.Drawing.Point(1244, 736)
        Me.txtChkSum22.Name = "txtChkSum22"
        Me.txtChkSum22.ReadOnly = True
        Me.txtChkSum22.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum22.TabIndex = 71
        Me.txtChkSum22.TabStop = False
        '
        'txtChkSum21
        '
        Me.txtChkSum21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum21.Location = New System.Drawing.Point(1243, 702)
        Me.txtChkSum21.Name = "txtChkSum21"
        Me.txtChkSum21.ReadOnly = True
        Me.txtChkSum21.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum21.TabIndex = 72
        Me.txtChkSum21.TabStop = False
        '
        'txtChkSum20
        '
        Me.txtChkSum20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum20.Location = New System.Drawing.Point(1244, 668)
        Me.txtChkSum20.Name = "txtChkSum20"
        Me.txtChkSum20.ReadOnly = True
        Me.txtChkSum20.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum20.TabIndex = 73
        Me.txtChkSum20.TabStop = False
        '
        'txtChkSum19
        '
        Me.txtChkSum19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum19.Location = New System.Drawing.Point(1244, 635)
        Me.txtChkSum19.Name = "txtChkSum19"
        Me.txtChkSum19.ReadOnly = True
        Me.txtChkSum19.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum19.TabIndex = 74
        Me.txtChkSum19.TabStop = False
        '
        'txtChkSum18
        '
        Me.txtChkSum18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum18.Location = New System.Drawing.Point(1244, 601)
        Me.txtChkSum18.Name = "txtChkSum18"
        Me.txtChkSum18.ReadOnly = True
        Me.txtChkSum18.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum18.TabIndex = 75
        Me.txtChkSum18.TabStop = False
        '
        'txtChkSum17
        '
        Me.txtChkSum17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum17.Location = New System.Drawing.Point(1243, 568)
        Me.txtChkSum17.Name = "txtChkSum17"
        Me.txtChkSum17.ReadOnly = True
        Me.txtChkSum17.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum17.TabIndex = 76
        Me.txtChkSum17.TabStop = False
        '
        'txtChkSum16
        '
        Me.txtChkSum16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum16.Location = New System.Drawing.Point(1243, 535)
        Me.txtChkSum16.Name = "txtChkSum16"
        Me.txtChkSum16.ReadOnly = True
        Me.txtChkSum16.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum16.TabIndex = 77
        Me.txtChkSum16.TabStop = False
        '
        'txtChkSum15
        '
        Me.txtChkSum15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum15.Location = New System.Drawing.Point(1243, 502)
        Me.txtChkSum15.Name = "txtChkSum15"
        Me.txtChkSum15.ReadOnly = True
        Me.txtChkSum15.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum15.TabIndex = 78
        Me.txtChkSum15.TabStop = False
        '
        'txtChkSum14
        '
        Me.txtChkSum14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum14.Location = New System.Drawing.Point(1243, 468)
        Me.txtChkSum14.Name = "txtChkSum14"
        Me.txtChkSum14.ReadOnly = True
        Me.txtChkSum14.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum14.TabIndex = 79
        Me.txtChkSum14.TabStop = False
        '
        'txtChkSum13
        '
        Me.txtChkSum13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum13.Location = New System.Drawing.Point(1244, 434)
        Me.txtChkSum13.Name = "txtChkSum13"
        Me.txtChkSum13.ReadOnly = True
        Me.txtChkSum13.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum13.TabIndex = 80
        Me.txtChkSum13.TabStop = False
        '
        'txtChkSum12
        '
        Me.txtChkSum12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum12.Location = New System.Drawing.Point(1243, 401)
        Me.txtChkSum12.Name = "txtChkSum12"
        Me.txtChkSum12.ReadOnly = True
        Me.txtChkSum12.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum12.TabIndex = 81
        Me.txtChkSum12.TabStop = False
        '
        'txtChkSum11
        '
        Me.txtChkSum11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum11.Location = New System.Drawing.Point(1243, 367)
        Me.txtChkSum11.Name = "txtChkSum11"
        Me.txtChkSum11.ReadOnly = True
        Me.txtChkSum11.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum11.TabIndex = 82
        Me.txtChkSum11.TabStop = False
        '
        'txtChkSum10
        '
        Me.txtChkSum10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum10.Location = New System.Drawing.Point(1244, 333)
        Me.txtChkSum10.Name = "txtChkSum10"
        Me.txtChkSum10.ReadOnly = True
        Me.txtChkSum10.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum10.TabIndex = 83
        Me.txtChkSum10.TabStop = False
        '
        'txtChkSum9
        '
        Me.txtChkSum9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum9.Location = New System.Drawing.Point(1244, 301)
        Me.txtChkSum9.Name = "txtChkSum9"
        Me.txtChkSum9.ReadOnly = True
        Me.txtChkSum9.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum9.TabIndex = 84
        Me.txtChkSum9.TabStop = False
        '
        'txtChkSum8
        '
        Me.txtChkSum8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum8.Location = New System.Drawing.Point(1243, 269)
        Me.txtChkSum8.Name = "txtChkSum8"
        Me.txtChkSum8.ReadOnly = True
        Me.txtChkSum8.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum8.TabIndex = 85
        Me.txtChkSum8.TabStop = False
        '
        'txtChkSum7
        '
        Me.txtChkSum7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum7.Location = New System.Drawing.Point(1243, 236)
        Me.txtChkSum7.Name = "txtChkSum7"
        Me.txtChkSum7.ReadOnly = True
        Me.txtChkSum7.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum7.TabIndex = 86
        Me.txtChkSum7.TabStop = False
        '
        'txtChkSum6
        '
        Me.txtChkSum6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum6.Location = New System.Drawing.Point(1243, 204)
        Me.txtChkSum6.Name = "txtChkSum6"
        Me.txtChkSum6.ReadOnly = True
        Me.txtChkSum6.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum6.TabIndex = 87
        Me.txtChkSum6.TabStop = False
        '
        'txtChkSum5
        '
        Me.txtChkSum5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum5.Location = New System.Drawing.Point(1244, 170)
        Me.txtChkSum5.Name = "txtChkSum5"
        Me.txtChkSum5.ReadOnly = True
        Me.txtChkSum5.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum5.TabIndex = 88
        Me.txtChkSum5.TabStop = False
        '
        'txtChkSum4
        '
        Me.txtChkSum4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum4.Location = New System.Drawing.Point(1244, 137)
        Me.txtChkSum4.Name = "txtChkSum4"
        Me.txtChkSum4.ReadOnly = True
        Me.txtChkSum4.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum4.TabIndex = 89
        Me.txtChkSum4.TabStop = False
        '
        'txtChkSum3
        '
        Me.txtChkSum3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum3.Location = New System.Drawing.Point(1243, 105)
        Me.txtChkSum3.Name = "txtChkSum3"
        Me.txtChkSum3.ReadOnly = True
        Me.txtChkSum3.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum3.TabIndex = 90
        Me.txtChkSum3.TabStop = False
        '
        'txtChkSum2
        '
        Me.txtChkSum2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum2.Location = New System.Drawing.Point(1243, 73)
        Me.txtChkSum2.Name = "txtChkSum2"
        Me.txtChkSum2.ReadOnly = True
        Me.txtChkSum2.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum2.TabIndex = 91
        Me.txtChkSum2.TabStop = False
        '
        'txtChkSum1
        '
        Me.txtChkSum1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum1.Location = New System.Drawing.Point(1243, 41)
        Me.txtChkSum1.Name = "txtChkSum1"
        Me.txtChkSum1.ReadOnly = True
        Me.txtChkSum1.Size = New System.Drawing.Size(86, 21)
        Me.txtChkSum1.TabIndex = 92
        Me.txtChkSum1.TabStop = False
        '
        'Sec1Head
        '
        Me.Sec1Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec1Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec1Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec1Head.Location = New System.Drawing.Point(15, 41)
        Me.Sec1Head.MaxLength = 600
        Me.Sec1Head.Name = "Sec1Head"
        Me.Sec1Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec1Head.TabIndex = 0
        '
        'Sec1Context
        '
        Me.Sec1Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec1Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec1Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec1Context.Location = New System.Drawing.Point(220, 41)
        Me.Sec1Context.Name = "Sec1Context"
        Me.Sec1Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec1Context.TabIndex = 1
        '
        'Sec1End
        '
        Me.Sec1End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec1End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec1End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec1End.Location = New System.Drawing.Point(1037, 41)
        Me.Sec1End.MaxLength = 600
        Me.Sec1End.Name = "Sec1End"
        Me.Sec1End.Size = New System.Drawing.Size(200, 21)
        Me.Sec1End.TabIndex = 2
        '
        'Sec2Head
        '
        Me.Sec2Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec2Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec2Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec2Head.Location = New System.Drawing.Point(15, 73)
        Me.Sec2Head.MaxLength = 600
        Me.Sec2Head.Name = "Sec2Head"
        Me.Sec2Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec2Head.TabIndex = 3
        '
        'Sec2Context
        '
        Me.Sec2Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec2Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec2Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec2Context.Location = New System.Drawing.Point(221, 73)
        Me.Sec2Context.Name = "Sec2Context"
        Me.Sec2Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec2Context.TabIndex = 4
        '
        'Sec2End
        '
        Me.Sec2End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec2End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec2End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec2End.Location = New System.Drawing.Point(1038, 73)
        Me.Sec2End.MaxLength = 600
        Me.Sec2End.Name = "Sec2End"
        Me.Sec2End.Size = New System.Drawing.Size(200, 21)
        Me.Sec2End.TabIndex = 5
        '
        'Sec3Head
        '
        Me.Sec3Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec3Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec3Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec3Head.Location = New System.Drawing.Point(16, 105)
        Me.Sec3Head.MaxLength = 600
        Me.Sec3Head.Name = "Sec3Head"
        Me.Sec3Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec3Head.TabIndex = 6
        '
        'Sec3Context
        '
        Me.Sec3Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec3Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec3Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec3Context.Location = New System.Drawing.Point(222, 105)
        Me.Sec3Context.Name = "Sec3Context"
        Me.Sec3Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec3Context.TabIndex = 7
        '
        'Sec3End
        '
        Me.Sec3End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec3End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec3End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec3End.Location = New System.Drawing.Point(1038, 105)
        Me.Sec3End.MaxLength = 600
        Me.Sec3End.Name = "Sec3End"
        Me.Sec3End.Size = New System.Drawing.Size(200, 21)
        Me.Sec3End.TabIndex = 8
        '
        'Sec4Head
        '
        Me.Sec4Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec4Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec4Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec4Head.Location = New System.Drawing.Point(16, 137)
        Me.Sec4Head.MaxLength = 600
        Me.Sec4Head.Name = "Sec4Head"
        Me.Sec4Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec4Head.TabIndex = 9
        '
        'Sec4Context
        '
        Me.Sec4Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec4Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec4Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec4Context.Location = New System.Drawing.Point(222, 137)
        Me.Sec4Context.Name = "Sec4Context"
        Me.Sec4Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec4Context.TabIndex = 10
        '
        'Sec4End
        '
        Me.Sec4End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec4End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec4End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec4End.Location = New System.Drawing.Point(1039, 137)
        Me.Sec4End.MaxLength = 600
        Me.Sec4End.Name = "Sec4End"
        Me.Sec4End.Size = New System.Drawing.Size(200, 21)
        Me.Sec4End.TabIndex = 11
        '
        'Sec5Head
        '
        Me.Sec5Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec5Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec5Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec5Head.Location = New System.Drawing.Point(16, 170)
        Me.Sec5Head.MaxLength = 600
        Me.Sec5Head.Name = "Sec5Head"
        Me.Sec5Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec5Head.TabIndex = 12
        '
        'Sec5Context
        '
        Me.Sec5Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec5Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec5Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec5Context.Location = New System.Drawing.Point(221, 170)
        Me.Sec5Context.Name = "Sec5Context"
        Me.Sec5Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec5Context.TabIndex = 13
        '
        'Sec5End
        '
        Me.Sec5End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec5End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec5End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec5End.Location = New System.Drawing.Point(1039, 170)
        Me.Sec5End.MaxLength = 600
        Me.Sec5End.Name = "Sec5End"
        Me.Sec5End.Size = New System.Drawing.Size(200, 21)
        Me.Sec5End.TabIndex = 14
        '
        'Sec6Head
        '
        Me.Sec6Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec6Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec6Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec6Head.Location = New System.Drawing.Point(16, 203)
        Me.Sec6Head.MaxLength = 600
        Me.Sec6Head.Name = "Sec6Head"
        Me.Sec6Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec6Head.TabIndex = 15
        '
        'Sec6Context
        '
        Me.Sec6Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec6Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec6Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec6Context.Location = New System.Drawing.Point(222, 203)
        Me.Sec6Context.Name = "Sec6Context"
        Me.Sec6Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec6Context.TabIndex = 16
        '
        'Sec6End
        '
        Me.Sec6End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec6End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec6End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec6End.Location = New System.Drawing.Point(1039, 203)
        Me.Sec6End.MaxLength = 600
        Me.Sec6End.Name = "Sec6End"
        Me.Sec6End.Size = New System.Drawing.Size(200, 21)
        Me.Sec6End.TabIndex = 17
        '
        'Sec7Head
        '
        Me.Sec7Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec7Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec7Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec7Head.Location = New System.Drawing.Point(16, 236)
        Me.Sec7Head.MaxLength = 600
        Me.Sec7Head.Name = "Sec7Head"
        Me.Sec7Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec7Head.TabIndex = 18
        '
        'Sec7Context
        '
        Me.Sec7Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec7Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec7Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec7Context.Location = New System.Drawing.Point(222, 236)
        Me.Sec7Context.Name = "Sec7Context"
        Me.Sec7Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec7Context.TabIndex = 19
        '
        'Sec7End
        '
        Me.Sec7End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec7End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec7End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec7End.Location = New System.Drawing.Point(1039, 236)
        Me.Sec7End.MaxLength = 600
        Me.Sec7End.Name = "Sec7End"
        Me.Sec7End.Size = New System.Drawing.Size(200, 21)
        Me.Sec7End.TabIndex = 20
        '
        'Sec8Head
        '
        Me.Sec8Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec8Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec8Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec8Head.Location = New System.Drawing.Point(16, 269)
        Me.Sec8Head.MaxLength = 600
        Me.Sec8Head.Name = "Sec8Head"
        Me.Sec8Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec8Head.TabIndex = 21
        '
        'Sec8Context
        '
        Me.Sec8Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec8Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec8Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec8Context.Location = New System.Drawing.Point(222, 269)
        Me.Sec8Context.Name = "Sec8Context"
        Me.Sec8Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec8Context.TabIndex = 22
        '
        'Sec8End
        '
        Me.Sec8End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec8End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec8End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec8End.Location = New System.Drawing.Point(1038, 269)
        Me.Sec8End.MaxLength = 600
        Me.Sec8End.Name = "Sec8End"
        Me.Sec8End.Size = New System.Drawing.Size(200, 21)
        Me.Sec8End.TabIndex = 23
        '
        'Sec9Head
        '
        Me.Sec9Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec9Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec9Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec9Head.Location = New System.Drawing.Point(16, 301)
        Me.Sec9Head.MaxLength = 600
        Me.Sec9Head.Name = "Sec9Head"
        Me.Sec9Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec9Head.TabIndex = 24
        '
        'Sec9Context
        '
        Me.Sec9Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec9Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec9Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec9Context.Location = New System.Drawing.Point(222, 301)
        Me.Sec9Context.Name = "Sec9Context"
        Me.Sec9Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec9Context.TabIndex = 25
        '
        'Sec9End
        '
        Me.Sec9End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec9End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec9End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec9End.Location = New System.Drawing.Point(1039, 301)
        Me.Sec9End.MaxLength = 600
        Me.Sec9End.Name = "Sec9End"
        Me.Sec9End.Size = New System.Drawing.Size(200, 21)
        Me.Sec9End.TabIndex = 26
        '
        'Sec10Head
        '
        Me.Sec10Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec10Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec10Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec10Head.Location = New System.Drawing.Point(16, 334)
        Me.Sec10Head.MaxLength = 600
        Me.Sec10Head.Name = "Sec10Head"
        Me.Sec10Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec10Head.TabIndex = 27
        '
        'Sec10Context
        '
        Me.Sec10Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec10Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec10Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec10Context.Location = New System.Drawing.Point(222, 334)
        Me.Sec10Context.Name = "Sec10Context"
        Me.Sec10Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec10Context.TabIndex = 28
        '
        'Sec10End
        '
        Me.Sec10End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec10End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec10End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec10End.Location = New System.Drawing.Point(1039, 334)
        Me.Sec10End.MaxLength = 600
        Me.Sec10End.Name = "Sec10End"
        Me.Sec10End.Size = New System.Drawing.Size(200, 21)
        Me.Sec10End.TabIndex = 29
        '
        'Sec11Head
        '
        Me.Sec11Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec11Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec11Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec11Head.Location = New System.Drawing.Point(16, 367)
        Me.Sec11Head.MaxLength = 600
        Me.Sec11Head.Name = "Sec11Head"
        Me.Sec11Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec11Head.TabIndex = 30
        '
        'Sec11Context
        '
        Me.Sec11Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec11Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec11Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec11Context.Location = New System.Drawing.Point(222, 367)
        Me.Sec11Context.Name = "Sec11Context"
        Me.Sec11Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec11Context.TabIndex = 31
        '
        'Sec11End
        '
        Me.Sec11End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec11End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec11End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec11End.Location = New System.Drawing.Point(1039, 367)
        Me.Sec11End.MaxLength = 600
        Me.Sec11End.Name = "Sec11End"
        Me.Sec11End.Size = New System.Drawing.Size(200, 21)
        Me.Sec11End.TabIndex = 32
        '
        'Sec12Head
        '
        Me.Sec12Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec12Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec12Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec12Head.Location = New System.Drawing.Point(16, 401)
        Me.Sec12Head.MaxLength = 600
        Me.Sec12Head.Name = "Sec12Head"
        Me.Sec12Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec12Head.TabIndex = 33
        '
        'Sec12Context
        '
        Me.Sec12Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec12Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec12Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec12Context.Location = New System.Drawing.Point(222, 401)
        Me.Sec12Context.Name = "Sec12Context"
        Me.Sec12Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec12Context.TabIndex = 34
        '
        'Sec12End
        '
        Me.Sec12End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec12End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec12End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec12End.Location = New System.Drawing.Point(1039, 401)
        Me.Sec12End.MaxLength = 600
        Me.Sec12End.Name = "Sec12End"
        Me.Sec12End.Size = New System.Drawing.Size(200, 21)
        Me.Sec12End.TabIndex = 35
        '
        'Sec13Head
        '
        Me.Sec13Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec13Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec13Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec13Head.Location = New System.Drawing.Point(16, 434)
        Me.Sec13Head.MaxLength = 600
        Me.Sec13Head.Name = "Sec13Head"
        Me.Sec13Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec13Head.TabIndex = 36
        '
        'Sec13Context
        '
        Me.Sec13Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec13Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec13Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec13Context.Location = New System.Drawing.Point(221, 434)
        Me.Sec13Context.Name = "Sec13Context"
        Me.Sec13Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec13Context.TabIndex = 37
        '
        'Sec13End
        '
        Me.Sec13End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec13End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec13End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec13End.Location = New System.Drawing.Point(1039, 434)
        Me.Sec13End.MaxLength = 600
        Me.Sec13End.Name = "Sec13End"
        Me.Sec13End.Size = New System.Drawing.Size(200, 21)
        Me.Sec13End.TabIndex = 38
        '
        'Sec14Head
        '
        Me.Sec14Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec14Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec14Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec14Head.Location = New System.Drawing.Point(16, 468)
        Me.Sec14Head.MaxLength = 600
        Me.Sec14Head.Name = "Sec14Head"
        Me.Sec14Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec14Head.TabIndex = 39
        '
        'Sec14Context
        '
        Me.Sec14Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec14Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec14Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec14Context.Location = New System.Drawing.Point(222, 468)
        Me.Sec14Context.Name = "Sec14Context"
        Me.Sec14Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec14Context.TabIndex = 40
        '
        'Sec14End
        '
        Me.Sec14End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec14End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec14End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec14End.Location = New System.Drawing.Point(1039, 468)
        Me.Sec14End.MaxLength = 600
        Me.Sec14End.Name = "Sec14End"
        Me.Sec14End.Size = New System.Drawing.Size(200, 21)
        Me.Sec14End.TabIndex = 41
        '
        'Sec15Head
        '
        Me.Sec15Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec15Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec15Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec15Head.Location = New System.Drawing.Point(16, 502)
        Me.Sec15Head.MaxLength = 600
        Me.Sec15Head.Name = "Sec15Head"
        Me.Sec15Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec15Head.TabIndex = 42
        '
        'Sec15Context
        '
        Me.Sec15Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec15Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec15Context.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Sec15Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec15Context.Location = New System.Drawing.Point(222, 502)
        Me.Sec15Context.Name = "Sec15Context"
        Me.Sec15Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec15Context.TabIndex = 43
        '
        'Sec15End
        '
        Me.Sec15End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec15End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec15End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec15End.Location = New System.Drawing.Point(1039, 502)
        Me.Sec15End.MaxLength = 600
        Me.Sec15End.Name = "Sec15End"
        Me.Sec15End.Size = New System.Drawing.Size(200, 21)
        Me.Sec15End.TabIndex = 44
        '
        'Sec16Head
        '
        Me.Sec16Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec16Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec16Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec16Head.Location = New System.Drawing.Point(16, 535)
        Me.Sec16Head.MaxLength = 600
        Me.Sec16Head.Name = "Sec16Head"
        Me.Sec16Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec16Head.TabIndex = 45
        '
        'Sec16Context
        '
        Me.Sec16Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec16Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec16Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec16Context.Location = New System.Drawing.Point(222, 535)
        Me.Sec16Context.Name = "Sec16Context"
        Me.Sec16Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec16Context.TabIndex = 46
        '
        'Sec16End
        '
        Me.Sec16End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec16End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec16End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec16End.Location = New System.Drawing.Point(1039, 535)
        Me.Sec16End.MaxLength = 600
        Me.Sec16End.Name = "Sec16End"
        Me.Sec16End.Size = New System.Drawing.Size(200, 21)
        Me.Sec16End.TabIndex = 47
        '
        'Sec17Head
        '
        Me.Sec17Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec17Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec17Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec17Head.Location = New System.Drawing.Point(16, 568)
        Me.Sec17Head.MaxLength = 600
        Me.Sec17Head.Name = "Sec17Head"
        Me.Sec17Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec17Head.TabIndex = 48
        '
        'Sec17Context
        '
        Me.Sec17Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec17Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec17Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec17Context.Location = New System.Drawing.Point(222, 568)
        Me.Sec17Context.Name = "Sec17Context"
        Me.Sec17Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec17Context.TabIndex = 49
        '
        'Sec17End
        '
        Me.Sec17End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec17End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec17End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec17End.Location = New System.Drawing.Point(1039, 568)
        Me.Sec17End.MaxLength = 600
        Me.Sec17End.Name = "Sec17End"
        Me.Sec17End.Size = New System.Drawing.Size(200, 21)
        Me.Sec17End.TabIndex = 50
        '
        'Sec18Head
        '
        Me.Sec18Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec18Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec18Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec18Head.Location = New System.Drawing.Point(16, 601)
        Me.Sec18Head.MaxLength = 600
        Me.Sec18Head.Name = "Sec18Head"
        Me.Sec18Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec18Head.TabIndex = 51
        '
        'Sec18Context
        '
        Me.Sec18Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec18Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec18Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec18Context.Location = New System.Drawing.Point(222, 601)
        Me.Sec18Context.Name = "Sec18Context"
        Me.Sec18Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec18Context.TabIndex = 52
        '
        'Sec18End
        '
        Me.Sec18End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec18End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec18End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec18End.Location = New System.Drawing.Point(1039, 601)
        Me.Sec18End.MaxLength = 600
        Me.Sec18End.Name = "Sec18End"
        Me.Sec18End.Size = New System.Drawing.Size(200, 21)
        Me.Sec18End.TabIndex = 53
        '
        'Sec19Head
        '
        Me.Sec19Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec19Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec19Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec19Head.Location = New System.Drawing.Point(16, 635)
        Me.Sec19Head.MaxLength = 600
        Me.Sec19Head.Name = "Sec19Head"
        Me.Sec19Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec19Head.TabIndex = 54
        '
        'Sec19Context
        '
        Me.Sec19Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec19Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec19Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec19Context.Location = New System.Drawing.Point(222, 635)
        Me.Sec19Context.Name = "Sec19Context"
        Me.Sec19Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec19Context.TabIndex = 55
        '
        'Sec19End
        '
        Me.Sec19End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec19End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec19End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec19End.Location = New System.Drawing.Point(1039, 635)
        Me.Sec19End.MaxLength = 600
        Me.Sec19End.Name = "Sec19End"
        Me.Sec19End.Size = New System.Drawing.Size(200, 21)
        Me.Sec19End.TabIndex = 56
        '
        'Sec20Head
        '
        Me.Sec20Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec20Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec20Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec20Head.Location = New System.Drawing.Point(16, 668)
        Me.Sec20Head.MaxLength = 600
        Me.Sec20Head.Name = "Sec20Head"
        Me.Sec20Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec20Head.TabIndex = 58
        '
        'Sec20Context
        '
        Me.Sec20Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec20Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec20Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec20Context.Location = New System.Drawing.Point(221, 668)
        Me.Sec20Context.Name = "Sec20Context"
        Me.Sec20Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec20Context.TabIndex = 59
        '
        'Sec20End
        '
        Me.Sec20End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec20End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec20End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec20End.Location = New System.Drawing.Point(1039, 668)
        Me.Sec20End.MaxLength = 600
        Me.Sec20End.Name = "Sec20End"
        Me.Sec20End.Size = New System.Drawing.Size(200, 21)
        Me.Sec20End.TabIndex = 60
        '
        'Sec21Head
        '
        Me.Sec21Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec21Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec21Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec21Head.Location = New System.Drawing.Point(16, 702)
        Me.Sec21Head.MaxLength = 600
        Me.Sec21Head.Name = "Sec21Head"
        Me.Sec21Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec21Head.TabIndex = 61
        '
        'Sec21Context
        '
        Me.Sec21Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec21Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec21Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec21Context.Location = New System.Drawing.Point(222, 702)
        Me.Sec21Context.Name = "Sec21Context"
        Me.Sec21Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec21Context.TabIndex = 62
        '
        'Sec21End
        '
        Me.Sec21End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec21End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec21End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec21End.Location = New System.Drawing.Point(1039, 702)
        Me.Sec21End.MaxLength = 600
        Me.Sec21End.Name = "Sec21End"
        Me.Sec21End.Size = New System.Drawing.Size(200, 21)
        Me.Sec21End.TabIndex = 63
        '
        'Sec22Head
        '
        Me.Sec22Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec22Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec22Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec22Head.Location = New System.Drawing.Point(16, 736)
        Me.Sec22Head.MaxLength = 600
        Me.Sec22Head.Name = "Sec22Head"
        Me.Sec22Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec22Head.TabIndex = 64
        '
        'Sec22Context
        '
        Me.Sec22Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec22Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec22Context.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Sec22Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec22Context.Location = New System.Drawing.Point(222, 736)
        Me.Sec22Context.Name = "Sec22Context"
        Me.Sec22Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec22Context.TabIndex = 65
        '
        'Sec22End
        '
        Me.Sec22End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec22End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec22End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec22End.Location = New System.Drawing.Point(1039, 736)
        Me.Sec22End.MaxLength = 600
        Me.Sec22End.Name = "Sec22End"
        Me.Sec22End.Size = New System.Drawing.Size(200, 21)
        Me.Sec22End.TabIndex = 66
        '
        'Sec23Head
        '
        Me.Sec23Head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec23Head.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec23Head.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec23Head.Location = New System.Drawing.Point(16, 769)
        Me.Sec23Head.MaxLength = 600
        Me.Sec23Head.Name = "Sec23Head"
        Me.Sec23Head.Size = New System.Drawing.Size(200, 21)
        Me.Sec23Head.TabIndex = 67
        '
        'Sec23Context
        '
        Me.Sec23Context.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec23Context.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec23Context.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Sec23Context.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Sec23Context.Location = New System.Drawing.Point(222, 769)
        Me.Sec23Context.Name = "Sec23Context"
        Me.Sec23Context.Size = New System.Drawing.Size(812, 21)
        Me.Sec23Context.TabIndex = 68
        '
        'Sec23End
        '
        Me.Sec23End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sec23End.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sec23End.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Sec23End.Location = New System.Drawing.Point(1039, 769)
        Me.Sec23End.MaxLength = 600
        Me.Sec23End.Name = "Sec23End"
        Me.Sec23End.Size = New System.Drawing.Size(200, 21)
        Me.Sec23End.TabIndex = 69
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnd.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblEnd.Location = New System.Drawing.Point(1122, 18)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(28, 15)
        Me.lblEnd.TabIndex = 105
        Me.lblEnd.Text = "End"
        '
        'lblContext
        '
        Me.lblContext.AutoSize = True
        Me.lblContext.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContext.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblContext.Location = New System.Drawing.Point(588, 18)
        Me.lblContext.Name = "lblContext"
        Me.lblContext.Size = New System.Drawing.Size(56, 15)
        Me.lblContext.TabIndex = 104
        Me.lblContext.Text = "Context"
        '
        'lblHead
        '
        Me.lblHead.AutoSize = True
        Me.lblHead.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHead.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblHead.Location = New System.Drawing.Point(90, 18)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.Size = New System.Drawing.Size(35, 15)
        Me.lblHead.TabIndex = 103
        Me.lblHead.Text = "Head"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbSend_S)
        Me.GroupBox1.Controls.Add(Me.rbSend_T)
        Me.GroupBox1.Controls.Add(Me.rbSend_A)
        Me.GroupBox1.Controls.Add(Me.rbSend_U)
        Me.GroupBox1.Controls.Add(Me.rbSend_V)
        Me.GroupBox1.Controls.Add(Me.cmbUniversalM)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox1.Location = New System.Drawing.Point(592, 908)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(708, 58)
        Me.GroupBox1.TabIndex = 83
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Not_Binary Context Send Option"
        '
        'rbSend_S
        '
        Me.rbSend_S.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSend_S.Location = New System.Drawing.Point(341, 12)
        Me.rbSend_S.Name = "rbSend_S"
        Me.rbSend_S.Size = New System.Drawing.Size(92, 43)
        Me.rbSend_S.TabIndex = 84
        Me.rbSend_S.Text = "Simpilified Chinese"
        Me.rbSend_S.UseVisualStyleBackColor = True
        '
        'rbSend_T
        '
        Me.rbSend_T.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSend_T.Location = New System.Drawing.Point(262, 12)
        Me.rbSend_T.Name = "rbSend_T"
        Me.rbSend_T.Size = New System.Drawing.Size(105, 41)
        Me.rbSend_T.TabIndex = 83
        Me.rbSend_T.Text = "Traditional Chinese"
        Me.rbSend_T.UseVisualStyleBackColor = True
        '
        'rbSend_A
        '
        Me.rbSend_A.AutoSize = True
        Me.rbSend_A.Checked = True
        Me.rbSend_A.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSend_A.Location = New System.Drawing.Point(123, 26)
        Me.rbSend_A.Name = "rbSend_A"
        Me.rbSend_A.Size = New System.Drawing.Size(56, 19)
        Me.rbSend_A.TabIndex = 81
        Me.rbSend_A.TabStop = True
        Me.rbSend_A.Text = "ASCII"
        Me.rbSend_A.UseVisualStyleBackColor = True
        '
        'rbSend_U
        '
        Me.rbSend_U.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSend_U.Location = New System.Drawing.Point(179, 13)
        Me.rbSend_U.Name = "rbSend_U"
        Me.rbSend_U.Size = New System.Drawing.Size(91, 43)
        Me.rbSend_U.TabIndex = 82
        Me.rbSend_U.Text = "Unicode (UTF-8~32)"
        Me.rbSend_U.UseVisualStyleBackColor = True
        '
        'rbSend_V
        '
        Me.rbSend_V.AutoSize = True
        Me.rbSend_V.ForeColor = System.Drawing.Color.Black
        Me.rbSend_V.Location = New System.Drawing.Point(436, 10)
        Me.rbSend_V.Name = "rbSend_V"
        Me.rbSend_V.Size = New System.Drawing.Size(124, 19)
        Me.rbSend_V.TabIndex = 86
        Me.rbSend_V.TabStop = True
        Me.rbSend_V.Text = "Universal Encoding :"
        Me.rbSend_V.UseVisualStyleBackColor = True
        '
        'cmbUniversalM
        '
        Me.cmbUniversalM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUniversalM.FormattingEnabled = True
        Me.cmbUniversalM.Items.AddRange(New Object() {"IBM EBCDIC (Amrica Canada)", "OEM America", "IBM EBCDIC (International)", "Arabian (ASMO 708)", "Arabian (DOS)", "Greece (DOS)", "Baltic (DOS)", "Western Europe (DOS)", "Center Europe (DOS)", "OEM Slavonic", "Turkey (DOS)", "OEM Latin 1", "Protugal (DOS)", "Iceland (DOS)", "Hebrew (DOS)", "Canada France (DOS)", "Arabian (864)", "North Europe (DOS)", "Slavonic (DOS)", "Greece , Modern (DOS)", "IBM EBCDIC Latin 2", "Thailand (Windows)", "IBM EBCDIC (Greece Modern)", "Japanese (Shift-JIS)", "Simplified Chinese", "Korean", "Traditional Chinese", "IBM EBCDIC (Latin 5)", "IBM  Latin 1", "IBM EBCDIC (Amarica-Canada-Europe)", "IBM EBCDIC (Germany-Europe)", "IBM EBCDIC (Denmark-Norway-Europe)", "IBM EBCDIC (Finland-Sweden-Europe)", "IBM EBCDIC (Italy-Europe)", "IBM EBCDIC (Spain-Europe)", "IBM EBCDIC (England-Europe)", "IBM EBCDIC (Fance-Europe)", "IBM EBCDIC (Internal-Europe)", "IBM EBCDIC (Iceland-Europe)", "UTF16", "Center Europe (Windows)", "Slavonic (Windows)", "Western Europe (Windows)", "Greece (Windows)", "Turkey (Windows)", "Heberw (Windows)", "Arabian (Windows)", "Baltic (Windows)", "Vietnam (Windows)", "Korean (Johab)", "Western Europe (Mac)", "Japanese (Mac)", "Tranditional Chinese (Mac)", "Korean (Mac)", "Arabian (Mac)", "Hebrew (Mac)", "Greece (Mac)", "Slavonic (Mac)", "Simplified Chinese (Mac)", "Rumania (Mac)", "Ukrainan (Mac)", "Thailand (Mac)", "Center Europe (Mac)", "Iceland (Mac)", "Turkey (Mac)", "Croatia (Mac)", "Tranditional Chinese (CNS)", "TCA Taiwan", "Tranditional Chinese (ETEN)", "IBM5550 Taiwan", "TeleText Taiwan", "Wang Taiwan", "Western Europe (IAS)", "Germany (IAS)", "Sweden (IAS)", "Norway (IAS)", "T.61", "ISO-6937", "IBM EBCDIC (Germany)", "IBM EBCDIC (Denmark-Norway)", "IBM EBCDIC (Finland-Sweden)", "IBM EBCDIC (Italy)", "IBM EBCDIC (Spain)", "IBM EBCDIC (England)", "IBM EBCDIC (Japanese Katakana)", "IBM EBCDIC (Fance)", "IBM EBCDIC (Arabian)", "IBM EBCDIC (Greece)", "IBM EBCDIC (Hebrew)", "IBM EBCDIC (Korean Expand)", "IBM EBCDIC (Thailand)", "Slavonic (KOI8-R)", "IBM EBCDIC (Iceland)", "IBM EBCDIC (Slavonic Russian)", "IBM EBCDIC (Turkey)", "IBM Latin 1", "Japanese (JIS 0208-1990 and 0212-1990)", "Simplified Chinese (GB2312-80)", "Korean Wansung", "IBM EBCDIC (Slavonic Serbia-Bulgaria)", "Slavonic (KOI8-U)", "Wisterm Europe (ISO)", "Center Europe (ISO)", "Latin 3 (ISO)", "Baltic (ISO)", "Slavonic (ISO)", "Arabian (ISO)", "Greece (ISO)", "Hebrew (ISO-Visual)", "Turkey (ISO)", "Estonia (ISO)", "Latin 9 (ISO)", "Europe", "Heberw (ISO-Logical)", "Japanese (JIS)", "Japanese (JIS-Allow 1 Byte Katakana)", "Japanese (JIS-Allow 1 Byte Katakana-SO/SI)", "Korean (ISO)", "Simplified Chinese (ISO-2022)", "Japanese (EUC)", "Simplified Chinese (EUC)", "Korean (EUC)", "Simplified Chinese (HZ)", "Simplified Chinese (GB18030)", "ISCII Sanskrit", "ISCII Bangladesh", "ISCII Tamil", "ISCII Telugu", "ISCII Assamese", "ISCII Odia", "ISCII Kannada", "ISCII Malaysia", "ISCII Gujarati", "ISCII Punjabi"})
        Me.cmbUniversalM.Location = New System.Drawing.Point(436, 30)
        Me.cmbUniversalM.Name = "cmbUniversalM"
        Me.cmbUniversalM.Size = New System.Drawing.Size(262, 23)
        Me.cmbUniversalM.TabIndex = 87
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label6.Location = New System.Drawing.Point(10, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 15)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "Encoding when Send :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbSec1)
        Me.GroupBox3.Controls.Add(Me.rbSec2)
        Me.GroupBox3.Controls.Add(Me.rbSec3)
        Me.GroupBox3.Controls.Add(Me.rbSec4)
        Me.GroupBox3.Controls.Add(Me.rbSec5)
        Me.GroupBox3.Controls.Add(Me.rbSec6)
        Me.GroupBox3.Controls.Add(Me.rbSec7)
        Me.GroupBox3.Controls.Add(Me.rbSec8)
        Me.GroupBox3.Controls.Add(Me.rbSec9)
        Me.GroupBox3.Controls.Add(Me.rbSec10)
        Me.GroupBox3.Controls.Add(Me.rbSec11)
        Me.GroupBox3.Controls.Add(Me.rbSec12)
        Me.GroupBox3.Controls.Add(Me.rbSec13)
        Me.GroupBox3.Controls.Add(Me.rbSec14)
        Me.GroupBox3.Controls.Add(Me.rbSec15)
        Me.GroupBox3.Controls.Add(Me.rbSec16)
        Me.GroupBox3.Controls.Add(Me.rbSec17)
        Me.GroupBox3.Controls.Add(Me.rbSec18)
        Me.GroupBox3.Controls.Add(Me.rbSec19)
        Me.GroupBox3.Controls.Add(Me.rbSec20)
        Me.GroupBox3.Controls.Add(Me.rbSec21)
        Me.GroupBox3.Controls.Add(Me.rbSec22)
        Me.GroupBox3.Controls.Add(Me.rbSec23)
        Me.GroupBox3.Controls.Add(Me.btnImport)
        Me.GroupBox3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox3.Location = New System.Drawing.Point(12, 842)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(199, 155)
        Me.GroupBox3.TabIndex = 87
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Import Context Section"
        '
        'rbSec1
        '
        Me.rbSec1.AutoSize = True
        Me.rbSec1.Checked = True
        Me.rbSec1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec1.Location = New System.Drawing.Point(6, 59)
        Me.rbSec1.Name = "rbSec1"
        Me.rbSec1.Size = New System.Drawing.Size(37, 19)
        Me.rbSec1.TabIndex = 87
        Me.rbSec1.TabStop = True
        Me.rbSec1.Text = "01"
        Me.rbSec1.UseVisualStyleBackColor = True
        '
        'rbSec2
        '
        Me.rbSec2.AutoSize = True
        Me.rbSec2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec2.Location = New System.Drawing.Point(44, 59)
        Me.rbSec2.Name = "rbSec2"
        Me.rbSec2.Size = New System.Drawing.Size(37, 19)
        Me.rbSec2.TabIndex = 88
        Me.rbSec2.Text = "02"
        Me.rbSec2.UseVisualStyleBackColor = True
        '
        'rbSec3
        '
        Me.rbSec3.AutoSize = True
        Me.rbSec3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec3.Location = New System.Drawing.Point(81, 59)
        Me.rbSec3.Name = "rbSec3"
        Me.rbSec3.Size = New System.Drawing.Size(37, 19)
        Me.rbSec3.TabIndex = 89
        Me.rbSec3.Text = "03"
        Me.rbSec3.UseVisualStyleBackColor = True
        '
        'rbSec4
        '
        Me.rbSec4.AutoSize = True
        Me.rbSec4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec4.Location = New System.Drawing.Point(120, 59)
        Me.rbSec4.Name = "rbSec4"
        Me.rbSec4.Size = New System.Drawing.Size(37, 19)
        Me.rbSec4.TabIndex = 90
        Me.rbSec4.Text = "04"
        Me.rbSec4.UseVisualStyleBackColor = True
        '
        'rbSec5
        '
        Me.rbSec5.AutoSize = True
        Me.rbSec5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec5.Location = New System.Drawing.Point(158, 59)
        Me.rbSec5.Name = "rbSec5"
        Me.rbSec5.Size = New System.Drawing.Size(37, 19)
        Me.rbSec5.TabIndex = 91
        Me.rbSec5.Text = "05"
        Me.rbSec5.UseVisualStyleBackColor = True
        '
        'rbSec6
        '
        Me.rbSec6.AutoSize = True
        Me.rbSec6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec6.Location = New System.Drawing.Point(6, 76)
        Me.rbSec6.Name = "rbSec6"
        Me.rbSec6.Size = New System.Drawing.Size(37, 19)
        Me.rbSec6.TabIndex = 92
        Me.rbSec6.Text = "06"
        Me.rbSec6.UseVisualStyleBackColor = True
        '
        'rbSec7
        '
        Me.rbSec7.AutoSize = True
        Me.rbSec7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec7.Location = New System.Drawing.Point(44, 76)
        Me.rbSec7.Name = "rbSec7"
        Me.rbSec7.Size = New System.Drawing.Size(37, 19)
        Me.rbSec7.TabIndex = 94
        Me.rbSec7.Text = "07"
        Me.rbSec7.UseVisualStyleBackColor = True
        '
        'rbSec8
        '
        Me.rbSec8.AutoSize = True
        Me.rbSec8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec8.Location = New System.Drawing.Point(81, 76)
        Me.rbSec8.Name = "rbSec8"
        Me.rbSec8.Size = New System.Drawing.Size(37, 19)
        Me.rbSec8.TabIndex = 95
        Me.rbSec8.Text = "08"
        Me.rbSec8.UseVisualStyleBackColor = True
        '
        'rbSec9
        '
        Me.rbSec9.AutoSize = True
        Me.rbSec9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec9.Location = New System.Drawing.Point(120, 76)
        Me.rbSec9.Name = "rbSec9"
        Me.rbSec9.Size = New System.Drawing.Size(37, 19)
        Me.rbSec9.TabIndex = 96
        Me.rbSec9.Text = "09"
        Me.rbSec9.UseVisualStyleBackColor = True
        '
        'rbSec10
        '
        Me.rbSec10.AutoSize = True
        Me.rbSec10.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec10.Location = New System.Drawing.Point(158, 76)
        Me.rbSec10.Name = "rbSec10"
        Me.rbSec10.Size = New System.Drawing.Size(37, 19)
        Me.rbSec10.TabIndex = 97
        Me.rbSec10.Text = "10"
        Me.rbSec10.UseVisualStyleBackColor = True
        '
        'rbSec11
        '
        Me.rbSec11.AutoSize = True
        Me.rbSec11.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec11.Location = New System.Drawing.Point(6, 93)
        Me.rbSec11.Name = "rbSec11"
        Me.rbSec11.Size = New System.Drawing.Size(37, 19)
        Me.rbSec11.TabIndex = 93
        Me.rbSec11.Text = "11"
        Me.rbSec11.UseVisualStyleBackColor = True
        '
        'rbSec12
        '
        Me.rbSec12.AutoSize = True
        Me.rbSec12.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec12.Location = New System.Drawing.Point(44, 93)
        Me.rbSec12.Name = "rbSec12"
        Me.rbSec12.Size = New System.Drawing.Size(37, 19)
        Me.rbSec12.TabIndex = 98
        Me.rbSec12.Text = "12"
        Me.rbSec12.UseVisualStyleBackColor = True
        '
        'rbSec13
        '
        Me.rbSec13.AutoSize = True
        Me.rbSec13.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec13.Location = New System.Drawing.Point(81, 93)
        Me.rbSec13.Name = "rbSec13"
        Me.rbSec13.Size = New System.Drawing.Size(37, 19)
        Me.rbSec13.TabIndex = 99
        Me.rbSec13.Text = "13"
        Me.rbSec13.UseVisualStyleBackColor = True
        '
        'rbSec14
        '
        Me.rbSec14.AutoSize = True
        Me.rbSec14.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec14.Location = New System.Drawing.Point(120, 92)
        Me.rbSec14.Name = "rbSec14"
        Me.rbSec14.Size = New System.Drawing.Size(37, 19)
        Me.rbSec14.TabIndex = 100
        Me.rbSec14.Text = "14"
        Me.rbSec14.UseVisualStyleBackColor = True
        '
        'rbSec15
        '
        Me.rbSec15.AutoSize = True
        Me.rbSec15.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec15.Location = New System.Drawing.Point(158, 93)
        Me.rbSec15.Name = "rbSec15"
        Me.rbSec15.Size = New System.Drawing.Size(37, 19)
        Me.rbSec15.TabIndex = 101
        Me.rbSec15.Text = "15"
        Me.rbSec15.UseVisualStyleBackColor = True
        '
        'rbSec16
        '
        Me.rbSec16.AutoSize = True
        Me.rbSec16.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec16.Location = New System.Drawing.Point(6, 111)
        Me.rbSec16.Name = "rbSec16"
        Me.rbSec16.Size = New System.Drawing.Size(37, 19)
        Me.rbSec16.TabIndex = 107
        Me.rbSec16.Text = "16"
        Me.rbSec16.UseVisualStyleBackColor = True
        '
        'rbSec17
        '
        Me.rbSec17.AutoSize = True
        Me.rbSec17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec17.Location = New System.Drawing.Point(44, 111)
        Me.rbSec17.Name = "rbSec17"
        Me.rbSec17.Size = New System.Drawing.Size(37, 19)
        Me.rbSec17.TabIndex = 108
        Me.rbSec17.Text = "17"
        Me.rbSec17.UseVisualStyleBackColor = True
        '
        'rbSec18
        '
        Me.rbSec18.AutoSize = True
        Me.rbSec18.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec18.Location = New System.Drawing.Point(81, 111)
        Me.rbSec18.Name = "rbSec18"
        Me.rbSec18.Size = New System.Drawing.Size(37, 19)
        Me.rbSec18.TabIndex = 109
        Me.rbSec18.Text = "18"
        Me.rbSec18.UseVisualStyleBackColor = True
        '
        'rbSec19
        '
        Me.rbSec19.AutoSize = True
        Me.rbSec19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec19.Location = New System.Drawing.Point(120, 111)
        Me.rbSec19.Name = "rbSec19"
        Me.rbSec19.Size = New System.Drawing.Size(37, 19)
        Me.rbSec19.TabIndex = 110
        Me.rbSec19.Text = "19"
        Me.rbSec19.UseVisualStyleBackColor = True
        '
        'rbSec20
        '
        Me.rbSec20.AutoSize = True
        Me.rbSec20.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec20.Location = New System.Drawing.Point(158, 111)
        Me.rbSec20.Name = "rbSec20"
        Me.rbSec20.Size = New System.Drawing.Size(37, 19)
        Me.rbSec20.TabIndex = 111
        Me.rbSec20.Text = "20"
        Me.rbSec20.UseVisualStyleBackColor = True
        '
        'rbSec21
        '
        Me.rbSec21.AutoSize = True
        Me.rbSec21.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec21.Location = New System.Drawing.Point(6, 128)
        Me.rbSec21.Name = "rbSec21"
        Me.rbSec21.Size = New System.Drawing.Size(37, 19)
        Me.rbSec21.TabIndex = 112
        Me.rbSec21.Text = "21"
        Me.rbSec21.UseVisualStyleBackColor = True
        '
        'rbSec22
        '
        Me.rbSec22.AutoSize = True
        Me.rbSec22.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec22.Location = New System.Drawing.Point(44, 128)
        Me.rbSec22.Name = "rbSec22"
        Me.rbSec22.Size = New System.Drawing.Size(37, 19)
        Me.rbSec22.TabIndex = 113
        Me.rbSec22.Text = "22"
        Me.rbSec22.UseVisualStyleBackColor = True
        '
        'rbSec23
        '
        Me.rbSec23.AutoSize = True
        Me.rbSec23.ForeColor = System.Drawing.SystemColors.InfoText
        Me.rbSec23.Location = New System.Drawing.Point(81, 128)
        Me.rbSec23.Name = "rbSec23"
        Me.rbSec23.Size = New System.Drawing.Size(37, 19)
        Me.rbSec23.TabIndex = 114
        Me.rbSec23.Text = "23"
        Me.rbSec23.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Teal
        Me.btnImport.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.ForeColor = System.Drawing.Color.Snow
        Me.btnImport.Location = New System.Drawing.Point(51, 21)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(95, 30)
        Me.btnImport.TabIndex = 86
        Me.btnImport.Text = "Import"
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'chkMultiSecAutoLoad
        '
        Me.chkMultiSecAutoLoad.AutoSize = True
        Me.chkMultiSecAutoLoad.Checked = True
        Me.chkMultiSecAutoLoad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMultiSecAutoLoad.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMultiSecAutoLoad.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkMultiSecAutoLoad.Location = New System.Drawing.Point(240, 952)
        Me.chkMultiSecAutoLoad.Name = "chkMultiSecAutoLoad"
        Me.chkMultiSecAutoLoad.Size = New System.Drawing.Size(132, 19)
        Me.chkMultiSecAutoLoad.TabIndex = 85
        Me.chkMultiSecAutoLoad.Text = "Auto Load Save Data."
        Me.chkMultiSecAutoLoad.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        '
        'txtMicroSec
        '
        Me.txtMicroSec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMicroSec.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMicroSec.Location = New System.Drawing.Point(398, 914)
        Me.txtMicroSec.Name = "txtMicroSec"
        Me.txtMicroSec.Size = New System.Drawing.Size(100, 21)
        Me.txtMicroSec.TabIndex = 92
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label3.Location = New System.Drawing.Point(252, 920)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 15)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "m'sec of each section interval:"
        '
        'Timer1
        '
        '
        'btnFmBig
        '
        Me.btnFmBig.BackColor = System.Drawing.Color.Teal
        Me.btnFmBig.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFmBig.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnFmBig.Location = New System.Drawing.Point(1191, 972)
        Me.btnFmBig.Name = "btnFmBig"
        Me.btnFmBig.Size = New System.Drawing.Size(144, 30)
        Me.btnFmBig.TabIndex = 94
        Me.btnFmBig.Text = "Big Context Form"
        Me.btnFmBig.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.參數設定ToolStripMenuItem, Me.HelpToolStripMenuItem, Me.AAboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1359, 24)
        Me.MenuStrip1.TabIndex = 95
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '參數設定ToolStripMenuItem
        '
        Me.參數設定ToolStripMenuItem.Name = "參數設定ToolStripMenuItem"
        Me.參數設定ToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.參數設定ToolStripMenuItem.Text = "(&S)Setting..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(99, 20)
        Me.HelpToolStripMenuItem.Text = "(&I)Introduction"
        '
        'AAboutToolStripMenuItem
        '
        Me.AAboutToolStripMenuItem.Name = "AAboutToolStripMenuItem"
        Me.AAboutToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.AAboutToolStripMenuItem.Text = "(&A)About"
        '
        'btnFormat
        '
        Me.btnFormat.BackColor = System.Drawing.Color.Gray
        Me.btnFormat.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFormat.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnFormat.Location = New System.Drawing.Point(749, 867)
        Me.btnFormat.Name = "btnFormat"
        Me.btnFormat.Size = New System.Drawing.Size(86, 30)
        Me.btnFormat.TabIndex = 179
        Me.btnFormat.Text = "Help..."
        Me.btnFormat.UseVisualStyleBackColor = False
        '
        'btnCycle
        '
        Me.btnCycle.BackColor = System.Drawing.Color.Teal
        Me.btnCycle.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCycle.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnCycle.Location = New System.Drawing.Point(522, 867)
        Me.btnCycle.Name = "btnCycle"
        Me.btnCycle.Size = New System.Drawing.Size(103, 30)
        Me.btnCycle.TabIndex = 180
        Me.btnCycle.Text = "Cyecle Send"
        Me.btnCycle.UseVisualStyleBackColor = False
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.Teal
        Me.btnStop.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnStop.Location = New System.Drawing.Point(620, 867)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(94, 30)
        Me.btnStop.TabIndex = 181
        Me.btnStop.Text = "Stop Cyecle"
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'txtTotalCS
        '
        Me.txtTotalCS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalCS.Location = New System.Drawing.Point(1092, 978)
        Me.txtTotalCS.Name = "txtTotalCS"
        Me.txtTotalCS.ReadOnly = True
        Me.txtTotalCS.Size = New System.Drawing.Size(80, 21)
        Me.txtTotalCS.TabIndex = 182
        '
        'btnTotalCS
        '
        Me.btnTotalCS.BackColor = System.Drawing.Color.Maroon
        Me.btnTotalCS.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTotalCS.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnTotalCS.Location = New System.Drawing.Point(959, 973)
        Me.btnTotalCS.Name = "btnTotalCS"
        Me.btnTotalCS.Size = New System.Drawing.Size(127, 30)
        Me.btnTotalCS.TabIndex = 183
        Me.btnTotalCS.Text = "Total ChkSUM"
        Me.btnTotalCS.UseVisualStyleBackColor = False
        '
        'chkPreTransM
        '
        Me.chkPreTransM.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPreTransM.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkPreTransM.Location = New System.Drawing.Point(377, 942)
        Me.chkPreTransM.Name = "chkPreTransM"
        Me.chkPreTransM.Size = New System.Drawing.Size(183, 38)
        Me.chkPreTransM.TabIndex = 184
        Me.chkPreTransM.Text = "Unicode Pre-Translate to DBCS When unicode switch to ASCII"
        Me.chkPreTransM.UseVisualStyleBackColor = True
        '
        'frmMultiSection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(1359, 1012)
        Me.Controls.Add(Me.chkPreTransM)
        Me.Controls.Add(Me.btnTotalCS)
        Me.Controls.Add(Me.txtTotalCS)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnCycle)
        Me.Controls.Add(Me.btnFormat)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnFmBig)
        Me.Controls.Add(Me.txtMicroSec)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.chkMultiSecAutoLoad)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnContextMode)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSend)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(0, 24)
        Me.MinimumSize = New System.Drawing.Size(1278, 820)
        Me.Name = "frmMultiSection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Multi Section Protocal Trasfer Window , Protocal Develoment & Testing Software"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
