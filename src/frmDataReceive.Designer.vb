<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataReceive
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnTotalCS = New System.Windows.Forms.Button()
        Me.txtChkSum = New System.Windows.Forms.TextBox()
        Me.rbReceive_V = New System.Windows.Forms.RadioButton()
        Me.cmbUniversal = New System.Windows.Forms.ComboBox()
        Me.rbReceive_S = New System.Windows.Forms.RadioButton()
        Me.rbReceive_T = New System.Windows.Forms.RadioButton()
        Me.rbReceive_U = New System.Windows.Forms.RadioButton()
        Me.rbReceive_B = New System.Windows.Forms.RadioButton()
        Me.rbReceive_A = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnReceiveClear = New System.Windows.Forms.Button()
        Me.txtReceive = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnTotalCS
        '
        Me.btnTotalCS.BackColor = System.Drawing.Color.Maroon
        Me.btnTotalCS.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.btnTotalCS.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnTotalCS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTotalCS.Location = New System.Drawing.Point(460, 634)
        Me.btnTotalCS.Name = "btnTotalCS"
        Me.btnTotalCS.Size = New System.Drawing.Size(127, 30)
        Me.btnTotalCS.TabIndex = 197
        Me.btnTotalCS.Text = "Total ChkSUM"
        Me.btnTotalCS.UseVisualStyleBackColor = False
        '
        'txtChkSum
        '
        Me.txtChkSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChkSum.Location = New System.Drawing.Point(593, 639)
        Me.txtChkSum.Name = "txtChkSum"
        Me.txtChkSum.ReadOnly = True
        Me.txtChkSum.Size = New System.Drawing.Size(74, 22)
        Me.txtChkSum.TabIndex = 196
        '
        'rbReceive_V
        '
        Me.rbReceive_V.AutoSize = True
        Me.rbReceive_V.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.rbReceive_V.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.rbReceive_V.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbReceive_V.Location = New System.Drawing.Point(526, 18)
        Me.rbReceive_V.Name = "rbReceive_V"
        Me.rbReceive_V.Size = New System.Drawing.Size(124, 19)
        Me.rbReceive_V.TabIndex = 195
        Me.rbReceive_V.TabStop = True
        Me.rbReceive_V.Text = "Universal Encoding :"
        Me.rbReceive_V.UseVisualStyleBackColor = True
        '
        'cmbUniversal
        '
        Me.cmbUniversal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmbUniversal.FormattingEnabled = True
        Me.cmbUniversal.Items.AddRange(New Object() {"IBM EBCDIC (Amrica Canada)", "OEM America", "IBM EBCDIC (International)", "Arabian (ASMO 708)", "Arabian (DOS)", "Greece (DOS)", "Baltic (DOS)", "Western Europe (DOS)", "Center Europe (DOS)", "OEM Slavonic", "Turkey (DOS)", "OEM Latin 1", "Protugal (DOS)", "Iceland (DOS)", "Hebrew (DOS)", "Canada France (DOS)", "Arabian (864)", "North Europe (DOS)", "Slavonic (DOS)", "Greece , Modern (DOS)", "IBM EBCDIC Latin 2", "Thailand (Windows)", "IBM EBCDIC (Greece Modern)", "Japanese (Shift-JIS)", "Simplified Chinese", "Korean", "Traditional Chinese", "IBM EBCDIC (Latin 5)", "IBM  Latin 1", "IBM EBCDIC (Amarica-Canada-Europe)", "IBM EBCDIC (Germany-Europe)", "IBM EBCDIC (Denmark-Norway-Europe)", "IBM EBCDIC (Finland-Sweden-Europe)", "IBM EBCDIC (Italy-Europe)", "IBM EBCDIC (Spain-Europe)", "IBM EBCDIC (England-Europe)", "IBM EBCDIC (Fance-Europe)", "IBM EBCDIC (Internal-Europe)", "IBM EBCDIC (Iceland-Europe)", "UTF16", "Center Europe (Windows)", "Slavonic (Windows)", "Western Europe (Windows)", "Greece (Windows)", "Turkey (Windows)", "Heberw (Windows)", "Arabian (Windows)", "Baltic (Windows)", "Vietnam (Windows)", "Korean (Johab)", "Western Europe (Mac)", "Japanese (Mac)", "Tranditional Chinese (Mac)", "Korean (Mac)", "Arabian (Mac)", "Hebrew (Mac)", "Greece (Mac)", "Slavonic (Mac)", "Simplified Chinese (Mac)", "Rumania (Mac)", "Ukrainan (Mac)", "Thailand (Mac)", "Center Europe (Mac)", "Iceland (Mac)", "Turkey (Mac)", "Croatia (Mac)", "Tranditional Chinese (CNS)", "TCA Taiwan", "Tranditional Chinese (ETEN)", "IBM5550 Taiwan", "TeleText Taiwan", "Wang Taiwan", "Western Europe (IAS)", "Germany (IAS)", "Sweden (IAS)", "Norway (IAS)", "T.61", "ISO-6937", "IBM EBCDIC (Germany)", "IBM EBCDIC (Denmark-Norway)", "IBM EBCDIC (Finland-Sweden)", "IBM EBCDIC (Italy)", "IBM EBCDIC (Spain)", "IBM EBCDIC (England)", "IBM EBCDIC (Japanese Katakana)", "IBM EBCDIC (Fance)", "IBM EBCDIC (Arabian)", "IBM EBCDIC (Greece)", "IBM EBCDIC (Hebrew)", "IBM EBCDIC (Korean Expand)", "IBM EBCDIC (Thailand)", "Slavonic (KOI8-R)", "IBM EBCDIC (Iceland)", "IBM EBCDIC (Slavonic Russian)", "IBM EBCDIC (Turkey)", "IBM Latin 1", "Japanese (JIS 0208-1990 and 0212-1990)", "Simplified Chinese (GB2312-80)", "Korean Wansung", "IBM EBCDIC (Slavonic Serbia-Bulgaria)", "Slavonic (KOI8-U)", "Wisterm Europe (ISO)", "Center Europe (ISO)", "Latin 3 (ISO)", "Baltic (ISO)", "Slavonic (ISO)", "Arabian (ISO)", "Greece (ISO)", "Hebrew (ISO-Visual)", "Turkey (ISO)", "Estonia (ISO)", "Latin 9 (ISO)", "Europe", "Heberw (ISO-Logical)", "Japanese (JIS)", "Japanese (JIS-Allow 1 Byte Katakana)", "Japanese (JIS-Allow 1 Byte Katakana-SO/SI)", "Korean (ISO)", "Simplified Chinese (ISO-2022)", "Japanese (EUC)", "Simplified Chinese (EUC)", "Korean (EUC)", "Simplified Chinese (HZ)", "Simplified Chinese (GB18030)", "ISCII Sanskrit", "ISCII Bangladesh", "ISCII Tamil", "ISCII Telugu", "ISCII Assamese", "ISCII Odia", "ISCII Kannada", "ISCII Malaysia", "ISCII Gujarati", "ISCII Punjabi"})
        Me.cmbUniversal.Location = New System.Drawing.Point(526, 37)
        Me.cmbUniversal.Name = "cmbUniversal"
        Me.cmbUniversal.Size = New System.Drawing.Size(262, 23)
        Me.cmbUniversal.TabIndex = 194
        '
        'rbReceive_S
        '
        Me.rbReceive_S.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.rbReceive_S.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.rbReceive_S.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbReceive_S.Location = New System.Drawing.Point(437, 23)
        Me.rbReceive_S.Name = "rbReceive_S"
        Me.rbReceive_S.Size = New System.Drawing.Size(83, 37)
        Me.rbReceive_S.TabIndex = 193
        Me.rbReceive_S.Text = "Simpilified Chinese"
        Me.rbReceive_S.UseVisualStyleBackColor = True
        '
        'rbReceive_T
        '
        Me.rbReceive_T.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.rbReceive_T.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.rbReceive_T.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbReceive_T.Location = New System.Drawing.Point(348, 20)
        Me.rbReceive_T.Name = "rbReceive_T"
        Me.rbReceive_T.Size = New System.Drawing.Size(100, 39)
        Me.rbReceive_T.TabIndex = 192
        Me.rbReceive_T.Text = "Traditional Chinese"
        Me.rbReceive_T.UseVisualStyleBackColor = True
        '
        'rbReceive_U
        '
        Me.rbReceive_U.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.rbReceive_U.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.rbReceive_U.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbReceive_U.Location = New System.Drawing.Point(267, 20)
        Me.rbReceive_U.Name = "rbReceive_U"
        Me.rbReceive_U.Size = New System.Drawing.Size(86, 37)
        Me.rbReceive_U.TabIndex = 191
        Me.rbReceive_U.Text = "Unicode (UTF-8~32)"
        Me.rbReceive_U.UseVisualStyleBackColor = True
        '
        'rbReceive_B
        '
        Me.rbReceive_B.Checked = True
        Me.rbReceive_B.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.rbReceive_B.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.rbReceive_B.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbReceive_B.Location = New System.Drawing.Point(141, 20)
        Me.rbReceive_B.Name = "rbReceive_B"
        Me.rbReceive_B.Size = New System.Drawing.Size(67, 35)
        Me.rbReceive_B.TabIndex = 190
        Me.rbReceive_B.TabStop = True
        Me.rbReceive_B.Text = "Binary"
        Me.rbReceive_B.UseVisualStyleBackColor = True
        '
        'rbReceive_A
        '
        Me.rbReceive_A.AutoSize = True
        Me.rbReceive_A.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.rbReceive_A.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.rbReceive_A.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbReceive_A.Location = New System.Drawing.Point(208, 30)
        Me.rbReceive_A.Name = "rbReceive_A"
        Me.rbReceive_A.Size = New System.Drawing.Size(56, 19)
        Me.rbReceive_A.TabIndex = 189
        Me.rbReceive_A.Text = "ASCII"
        Me.rbReceive_A.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Ivory
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(36, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "Data Receive："
        '
        'btnReceiveClear
        '
        Me.btnReceiveClear.BackColor = System.Drawing.Color.White
        Me.btnReceiveClear.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.btnReceiveClear.ForeColor = System.Drawing.SystemColors.InfoText
        Me.btnReceiveClear.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnReceiveClear.Location = New System.Drawing.Point(697, 635)
        Me.btnReceiveClear.Name = "btnReceiveClear"
        Me.btnReceiveClear.Size = New System.Drawing.Size(96, 29)
        Me.btnReceiveClear.TabIndex = 187
        Me.btnReceiveClear.Text = "Clear"
        Me.btnReceiveClear.UseVisualStyleBackColor = False
        '
        'txtReceive
        '
        Me.txtReceive.BackColor = System.Drawing.SystemColors.Window
        Me.txtReceive.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtReceive.Location = New System.Drawing.Point(33, 67)
        Me.txtReceive.MaxLength = 2147483647
        Me.txtReceive.Multiline = True
        Me.txtReceive.Name = "txtReceive"
        Me.txtReceive.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReceive.Size = New System.Drawing.Size(805, 555)
        Me.txtReceive.TabIndex = 186
        '
        'frmDataReceive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.IndianRed
        Me.ClientSize = New System.Drawing.Size(870, 682)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnTotalCS)
        Me.Controls.Add(Me.txtChkSum)
        Me.Controls.Add(Me.rbReceive_V)
        Me.Controls.Add(Me.cmbUniversal)
        Me.Controls.Add(Me.rbReceive_S)
        Me.Controls.Add(Me.rbReceive_T)
        Me.Controls.Add(Me.rbReceive_U)
        Me.Controls.Add(Me.rbReceive_B)
        Me.Controls.Add(Me.rbReceive_A)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnReceiveClear)
        Me.Controls.Add(Me.txtReceive)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmDataReceive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Multi Section Mode Data Receive"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTotalCS As System.Windows.Forms.Button
    Friend WithEvents txtChkSum As System.Windows.Forms.TextBox
    Friend WithEvents rbReceive_V As System.Windows.Forms.RadioButton
    Friend WithEvents cmbUniversal As System.Windows.Forms.ComboBox
    Friend WithEvents rbReceive_S As System.Windows.Forms.RadioButton
    Friend WithEvents rbReceive_T As System.Windows.Forms.RadioButton
    Friend WithEvents rbReceive_U As System.Windows.Forms.RadioButton
    Friend WithEvents rbReceive_B As System.Windows.Forms.RadioButton
    Friend WithEvents rbReceive_A As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnReceiveClear As System.Windows.Forms.Button
    Friend WithEvents txtReceive As System.Windows.Forms.TextBox
End Class
