' SecLoad restores the multi-section form from application settings and only reads My.Settings,
' never writes it. It first checks the stored send-mode radio button and seeds the 23 per-section
' old-mode fields, either to that mode or to zero depending on the binary-context flag. It then
' copies the serial-port combo indices into RSettings and loads the 23 zero-first flags. Each
' flagged section's stored text is converted into its bData array, and the section textboxes are
' filled according to the context flag and the checked radio button. The order matters because the
' flags array and the radio button state set early are read by the later section loops.
Option Strict Off
Imports System
Imports System.IO.Ports

Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Steps depend on earlier ones: intMode seeds the old-mode fields, the radio button checked at
    ''' the start decides the ElseIf branch further down, and blnBinaryCZeroFirst must be filled
    ''' before either section block reads it.
    ''' </summary>
    Private Sub SecLoad()


        Dim intMode As Int32

        ' The stored rbSend value is used as a position in GroupBox1.Controls and, outside binary
        ' context, also becomes the starting old mode for every section.
        intMode = My.Settings.rbSend
        ' Controls(intMode) picks a control by its position in the group box's collection, not by
        ' name, so the designer's control order decides which button a stored value selects. A
        ' value past the end throws, and a non-RadioButton control at that position makes CType
        ' throw InvalidCastException. Setting Checked can raise CheckedChanged handlers before the
        ' rest of this method runs.
        CType(Me.GroupBox1.Controls(intMode), RadioButton).Checked = True


        ' ComboBox.SelectedIndex accepts only -1 through Items.Count - 1 and throws
        ' ArgumentOutOfRangeException otherwise. For example, with 23 items (0 to 22), the fixed
        ' 23 in the Else branch is out of range, and so is a stored value that the CInt conversion
        ' brings outside that range.
        If My.Settings.AutoLoad Then
            cmbUniversalM.SelectedIndex = CInt(My.Settings.cmbUniversalM)
        Else
            cmbUniversalM.SelectedIndex = 23       '可能運行到 table 範圍之外
        End If

        ' The cached flag drives three things: the button caption, how the old-mode fields are
        ' seeded just below, and, further down, whether all 23 textboxes are filled regardless of
        ' flags or content.
        blnBinaryContex = My.Settings.BinaryContext

        ' Outside binary context every section starts from the same mode. For example, a stored
        ' rbSend of 2 sets all 23 intSOldMode fields to 2.
        If blnBinaryContex = False Then

            btnContextMode.Text = "Not_Binary Context"
            intSOldMode1 = intMode
            intSOldMode2 = intMode
            intSOldMode3 = intMode
            intSOldMode4 = intMode
            intSOldMode5 = intMode
            intSOldMode6 = intMode
            intSOldMode7 = intMode
            intSOldMode8 = intMode
            intSOldMode9 = intMode
            intSOldMode10 = intMode
            intSOldMode11 = intMode
            intSOldMode12 = intMode
            intSOldMode13 = intMode
            intSOldMode14 = intMode
            intSOldMode15 = intMode
            intSOldMode16 = intMode
            intSOldMode17 = intMode
            intSOldMode18 = intMode
            intSOldMode19 = intMode
            intSOldMode20 = intMode
            intSOldMode21 = intMode
            intSOldMode22 = intMode
            intSOldMode23 = intMode

        Else

            ' In binary context intMode is ignored and every section's old mode is forced to 0,
            ' whatever radio button was checked above.
            btnContextMode.Text = "Now is Binary Context"
            intSOldMode1 = 0         '1->0
            intSOldMode2 = 0        '1->0
            intSOldMode3 = 0        '1->0
            intSOldMode4 = 0        '1->0
            intSOldMode5 = 0        '1->0
            intSOldMode6 = 0        '1->0
            intSOldMode7 = 0        '1->0
            intSOldMode8 = 0        '1->0
            intSOldMode9 = 0        '1->0
            intSOldMode10 = 0         '1->0
            intSOldMode11 = 0         '1->0
            intSOldMode12 = 0         '1->0
            intSOldMode13 = 0         '1->0
            intSOldMode14 = 0         '1->0
            intSOldMode15 = 0         '1->0
            intSOldMode16 = 0         '1->0
            intSOldMode17 = 0         '1->0
            intSOldMode18 = 0         '1->0
            intSOldMode19 = 0         '1->0
            intSOldMode20 = 0         '1->0
            intSOldMode21 = 0         '1->0
            intSOldMode22 = 0         '1->0
            intSOldMode23 = 0         '1->0

        End If

        ' Either branch writes all six serial-port indices, so RSettings never keeps stale values
        ' from an earlier load. Index 0 picks the first item of each list, and blnAutoLoad records
        ' which branch ran.
        If My.Settings.AutoLoad Then

            RSettings.cmbComnSelectedIndex = My.Settings.cmbCOMnSelectedIndex
            RSettings.cmbBaudSelectedIndex = My.Settings.cmbBaudSelectedIndex
            RSettings.cmbParitySelectedIndex = My.Settings.cmbParitySelectedIndex
            RSettings.cmbDataBitsSelectedIndex = My.Settings.cmbDataBitsSelectedIndex
            RSettings.cmbStopBitsSelectedIndex = My.Settings.cmbStopBitsSelectedIndex
            RSettings.cmbHandShakingSelectedIndex = My.Settings.cmbHandShakingSelectedIndex
            RSettings.blnAutoLoad = True
        Else

            RSettings.cmbComnSelectedIndex = 0
            RSettings.cmbBaudSelectedIndex = 0
            RSettings.cmbParitySelectedIndex = 0
            RSettings.cmbDataBitsSelectedIndex = 0
            RSettings.cmbStopBitsSelectedIndex = 0
            RSettings.cmbHandShakingSelectedIndex = 0
            RSettings.blnAutoLoad = False

        End If

        ' Array index equals section number minus one, so index 0 belongs to Sec1 and index 22 to
        ' Sec23. The array must hold at least 23 elements, or the last assignment throws.
        blnBinaryCZeroFirst(0) = My.Settings.BinaryCZeroF0
        blnBinaryCZeroFirst(1) = My.Settings.BinaryCZeroF1
        blnBinaryCZeroFirst(2) = My.Settings.BinaryCZeroF2
        blnBinaryCZeroFirst(3) = My.Settings.BinaryCZeroF3
        blnBinaryCZeroFirst(4) = My.Settings.BinaryCZeroF4
        blnBinaryCZeroFirst(5) = My.Settings.BinaryCZeroF5
        blnBinaryCZeroFirst(6) = My.Settings.BinaryCZeroF6
        blnBinaryCZeroFirst(7) = My.Settings.BinaryCZeroF7
        blnBinaryCZeroFirst(8) = My.Settings.BinaryCZeroF8
        blnBinaryCZeroFirst(9) = My.Settings.BinaryCZeroF9
        blnBinaryCZeroFirst(10) = My.Settings.BinaryCZeroF10
        blnBinaryCZeroFirst(11) = My.Settings.BinaryCZeroF11
        blnBinaryCZeroFirst(12) = My.Settings.BinaryCZeroF12
        blnBinaryCZeroFirst(13) = My.Settings.BinaryCZeroF13
        blnBinaryCZeroFirst(14) = My.Settings.BinaryCZeroF14
        blnBinaryCZeroFirst(15) = My.Settings.BinaryCZeroF15
        blnBinaryCZeroFirst(16) = My.Settings.BinaryCZeroF16
        blnBinaryCZeroFirst(17) = My.Settings.BinaryCZeroF17
        blnBinaryCZeroFirst(18) = My.Settings.BinaryCZeroF18
        blnBinaryCZeroFirst(19) = My.Settings.BinaryCZeroF19
        blnBinaryCZeroFirst(20) = My.Settings.BinaryCZeroF20
        blnBinaryCZeroFirst(21) = My.Settings.BinaryCZeroF21
        blnBinaryCZeroFirst(22) = My.Settings.BinaryCZeroF22

        ' In Visual Basic a Nothing string compares equal to "", so a missing setting is skipped
        ' the same as an empty one. VB's And evaluates both operands, which is harmless here since
        ' neither has side effects. When the block is skipped, bData1 and the textbox keep
        ' whatever they held before.
        If blnBinaryCZeroFirst(0) And My.Settings.Sec1Context <> "" Then

            ' The stored text is converted into the byte data the section uses, while the textbox
            ' below shows the same stored string unchanged.
            bData1 = CBinShowStr2BinA(My.Settings.Sec1Context)


            Sec1Context.Text = My.Settings.Sec1Context

        End If

        ' Same pattern as section 1, with flag index 1 for section 2. Each following block shifts
        ' both the flag index and the section number by one.
        If blnBinaryCZeroFirst(1) And My.Settings.Sec2Context <> "" Then

            bData2 = CBinShowStr2BinA(My.Settings.Sec2Context)


            Sec2Context.Text = My.Settings.Sec2Context
        End If

        If blnBinaryCZeroFirst(2) And My.Settings.Sec3Context <> "" Then
            bData3 = CBinShowStr2BinA(My.Settings.Sec3Context)

            Sec3Context.Text = My.Settings.Sec3Context
        End If

        If blnBinaryCZeroFirst(3) And My.Settings.Sec4Context <> "" Then
            bData4 = CBinShowStr2BinA(My.Settings.Sec4Context)

            Sec4Context.Text = My.Settings.Sec4Context
        End If

        If blnBinaryCZeroFirst(4) And My.Settings.Sec5Context <> "" Then
            bData5 = CBinShowStr2BinA(My.Settings.Sec5Context)

            Sec5Context.Text = My.Settings.Sec5Context
        End If

        If blnBinaryCZeroFirst(5) And My.Settings.Sec6Context <> "" Then
            bData6 = CBinShowStr2BinA(My.Settings.Sec6Context)

            Sec6Context.Text = My.Settings.Sec6Context

        End If

        If blnBinaryCZeroFirst(6) And My.Settings.Sec7Context <> "" Then
            bData7 = CBinShowStr2BinA(My.Settings.Sec7Context)

            Sec7Context.Text = My.Settings.Sec7Context
        End If

        If blnBinaryCZeroFirst(7) And My.Settings.Sec8Context <> "" Then
            bData8 = CBinShowStr2BinA(My.Settings.Sec8Context)

            Sec8Context.Text = My.Settings.Sec8Context
        End If

        If blnBinaryCZeroFirst(8) And My.Settings.Sec9Context <> "" Then
            bData9 = CBinShowStr2BinA(My.Settings.Sec9Context)

            Sec9Context.Text = My.Settings.Sec9Context
        End If

        If blnBinaryCZeroFirst(9) And My.Settings.Sec10Context <> "" Then
            bData10 = CBinShowStr2BinA(My.Settings.Sec10Context)

            Sec10Context.Text = My.Settings.Sec10Context

        End If

        If blnBinaryCZeroFirst(10) And My.Settings.Sec11Context <> "" Then
            bData11 = CBinShowStr2BinA(My.Settings.Sec11Context)

            Sec11Context.Text = My.Settings.Sec11Context

        End If

        If blnBinaryCZeroFirst(11) And My.Settings.Sec12Context <> "" Then
            bData12 = CBinShowStr2BinA(My.Settings.Sec12Context)

            Sec12Context.Text = My.Settings.Sec12Context
        End If


        If blnBinaryCZeroFirst(12) And My.Settings.Sec13Context <> "" Then
            bData13 = CBinShowStr2BinA(My.Settings.Sec13Context)

            Sec13Context.Text = My.Settings.Sec13Context

        End If

        If blnBinaryCZeroFirst(13) And My.Settings.Sec14Context <> "" Then
            bData14 = CBinShowStr2BinA(My.Settings.Sec14Context)

            Sec14Context.Text = My.Settings.Sec14Context

        End If


        ' Section 15 reads flag index 14. The offset of one between index and section number holds
        ' in every block.
        If blnBinaryCZeroFirst(14) And My.Settings.Sec15Context <> "" Then
            bData15 = CBinShowStr2BinA(My.Settings.Sec15Context)

            Sec15Context.Text = My.Settings.Sec15Context

        End If


        If blnBinaryCZeroFirst(15) And My.Settings.Sec16Context <> "" Then
            bData16 = CBinShowStr2BinA(My.Settings.Sec16Context)

            Sec16Context.Text = My.Settings.Sec16Context

        End If

        If blnBinaryCZeroFirst(16) And My.Settings.Sec17Context <> "" Then
            bData17 = CBinShowStr2BinA(My.Settings.Sec17Context)

            Sec17Context.Text = My.Settings.Sec17Context

        End If


        If blnBinaryCZeroFirst(17) And My.Settings.Sec18Context <> "" Then
            bData18 = CBinShowStr2BinA(My.Settings.Sec18Context)

            Sec18Context.Text = My.Settings.Sec18Context

        End If

        If blnBinaryCZeroFirst(18) And My.Settings.Sec19Context <> "" Then
            bData19 = CBinShowStr2BinA(My.Settings.Sec19Context)

            Sec19Context.Text = My.Settings.Sec19Context
        End If

        If blnBinaryCZeroFirst(19) And My.Settings.Sec20Context <> "" Then
            bData20 = CBinShowStr2BinA(My.Settings.Sec20Context)

            Sec20Context.Text = My.Settings.Sec20Context
        End If

        If blnBinaryCZeroFirst(20) And My.Settings.Sec21Context <> "" Then
            bData21 = CBinShowStr2BinA(My.Settings.Sec21Context)

            Sec21Context.Text = My.Settings.Sec21Context
        End If

        If blnBinaryCZeroFirst(21) And My.Settings.Sec22Context <> "" Then
            bData22 = CBinShowStr2BinA(My.Settings.Sec22Context)

            Sec22Context.Text = My.Settings.Sec22Context
        End If

        ' Last flagged-section block, reading the highest array index, 22. A section with the flag
        ' cleared gets no bData conversion here, even in binary context.
        If blnBinaryCZeroFirst(22) And My.Settings.Sec23Context <> "" Then
            bData23 = CBinShowStr2BinA(My.Settings.Sec23Context)

            Sec23Context.Text = My.Settings.Sec23Context
        End If

        ' In binary context every section's textbox takes its stored text whether or not the flag
        ' is set and even when the text is empty. This overwrites the flagged sections with the
        ' same string they already received. ImeMode.Disable stops an input method editor from
        ' being turned on in these boxes, so only direct keyboard characters reach them.
        If blnBinaryContex Then

            ' Flagged sections already have their bData filled above, and this step only touches
            ' Text, so their converted data stays as it was.
            Sec1Context.Text = My.Settings.Sec1Context
            Sec1Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec2Context.Text = My.Settings.Sec2Context            'Context
            Sec2Context.ImeMode = Windows.Forms.ImeMode.Disable   'can't into Chinest Disable

            Sec3Context.Text = My.Settings.Sec3Context
            Sec3Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec4Context.Text = My.Settings.Sec4Context
            Sec4Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec5Context.Text = My.Settings.Sec5Context           '2015_0516
            Sec5Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec6Context.Text = My.Settings.Sec6Context
            Sec6Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec7Context.Text = My.Settings.Sec7Context
            Sec7Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec8Context.Text = My.Settings.Sec8Context
            Sec8Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec9Context.Text = My.Settings.Sec9Context
            Sec9Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec10Context.Text = My.Settings.Sec10Context
            Sec10Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec11Context.Text = My.Settings.Sec11Context
            Sec11Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec12Context.Text = My.Settings.Sec12Context
            Sec12Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec13Context.Text = My.Settings.Sec13Context
            Sec13Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec14Context.Text = My.Settings.Sec14Context
            Sec14Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec15Context.Text = My.Settings.Sec15Context
            Sec15Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec16Context.Text = My.Settings.Sec16Context
            Sec16Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec17Context.Text = My.Settings.Sec17Context
            Sec17Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec18Context.Text = My.Settings.Sec18Context
            Sec18Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec19Context.Text = My.Settings.Sec19Context
            Sec19Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec20Context.Text = My.Settings.Sec20Context
            Sec20Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec21Context.Text = My.Settings.Sec21Context
            Sec21Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec22Context.Text = My.Settings.Sec22Context
            Sec22Context.ImeMode = Windows.Forms.ImeMode.Disable

            Sec23Context.Text = My.Settings.Sec23Context
            Sec23Context.ImeMode = Windows.Forms.ImeMode.Disable


        ElseIf (rbSend_T.Checked = True) Or (rbSend_S.Checked = True) Or (rbSend_A.Checked = True) Then

            ' This branch runs only outside binary context and only when one of the three named
            ' radio buttons ended up checked, which depends on the stored rbSend position used at
            ' the start. Flagged sections were filled above, so Not flag picks the remaining ones,
            ' and each non-empty section is filled exactly once. With any other radio button
            ' checked, unflagged sections keep their current text.
            If Not (blnBinaryCZeroFirst(0)) And My.Settings.Sec1Context <> "" Then

                Sec1Context.Text = My.Settings.Sec1Context
            End If

            ' The same test repeats for each section, with the flag index one below the section
            ' number. An empty or Nothing setting leaves the textbox untouched rather than
            ' clearing it.
            If Not (blnBinaryCZeroFirst(1)) And My.Settings.Sec2Context <> "" Then

                Sec2Context.Text = My.Settings.Sec2Context
            End If

            If Not (blnBinaryCZeroFirst(2)) And My.Settings.Sec3Context <> "" Then

                Sec3Context.Text = My.Settings.Sec3Context
            End If

            If Not (blnBinaryCZeroFirst(3)) And My.Settings.Sec4Context <> "" Then

                Sec4Context.Text = My.Settings.Sec4Context
            End If

            If Not (blnBinaryCZeroFirst(4)) And My.Settings.Sec5Context <> "" Then

                Sec5Context.Text = My.Settings.Sec5Context
            End If

            If Not (blnBinaryCZeroFirst(5)) And My.Settings.Sec6Context <> "" Then

                Sec6Context.Text = My.Settings.Sec6Context
            End If

            If Not (blnBinaryCZeroFirst(6)) And My.Settings.Sec7Context <> "" Then

                Sec7Context.Text = My.Settings.Sec7Context
            End If

            If Not (blnBinaryCZeroFirst(7)) And My.Settings.Sec8Context <> "" Then

                Sec8Context.Text = My.Settings.Sec8Context
            End If

            If Not (blnBinaryCZeroFirst(8)) And My.Settings.Sec9Context <> "" Then

                Sec9Context.Text = My.Settings.Sec9Context
            End If

            If Not (blnBinaryCZeroFirst(9)) And My.Settings.Sec10Context <> "" Then

                Sec10Context.Text = My.Settings.Sec10Context
            End If

            If Not (blnBinaryCZeroFirst(10)) And My.Settings.Sec11Context <> "" Then

                Sec11Context.Text = My.Settings.Sec11Context
            End If

            If Not (blnBinaryCZeroFirst(11)) And My.Settings.Sec12Context <> "" Then

                Sec12Context.Text = My.Settings.Sec12Context
            End If

            If Not (blnBinaryCZeroFirst(12)) And My.Settings.Sec13Context <> "" Then

                Sec13Context.Text = My.Settings.Sec13Context
            End If

            If Not (blnBinaryCZeroFirst(13)) And My.Settings.Sec14Context <> "" Then

                Sec14Context.Text = My.Settings.Sec14Context
            End If

            ' Section 15 again uses flag index 14, matching the conversion block above, so the two
            ' passes split the sections between them the same way.
            If Not (blnBinaryCZeroFirst(14)) And My.Settings.Sec15Context <> "" Then

                Sec15Context.Text = My.Settings.Sec15Context
            End If

            If Not (blnBinaryCZeroFirst(15)) And My.Settings.Sec16Context <> "" Then

                Sec16Context.Text = My.Settings.Sec16Context
            End If

            If Not (blnBinaryCZeroFirst(16)) And My.Settings.Sec17Context <> "" Then

                Sec17Context.Text = My.Settings.Sec17Context
            End If

            If Not (blnBinaryCZeroFirst(17)) And My.Settings.Sec18Context <> "" Then

                Sec18Context.Text = My.Settings.Sec18Context
            End If

            If Not (blnBinaryCZeroFirst(18)) And My.Settings.Sec19Context <> "" Then

                Sec19Context.Text = My.Settings.Sec19Context
            End If

            If Not (blnBinaryCZeroFirst(19)) And My.Settings.Sec20Context <> "" Then

                Sec20Context.Text = My.Settings.Sec20Context
            End If

            If Not (blnBinaryCZeroFirst(20)) And My.Settings.Sec21Context <> "" Then

                Sec21Context.Text = My.Settings.Sec21Context
            End If

            If Not (blnBinaryCZeroFirst(21)) And My.Settings.Sec22Context <> "" Then

                Sec22Context.Text = My.Settings.Sec22Context
            End If

            ' Last complementary check. Together with the flagged block for index 22, Sec23Context
            ' is filled once when its setting is non-empty.
            If Not (blnBinaryCZeroFirst(22)) And My.Settings.Sec23Context <> "" Then

                Sec23Context.Text = My.Settings.Sec23Context
            End If

        End If

        ' Head and End boxes are restored for all 23 sections unconditionally, independent of the
        ' context mode, the radio buttons and the zero-first flags.
        Sec1Head.Text = My.Settings.Sec1Head
        Sec1End.Text = My.Settings.Sec1End
        Sec2Head.Text = My.Settings.Sec2Head
        Sec2End.Text = My.Settings.Sec2End
        Sec3Head.Text = My.Settings.Sec3Head
        Sec3End.Text = My.Settings.Sec3End

        Sec4Head.Text = My.Settings.Sec4Head
        Sec4End.Text = My.Settings.Sec4End
        Sec5Head.Text = My.Settings.Sec5Head
        Sec5End.Text = My.Settings.Sec5End
        Sec6Head.Text = My.Settings.Sec6Head
        Sec6End.Text = My.Settings.Sec6End

        ' Assignment continues section by section. The grouping by blank lines carries no meaning
        ' for the code, and every Head/End pair uses matching section numbers.
        Sec7Head.Text = My.Settings.Sec7Head
        Sec7End.Text = My.Settings.Sec7End
        Sec8Head.Text = My.Settings.Sec8Head
        Sec8End.Text = My.Settings.Sec8End
        Sec9Head.Text = My.Settings.Sec9Head
        Sec9End.Text = My.Settings.Sec9End
        Sec10Head.Text = My.Settings.Sec10Head
        Sec10End.Text = My.Settings.Sec10End
        Sec11Head.Text = My.Settings.Sec11Head
        Sec11End.Text = My.Settings.Sec11End


        Sec12Head.Text = My.Settings.Sec12Head
        Sec12End.Text = My.Settings.Sec12End
        Sec13Head.Text = My.Settings.Sec13Head
        Sec13End.Text = My.Settings.Sec13End
        Sec14Head.Text = My.Settings.Sec14Head
        Sec14End.Text = My.Settings.Sec14End

        Sec15Head.Text = My.Settings.Sec15Head
        Sec15End.Text = My.Settings.Sec15End
        Sec16Head.Text = My.Settings.Sec16Head
        Sec16End.Text = My.Settings.Sec16End
        Sec17Head.Text = My.Settings.Sec17Head
        Sec17End.Text = My.Settings.Sec17End
        Sec18Head.Text = My.Settings.Sec18Head
        Sec18End.Text = My.Settings.Sec18End
        Sec19Head.Text = My.Settings.Sec19Head
        Sec19End.Text = My.Settings.Sec19End

        ' Pairs for sections 20 through 23 close the 23-section set, matching the 23 content
        ' textboxes handled above.
        Sec20Head.Text = My.Settings.Sec20Head
        Sec20End.Text = My.Settings.Sec20End
        Sec21Head.Text = My.Settings.Sec21Head
        Sec21End.Text = My.Settings.Sec21End
        Sec22Head.Text = My.Settings.Sec22Head
        Sec22End.Text = My.Settings.Sec22End
        Sec23Head.Text = My.Settings.Sec23Head
        Sec23End.Text = My.Settings.Sec23End

        ' The setting is cached in a field and then mirrored into the checkbox. The If/Else gives
        ' the same result as assigning the boolean directly, and changing Checked can fire the
        ' checkbox's CheckedChanged handler.
        blnMultiSecAutoLoad = My.Settings.MultiSecAutoLoad
        ' PreTransM is assigned straight to the checkbox with no cached field, unlike the
        ' auto-load flag above.
        chkPreTransM.Checked = My.Settings.PreTransM

        If blnMultiSecAutoLoad Then
            chkMultiSecAutoLoad.Checked = True
        Else
            chkMultiSecAutoLoad.Checked = False
        End If

        ' The stored stopMicroSec value is taken as-is, with no range check here, so a zero or
        ' negative stored value reaches iMicroSec unchanged.
        iMicroSec = My.Settings.stopMicroSec

    End Sub

End Class
