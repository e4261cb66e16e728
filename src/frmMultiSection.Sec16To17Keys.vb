' Routes the keystrokes of the row 16 and row 17 text boxes to shared hex and ASCII editing
' routines, picking per-row state by array index 15 for row 16 and 16 for row 17. Every handler
' picks one state set: the unsuffixed arrays when blnBinaryContex is set, otherwise the _U arrays
' when rbSend_U is checked, and, for Context boxes only, an ASCII path when rbSend_A is checked.
' In the hex and _U modes a Context box pastes in two steps: KeyDown raises a per-row flag and
' KeyUp consumes and clears it. Head and End boxes clear the clipboard on Ctrl+V instead. The
' two-dimensional space flag arrays take first index 0 for Head, 1 for Context and 2 for End.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

#Region "変数宣言"

#End Region

#Region "16行目Text"

    ''' <summary>
    ''' Enter is checked before the mode tests, so DataEnter runs with row number 16 in every mode;
    ''' Keys.Enter and Keys.Return share one value, so in the hex and _U branches the same key is
    ''' then also suppressed below.
    ''' </summary>
    Private Sub Sec16Context_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec16Context.KeyDown
        If e.KeyCode = Keys.Enter Then Call DataEnter(Sec16Context, 16)
        If blnBinaryContex Then
            ' Only records the paste; Sec16Context_KeyUp reads this flag, calls
            ' HexData_CharPasteUp and then clears it.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                '貼り付け
                blnCUBCtrlV(15) = True
            ElseIf e.KeyCode = Keys.Return Then
                ' SuppressKeyPress stops the KeyPress event for this key, so HexDataChar_KeyPress
                ' is never called with Enter.
                e.SuppressKeyPress = True
            Else
                ' All other keys go to the shared one-line hex handler with row 16's slots of the
                ' caret, count, delete-count and insert-mode arrays.
                Call OneLineHexDataChar_KeyDown(TextNowPositionC(15), HexDataCharCountC(15), deleteCountC(15), blnInsertModeC(15), Sec16Context, e.KeyCode, e.KeyValue)
            End If
        Else
            ' The Unicode mode reuses the hex editing path but with the _U copies of the per-row
            ' state, so hex and Unicode editing keep separate positions and counts.
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    '貼り付け
                    blnCUBCtrlV(15) = True
                ElseIf e.KeyCode = Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    Call OneLineHexDataChar_KeyDown(TextNowPositionC_U(15), HexDataCharCountC_U(15), deleteCountC_U(15), blnInsertModeC_U(15), Sec16Context, e.KeyCode, e.KeyValue)
                End If
            ElseIf rbSend_A.Checked Then
                ' Any Control key press raises blnCACtrlV, not only Ctrl+V; the next KeyUp in
                ' ASCII mode then runs the paste handling.
                If e.KeyCode = Keys.ControlKey Then
                    blnCACtrlV(15) = True
                ElseIf e.KeyCode = Keys.Insert Then
                    ' Insert flips this row's blnInsertModeC_A flag, which is kept apart from the
                    ' hex and _U insert flags.
                    blnInsertModeC_A(15) = Not blnInsertModeC_A(15)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses the same mode selection as KeyDown; in the hex and _U modes Enter never arrives here
    ''' because KeyDown suppressed it.
    ''' </summary>
    Private Sub Sec16Context_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec16Context.KeyPress
        If blnBinaryContex Then
            Call HexDataChar_KeyPress(Sec16Context, e, TextNowPositionC(15), HexDataCharCountC(15), blnHasNeedAppendSpaceC(15))
        Else
            If rbSend_U.Checked Then
                Call HexDataChar_KeyPress(Sec16Context, e, TextNowPositionC_U(15), HexDataCharCountC_U(15), blnHasNeedAppendSpaceC_U(15))
            ElseIf rbSend_A.Checked Then
                ' In ASCII mode each typed character goes to MakeOneAMem with the caret position,
                ' row 16's data bData16 and its blnASCIIMemEstablish flag.
                Call MakeOneAMem(Sec16Context, e.KeyChar, Sec16Context.SelectionStart, blnInsertModeC(15), bData16, blnASCIIMemEstablish(15))
            End If
        End If

    End Sub

    ''' <summary>
    ''' KeyUp either finishes a paste that KeyDown recorded or post-processes an ordinary key,
    ''' depending on blnCUBCtrlV(15).
    ''' </summary>
    Private Sub Sec16Context_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec16Context.KeyUp
        If blnBinaryContex Then
            If blnCUBCtrlV(15) Then
                Call HexData_CharPasteUp(TextNowPositionC(15), HexDataCharCountC(15), blnInsertModeC(15), Sec16Context)
                ' Clearing the flag here makes the next key release take the ordinary path again.
                blnCUBCtrlV(15) = False
            Else
                ' The Context box uses first index 1 in the space flag arrays; blnInsertNum is one
                ' value shared by all boxes.
                Call HexDataChar_KeyUp(Sec16Context, e.KeyCode, e.KeyValue, TextNowPositionC(15), HexDataCharCountC(15), blnInsertModeC(15), blnNeedInsertSpaceBehind(1, 15), blnNeedInsertSpaceBefore(1, 15), blnInsertNum)
                ' And evaluates both sides in VB; the scan runs only when nKeyDown reports
                ' iKeyDown of 2 or more with bKeyInMiddle set, so iKeyDown of 1 skips it.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    Call HexData_CharScanToRight(Sec16Context)
                End If
            End If
        Else
            If rbSend_U.Checked Then
                If blnCUBCtrlV(15) Then
                    Call HexData_CharPasteUp(TextNowPositionC_U(15), HexDataCharCountC_U(15), blnInsertModeC_U(15), Sec16Context)
                    blnCUBCtrlV(15) = False
                Else
                    Call HexDataChar_KeyUp(Sec16Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(15), HexDataCharCountC_U(15), blnInsertModeC_U(15), blnNeedInsertSpaceBehind_U(1, 15), blnNeedInsertSpaceBefore_U(1, 15), blnInsertNum)
                    If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                        Call HexData_CharScanToRight(Sec16Context)
                    End If
                End If
            ElseIf rbSend_A.Checked Then
                ' The flag is consumed before the paste handling, so only one release is treated
                ' as a paste.
                If blnCACtrlV(15) Then
                    blnCACtrlV(15) = False
                    Call MakeACtrlVMem(Sec16Context, Sec16Context.SelectionStart, blnInsertModeC(15), bData16, blnASCIIMemEstablish(15))
                    ' After the paste the whole text is reclassified in the order traditional,
                    ' simplified, ASCII, then Unicode as the fallback; the first test that accepts
                    ' its converted data decides bData16 and the send radio button, and checking
                    ' another button switches the mode used by later keystrokes in this box.
                    If (isTraditional(CStr2TBinA(Sec16Context.Text))) Then
                        bData16 = CStr2TBinA(Sec16Context.Text)
                        rbSend_T.Checked = True
                    ElseIf (isSimplified(CStr2SBinA(Sec16Context.Text))) Then
                        bData16 = CStr2SBinA(Sec16Context.Text)
                        rbSend_S.Checked = True
                    ElseIf (isASCII(CStr2ABinA(Sec16Context.Text))) Then
                        ' ASCII text leaves rbSend_A checked, so only bData16 is replaced.
                        bData16 = CStr2ABinA(Sec16Context.Text)
                    Else
                        bData16 = CStr2UBinA(Sec16Context.Text)
                        rbSend_U.Checked = True
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Head and End boxes record no paste: Ctrl+V clears the system clipboard, which also drops
    ''' whatever any other program placed there, and KeyUp has no paste step.
    ''' </summary>
    Private Sub Sec16End_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec16End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                '貼り付け
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Return Then
                ' Suppressed so Enter reaches neither the KeyPress handler nor DataEnter; End
                ' boxes do not call DataEnter.
                e.SuppressKeyPress = True
            Else
                Call OneLineHexDataChar_KeyDown(TextNowPositionE(15), HexDataCharCountE(15), deleteCountE(15), blnInsertModeE(15), Sec16End, e.KeyCode, e.KeyValue)
            End If
        Else
            ' End boxes have no ASCII branch, so with rbSend_A checked none of their three
            ' handlers call anything.
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    '貼り付け
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    Call OneLineHexDataChar_KeyDown(TextNowPositionE_U(15), HexDataCharCountE_U(15), deleteCountE_U(15), blnInsertModeE_U(15), Sec16End, e.KeyCode, e.KeyValue)
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Uses the E arrays and blnHasNeedAppendSpaceE for row 16's End box, following the same mode
    ''' selection as KeyDown.
    ''' </summary>
    Private Sub Sec16End_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec16End.KeyPress
        If blnBinaryContex Then
            Call HexDataChar_KeyPress(Sec16End, e, TextNowPositionE(15), HexDataCharCountE(15), blnHasNeedAppendSpaceE(15))
        Else
            If rbSend_U.Checked Then
                Call HexDataChar_KeyPress(Sec16End, e, TextNowPositionE_U(15), HexDataCharCountE_U(15), blnHasNeedAppendSpaceE_U(15))
            End If
        End If

    End Sub
    ''' <summary>
    ''' End boxes skip HexData_CharScanToRight and use first index 2 in the space flag arrays.
    ''' </summary>
    Private Sub Sec16End_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec16End.KeyUp
        If blnBinaryContex Then
            Call HexDataChar_KeyUp(Sec16End, e.KeyCode, e.KeyValue, TextNowPositionE(15), HexDataCharCountE(15), blnInsertModeE(15), blnNeedInsertSpaceBehind(2, 15), blnNeedInsertSpaceBefore(2, 15), blnInsertNum)
        Else
            If rbSend_U.Checked Then
                Call HexDataChar_KeyUp(Sec16End, e.KeyCode, e.KeyValue, TextNowPositionE_U(15), HexDataCharCountE_U(15), blnInsertModeE_U(15), blnNeedInsertSpaceBehind_U(2, 15), blnNeedInsertSpaceBefore_U(2, 15), blnInsertNum)
            End If
        End If


    End Sub
