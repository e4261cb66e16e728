Partial Class frmBig
    Inherits System.Windows.Forms.Form

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBig))
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.rbSend_V = New System.Windows.Forms.RadioButton()
        Me.rbSend_S = New System.Windows.Forms.RadioButton()
        Me.rbSend_T = New System.Windows.Forms.RadioButton()
        Me.cmbUniversal = New System.Windows.Forms.ComboBox()
        Me.rbSend_U = New System.Windows.Forms.RadioButton()
        Me.rbSend_B = New System.Windows.Forms.RadioButton()
        Me.rbSend_A = New System.Windows.Forms.RadioButton()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnSClear = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.rtxSend = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtReceive = New System.Windows.Forms.TextBox()
        Me.rbReceive_V = New System.Windows.Forms.RadioButton()
        Me.cmbUniversal_R = New System.Windows.Forms.ComboBox()
        Me.rbReceive_S = New System.Windows.Forms.RadioButton()
        Me.rbReceive_T = New System.Windows.Forms.RadioButton()
        Me.rbReceive_U = New System.Windows.Forms.RadioButton()
        Me.rbReceive_B = New System.Windows.Forms.RadioButton()
        Me.rbReceive_A = New System.Windows.Forms.RadioButton()
        Me.chkShowIt = New System.Windows.Forms.CheckBox()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnRClear = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.chkAutoLoadMain = New System.Windows.Forms.CheckBox()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.btnFormat = New System.Windows.Forms.Button()
        Me.btnHE = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.chkRemember = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.參數設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AAboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsColorButton = New System.Windows.Forms.ToolStripButton()
        Me.tslbSelectionColor = New System.Windows.Forms.ToolStripLabel()
        Me.chkPreTransB = New System.Windows.Forms.CheckBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnTotalCS = New System.Windows.Forms.Button()
        Me.txtChkSum = New System.Windows.Forms.TextBox()
        Me.btnSenderSum = New System.Windows.Forms.Button()
        Me.txtSenderSum = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOpen
        '
        Me.btnOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOpen.Font = New System.Drawing.Font("MS PGothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.Location = New System.Drawing.Point(538, 567)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(113, 28)
        Me.btnOpen.TabIndex = 10
        Me.btnOpen.Text = "Comm Open"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnEdit)
        Me.GroupBox1.Controls.Add(Me.btnExport)
        Me.GroupBox1.Controls.Add(Me.rbSend_V)
        Me.GroupBox1.Controls.Add(Me.rbSend_S)
        Me.GroupBox1.Controls.Add(Me.rbSend_T)
        Me.GroupBox1.Controls.Add(Me.cmbUniversal)
        Me.GroupBox1.Controls.Add(Me.rbSend_U)
        Me.GroupBox1.Controls.Add(Me.rbSend_B)
        Me.GroupBox1.Controls.Add(Me.rbSend_A)
        Me.GroupBox1.Controls.Add(Me.btnImport)
        Me.GroupBox1.Controls.Add(Me.btnSClear)
        Me.GroupBox1.Controls.Add(Me.btnSend)
        Me.GroupBox1.Controls.Add(Me.rtxSend)
        Me.GroupBox1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.Info
        Me.GroupBox1.Location = New System.Drawing.Point(9, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(647, 503)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Send："
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.SeaGreen
        Me.btnEdit.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnEdit.Location = New System.Drawing.Point(529, 455)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(98, 30)
        Me.btnEdit.TabIndex = 31
        Me.btnEdit.Text = "Sender Edit"
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Teal
        Me.btnExport.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.Location = New System.Drawing.Point(177, 455)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(92, 30)
        Me.btnExport.TabIndex = 27
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'rbSend_V
        '
        Me.rbSend_V.AutoSize = True
        Me.rbSend_V.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbSend_V.Location = New System.Drawing.Point(399, 404)
        Me.rbSend_V.Name = "rbSend_V"
        Me.rbSend_V.Size = New System.Drawing.Size(124, 19)
        Me.rbSend_V.TabIndex = 24
        Me.rbSend_V.Text = "Universal Encoding :"
        Me.rbSend_V.UseVisualStyleBackColor = True
        '
        'rbSend_S
        '
        Me.rbSend_S.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbSend_S.Location = New System.Drawing.Point(308, 404)
        Me.rbSend_S.Name = "rbSend_S"
        Me.rbSend_S.Size = New System.Drawing.Size(80, 40)
        Me.rbSend_S.TabIndex = 26
        Me.rbSend_S.Text = "Simpilified Chinese"
        Me.rbSend_S.UseVisualStyleBackColor = True
        '
        'rbSend_T
        '
        Me.rbSend_T.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbSend_T.Location = New System.Drawing.Point(230, 404)
        Me.rbSend_T.Name = "rbSend_T"
        Me.rbSend_T.Size = New System.Drawing.Size(104, 40)
        Me.rbSend_T.TabIndex = 25
        Me.rbSend_T.Text = "Traditional Chinese"
        Me.rbSend_T.UseVisualStyleBackColor = True
        '
        'cmbUniversal
        '
        Me.cmbUniversal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUniversal.FormattingEnabled = True
        Me.cmbUniversal.Items.AddRange(New Object() {"IBM EBCDIC (Amrica Canada)", "OEM America", "IBM EBCDIC (International)", "Arabian (ASMO 708)", "Arabian (DOS)", "Greece (DOS)", "Baltic (DOS)", "Western Europe (DOS)", "Center Europe (DOS)", "OEM Slavonic", "Turkey (DOS)", "OEM Latin 1", "Protugal (DOS)", "Iceland (DOS)", "Hebrew (DOS)", "Canada France (DOS)", "Arabian (864)", "North Europe (DOS)", "Slavonic (DOS)", "Greece , Modern (DOS)", "IBM EBCDIC Latin 2", "Thailand (Windows)", "IBM EBCDIC (Greece Modern)", "Japanese (Shift-JIS)", "Simplified Chinese", "Korean", "Traditional Chinese", "IBM EBCDIC (Latin 5)", "IBM  Latin 1", "IBM EBCDIC (Amarica-Canada-Europe)", "IBM EBCDIC (Germany-Europe)", "IBM EBCDIC (Denmark-Norway-Europe)", "IBM EBCDIC (Finland-Sweden-Europe)", "IBM EBCDIC (Italy-Europe)", "IBM EBCDIC (Spain-Europe)", "IBM EBCDIC (England-Europe)", "IBM EBCDIC (Fance-Europe)", "IBM EBCDIC (Internal-Europe)", "IBM EBCDIC (Iceland-Europe)", "UTF16", "Center Europe (Windows)", "Slavonic (Windows)", "Western Europe (Windows)", "Greece (Windows)", "Turkey (Windows)", "Heberw (Windows)", "Arabian (Windows)", "Baltic (Windows)", "Vietnam (Windows)", "Korean (Johab)", "Western Europe (Mac)", "Japanese (Mac)", "Tranditional Chinese (Mac)", "Korean (Mac)", "Arabian (Mac)", "Hebrew (Mac)", "Greece (Mac)", "Slavonic (Mac)", "Simplified Chinese (Mac)", "Rumania (Mac)", "Ukrainan (Mac)", "Thailand (Mac)", "Center Europe (Mac)", "Iceland (Mac)", "Turkey (Mac)", "Croatia (Mac)", "Tranditional Chinese (CNS)", "TCA Taiwan", "Tranditional Chinese (ETEN)", "IBM5550 Taiwan", "TeleText Taiwan", "Wang Taiwan", "Western Europe (IAS)", "Germany (IAS)", "Sweden (IAS)", "Norway (IAS)", "T.61", "ISO-6937", "IBM EBCDIC (Germany)", "IBM EBCDIC (Denmark-Norway)", "IBM EBCDIC (Finland-Sweden)", "IBM EBCDIC (Italy)", "IBM EBCDIC (Spain)", "IBM EBCDIC (England)", "IBM EBCDIC (Japanese Katakana)", "IBM EBCDIC (Fance)", "IBM EBCDIC (Arabian)", "IBM EBCDIC (Greece)", "IBM EBCDIC (Hebrew)", "IBM EBCDIC (Korean Expand)", "IBM EBCDIC (Thailand)", "Slavonic (KOI8-R)", "IBM EBCDIC (Iceland)", "IBM EBCDIC (Slavonic Russian)", "IBM EBCDIC (Turkey)", "IBM Latin 1", "Japanese (JIS 0208-1990 and 0212-1990)", "Simplified Chinese (GB2312-80)", "Korean Wansung", "IBM EBCDIC (Slavonic Serbia-Bulgaria)", "Slavonic (KOI8-U)", "Wisterm Europe (ISO)", "Center Europe (ISO)", "Latin 3 (ISO)", "Baltic (ISO)", "Slavonic (ISO)", "Arabian (ISO)", "Greece (ISO)", "Hebrew (ISO-Visual)", "Turkey (ISO)", "Estonia (ISO)", "Latin 9 (ISO)", "Europe", "Heberw (ISO-Logical)", "Japanese (JIS)", "Japanese (JIS-Allow 1 Byte Katakana)", "Japanese (JIS-Allow 1 Byte Katakana-SO/SI)", "Korean (ISO)", "Simplified Chinese (ISO-2022)", "Japanese (EUC)", "Simplified Chinese (EUC)", "Korean (EUC)", "Simplified Chinese (HZ)", "Simplified Chinese (GB18030)", "ISCII Sanskrit", "ISCII Bangladesh", "ISCII Tamil", "ISCII Telugu", "ISCII Assamese", "ISCII Odia", "ISCII Kannada", "ISCII Malaysia", "ISCII Gujarati", "ISCII Punjabi"})
        Me.cmbUniversal.Location = New System.Drawing.Point(392, 423)
        Me.cmbUniversal.Name = "cmbUniversal"
        Me.cmbUniversal.Size = New System.Drawing.Size(248, 23)
        Me.cmbUniversal.TabIndex = 23
        '
        'rbSend_U
        '
        Me.rbSend_U.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbSend_U.Location = New System.Drawing.Point(149, 404)
        Me.rbSend_U.Name = "rbSend_U"
        Me.rbSend_U.Size = New System.Drawing.Size(89, 40)
        Me.rbSend_U.TabIndex = 22
        Me.rbSend_U.Text = "Unicode (UTF-8~32)"
        Me.rbSend_U.UseVisualStyleBackColor = True
        '
        'rbSend_B
        '
        Me.rbSend_B.Checked = True
        Me.rbSend_B.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbSend_B.Location = New System.Drawing.Point(57, 403)
        Me.rbSend_B.Name = "rbSend_B"
        Me.rbSend_B.Size = New System.Drawing.Size(97, 45)
        Me.rbSend_B.TabIndex = 21
        Me.rbSend_B.TabStop = True
        Me.rbSend_B.Text = "Binary (DBCS When Switch)"
        Me.rbSend_B.UseVisualStyleBackColor = True
        '
        'rbSend_A
        '
        Me.rbSend_A.AutoSize = True
        Me.rbSend_A.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbSend_A.Location = New System.Drawing.Point(4, 415)
        Me.rbSend_A.Name = "rbSend_A"
        Me.rbSend_A.Size = New System.Drawing.Size(56, 19)
        Me.rbSend_A.TabIndex = 20
        Me.rbSend_A.Text = "ASCII"
        Me.rbSend_A.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Teal
        Me.btnImport.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.Location = New System.Drawing.Point(57, 455)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(95, 31)
        Me.btnImport.TabIndex = 15
        Me.btnImport.Text = "Import"
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'btnSClear
        '
        Me.btnSClear.BackColor = System.Drawing.Color.Teal
        Me.btnSClear.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSClear.Location = New System.Drawing.Point(291, 454)
        Me.btnSClear.Name = "btnSClear"
        Me.btnSClear.Size = New System.Drawing.Size(95, 31)
        Me.btnSClear.TabIndex = 6
        Me.btnSClear.Text = "Clear"
        Me.btnSClear.UseVisualStyleBackColor = False
        '
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.Color.Teal
        Me.btnSend.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSend.Location = New System.Drawing.Point(409, 455)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(95, 31)
        Me.btnSend.TabIndex = 3
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'rtxSend
        '
        Me.rtxSend.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxSend.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rtxSend.Location = New System.Drawing.Point(7, 30)
        Me.rtxSend.Name = "rtxSend"
        Me.rtxSend.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.rtxSend.Size = New System.Drawing.Size(634, 368)
        Me.rtxSend.TabIndex = 9
        Me.rtxSend.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtReceive)
        Me.GroupBox2.Controls.Add(Me.rbReceive_V)
        Me.GroupBox2.Controls.Add(Me.cmbUniversal_R)
        Me.GroupBox2.Controls.Add(Me.rbReceive_S)
        Me.GroupBox2.Controls.Add(Me.rbReceive_T)
        Me.GroupBox2.Controls.Add(Me.rbReceive_U)
        Me.GroupBox2.Controls.Add(Me.rbReceive_B)
        Me.GroupBox2.Controls.Add(Me.rbReceive_A)
        Me.GroupBox2.Controls.Add(Me.chkShowIt)
        Me.GroupBox2.Controls.Add(Me.btnAbout)
        Me.GroupBox2.Controls.Add(Me.btnRClear)
        Me.GroupBox2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.Window
        Me.GroupBox2.Location = New System.Drawing.Point(665, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(600, 503)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Receive："
        '
        'txtReceive
        '
        Me.txtReceive.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceive.Location = New System.Drawing.Point(8, 30)
        Me.txtReceive.MaxLength = 2147483647
        Me.txtReceive.Multiline = True
        Me.txtReceive.Name = "txtReceive"
        Me.txtReceive.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReceive.Size = New System.Drawing.Size(586, 368)
        Me.txtReceive.TabIndex = 28
        '
        'rbReceive_V
        '
        Me.rbReceive_V.AutoSize = True
        Me.rbReceive_V.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbReceive_V.Location = New System.Drawing.Point(346, 404)
        Me.rbReceive_V.Name = "rbReceive_V"
        Me.rbReceive_V.Size = New System.Drawing.Size(124, 19)
        Me.rbReceive_V.TabIndex = 27
        Me.rbReceive_V.Text = "Universal Encoding :"
        Me.rbReceive_V.UseVisualStyleBackColor = True
        '
        'cmbUniversal_R
        '
        Me.cmbUniversal_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUniversal_R.FormattingEnabled = True
        Me.cmbUniversal_R.Items.AddRange(New Object() {"IBM EBCDIC (Amrica Canada)", "OEM America", "IBM EBCDIC (International)", "Arabian (ASMO 708)", "Arabian (DOS)", "Greece (DOS)", "Baltic (DOS)", "Western Europe (DOS)", "Center Europe (DOS)", "OEM Slavonic", "Turkey (DOS)", "OEM Latin 1", "Protugal (DOS)", "Iceland (DOS)", "Hebrew (DOS)", "Canada France (DOS)", "Arabian (864)", "North Europe (DOS)", "Slavonic (DOS)", "Greece , Modern (DOS)", "IBM EBCDIC Latin 2", "Thailand (Windows)", "IBM EBCDIC (Greece Modern)", "Japanese (Shift-JIS)", "Simplified Chinese", "Korean", "Traditional Chinese", "IBM EBCDIC (Latin 5)", "IBM  Latin 1", "IBM EBCDIC (Amarica-Canada-Europe)", "IBM EBCDIC (Germany-Europe)", "IBM EBCDIC (Denmark-Norway-Europe)", "IBM EBCDIC (Finland-Sweden-Europe)", "IBM EBCDIC (Italy-Europe)", "IBM EBCDIC (Spain-Europe)", "IBM EBCDIC (England-Europe)", "IBM EBCDIC (Fance-Europe)", "IBM EBCDIC (Internal-Europe)", "IBM EBCDIC (Iceland-Europe)", "UTF16", "Center Europe (Windows)", "Slavonic (Windows)", "Western Europe (Windows)", "Greece (Windows)", "Turkey (Windows)", "Heberw (Windows)", "Arabian (Windows)", "Baltic (Windows)", "Vietnam (Windows)", "Korean (Johab)", "Western Europe (Mac)", "Japanese (Mac)", "Tranditional Chinese (Mac)", "Korean (Mac)", "Arabian (Mac)", "Hebrew (Mac)", "Greece (Mac)", "Slavonic (Mac)", "Simplified Chinese (Mac)", "Rumania (Mac)", "Ukrainan (Mac)", "Thailand (Mac)", "Center Europe (Mac)", "Iceland (Mac)", "Turkey (Mac)", "Croatia (Mac)", "Tranditional Chinese (CNS)", "TCA Taiwan", "Tranditional Chinese (ETEN)", "IBM5550 Taiwan", "TeleText Taiwan", "Wang Taiwan", "Western Europe (IAS)", "Germany (IAS)", "Sweden (IAS)", "Norway (IAS)", "T.61", "ISO-6937", "IBM EBCDIC (Germany)", "IBM EBCDIC (Denmark-Norway)", "IBM EBCDIC (Finland-Sweden)", "IBM EBCDIC (Italy)", "IBM EBCDIC (Spain)", "IBM EBCDIC (England)", "IBM EBCDIC (Japanese Katakana)", "IBM EBCDIC (Fance)", "IBM EBCDIC (Arabian)", "IBM EBCDIC (Greece)", "IBM EBCDIC (Hebrew)", "IBM EBCDIC (Korean Expand)", "IBM EBCDIC (Thailand)", "Slavonic (KOI8-R)", "IBM EBCDIC (Iceland)", "IBM EBCDIC (Slavonic Russian)", "IBM EBCDIC (Turkey)", "IBM Latin 1", "Japanese (JIS 0208-1990 and 0212-1990)", "Simplified Chinese (GB2312-80)", "Korean Wansung", "IBM EBCDIC (Slavonic Serbia-Bulgaria)", "Slavonic (KOI8-U)", "Wisterm Europe (ISO)", "Center Europe (ISO)", "Latin 3 (ISO)", "Baltic (ISO)", "Slavonic (ISO)", "Arabian (ISO)", "Greece (ISO)", "Hebrew (ISO-Visual)", "Turkey (ISO)", "Estonia (ISO)", "Latin 9 (ISO)", "Europe", "Heberw (ISO-Logical)", "Japanese (JIS)", "Japanese (JIS-Allow 1 Byte Katakana)", "Japanese (JIS-Allow 1 Byte Katakana-SO/SI)", "Korean (ISO)", "Simplified Chinese (ISO-2022)", "Japanese (EUC)", "Simplified Chinese (EUC)", "Korean (EUC)", "Simplified Chinese (HZ)", "Simplified Chinese (GB18030)", "ISCII Sanskrit", "ISCII Bangladesh", "ISCII Tamil", "ISCII Telugu", "ISCII Assamese", "ISCII Odia", "ISCII Kannada", "ISCII Malaysia", "ISCII Gujarati", "ISCII Punjabi"})
        Me.cmbUniversal_R.Location = New System.Drawing.Point(341, 423)
        Me.cmbUniversal_R.Name = "cmbUniversal_R"
        Me.cmbUniversal_R.Size = New System.Drawing.Size(255, 23)
        Me.cmbUniversal_R.TabIndex = 26
        '
        'rbReceive_S
        '
        Me.rbReceive_S.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbReceive_S.Location = New System.Drawing.Point(259, 412)
        Me.rbReceive_S.Name = "rbReceive_S"
        Me.rbReceive_S.Size = New System.Drawing.Size(80, 42)
        Me.rbReceive_S.TabIndex = 25
        Me.rbReceive_S.Text = "Simpilified Chinese"
        Me.rbReceive_S.UseVisualStyleBackColor = True
        '
        'rbReceive_T
        '
        Me.rbReceive_T.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbReceive_T.Location = New System.Drawing.Point(180, 412)
        Me.rbReceive_T.Name = "rbReceive_T"
        Me.rbReceive_T.Size = New System.Drawing.Size(100, 42)
        Me.rbReceive_T.TabIndex = 24
        Me.rbReceive_T.Text = "Traditional Chinese"
        Me.rbReceive_T.UseVisualStyleBackColor = True
        '
        'rbReceive_U
        '
        Me.rbReceive_U.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbReceive_U.Location = New System.Drawing.Point(99, 414)
        Me.rbReceive_U.Name = "rbReceive_U"
        Me.rbReceive_U.Size = New System.Drawing.Size(98, 40)
        Me.rbReceive_U.TabIndex = 23
        Me.rbReceive_U.Text = "Unicode (UTF-8~32)"
        Me.rbReceive_U.UseVisualStyleBackColor = True
        '
        'rbReceive_B
        '
        Me.rbReceive_B.Checked = True
        Me.rbReceive_B.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbReceive_B.Location = New System.Drawing.Point(8, 418)
        Me.rbReceive_B.Name = "rbReceive_B"
        Me.rbReceive_B.Size = New System.Drawing.Size(108, 34)
        Me.rbReceive_B.TabIndex = 22
        Me.rbReceive_B.TabStop = True
        Me.rbReceive_B.Text = "Binary (DBCS When Switch)"
        Me.rbReceive_B.UseVisualStyleBackColor = True
        '
        'rbReceive_A
        '
        Me.rbReceive_A.AutoSize = True
        Me.rbReceive_A.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbReceive_A.Location = New System.Drawing.Point(8, 399)
        Me.rbReceive_A.Name = "rbReceive_A"
        Me.rbReceive_A.Size = New System.Drawing.Size(56, 19)
        Me.rbReceive_A.TabIndex = 21
        Me.rbReceive_A.Text = "ASCII"
        Me.rbReceive_A.UseVisualStyleBackColor = True
        '
        'chkShowIt
        '
        Me.chkShowIt.AutoSize = True
        Me.chkShowIt.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkShowIt.Location = New System.Drawing.Point(131, 463)
        Me.chkShowIt.Name = "chkShowIt"
        Me.chkShowIt.Size = New System.Drawing.Size(96, 19)
        Me.chkShowIt.TabIndex = 16
        Me.chkShowIt.Text = "Display Head."
        Me.chkShowIt.UseVisualStyleBackColor = True
        '
        'btnAbout
        '
        Me.btnAbout.BackColor = System.Drawing.Color.Teal
        Me.btnAbout.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbout.Location = New System.Drawing.Point(257, 454)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(91, 31)
        Me.btnAbout.TabIndex = 6
        Me.btnAbout.Text = "About"
        Me.btnAbout.UseVisualStyleBackColor = False
        '
        'btnRClear
        '
        Me.btnRClear.BackColor = System.Drawing.Color.Teal
        Me.btnRClear.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRClear.Location = New System.Drawing.Point(370, 454)
        Me.btnRClear.Name = "btnRClear"
        Me.btnRClear.Size = New System.Drawing.Size(95, 31)
        Me.btnRClear.TabIndex = 5
        Me.btnRClear.Text = "Clear"
        Me.btnRClear.UseVisualStyleBackColor = False
        '
        'SerialPort1
        '
        Me.SerialPort1.ReadBufferSize = 1200
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnClose.Font = New System.Drawing.Font("MS PGothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(671, 567)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(111, 28)
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "Comm Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'chkAutoLoadMain
        '
        Me.chkAutoLoadMain.AutoSize = True
        Me.chkAutoLoadMain.Checked = True
        Me.chkAutoLoadMain.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoLoadMain.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoLoadMain.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkAutoLoadMain.Location = New System.Drawing.Point(318, 573)
        Me.chkAutoLoadMain.Name = "chkAutoLoadMain"
        Me.chkAutoLoadMain.Size = New System.Drawing.Size(152, 19)
        Me.chkAutoLoadMain.TabIndex = 28
        Me.chkAutoLoadMain.Text = "Auto Load All Next Time."
        Me.chkAutoLoadMain.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.Color.Teal
        Me.btnLoad.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoad.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnLoad.Location = New System.Drawing.Point(151, 564)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(70, 31)
        Me.btnLoad.TabIndex = 27
        Me.btnLoad.Text = "Load All"
        Me.btnLoad.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Teal
        Me.btnSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnSave.Location = New System.Drawing.Point(227, 564)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 31)
        Me.btnSave.TabIndex = 26
        Me.btnSave.Text = "Save All"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnFormat
        '
        Me.btnFormat.BackColor = System.Drawing.Color.Gray
        Me.btnFormat.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFormat.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnFormat.Location = New System.Drawing.Point(1049, 565)
        Me.btnFormat.Name = "btnFormat"
        Me.btnFormat.Size = New System.Drawing.Size(86, 31)
        Me.btnFormat.TabIndex = 180
        Me.btnFormat.Text = "Tool"
        Me.btnFormat.UseVisualStyleBackColor = False
        '
        'btnHE
        '
        Me.btnHE.BackColor = System.Drawing.Color.Red
        Me.btnHE.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHE.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnHE.Location = New System.Drawing.Point(45, 565)
        Me.btnHE.Name = "btnHE"
        Me.btnHE.Size = New System.Drawing.Size(100, 30)
        Me.btnHE.TabIndex = 183
        Me.btnHE.Text = "Head Setting"
        Me.btnHE.UseVisualStyleBackColor = False
        '
        'chkRemember
        '
        Me.chkRemember.AutoSize = True
        Me.chkRemember.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemember.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkRemember.Location = New System.Drawing.Point(314, 640)
        Me.chkRemember.Name = "chkRemember"
        Me.chkRemember.Size = New System.Drawing.Size(471, 19)
        Me.chkRemember.TabIndex = 32
        Me.chkRemember.Text = "Using the Universal other Five Code REMEMBER mode for Switch to Universal Encodin" & "g !"
        Me.chkRemember.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.參數設定ToolStripMenuItem, Me.HelpToolStripMenuItem, Me.AAboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1273, 24)
        Me.MenuStrip1.TabIndex = 184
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
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsColorButton, Me.tslbSelectionColor})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1273, 25)
        Me.ToolStrip1.TabIndex = 185
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsColorButton
        '
        Me.tsColorButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsColorButton.Image = CType(resources.GetObject("tsColorButton.Image"), System.Drawing.Image)
        Me.tsColorButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsColorButton.Name = "tsColorButton"
        Me.tsColorButton.Size = New System.Drawing.Size(23, 22)
        Me.tsColorButton.Text = "ToolStripButton1"
        '
        'tslbSelectionColor
        '
        Me.tslbSelectionColor.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.tslbSelectionColor.ForeColor = System.Drawing.Color.Black
        Me.tslbSelectionColor.Name = "tslbSelectionColor"
        Me.tslbSelectionColor.Size = New System.Drawing.Size(121, 22)
        Me.tslbSelectionColor.Text = "Sender Hilight Color"
        '
        'chkPreTransB
        '
        Me.chkPreTransB.AutoSize = True
        Me.chkPreTransB.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPreTransB.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkPreTransB.Location = New System.Drawing.Point(314, 616)
        Me.chkPreTransB.Name = "chkPreTransB"
        Me.chkPreTransB.Size = New System.Drawing.Size(372, 19)
        Me.chkPreTransB.TabIndex = 186
        Me.chkPreTransB.Text = "Unicode Pre-Translate to Chinese DBCS when unicode switch to ASCII"
        Me.chkPreTransB.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Teal
        Me.btnExit.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnExit.Location = New System.Drawing.Point(1157, 564)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(102, 30)
        Me.btnExit.TabIndex = 187
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnTotalCS
        '
        Me.btnTotalCS.BackColor = System.Drawing.Color.Maroon
        Me.btnTotalCS.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.btnTotalCS.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnTotalCS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTotalCS.Location = New System.Drawing.Point(805, 566)
        Me.btnTotalCS.Name = "btnTotalCS"
        Me.btnTotalCS.Size = New System.Drawing.Size(149, 30)
        Me.btnTotalCS.TabIndex = 199
        Me.btnTotalCS.Text = "Receive Total SUM"
        Me.btnTotalCS.UseVisualStyleBackColor = False
        '
        'txtChkSum
        '
        Me.txtChkSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum.Location = New System.Drawing.Point(960, 571)
        Me.txtChkSum.Name = "txtChkSum"
        Me.txtChkSum.ReadOnly = True
        Me.txtChkSum.Size = New System.Drawing.Size(74, 21)
        Me.txtChkSum.TabIndex = 198
        '
        'btnSenderSum
        '
        Me.btnSenderSum.BackColor = System.Drawing.Color.Maroon
        Me.btnSenderSum.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.btnSenderSum.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSenderSum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSenderSum.Location = New System.Drawing.Point(56, 616)
        Me.btnSenderSum.Name = "btnSenderSum"
        Me.btnSenderSum.Size = New System.Drawing.Size(149, 30)
        Me.btnSenderSum.TabIndex = 201
        Me.btnSenderSum.Text = "Sender Total SUM"
        Me.btnSenderSum.UseVisualStyleBackColor = False
        '
        'txtSenderSum
        '
        Me.txtSenderSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSenderSum.Location = New System.Drawing.Point(211, 621)
        Me.txtSenderSum.Name = "txtSenderSum"
        Me.txtSenderSum.ReadOnly = True
        Me.txtSenderSum.Size = New System.Drawing.Size(74, 21)
        Me.txtSenderSum.TabIndex = 200
        '
        'frmBig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(1273, 704)
        Me.Controls.Add(Me.btnSenderSum)
        Me.Controls.Add(Me.txtSenderSum)
        Me.Controls.Add(Me.btnTotalCS)
        Me.Controls.Add(Me.txtChkSum)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.chkPreTransB)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.chkRemember)
        Me.Controls.Add(Me.btnHE)
        Me.Controls.Add(Me.btnFormat)
        Me.Controls.Add(Me.chkAutoLoadMain)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOpen)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(1280, 735)
        Me.Name = "frmBig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PrefectComm RS-232 Communication Protocal Develoment & Testing Software(Big Cont" &
    "ext)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
