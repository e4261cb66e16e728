' Handles three buttons that reset, persist and reload the form's 23 sections, indexed 0 to 22 in
' the state arrays and numbered 1 to 23 in control and setting names. Clear blanks the text
' controls in GroupBox2 and reallocates every per-section editing state array. It then sets the
' insert-mode and space-insertion flags back to True, empties existing byte buffers and forces
' binary context. Save copies each section's head, context and end text, the context flags and
' several option controls into My.Settings and writes them out. Clear changes only in-memory and
' on-screen state, so nothing it does is persisted until Save runs.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Dim i As Integer

        ' Walks the GroupBox2 controls by collection index from 1 through 92, so the control at
        ' index 0 keeps its text; adding or reordering controls in the group shifts which ones get
        ' blanked.
        For i = 1 To 92
            GroupBox2.Controls.Item(i).Text = ""
        Next

        ' ReDim without Preserve allocates fresh arrays with upper bound 22, giving 23 slots (one
        ' per section) with every Integer at 0 and every Boolean at False. Any code indexing these
        ' arrays must stay within 0..22.
        ReDim TextNowPositionH(22)
        ReDim HexDataCharCountH(22)
        ReDim deleteCountH(22)
        ReDim blnInsertModeH(22)
        ' Insert mode has to be switched back on explicitly after the ReDim, because the fresh
        ' Boolean arrays start as False. The same pattern repeats for each of the six H/C/E and _U
        ' array groups below.
        For i = 0 To 22
            blnInsertModeH(i) = True
        Next
        ReDim TextNowPositionC(22)
        ReDim HexDataCharCountC(22)
        ReDim deleteCountC(22)
        ReDim blnInsertModeC(22)
        For i = 0 To 22
            blnInsertModeC(i) = True
        Next
        ReDim TextNowPositionE(22)
        ReDim HexDataCharCountE(22)
        ReDim deleteCountE(22)
        ReDim blnInsertModeE(22)
        For i = 0 To 22
            blnInsertModeE(i) = True
        Next
        ReDim TextNowPositionH_U(22)
        ReDim HexDataCharCountH_U(22)
        ReDim deleteCountH_U(22)
        ReDim blnInsertModeH_U(22)
        For i = 0 To 22
            blnInsertModeH_U(i) = True
        Next
        ReDim TextNowPositionC_U(22)
        ReDim HexDataCharCountC_U(22)
        ReDim deleteCountC_U(22)
        ReDim blnInsertModeC_U(22)
        For i = 0 To 22
            blnInsertModeC_U(i) = True
        Next
        ReDim TextNowPositionE_U(22)
        ReDim HexDataCharCountE_U(22)
        ReDim deleteCountE_U(22)
        ReDim blnInsertModeE_U(22)
        For i = 0 To 22
            blnInsertModeE_U(i) = True
        Next
        ' blnInsertModeC_A gets only its insert-mode flag reset here; it has no matching position,
        ' count or delete arrays in this routine.
        ReDim blnInsertModeC_A(22)
        For i = 0 To 22
            blnInsertModeC_A(i) = True
        Next
        ' These flag arrays are left all False by the ReDim, with no loop setting them afterwards.
        ReDim blnCACtrlV(22)
        ReDim blnCUBCtrlV(22)
        ReDim blnHasNeedAppendSpaceH(22)
        ReDim blnHasNeedAppendSpaceC(22)
        ReDim blnHasNeedAppendSpaceE(22)
        ReDim blnHasNeedAppendSpaceH_U(22)
        ReDim blnHasNeedAppendSpaceC_U(22)
        ReDim blnHasNeedAppendSpaceE_U(22)
        ' Reset to 0 together with the per-section arrays, so the next receive starts from this
        ' value rather than from whatever was set before Clear.
        pReceive.rOldMode = 0
        ' Zeroing these per-section flags also changes what Save later stores in BinaryCZeroF0 to
        ' BinaryCZeroF22, since Save reads them straight from this array.
        ReDim blnBinaryCZeroFirst(22)
        ReDim blnASCIIMemEstablish(22)

        ' Each of these four tables is rebuilt as 3 rows by 23 columns, one column per section,
        ' with every entry True. A row or column added elsewhere must also be added to every
        ' literal here.
        blnNeedInsertSpaceBehind = New Boolean(,) {{True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True},
                                                   {True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True},
                                                   {True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True}}
        blnNeedInsertSpaceBehind_U = New Boolean(,) {{True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True},
                                                     {True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True},
                                                     {True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True}}
        blnNeedInsertSpaceBefore = New Boolean(,) {{True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True},
                                                   {True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True},
                                                   {True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True}}
        blnNeedInsertSpaceBefore_U = New Boolean(,) {{True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True},
                                                     {True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True},
                                                     {True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True}}

        ' Only buffers that already exist are replaced, each with a zero-length array (upper bound
        ' -1). A buffer that is still Nothing stays Nothing, so later code must handle both the
        ' Nothing and the empty case.
        If Not bData1 Is Nothing Then bData1 = New [Byte](-1) {}
        If Not bData2 Is Nothing Then bData2 = New [Byte](-1) {}
        If Not bData3 Is Nothing Then bData3 = New [Byte](-1) {}
        If Not bData4 Is Nothing Then bData4 = New [Byte](-1) {}
        If Not bData5 Is Nothing Then bData5 = New [Byte](-1) {}
        If Not bData6 Is Nothing Then bData6 = New [Byte](-1) {}
        If Not bData7 Is Nothing Then bData7 = New [Byte](-1) {}
        If Not bData8 Is Nothing Then bData8 = New [Byte](-1) {}
        If Not bData9 Is Nothing Then bData9 = New [Byte](-1) {}
        If Not bData10 Is Nothing Then bData10 = New [Byte](-1) {}
        If Not bData11 Is Nothing Then bData11 = New [Byte](-1) {}
        If Not bData12 Is Nothing Then bData12 = New [Byte](-1) {}
        If Not bData13 Is Nothing Then bData13 = New [Byte](-1) {}
        If Not bData14 Is Nothing Then bData14 = New [Byte](-1) {}
        If Not bData15 Is Nothing Then bData15 = New [Byte](-1) {}
        If Not bData16 Is Nothing Then bData16 = New [Byte](-1) {}
        If Not bData17 Is Nothing Then bData17 = New [Byte](-1) {}
        If Not bData18 Is Nothing Then bData18 = New [Byte](-1) {}
        If Not bData19 Is Nothing Then bData19 = New [Byte](-1) {}
        If Not bData20 Is Nothing Then bData20 = New [Byte](-1) {}
        If Not bData21 Is Nothing Then bData21 = New [Byte](-1) {}
        If Not bData22 Is Nothing Then bData22 = New [Byte](-1) {}
        If Not bData23 Is Nothing Then bData23 = New [Byte](-1) {}

        ' Clear always leaves the form in binary context. If it was off, the flag is set and the
        ' button caption is updated to match; if it was already on, neither is touched.
        If blnBinaryContex = False Then
            btnContextMode.Text = "Now is Binary Context"
            blnBinaryContex = True
        End If
    End Sub
    ''' <summary>
    ''' Copies the current screen and flag state into My.Settings field by field, one property per
    ''' section for context, head and end text. The setting names must exist with matching types for
    ''' this to compile.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        My.Settings.Sec1Context = Sec1Context.Text
        My.Settings.Sec2Context = Sec2Context.Text
        My.Settings.Sec3Context = Sec3Context.Text
        My.Settings.Sec4Context = Sec4Context.Text
        My.Settings.Sec5Context = Sec5Context.Text
        My.Settings.Sec6Context = Sec6Context.Text
        My.Settings.Sec7Context = Sec7Context.Text
        My.Settings.Sec8Context = Sec8Context.Text
        My.Settings.Sec9Context = Sec9Context.Text
        My.Settings.Sec10Context = Sec10Context.Text
        My.Settings.Sec11Context = Sec11Context.Text
        My.Settings.Sec12Context = Sec12Context.Text
        My.Settings.Sec13Context = Sec13Context.Text
        My.Settings.Sec14Context = Sec14Context.Text
        My.Settings.Sec15Context = Sec15Context.Text
        My.Settings.Sec16Context = Sec16Context.Text
        My.Settings.Sec17Context = Sec17Context.Text
        My.Settings.Sec18Context = Sec18Context.Text
        My.Settings.Sec19Context = Sec19Context.Text
        My.Settings.Sec20Context = Sec20Context.Text
        My.Settings.Sec21Context = Sec21Context.Text
        My.Settings.Sec22Context = Sec22Context.Text
        My.Settings.Sec23Context = Sec23Context.Text
        ' Head and End text are saved in pairs for each section, in the same 1 to 23 numbering as
        ' the context boxes above.
        My.Settings.Sec1Head = Sec1Head.Text
        My.Settings.Sec1End = Sec1End.Text
        My.Settings.Sec2Head = Sec2Head.Text
        My.Settings.Sec2End = Sec2End.Text
        My.Settings.Sec3Head = Sec3Head.Text
        My.Settings.Sec3End = Sec3End.Text
        My.Settings.Sec4Head = Sec4Head.Text
        My.Settings.Sec4End = Sec4End.Text
        My.Settings.Sec5Head = Sec5Head.Text
        My.Settings.Sec5End = Sec5End.Text
        My.Settings.Sec6Head = Sec6Head.Text
        My.Settings.Sec6End = Sec6End.Text
        My.Settings.Sec7Head = Sec7Head.Text
        My.Settings.Sec7End = Sec7End.Text
        My.Settings.Sec8Head = Sec8Head.Text
        My.Settings.Sec8End = Sec8End.Text
        My.Settings.Sec9Head = Sec9Head.Text
        My.Settings.Sec9End = Sec9End.Text
        My.Settings.Sec10Head = Sec10Head.Text
        My.Settings.Sec10End = Sec10End.Text
        My.Settings.Sec11Head = Sec11Head.Text
        My.Settings.Sec11End = Sec11End.Text
        My.Settings.Sec12Head = Sec12Head.Text
        My.Settings.Sec12End = Sec12End.Text
        My.Settings.Sec13Head = Sec13Head.Text
        My.Settings.Sec13End = Sec13End.Text
        My.Settings.Sec14Head = Sec14Head.Text
        My.Settings.Sec14End = Sec14End.Text
        My.Settings.Sec15Head = Sec15Head.Text
        My.Settings.Sec15End = Sec15End.Text
        My.Settings.Sec16Head = Sec16Head.Text
        My.Settings.Sec16End = Sec16End.Text
        My.Settings.Sec17Head = Sec17Head.Text
        My.Settings.Sec17End = Sec17End.Text
        My.Settings.Sec18Head = Sec18Head.Text
        My.Settings.Sec18End = Sec18End.Text
        My.Settings.Sec19Head = Sec19Head.Text
        My.Settings.Sec19End = Sec19End.Text
        My.Settings.Sec20Head = Sec20Head.Text
        My.Settings.Sec20End = Sec20End.Text
        My.Settings.Sec21Head = Sec21Head.Text
        My.Settings.Sec21End = Sec21End.Text
        My.Settings.Sec22Head = Sec22Head.Text
        My.Settings.Sec22End = Sec22End.Text
        My.Settings.Sec23Head = Sec23Head.Text
        My.Settings.Sec23End = Sec23End.Text

        ' The auto-load and binary-context flags are saved as they stand in memory, not read back
        ' from any control.
        My.Settings.MultiSecAutoLoad = blnMultiSecAutoLoad
        My.Settings.BinaryContext = blnBinaryContex

        Dim i As Integer
        ' Finds the first checked RadioButton among GroupBox1's controls 0 to 4 by collection
        ' order. Every control at those indexes must be a RadioButton, or the CType cast throws.
        For i = 0 To 4
            If CType(GroupBox1.Controls.Item(i), RadioButton).Checked = True Then
                Exit For
            End If
        Next
        ' i is the index of the checked button; for example, if the third control is checked the
        ' loop exits with i = 2. If none of the five is checked, the For loop runs to completion
        ' and leaves i at 5, so rbSend becomes 5.
        My.Settings.rbSend = i

        ' Saves all 23 slots of blnBinaryCZeroFirst one by one. The array must have at least 23
        ' elements, as Clear's ReDim guarantees, or index 22 throws.
        My.Settings.BinaryCZeroF0 = blnBinaryCZeroFirst(0)
        My.Settings.BinaryCZeroF1 = blnBinaryCZeroFirst(1)
        My.Settings.BinaryCZeroF2 = blnBinaryCZeroFirst(2)
        My.Settings.BinaryCZeroF3 = blnBinaryCZeroFirst(3)
        My.Settings.BinaryCZeroF4 = blnBinaryCZeroFirst(4)
        My.Settings.BinaryCZeroF5 = blnBinaryCZeroFirst(5)
        My.Settings.BinaryCZeroF6 = blnBinaryCZeroFirst(6)
        My.Settings.BinaryCZeroF7 = blnBinaryCZeroFirst(7)
        My.Settings.BinaryCZeroF8 = blnBinaryCZeroFirst(8)
        My.Settings.BinaryCZeroF9 = blnBinaryCZeroFirst(9)
        My.Settings.BinaryCZeroF10 = blnBinaryCZeroFirst(10)
        My.Settings.BinaryCZeroF11 = blnBinaryCZeroFirst(11)
        My.Settings.BinaryCZeroF12 = blnBinaryCZeroFirst(12)
        My.Settings.BinaryCZeroF13 = blnBinaryCZeroFirst(13)
        My.Settings.BinaryCZeroF14 = blnBinaryCZeroFirst(14)
        My.Settings.BinaryCZeroF15 = blnBinaryCZeroFirst(15)
        My.Settings.BinaryCZeroF16 = blnBinaryCZeroFirst(16)
        My.Settings.BinaryCZeroF17 = blnBinaryCZeroFirst(17)
        My.Settings.BinaryCZeroF18 = blnBinaryCZeroFirst(18)
        My.Settings.BinaryCZeroF19 = blnBinaryCZeroFirst(19)
        My.Settings.BinaryCZeroF20 = blnBinaryCZeroFirst(20)
        My.Settings.BinaryCZeroF21 = blnBinaryCZeroFirst(21)
        My.Settings.BinaryCZeroF22 = blnBinaryCZeroFirst(22)

        ' The combo box index is stored as a string. With nothing selected, SelectedIndex is -1
        ' and "-1" is written.
        My.Settings.stopMicroSec = iMicroSec
        My.Settings.PreTransM = chkPreTransM.Checked
        My.Settings.cmbUniversalM = CStr(cmbUniversalM.SelectedIndex)

        ' Save writes the assigned values to the settings store. Everything above only changes the
        ' in-memory settings object.
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Reloading is delegated entirely to SecLoad, which is called with no arguments.
    ''' </summary>
    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        SecLoad()
    End Sub
End Class
