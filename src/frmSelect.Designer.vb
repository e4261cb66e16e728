<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelect
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbUniversal_U = New System.Windows.Forms.ComboBox()
        Me.rbUniversal = New System.Windows.Forms.RadioButton()
        Me.rbJapanese = New System.Windows.Forms.RadioButton()
        Me.rbKorean = New System.Windows.Forms.RadioButton()
        Me.rbSimplified = New System.Windows.Forms.RadioButton()
        Me.rbTraditional = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbUniversal_U)
        Me.GroupBox1.Controls.Add(Me.rbUniversal)
        Me.GroupBox1.Controls.Add(Me.rbJapanese)
        Me.GroupBox1.Controls.Add(Me.rbKorean)
        Me.GroupBox1.Controls.Add(Me.rbSimplified)
        Me.GroupBox1.Controls.Add(Me.rbTraditional)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(268, 185)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Unicode Selection"
        '
        'cmbUniversal_U
        '
        Me.cmbUniversal_U.DisplayMember = "23"
        Me.cmbUniversal_U.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUniversal_U.FormattingEnabled = True
        Me.cmbUniversal_U.Items.AddRange(New Object() {"IBM EBCDIC (Amrica Canada)", "OEM America", "IBM EBCDIC (International)", "Arabian (ASMO 708)", "Arabian (DOS)", "Greece (DOS)", "Baltic (DOS)", "Western Europe (DOS)", "Center Europe (DOS)", "OEM Slavonic", "Turkey (DOS)", "OEM Latin 1", "Protugal (DOS)", "Iceland (DOS)", "Hebrew (DOS)", "Canada France (DOS)", "Arabian (864)", "North Europe (DOS)", "Slavonic (DOS)", "Greece , Modern (DOS)", "IBM EBCDIC Latin 2", "Thailand (Windows)", "IBM EBCDIC (Greece Modern)", "Japanese (Shift-JIS)", "Simplified Chinese", "Korean", "IBM EBCDIC (Latin 5)", "IBM  Latin 1", "IBM EBCDIC (Amarica-Canada-Europe)", "IBM EBCDIC (Germany-Europe)", "IBM EBCDIC (Denmark-Norway-Europe)", "IBM EBCDIC (Finland-Sweden-Europe)", "IBM EBCDIC (Italy-Europe)", "IBM EBCDIC (Spain-Europe)", "IBM EBCDIC (England-Europe)", "IBM EBCDIC (Fance-Europe)", "IBM EBCDIC (Internal-Europe)", "IBM EBCDIC (Iceland-Europe)", "Center Europe (Windows)", "Slavonic (Windows)", "Western Europe (Windows)", "Greece (Windows)", "Turkey (Windows)", "Heberw (Windows)", "Arabian (Windows)", "Baltic (Windows)", "Vietnam (Windows)", "Korean (Johab)", "Western Europe (Mac)", "Japanese (Mac)", "Tranditional Chinese (Mac)", "Korean (Mac)", "Arabian (Mac)", "Hebrew (Mac)", "Greece (Mac)", "Slavonic (Mac)", "Simplified Chinese (Mac)", "Rumania (Mac)", "Ukrainan (Mac)", "Thailand (Mac)", "Center Europe (Mac)", "Iceland (Mac)", "Turkey (Mac)", "Croatia (Mac)", "Tranditional Chinese (CNS)", "TCA Taiwan", "Tranditional Chinese (ETEN)", "IBM5550 Taiwan", "TeleText Taiwan", "Wang Taiwan", "Western Europe (IAS)", "Germany (IAS)", "Sweden (IAS)", "Norway (IAS)", "T.61", "ISO-6937", "IBM EBCDIC (Germany)", "IBM EBCDIC (Denmark-Norway)", "IBM EBCDIC (Finland-Sweden)", "IBM EBCDIC (Italy)", "IBM EBCDIC (Spain)", "IBM EBCDIC (England)", "IBM EBCDIC (Japanese Katakana)", "IBM EBCDIC (Fance)", "IBM EBCDIC (Arabian)", "IBM EBCDIC (Greece)", "IBM EBCDIC (Hebrew)", "IBM EBCDIC (Korean Expand)", "IBM EBCDIC (Thailand)", "Slavonic (KOI8-R)", "IBM EBCDIC (Iceland)", "IBM EBCDIC (Slavonic Russian)", "IBM EBCDIC (Turkey)", "IBM Latin 1", "Japanese (JIS 0208-1990 and 0212-1990)", "Simplified Chinese (GB2312-80)", "Korean Wansung", "IBM EBCDIC (Slavonic Serbia-Bulgaria)", "Slavonic (KOI8-U)", "Wisterm Europe (ISO)", "Center Europe (ISO)", "Latin 3 (ISO)", "Baltic (ISO)", "Slavonic (ISO)", "Arabian (ISO)", "Greece (ISO)", "Hebrew (ISO-Visual)", "Turkey (ISO)", "Estonia (ISO)", "Latin 9 (ISO)", "Europe", "Heberw (ISO-Logical)", "Japanese (JIS)", "Japanese (JIS-Allow 1 Byte Katakana)", "Japanese (JIS-Allow 1 Byte Katakana-SO/SI)", "Korean (ISO)", "Simplified Chinese (ISO-2022)", "Japanese (EUC)", "Simplified Chinese (EUC)", "Korean (EUC)", "Simplified Chinese (HZ)", "Simplified Chinese (GB18030)", "ISCII Sanskrit", "ISCII Bangladesh", "ISCII Tamil", "ISCII Telugu", "ISCII Assamese", "ISCII Odia", "ISCII Kannada", "ISCII Malaysia", "ISCII Gujarati", "ISCII Punjabi"})
        Me.cmbUniversal_U.Location = New System.Drawing.Point(30, 142)
        Me.cmbUniversal_U.Name = "cmbUniversal_U"
        Me.cmbUniversal_U.Size = New System.Drawing.Size(218, 23)
        Me.cmbUniversal_U.TabIndex = 88
        Me.cmbUniversal_U.ValueMember = "23"
        '
        'rbUniversal
        '
        Me.rbUniversal.AutoSize = True
        Me.rbUniversal.Location = New System.Drawing.Point(30, 120)
        Me.rbUniversal.Name = "rbUniversal"
        Me.rbUniversal.Size = New System.Drawing.Size(157, 16)
        Me.rbUniversal.TabIndex = 4
        Me.rbUniversal.Text = "Universal Encoding Unicode"
        Me.rbUniversal.UseVisualStyleBackColor = True
        '
        'rbJapanese
        '
        Me.rbJapanese.AutoSize = True
        Me.rbJapanese.Location = New System.Drawing.Point(30, 98)
        Me.rbJapanese.Name = "rbJapanese"
        Me.rbJapanese.Size = New System.Drawing.Size(63, 16)
        Me.rbJapanese.TabIndex = 3
        Me.rbJapanese.Text = "Japanese"
        Me.rbJapanese.UseVisualStyleBackColor = True
        '
        'rbKorean
        '
        Me.rbKorean.AutoSize = True
        Me.rbKorean.Location = New System.Drawing.Point(30, 76)
        Me.rbKorean.Name = "rbKorean"
        Me.rbKorean.Size = New System.Drawing.Size(57, 16)
        Me.rbKorean.TabIndex = 2
        Me.rbKorean.Text = "Korean"
        Me.rbKorean.UseVisualStyleBackColor = True
        '
        'rbSimplified
        '
        Me.rbSimplified.AutoSize = True
        Me.rbSimplified.Location = New System.Drawing.Point(30, 54)
        Me.rbSimplified.Name = "rbSimplified"
        Me.rbSimplified.Size = New System.Drawing.Size(71, 16)
        Me.rbSimplified.TabIndex = 1
        Me.rbSimplified.Text = "Simplified"
        Me.rbSimplified.UseVisualStyleBackColor = True
        '
        'rbTraditional
        '
        Me.rbTraditional.AutoSize = True
        Me.rbTraditional.Checked = True
        Me.rbTraditional.Location = New System.Drawing.Point(30, 32)
        Me.rbTraditional.Name = "rbTraditional"
        Me.rbTraditional.Size = New System.Drawing.Size(74, 16)
        Me.rbTraditional.TabIndex = 0
        Me.rbTraditional.TabStop = True
        Me.rbTraditional.Text = "Traditional"
        Me.rbTraditional.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(196, 215)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 254)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmSelect"
        Me.Text = "Unicode Selection"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSimplified As System.Windows.Forms.RadioButton
    Friend WithEvents rbTraditional As System.Windows.Forms.RadioButton
    Friend WithEvents rbJapanese As System.Windows.Forms.RadioButton
    Friend WithEvents rbKorean As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents rbUniversal As System.Windows.Forms.RadioButton
    Friend WithEvents cmbUniversal_U As System.Windows.Forms.ComboBox
End Class
