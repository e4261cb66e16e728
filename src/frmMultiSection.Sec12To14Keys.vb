' Keyboard handlers for the hex and text edit boxes of sections 12 to 14: each section's Head,
' Context and End box. Every handler first checks blnBinaryContex, then rbSend_U, and only the
' Context boxes also handle rbSend_A; it then passes the chosen control and one element of that
' mode's per-section state arrays to shared helpers such as OneLineHexDataChar_KeyDown,
' HexDataChar_KeyPress and HexDataChar_KeyUp. The three events share that state in order: KeyDown
' records key position and mode, KeyPress filters the character, and KeyUp reformats the text or
' finishes a paste. Array indexes are the section number minus one, so section 12 uses 11 and
' section 14 uses 13.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Head and End boxes follow this same pattern, differing only in the control, the H or E state
    ''' arrays and the index. When neither blnBinaryContex nor rbSend_U holds, no branch runs, so
    ''' other modes get default text-box behaviour.
    ''' </summary>
    Private Sub Sec12End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec12End.KeyDown
        If blnBinaryContex Then
            ' And here is the logical, non-short-circuit operator, and CtrlKeyDown reads the live
            ' Ctrl state. Emptying the clipboard before the paste is processed means Ctrl+V
            ' inserts nothing in these single-field boxes.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then '如果按下了Ctrl+V，则清除剪贴板
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                ' Suppressing the key press stops Enter from reaching KeyPress or the text box, so
                ' no line break enters the hex field.
                e.SuppressKeyPress = True
            Else
                ' Element 11 of the E arrays holds cursor position, hex character count, delete
                ' count and insert mode for section 12's End box; KeyUp below reads the same
                ' elements.
                OneLineHexDataChar_KeyDown(TextNowPositionE(11), HexDataCharCountE(11), deleteCountE(11), blnInsertModeE(11), Sec12End, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then '任何非英语输入法下的如果按下了Ctrl+V，则清除剪贴板
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                ' The _U arrays hold a separate copy of the same state for rbSend_U mode, so
                ' switching modes does not mix cursor or count data between them.
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(11), HexDataCharCountE_U(11), deleteCountE_U(11), blnInsertModeE_U(11), Sec12End, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub


    ''' <summary>
    ''' KeyPress passes the event args themselves, so the helper can act on the typed character,
    ''' along with the same position and count elements that KeyDown used.
    ''' </summary>
    Private Sub Sec12End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec12End.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec12End, e, TextNowPositionE(11), HexDataCharCountE(11), blnHasNeedAppendSpaceE(11))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec12End, e, TextNowPositionE_U(11), HexDataCharCountE_U(11), blnHasNeedAppendSpaceE_U(11))
        End If
    End Sub


    ''' <summary>
    ''' The first index of blnNeedInsertSpaceBehind and blnNeedInsertSpaceBefore picks the box kind:
    ''' 0 for Head, 1 for Context, 2 for End. End boxes therefore use row 2 here.
    ''' </summary>
    Private Sub Sec12End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec12End.KeyUp
        If blnBinaryContex Then
            ' blnInsertNum is a single shared flag, not indexed by section, so every box passes
            ' the same value.
            HexDataChar_KeyUp(Sec12End, e.KeyCode, e.KeyValue, TextNowPositionE(11), HexDataCharCountE(11), blnInsertModeE(11), blnNeedInsertSpaceBehind(2, 11), blnNeedInsertSpaceBefore(2, 11), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec12End, e.KeyCode, e.KeyValue, TextNowPositionE_U(11), HexDataCharCountE_U(11), blnInsertModeE_U(11), blnNeedInsertSpaceBehind_U(2, 11), blnNeedInsertSpaceBefore_U(2, 11), blnInsertNum)
        End If
    End Sub


    ''' <summary>
    ''' Section 13 Head uses index 12 of the H arrays; otherwise it matches the Section 12 End
    ''' handler.
    ''' </summary>
    Private Sub Sec13Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec13Head.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then '如果按下了Ctrl+V，则清除剪贴板
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(12), HexDataCharCountH(12), deleteCountH(12), blnInsertModeH(12), Sec13Head, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then '任何非英语输入法下的如果按下了Ctrl+V，则清除剪贴板
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH_U(12), HexDataCharCountH_U(12), deleteCountH_U(12), blnInsertModeH_U(12), Sec13Head, e.KeyCode, e.KeyValue)
            End If
        End If

    End Sub


    Private Sub Sec13Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec13Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec13Head, e, TextNowPositionH(12), HexDataCharCountH(12), blnHasNeedAppendSpaceH(12))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec13Head, e, TextNowPositionH_U(12), HexDataCharCountH_U(12), blnHasNeedAppendSpaceH_U(12))
        End If
    End Sub

    Private Sub Sec13Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec13Head.KeyUp
        If blnBinaryContex Then
            ' Row 0 of the space-flag arrays is the Head row; the second index, 12, is section 13.
            HexDataChar_KeyUp(Sec13Head, e.KeyCode, e.KeyValue, TextNowPositionH(12), HexDataCharCountH(12), blnInsertModeH(12), blnNeedInsertSpaceBehind(0, 12), blnNeedInsertSpaceBefore(0, 12), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec13Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(12), HexDataCharCountH_U(12), blnInsertModeH_U(12), blnNeedInsertSpaceBehind_U(0, 12), blnNeedInsertSpaceBefore_U(0, 12), blnInsertNum)
        End If
    End Sub


    ''' <summary>
    ''' Context boxes differ from Head and End boxes: they accept pastes and also have an ASCII mode
    ''' through rbSend_A.
    ''' </summary>
    Private Sub Sec13Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec13Context.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' DataEnter runs on Enter before any mode check, so it fires in every mode. Its second
            ' argument is the section number itself (13), not the zero-based index used by the
            ' arrays.
            DataEnter(Sec13Context, 13)
        End If

        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Unlike Head and End, Ctrl+V is not blocked here: the clipboard is kept and the
                ' flag tells KeyUp to process the pasted text instead of a normal keystroke.
                blnCUBCtrlV(12) = True
            ElseIf e.KeyCode = Keys.Enter Then
                ' Enter was already passed to DataEnter above; suppressing it here only keeps the
                ' newline out of the text in hex modes. In ASCII mode Enter is not suppressed.
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC(12), HexDataCharCountC(12), deleteCountC(12), blnInsertModeC(12), Sec13Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(12) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(12), HexDataCharCountC_U(12), deleteCountC_U(12), blnInsertModeC_U(12), Sec13Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_A.Checked Then
            ' The flag is set whenever the Ctrl key itself goes down, with or without V, so KeyUp
            ' treats any Ctrl key release in ASCII mode as a paste.
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(12) = True
            ElseIf e.KeyCode = Keys.Insert Then
                ' Insert toggles the ASCII-mode insert flag for this section, kept apart from the
                ' hex-mode insert flags.
                blnInsertModeC_A(12) = Not blnInsertModeC_A(12)
            End If
        End If

    End Sub

    ''' <summary>
    ''' In ASCII mode each typed character goes to MakeOneAMem together with the caret position and
    ''' bData13, the byte buffer for section 13.
    ''' </summary>
    Private Sub Sec13Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec13Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec13Context, e, TextNowPositionC(12), HexDataCharCountC(12), blnHasNeedAppendSpaceC(12))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec13Context, e, TextNowPositionC_U(12), HexDataCharCountC_U(12), blnHasNeedAppendSpaceC_U(12))
        ElseIf rbSend_A.Checked Then
            MakeOneAMem(Sec13Context, e.KeyChar, Sec13Context.SelectionStart, blnInsertModeC(12), bData13, blnASCIIMemEstablish(12))
        End If
    End Sub


    ''' <summary>
    ''' KeyUp finishes the work started in KeyDown: if a paste was flagged it runs the paste
    ''' routine, otherwise it runs the normal per-key reformat.
    ''' </summary>
    Private Sub Sec13Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec13Context.KeyUp
        If blnBinaryContex Then
            If blnCUBCtrlV(12) Then
                HexData_CharPasteUp(TextNowPositionC(12), HexDataCharCountC(12), blnInsertModeC(12), Sec13Context)
                ' Clearing the flag after the paste is handled ensures the next key release is
                ' treated as ordinary typing.
                blnCUBCtrlV(12) = False
            Else
                HexDataChar_KeyUp(Sec13Context, e.KeyCode, e.KeyValue, TextNowPositionC(12), HexDataCharCountC(12), blnInsertModeC(12), blnNeedInsertSpaceBehind(1, 12), blnNeedInsertSpaceBefore(1, 12), blnInsertNum)
                ' The rightward rescan runs only when iKeyDown is at least 2 and the key landed
                ' mid-text. For example, with iKeyDown = 1 or the caret at the end, nothing is
                ' rescanned.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec13Context)

            End If
        ElseIf rbSend_U.Checked Then
            If blnCUBCtrlV(12) Then
                HexData_CharPasteUp(TextNowPositionC_U(12), HexDataCharCountC_U(12), blnInsertModeC_U(12), Sec13Context)
                blnCUBCtrlV(12) = False
            Else
                HexDataChar_KeyUp(Sec13Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(12), HexDataCharCountC_U(12), blnInsertModeC_U(12), blnNeedInsertSpaceBehind_U(1, 12), blnNeedInsertSpaceBefore_U(1, 12), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec13Context)

            End If
        ElseIf rbSend_A.Checked Then
            ' The flag is cleared before the slow conversion work, so one Ctrl release triggers at
            ' most one encoding pass.
            If blnCACtrlV(12) Then
                blnCACtrlV(12) = False
                MakeACtrlVMem(Sec13Context, Sec13Context.SelectionStart, blnInsertModeC(12), bData13, blnASCIIMemEstablish(12))
                ' Encodings are tried in a fixed order: Traditional, then Simplified, then ASCII,
                ' then a fallback to the U encoding. Text that passes an earlier test never
                ' reaches a later one, so text valid as both Traditional and Simplified is stored
                ' as Traditional.
                Dim bDatatmp() As Byte = CStr2TBinA(Sec13Context.Text)
                If isTraditional(bDatatmp) Then
                    bData13 = CStr2TBinA(Sec13Context.Text)
                    ' Checking rbSend_T changes the active send mode. These handlers have no
                    ' branch for rbSend_T or rbSend_S, so later keys in this box follow whatever
                    ' branch the new mode selects.
                    rbSend_T.Checked = True
                Else
                    ' bDatatmp is reused as scratch; bData13 is only written once a test passes,
                    ' so a failed test leaves no partial result.
                    bDatatmp = CStr2SBinA(Sec13Context.Text)
                    If isSimplified(bDatatmp) Then
                        bData13 = CStr2SBinA(Sec13Context.Text)
                        rbSend_S.Checked = True
                    Else
                        bDatatmp = CStr2ABinA(Sec13Context.Text)
                        If isASCII(bDatatmp) Then
                            ' An ASCII result leaves the mode unchanged, because the box is
                            ' already in ASCII mode.
                            bData13 = CStr2ABinA(Sec13Context.Text)
                        Else
                            ' The final fallback switches to rbSend_U, so the following key events
                            ' here take the _U hex branch.
                            bData13 = CStr2UBinA(Sec13Context.Text)
                            rbSend_U.Checked = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Section 13 End uses index 12 of the E arrays, with the clipboard cleared on Ctrl+V as in
    ''' other single-field boxes.
    ''' </summary>
    Private Sub Sec13End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec13End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then '如果按下了Ctrl+V，则清除剪贴板
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE(12), HexDataCharCountE(12), deleteCountE(12), blnInsertModeE(12), Sec13End, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then '任何非英语输入法下的如果按下了Ctrl+V，则清除剪贴板
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(12), HexDataCharCountE_U(12), deleteCountE_U(12), blnInsertModeE_U(12), Sec13End, e.KeyCode, e.KeyValue)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pairing as the other End boxes: E position, count and append-space flag at index 12.
    ''' </summary>
    Private Sub Sec13End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec13End.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec13End, e, TextNowPositionE(12), HexDataCharCountE(12), blnHasNeedAppendSpaceE(12))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec13End, e, TextNowPositionE_U(12), HexDataCharCountE_U(12), blnHasNeedAppendSpaceE_U(12))
        End If
    End Sub

    ''' <summary>
    ''' Row 2 in the space-flag arrays marks this as an End box; column 12 is section 13.
    ''' </summary>
    Private Sub Sec13End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec13End.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec13End, e.KeyCode, e.KeyValue, TextNowPositionE(12), HexDataCharCountE(12), blnInsertModeE(12), blnNeedInsertSpaceBehind(2, 12), blnNeedInsertSpaceBefore(2, 12), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec13End, e.KeyCode, e.KeyValue, TextNowPositionE_U(12), HexDataCharCountE_U(12), blnInsertModeE_U(12), blnNeedInsertSpaceBehind_U(2, 12), blnNeedInsertSpaceBefore_U(2, 12), blnInsertNum)
        End If
    End Sub

    ''' <summary>
    ''' Section 14 Head moves to index 13 and otherwise repeats the Section 13 Head logic exactly.
    ''' </summary>
    Private Sub Sec14Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec14Head.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then '如果按下了Ctrl+V，则清除剪贴板
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(13), HexDataCharCountH(13), deleteCountH(13), blnInsertModeH(13), Sec14Head, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then '任何非英语输入法下的如果按下了Ctrl+V，则清除剪贴板
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH_U(13), HexDataCharCountH_U(13), deleteCountH_U(13), blnInsertModeH_U(13), Sec14Head, e.KeyCode, e.KeyValue)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses H state at index 13, so its cursor and count tracking stays separate from the section
    ''' 13 Head box.
    ''' </summary>
    Private Sub Sec14Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec14Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec14Head, e, TextNowPositionH(13), HexDataCharCountH(13), blnHasNeedAppendSpaceH(13))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec14Head, e, TextNowPositionH_U(13), HexDataCharCountH_U(13), blnHasNeedAppendSpaceH_U(13))
        End If
    End Sub


    ''' <summary>
    ''' Row 0 in the space-flag arrays because this is a Head box; column 13 for section 14.
    ''' </summary>
    Private Sub Sec14Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec14Head.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec14Head, e.KeyCode, e.KeyValue, TextNowPositionH(13), HexDataCharCountH(13), blnInsertModeH(13), blnNeedInsertSpaceBehind(0, 13), blnNeedInsertSpaceBefore(0, 13), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec14Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(13), HexDataCharCountH_U(13), blnInsertModeH_U(13), blnNeedInsertSpaceBehind_U(0, 13), blnNeedInsertSpaceBefore_U(0, 13), blnInsertNum)
        End If
    End Sub


    ''' <summary>
    ''' Section 14 Context mirrors section 13 Context with index 13. Here too, a flagged paste is
    ''' processed on key release rather than in this handler.
    ''' </summary>
    Private Sub Sec14Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec14Context.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The 14 passed here is the section number, one more than the array index 13 used
            ' below.
            DataEnter(Sec14Context, 14)
        End If

        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' The clipboard is kept intact because Context boxes accept pasted hex text; the
                ' flag defers the actual work until the key is released.
                blnCUBCtrlV(13) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC(13), HexDataCharCountC(13), deleteCountC(13), blnInsertModeC(13), Sec14Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(13) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(13), HexDataCharCountC_U(13), deleteCountC_U(13), blnInsertModeC_U(13), Sec14Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_A.Checked Then
            ' As in section 13, any Ctrl key-down sets the ASCII paste flag, not only Ctrl+V.
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(13) = True
            ElseIf e.KeyCode = Keys.Insert Then
                blnInsertModeC_A(13) = Not blnInsertModeC_A(13)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The same three-way dispatch as section 13 Context, with index 13 state arrays.
    ''' </summary>
    Private Sub Sec14Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec14Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec14Context, e, TextNowPositionC(13), HexDataCharCountC(13), blnHasNeedAppendSpaceC(13))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec14Context, e, TextNowPositionC_U(13), HexDataCharCountC_U(13), blnHasNeedAppendSpaceC_U(13))
        ElseIf rbSend_A.Checked Then
            ' Characters typed in ASCII mode for section 14 go to bData14, its byte buffer, and
            ' the per-section blnASCIIMemEstablish flag at index 13.
            MakeOneAMem(Sec14Context, e.KeyChar, Sec14Context.SelectionStart, blnInsertModeC(13), bData14, blnASCIIMemEstablish(13))
        End If
    End Sub

End Class
