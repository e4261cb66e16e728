' Routes keyboard input for the head, content and end text boxes of sections 9 and 10 to shared
' hex or text editing helpers, based on the current send mode. Each KeyDown, KeyPress and KeyUp
' handler checks the modes in a fixed order: blnBinaryContex first, then rbSend_U, then rbSend_A.
' Hex editing state is kept per box in parallel arrays, unsuffixed for binary and _U for rbSend_U,
' with section 9 at index 8 and section 10 at index 9. The two-dimensional space flags use row 0
' for head, 1 for content and 2 for end. A Ctrl+V in a content box is flagged on KeyDown and
' finished on KeyUp, so the pasted text is already in the box when it is processed.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter first calls DataEnter with the 1-based section number 9, while every array below uses
    ''' the 0-based index 8. In both hex modes Ctrl+V only raises blnCUBCtrlV(8), leaving the paste
    ''' work to KeyUp. Return is suppressed, and all other keys go to OneLineHexDataChar_KeyDown
    ''' with this box's caret, count, delete and insert-mode slots.
    ''' </summary>
    Private Sub Sec9Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec9Context.KeyDown
        If e.KeyCode = Keys.Enter Then DataEnter(Sec9Context, 9)

        If blnBinaryContex Then
            ' The Ctrl state is read from My.Computer.Keyboard at KeyDown time, and both
            ' conditions must hold for the press to count as a paste.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(8) = True
            Else
                ' Keys.Return has the same value as Keys.Enter, so this is the press that already
                ' ran DataEnter above; suppressing it keeps a line break out of the single-line
                ' hex text.
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionC(8), HexDataCharCountC(8), deleteCountC(8), blnInsertModeC(8), Sec9Context, e.KeyCode, e.KeyValue)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            ' Mirrors the binary branch on the _U arrays, but blnCUBCtrlV(8) is the same flag in
            ' both modes.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(8) = True
            Else
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionC_U(8), HexDataCharCountC_U(8), deleteCountC_U(8), blnInsertModeC_U(8), Sec9Context, e.KeyCode, e.KeyValue)
                End If
            End If
        ElseIf rbSend_A.Checked Then
            ' In ASCII mode any press of the Ctrl key itself raises blnCACtrlV(8), whether or not
            ' V follows. Insert toggles blnInsertModeC_A(8), and no other key gets KeyDown
            ' handling.
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(8) = True
            ElseIf e.KeyCode = Keys.Insert Then
                blnInsertModeC_A(8) = Not blnInsertModeC_A(8)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Characters follow the same mode order as KeyDown. The hex modes pass the event so
    ''' HexDataChar_KeyPress can act on it, and ASCII mode hands the typed character and caret
    ''' position to MakeOneAMem, which works on bData9 and blnASCIIMemEstablish(8).
    ''' </summary>
    Private Sub Sec9Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec9Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec9Context, e, TextNowPositionC(8), HexDataCharCountC(8), blnHasNeedAppendSpaceC(8))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec9Context, e, TextNowPositionC_U(8), HexDataCharCountC_U(8), blnHasNeedAppendSpaceC_U(8))
        ElseIf rbSend_A.Checked Then
            MakeOneAMem(Sec9Context, e.KeyChar, Sec9Context.SelectionStart, blnInsertModeC(8), bData9, blnASCIIMemEstablish(8))
        End If
    End Sub
    ''' <summary>
    ''' A paste flag raised in KeyDown takes priority over ordinary key handling. In that case the
    ''' box is processed by HexData_CharPasteUp instead of HexDataChar_KeyUp.
    ''' </summary>
    Private Sub Sec9Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec9Context.KeyUp
        If blnBinaryContex Then
            If blnCUBCtrlV(8) Then
                HexData_CharPasteUp(TextNowPositionC(8), HexDataCharCountC(8), blnInsertModeC(8), Sec9Context)
                ' The flag must be cleared here; if it stayed set, every later key release in this
                ' box would be treated as a paste.
                blnCUBCtrlV(8) = False
            Else
                HexDataChar_KeyUp(Sec9Context, e.KeyCode, e.KeyValue, TextNowPositionC(8), HexDataCharCountC(8), blnInsertModeC(8), blnNeedInsertSpaceBehind(1, 8), blnNeedInsertSpaceBefore(1, 8), blnInsertNum)
                ' And does not short-circuit, so both nKeyDown fields are read, and
                ' HexData_CharScanToRight runs only when both conditions hold.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec9Context)
            End If
        ElseIf rbSend_U.Checked Then
            If blnCUBCtrlV(8) Then
                HexData_CharPasteUp(TextNowPositionC_U(8), HexDataCharCountC_U(8), blnInsertModeC_U(8), Sec9Context)
                blnCUBCtrlV(8) = False
            Else
                HexDataChar_KeyUp(Sec9Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(8), HexDataCharCountC_U(8), blnInsertModeC_U(8), blnNeedInsertSpaceBehind_U(1, 8), blnNeedInsertSpaceBefore_U(1, 8), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec9Context)
            End If
        ElseIf rbSend_A.Checked Then
            If blnCACtrlV(8) Then
                blnCACtrlV(8) = False
                ' MakeACtrlVMem records the paste at the current caret before the whole text is
                ' reclassified below.
                MakeACtrlVMem(Sec9Context, Sec9Context.SelectionStart, blnInsertModeC(8), bData9, blnASCIIMemEstablish(8))

                ' The text is tested as traditional, then simplified, then ASCII, and otherwise
                ' treated as Unicode; the first match wins. bData9 is rebuilt with that
                ' conversion, and the matching radio button is checked, except for ASCII, which
                ' keeps the current mode. For example, text that fails both the traditional and
                ' simplified tests but passes isASCII stays in ASCII mode with bData9 from
                ' CStr2ABinA. No branch in these handlers covers rbSend_T or rbSend_S, so after
                ' switching to those modes, later keys get no custom handling here unless
                ' blnBinaryContex is set.
                If isTraditional(CStr2TBinA(Sec9Context.Text)) Then
                    bData9 = CStr2TBinA(Sec9Context.Text)
                    rbSend_T.Checked = True
                ElseIf isSimplified(CStr2SBinA(Sec9Context.Text)) Then
                    bData9 = CStr2SBinA(Sec9Context.Text)
                    rbSend_S.Checked = True
                ElseIf isASCII(CStr2ABinA(Sec9Context.Text)) Then
                    bData9 = CStr2ABinA(Sec9Context.Text)
                Else
                    bData9 = CStr2UBinA(Sec9Context.Text)
                    rbSend_U.Checked = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' In the hex modes Ctrl+V empties the clipboard instead of flagging a paste, so the paste that
    ''' follows has nothing to insert. Unlike the content box, Enter does not call DataEnter here.
    ''' There is no ASCII branch, so in that mode the box keeps its default key handling.
    ''' </summary>
    Private Sub Sec9End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec9End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            Else
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionE(8), HexDataCharCountE(8), deleteCountE(8), blnInsertModeE(8), Sec9End, e.KeyCode, e.KeyValue)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            Else
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionE_U(8), HexDataCharCountE_U(8), deleteCountE_U(8), blnInsertModeE_U(8), Sec9End, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the two hex modes process characters here; in any other mode the keypress reaches the
    ''' box unchanged.
    ''' </summary>
    Private Sub Sec9End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec9End.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec9End, e, TextNowPositionE(8), HexDataCharCountE(8), blnHasNeedAppendSpaceE(8))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec9End, e, TextNowPositionE_U(8), HexDataCharCountE_U(8), blnHasNeedAppendSpaceE_U(8))
        End If
    End Sub
    ''' <summary>
    ''' Uses row 2 of the space-flag arrays for the end box, with no paste or scan-to-right step.
    ''' </summary>
    Private Sub Sec9End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec9End.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec9End, e.KeyCode, e.KeyValue, TextNowPositionE(8), HexDataCharCountE(8), blnInsertModeE(8), blnNeedInsertSpaceBehind(2, 8), blnNeedInsertSpaceBefore(2, 8), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec9End, e.KeyCode, e.KeyValue, TextNowPositionE_U(8), HexDataCharCountE_U(8), blnInsertModeE_U(8), blnNeedInsertSpaceBehind_U(2, 8), blnNeedInsertSpaceBefore_U(2, 8), blnInsertNum)
        End If
    End Sub

    ''' <summary>
    ''' The section 10 head box, at index 9, works like the end boxes: pastes are blocked by
    ''' clearing the clipboard, and Return is suppressed without calling DataEnter.
    ''' </summary>
    Private Sub Sec10Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec10Head.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            Else
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionH(9), HexDataCharCountH(9), deleteCountH(9), blnInsertModeH(9), Sec10Head, e.KeyCode, e.KeyValue)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            Else
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionH_U(9), HexDataCharCountH_U(9), deleteCountH_U(9), blnInsertModeH_U(9), Sec10Head, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub
    Private Sub Sec10Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec10Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec10Head, e, TextNowPositionH(9), HexDataCharCountH(9), blnHasNeedAppendSpaceH(9))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec10Head, e, TextNowPositionH_U(9), HexDataCharCountH_U(9), blnHasNeedAppendSpaceH_U(9))
        End If
    End Sub
    ''' <summary>
    ''' Row 0 of the space-flag arrays belongs to head boxes.
    ''' </summary>
    Private Sub Sec10Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec10Head.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec10Head, e.KeyCode, e.KeyValue, TextNowPositionH(9), HexDataCharCountH(9), blnInsertModeH(9), blnNeedInsertSpaceBehind(0, 9), blnNeedInsertSpaceBefore(0, 9), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec10Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(9), HexDataCharCountH_U(9), blnInsertModeH_U(9), blnNeedInsertSpaceBehind_U(0, 9), blnNeedInsertSpaceBefore_U(0, 9), blnInsertNum)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Sec9Context_KeyDown, but DataEnter gets 10 and every array uses index 9. Each
    ''' mode's state lives only in its own slots, so a change to one section's handler has to be
    ''' copied to the other.
    ''' </summary>
    Private Sub Sec10Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec10Context.KeyDown
        If e.KeyCode = Keys.Enter Then DataEnter(Sec10Context, 10)

        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(9) = True
            Else
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionC(9), HexDataCharCountC(9), deleteCountC(9), blnInsertModeC(9), Sec10Context, e.KeyCode, e.KeyValue)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(9) = True
            Else
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionC_U(9), HexDataCharCountC_U(9), deleteCountC_U(9), blnInsertModeC_U(9), Sec10Context, e.KeyCode, e.KeyValue)
                End If
            End If
        ElseIf rbSend_A.Checked Then
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(9) = True
            ElseIf e.KeyCode = Keys.Insert Then
                ' Toggles only the ASCII insert-mode slot; the hex modes track insert mode in
                ' their own arrays.
                blnInsertModeC_A(9) = Not blnInsertModeC_A(9)
            End If
        End If
    End Sub
    Private Sub Sec10Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec10Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec10Context, e, TextNowPositionC(9), HexDataCharCountC(9), blnHasNeedAppendSpaceC(9))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec10Context, e, TextNowPositionC_U(9), HexDataCharCountC_U(9), blnHasNeedAppendSpaceC_U(9))
        ElseIf rbSend_A.Checked Then
            ' ASCII input updates bData10, the byte buffer paired with this section's content box.
            MakeOneAMem(Sec10Context, e.KeyChar, Sec10Context.SelectionStart, blnInsertModeC(9), bData10, blnASCIIMemEstablish(9))
        End If
    End Sub
    ''' <summary>
    ''' Same paste-then-normal-key order as section 9. The flag is cleared right after
    ''' HexData_CharPasteUp so only one release is treated as a paste.
    ''' </summary>
    Private Sub Sec10Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec10Context.KeyUp
        If blnBinaryContex Then
            If blnCUBCtrlV(9) Then
                HexData_CharPasteUp(TextNowPositionC(9), HexDataCharCountC(9), blnInsertModeC(9), Sec10Context)
                blnCUBCtrlV(9) = False
            Else
                HexDataChar_KeyUp(Sec10Context, e.KeyCode, e.KeyValue, TextNowPositionC(9), HexDataCharCountC(9), blnInsertModeC(9), blnNeedInsertSpaceBehind(1, 9), blnNeedInsertSpaceBefore(1, 9), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec10Context)
            End If
        ElseIf rbSend_U.Checked Then
            If blnCUBCtrlV(9) Then
                HexData_CharPasteUp(TextNowPositionC_U(9), HexDataCharCountC_U(9), blnInsertModeC_U(9), Sec10Context)
                blnCUBCtrlV(9) = False
            Else
                HexDataChar_KeyUp(Sec10Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(9), HexDataCharCountC_U(9), blnInsertModeC_U(9), blnNeedInsertSpaceBehind_U(1, 9), blnNeedInsertSpaceBefore_U(1, 9), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec10Context)
            End If
        ElseIf rbSend_A.Checked Then
            If blnCACtrlV(9) Then
                blnCACtrlV(9) = False
                ' The paste is recorded before reclassification, so the tests below read the text
                ' as it stands after the paste.
                MakeACtrlVMem(Sec10Context, Sec10Context.SelectionStart, blnInsertModeC(9), bData10, blnASCIIMemEstablish(9))

                ' Same test order as section 9, writing bData10. For example, text that fails
                ' isTraditional but passes isSimplified is stored with CStr2SBinA and switches the
                ' form to rbSend_S.
                If isTraditional(CStr2TBinA(Sec10Context.Text)) Then
                    bData10 = CStr2TBinA(Sec10Context.Text)
                    rbSend_T.Checked = True
                ElseIf isSimplified(CStr2SBinA(Sec10Context.Text)) Then
                    bData10 = CStr2SBinA(Sec10Context.Text)
                    rbSend_S.Checked = True
                ElseIf isASCII(CStr2ABinA(Sec10Context.Text)) Then
                    bData10 = CStr2ABinA(Sec10Context.Text)
                Else
                    bData10 = CStr2UBinA(Sec10Context.Text)
                    rbSend_U.Checked = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The section 10 end box blocks pastes and drops Return in the same way as Sec9End_KeyDown,
    ''' using index 9.
    ''' </summary>
    Private Sub Sec10End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec10End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            Else
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionE(9), HexDataCharCountE(9), deleteCountE(9), blnInsertModeE(9), Sec10End, e.KeyCode, e.KeyValue)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            Else
                If e.KeyCode = Windows.Forms.Keys.Return Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionE_U(9), HexDataCharCountE_U(9), deleteCountE_U(9), blnInsertModeE_U(9), Sec10End, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Characters are only processed by the hex helpers. The rbSend_U branch also writes into the
    ''' _U arrays that the binary mode never touches.
    ''' </summary>
    Private Sub Sec10End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec10End.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec10End, e, TextNowPositionE(9), HexDataCharCountE(9), blnHasNeedAppendSpaceE(9))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec10End, e, TextNowPositionE_U(9), HexDataCharCountE_U(9), blnHasNeedAppendSpaceE_U(9))
        End If
    End Sub
    ''' <summary>
    ''' Row 2 with index 9 selects this box's space flags; blnInsertNum is shared by every box in
    ''' both sections.
    ''' </summary>
    Private Sub Sec10End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec10End.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec10End, e.KeyCode, e.KeyValue, TextNowPositionE(9), HexDataCharCountE(9), blnInsertModeE(9), blnNeedInsertSpaceBehind(2, 9), blnNeedInsertSpaceBefore(2, 9), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec10End, e.KeyCode, e.KeyValue, TextNowPositionE_U(9), HexDataCharCountE_U(9), blnInsertModeE_U(9), blnNeedInsertSpaceBehind_U(2, 9), blnNeedInsertSpaceBefore_U(2, 9), blnInsertNum)
        End If
    End Sub

End Class