#End Region

#Region "17行目Text"

    ''' <summary>
    ''' Row 17's state sits at index 16 in every per-row array; the Head box has no DataEnter call.
    ''' </summary>
    Private Sub Sec17Head_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec17Head.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                '貼り付け
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                ' The H arrays hold the Head box's caret, count, delete-count and insert-mode
                ' state.
                Call OneLineHexDataChar_KeyDown(TextNowPositionH(16), HexDataCharCountH(16), deleteCountH(16), blnInsertModeH(16), Sec17Head, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    '貼り付け
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    Call OneLineHexDataChar_KeyDown(TextNowPositionH_U(16), HexDataCharCountH_U(16), deleteCountH_U(16), blnInsertModeH_U(16), Sec17Head, e.KeyCode, e.KeyValue)
                End If
            End If
        End If


    End Sub
    Private Sub Sec17Head_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec17Head.KeyPress
        If blnBinaryContex Then
            ' Hex typing in the Head box updates TextNowPositionH, HexDataCharCountH and
            ' blnHasNeedAppendSpaceH at index 16.
            Call HexDataChar_KeyPress(Sec17Head, e, TextNowPositionH(16), HexDataCharCountH(16), blnHasNeedAppendSpaceH(16))
        Else
            If rbSend_U.Checked Then
                Call HexDataChar_KeyPress(Sec17Head, e, TextNowPositionH_U(16), HexDataCharCountH_U(16), blnHasNeedAppendSpaceH_U(16))
            End If
        End If

    End Sub
    ''' <summary>
    ''' Head boxes use first index 0 in the space flag arrays and, like End boxes, skip the scan
    ''' step.
    ''' </summary>
    Private Sub Sec17Head_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec17Head.KeyUp
        If blnBinaryContex Then
            Call HexDataChar_KeyUp(Sec17Head, e.KeyCode, e.KeyValue, TextNowPositionH(16), HexDataCharCountH(16), blnInsertModeH(16), blnNeedInsertSpaceBehind(0, 16), blnNeedInsertSpaceBefore(0, 16), blnInsertNum)
        Else
            If rbSend_U.Checked Then
                Call HexDataChar_KeyUp(Sec17Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(16), HexDataCharCountH_U(16), blnInsertModeH_U(16), blnNeedInsertSpaceBehind_U(0, 16), blnNeedInsertSpaceBefore_U(0, 16), blnInsertNum)
            End If
        End If


    End Sub
    ''' <summary>
    ''' Follows Sec16Context_KeyDown, with DataEnter given 17 and every per-row array indexed at 16.
    ''' </summary>
    Private Sub Sec17Context_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec17Context.KeyDown
        If e.KeyCode = Keys.Enter Then Call DataEnter(Sec17Context, 17)
        If blnBinaryContex Then
            ' Sec17Context_KeyUp reads and clears this flag after HexData_CharPasteUp.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                '貼り付け
                blnCUBCtrlV(16) = True
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                Call OneLineHexDataChar_KeyDown(TextNowPositionC(16), HexDataCharCountC(16), deleteCountC(16), blnInsertModeC(16), Sec17Context, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    '貼り付け
                    blnCUBCtrlV(16) = True
                ElseIf e.KeyCode = Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    Call OneLineHexDataChar_KeyDown(TextNowPositionC_U(16), HexDataCharCountC_U(16), deleteCountC_U(16), blnInsertModeC_U(16), Sec17Context, e.KeyCode, e.KeyValue)
                End If
            ElseIf rbSend_A.Checked Then
                ' As in row 16, any Control press raises blnCACtrlV(16).
                If e.KeyCode = Keys.ControlKey Then
                    blnCACtrlV(16) = True
                ElseIf e.KeyCode = Keys.Insert Then
                    blnInsertModeC_A(16) = Not blnInsertModeC_A(16)
                End If
            End If
        End If

    End Sub
    Private Sub Sec17Context_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec17Context.KeyPress
        If blnBinaryContex Then
            Call HexDataChar_KeyPress(Sec17Context, e, TextNowPositionC(16), HexDataCharCountC(16), blnHasNeedAppendSpaceC(16))
        Else
            If rbSend_U.Checked Then
                Call HexDataChar_KeyPress(Sec17Context, e, TextNowPositionC_U(16), HexDataCharCountC_U(16), blnHasNeedAppendSpaceC_U(16))
            ElseIf rbSend_A.Checked Then
                ' bData17 holds this row's data, the counterpart of bData16 for row 16.
                Call MakeOneAMem(Sec17Context, e.KeyChar, Sec17Context.SelectionStart, blnInsertModeC(16), bData17, blnASCIIMemEstablish(16))
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same two-way split as Sec16Context_KeyUp: a pending paste flag takes precedence over
    ''' ordinary key handling.
    ''' </summary>
    Private Sub Sec17Context_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec17Context.KeyUp
        If blnBinaryContex Then
            If blnCUBCtrlV(16) Then
                Call HexData_CharPasteUp(TextNowPositionC(16), HexDataCharCountC(16), blnInsertModeC(16), Sec17Context)
                blnCUBCtrlV(16) = False
            Else
                Call HexDataChar_KeyUp(Sec17Context, e.KeyCode, e.KeyValue, TextNowPositionC(16), HexDataCharCountC(16), blnInsertModeC(16), blnNeedInsertSpaceBehind(1, 16), blnNeedInsertSpaceBefore(1, 16), blnInsertNum)
                ' The scan runs only when nKeyDown reports at least two key-downs with
                ' bKeyInMiddle set.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    Call HexData_CharScanToRight(Sec17Context)
                End If
            End If
        Else
            If rbSend_U.Checked Then
                If blnCUBCtrlV(16) Then
                    Call HexData_CharPasteUp(TextNowPositionC_U(16), HexDataCharCountC_U(16), blnInsertModeC_U(16), Sec17Context)
                    blnCUBCtrlV(16) = False
                Else
                    Call HexDataChar_KeyUp(Sec17Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(16), HexDataCharCountC_U(16), blnInsertModeC_U(16), blnNeedInsertSpaceBehind_U(1, 16), blnNeedInsertSpaceBefore_U(1, 16), blnInsertNum)
                    If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                        Call HexData_CharScanToRight(Sec17Context)
                    End If
                End If
            ElseIf rbSend_A.Checked Then
                ' Consumes the flag set in Sec17Context_KeyDown before the paste handling runs.
                If blnCACtrlV(16) Then
                    blnCACtrlV(16) = False
                    Call MakeACtrlVMem(Sec17Context, Sec17Context.SelectionStart, blnInsertModeC(16), bData17, blnASCIIMemEstablish(16))
                    ' Traditional is tested first, so text that passes several tests is stored in
                    ' its traditional conversion.
                    If (isTraditional(CStr2TBinA(Sec17Context.Text))) Then
                        bData17 = CStr2TBinA(Sec17Context.Text)
                        rbSend_T.Checked = True
                    ElseIf (isSimplified(CStr2SBinA(Sec17Context.Text))) Then
                        bData17 = CStr2SBinA(Sec17Context.Text)
                        rbSend_S.Checked = True
                    ElseIf (isASCII(CStr2ABinA(Sec17Context.Text))) Then
                        bData17 = CStr2ABinA(Sec17Context.Text)
                    Else
                        ' Text that passes no test is stored in its Unicode conversion and
                        ' rbSend_U is checked, so later keys in this box take the _U hex path.
                        bData17 = CStr2UBinA(Sec17Context.Text)
                        rbSend_U.Checked = True
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Like Sec16End_KeyDown, Ctrl+V clears the clipboard and Return is suppressed, using the E
    ''' arrays at index 16.
    ''' </summary>
    Private Sub Sec17End_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec17End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                '貼り付け
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                Call OneLineHexDataChar_KeyDown(TextNowPositionE(16), HexDataCharCountE(16), deleteCountE(16), blnInsertModeE(16), Sec17End, e.KeyCode, e.KeyValue)
            End If
        Else
            ' With neither blnBinaryContex nor rbSend_U set, the key reaches the text box with no
            ' extra handling.
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    '貼り付け
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    Call OneLineHexDataChar_KeyDown(TextNowPositionE_U(16), HexDataCharCountE_U(16), deleteCountE_U(16), blnInsertModeE_U(16), Sec17End, e.KeyCode, e.KeyValue)
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' KeyPress for row 17's End box updates the E or E_U state at index 16.
    ''' </summary>
    Private Sub Sec17End_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec17End.KeyPress
        If blnBinaryContex Then
            Call HexDataChar_KeyPress(Sec17End, e, TextNowPositionE(16), HexDataCharCountE(16), blnHasNeedAppendSpaceE(16))
        Else
            If rbSend_U.Checked Then
                Call HexDataChar_KeyPress(Sec17End, e, TextNowPositionE_U(16), HexDataCharCountE_U(16), blnHasNeedAppendSpaceE_U(16))
            End If
        End If

    End Sub
    ''' <summary>
    ''' Uses first index 2 in the space flag arrays, like the row 16 End box.
    ''' </summary>
    Private Sub Sec17End_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec17End.KeyUp
        If blnBinaryContex Then
            Call HexDataChar_KeyUp(Sec17End, e.KeyCode, e.KeyValue, TextNowPositionE(16), HexDataCharCountE(16), blnInsertModeE(16), blnNeedInsertSpaceBehind(2, 16), blnNeedInsertSpaceBefore(2, 16), blnInsertNum)
        Else
            If rbSend_U.Checked Then
                Call HexDataChar_KeyUp(Sec17End, e.KeyCode, e.KeyValue, TextNowPositionE_U(16), HexDataCharCountE_U(16), blnInsertModeE_U(16), blnNeedInsertSpaceBehind_U(2, 16), blnNeedInsertSpaceBefore_U(2, 16), blnInsertNum)
            End If
        End If

    End Sub
#End Region

End Class
