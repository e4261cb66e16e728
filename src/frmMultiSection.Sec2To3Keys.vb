' Routes keyboard events from the head, context and end text boxes of sections 2 and 3 to shared
' hex-editing and ASCII-buffer routines, picking the state set from the active mode. When
' blnBinaryContex is set the plain state arrays are used; otherwise, when rbSend_U is checked, the
' parallel _U arrays are used, and the context boxes also handle rbSend_A. Per-box state lives in
' arrays indexed 1 for section 2 and 2 for section 3, and the two-dimensional space flags add a
' first index of 0 for head, 1 for context and 2 for end. Paste in the context boxes is split
' across events: KeyDown raises a flag, KeyUp does the work and clears it, so the two handlers
' must stay paired.
Imports RS_232_Communication.MultiSendTextSection
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    'Section End Relative
    'Classify Relative
    'Char Contrl Relative

    'Insert Mode Relative 

    'CACtrlV
    'CUBCtrlV
    'Has Need Append Space Relative 
    'ASCII Mem Establish Relative 

    Private Sub Sec2Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec2Head.KeyPress
        ' Binary mode is tested before rbSend_U, so while blnBinaryContex is set this handler
        ' never passes the _U arrays; with neither condition true the keystroke gets no extra
        ' handling here.
        If blnBinaryContex Then
            ' Index 1 picks section 2's entries from the head arrays; section 3's head handlers
            ' pass index 2 to the same routine.
            HexDataChar_KeyPress(Sec2Head, e, TextNowPositionH(1), HexDataCharCountH(1), blnHasNeedAppendSpaceH(1))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec2Head, e, TextNowPositionH_U(1), HexDataCharCountH_U(1), blnHasNeedAppendSpaceH_U(1))
        End If

    End Sub


    Private Sub Sec2Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec2Head.KeyUp
        If blnBinaryContex Then
            ' For the space flags the first index 0 marks the head box and the second index 1
            ' marks section 2; blnInsertNum is a single value passed by every box in both
            ' sections.
            HexDataChar_KeyUp(Sec2Head, e.KeyCode, e.KeyValue, TextNowPositionH(1), HexDataCharCountH(1), blnInsertModeH(1), blnNeedInsertSpaceBehind(0, 1), blnNeedInsertSpaceBefore(0, 1), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec2Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(1), HexDataCharCountH_U(1), blnInsertModeH_U(1), blnNeedInsertSpaceBehind_U(0, 1), blnNeedInsertSpaceBefore_U(0, 1), blnInsertNum)
        End If

    End Sub

    Private Sub Sec2Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec2Context.KeyDown
        ' Keys.Enter and Keys.Return have the same value, so in the hex modes DataEnter runs here
        ' and the branch below also suppresses the key, keeping line breaks out of the box; in
        ' ASCII mode only DataEnter runs.
        If e.KeyCode = Keys.Enter Then
            ' The second argument is the section number itself (2), unlike the array index 1 used
            ' for section 2 state everywhere else in this handler.
            DataEnter(Sec2Context, 2)
        End If
        If blnBinaryContex Then
            ' CtrlKeyDown reads the live keyboard state rather than e.Control; VB's And evaluates
            ' both operands, which has no side effects here.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Only a flag is set on key down; the paste is processed on key release in
                ' Sec2Context_KeyUp through HexData_CharPasteUp.
                blnCUBCtrlV(1) = True
            ElseIf e.KeyCode = Keys.Return Then
                ' SuppressKeyPress also marks the event handled and stops KeyPress, so the control
                ' adds no new line.
                e.SuppressKeyPress = True
            Else
                ' Every other key goes to the shared one-line routine with section 2's context
                ' position, character count, delete count and insert mode.
                OneLineHexDataChar_KeyDown(TextNowPositionC(1), HexDataCharCountC(1), deleteCountC(1), blnInsertModeC(1), Sec2Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(1) = True
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(1), HexDataCharCountC_U(1), deleteCountC_U(1), blnInsertModeC_U(1), Sec2Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_A.Checked Then
            ' Pressing Ctrl alone is enough to raise this flag; the next KeyUp in this box then
            ' runs the paste and reclassification block.
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(1) = True
            ElseIf e.KeyCode = Keys.Insert Then
                ' Insert flips the ASCII-mode insert flag for section 2 each time it is pressed.
                blnInsertModeC_A(1) = Not blnInsertModeC_A(1)
            End If
        End If
    End Sub

    Private Sub Sec2Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec2Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec2Context, e, TextNowPositionC(1), HexDataCharCountC(1), blnHasNeedAppendSpaceC(1))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec2Context, e, TextNowPositionC_U(1), HexDataCharCountC_U(1), blnHasNeedAppendSpaceC_U(1))
        ElseIf rbSend_A.Checked Then
            ' KeyPress fires before the character is placed in the box, so SelectionStart is the
            ' caret position where the new character will go; bData2 is section 2's byte data, the
            ' same variable KeyUp overwrites after a paste.
            MakeOneAMem(Sec2Context, e.KeyChar, Sec2Context.SelectionStart, blnInsertModeC(1), bData2, blnASCIIMemEstablish(1))
        End If
    End Sub

    Private Sub Sec2Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec2Context.KeyUp
        If blnBinaryContex Then
            ' A pending paste flag replaces ordinary key handling for this release and is cleared
            ' afterwards, so the next KeyUp is handled normally.
            If blnCUBCtrlV(1) Then
                HexData_CharPasteUp(TextNowPositionC(1), HexDataCharCountC(1), blnInsertModeC(1), Sec2Context)
                blnCUBCtrlV(1) = False
            Else
                HexDataChar_KeyUp(Sec2Context, e.KeyCode, e.KeyValue, TextNowPositionC(1), HexDataCharCountC(1), blnInsertModeC(1), blnNeedInsertSpaceBehind(1, 1), blnNeedInsertSpaceBefore(1, 1), blnInsertNum)
                ' When nKeyDown.iKeyDown is at least 2 and bKeyInMiddle is set,
                ' HexData_CharScanToRight runs over the box after the ordinary KeyUp handling;
                ' nKeyDown is not one of this handler's arguments.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec2Context)
            End If
        ElseIf rbSend_U.Checked Then
            If blnCUBCtrlV(1) Then
                HexData_CharPasteUp(TextNowPositionC_U(1), HexDataCharCountC_U(1), blnInsertModeC_U(1), Sec2Context)
                blnCUBCtrlV(1) = False
            Else
                HexDataChar_KeyUp(Sec2Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(1), HexDataCharCountC_U(1), blnInsertModeC_U(1), blnNeedInsertSpaceBehind_U(1, 1), blnNeedInsertSpaceBefore_U(1, 1), blnInsertNum)
                ' Same follow-up scan as in binary mode, applied after the _U state has been
                ' updated by HexDataChar_KeyUp.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec2Context)
            End If
        ElseIf rbSend_A.Checked Then
            If blnCACtrlV(1) Then
                ' The flag is cleared before the rebuild so a later KeyUp does not run it again.
                blnCACtrlV(1) = False
                MakeACtrlVMem(Sec2Context, Sec2Context.SelectionStart, blnInsertModeC(1), bData2, blnASCIIMemEstablish(1))
                ' The text is converted once per candidate encoding and the first test that passes
                ' wins: Traditional, then Simplified, then ASCII, with Unicode as the fallback,
                ' and the winning conversion is run again to fill bData2. Example: text failing
                ' the Traditional and Simplified tests but passing isASCII leaves rbSend_A
                ' checked, while text failing all three switches to rbSend_U.
                If isTraditional(CStr2TBinA(Sec2Context.Text)) Then
                    bData2 = CStr2TBinA(Sec2Context.Text)
                    ' Because rbSend_U is tested before rbSend_A in these handlers, once the
                    ' fallback checks rbSend_U the following keys in this box go to the hex
                    ' routines with the _U arrays.
                    rbSend_T.Checked = True
                ElseIf isSimplified(CStr2SBinA(Sec2Context.Text)) Then
                    bData2 = CStr2SBinA(Sec2Context.Text)
                    rbSend_S.Checked = True
                ElseIf isASCII(CStr2ABinA(Sec2Context.Text)) Then
                    bData2 = CStr2ABinA(Sec2Context.Text)
                Else
                    bData2 = CStr2UBinA(Sec2Context.Text)
                    rbSend_U.Checked = True
                End If
            End If
        End If

    End Sub

    Private Sub Sec2End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec2End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' In the end box Ctrl+V empties the clipboard instead of setting a paste flag, so
                ' there is nothing for the paste to insert.
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                ' End-box state uses the E arrays at index 1; Return and Ctrl+V never reach this
                ' call.
                OneLineHexDataChar_KeyDown(TextNowPositionE(1), HexDataCharCountE(1), deleteCountE(1), blnInsertModeE(1), Sec2End, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(1), HexDataCharCountE_U(1), deleteCountE_U(1), blnInsertModeE_U(1), Sec2End, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub
    Private Sub Sec2End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec2End.KeyPress
        If blnBinaryContex Then
            ' Same character filtering as the head and context boxes, with the end box's own
            ' append-space flag for section 2.
            HexDataChar_KeyPress(Sec2End, e, TextNowPositionE(1), HexDataCharCountE(1), blnHasNeedAppendSpaceE(1))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec2End, e, TextNowPositionE_U(1), HexDataCharCountE_U(1), blnHasNeedAppendSpaceE_U(1))
        End If

    End Sub
    Private Sub Sec2End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec2End.KeyUp
        If blnBinaryContex Then
            ' First index 2 of the space flags marks the end box and second index 1 marks section
            ' 2.
            HexDataChar_KeyUp(Sec2End, e.KeyCode, e.KeyValue, TextNowPositionE(1), HexDataCharCountE(1), blnInsertModeE(1), blnNeedInsertSpaceBehind(2, 1), blnNeedInsertSpaceBefore(2, 1), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec2End, e.KeyCode, e.KeyValue, TextNowPositionE_U(1), HexDataCharCountE_U(1), blnInsertModeE_U(1), blnNeedInsertSpaceBehind_U(2, 1), blnNeedInsertSpaceBefore_U(2, 1), blnInsertNum)
        End If
    End Sub
    ''' <summary>
    ''' Section 3's head box repeats the one-line handling of the end boxes, with every array
    ''' indexed 2.
    ''' </summary>
    Private Sub Sec3Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec3Head.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(2), HexDataCharCountH(2), deleteCountH(2), blnInsertModeH(2), Sec3Head, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                ' With rbSend_U checked the _U head arrays at index 2 are used, separate from the
                ' binary-mode head state.
                OneLineHexDataChar_KeyDown(TextNowPositionH_U(2), HexDataCharCountH_U(2), deleteCountH_U(2), blnInsertModeH_U(2), Sec3Head, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub

    Private Sub Sec3Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec3Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec3Head, e, TextNowPositionH(2), HexDataCharCountH(2), blnHasNeedAppendSpaceH(2))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec3Head, e, TextNowPositionH_U(2), HexDataCharCountH_U(2), blnHasNeedAppendSpaceH_U(2))
        End If
    End Sub

    Private Sub Sec3Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec3Head.KeyUp
        If blnBinaryContex Then
            ' First index 0 marks the head box and second index 2 marks section 3.
            HexDataChar_KeyUp(Sec3Head, e.KeyCode, e.KeyValue, TextNowPositionH(2), HexDataCharCountH(2), blnInsertModeH(2), blnNeedInsertSpaceBehind(0, 2), blnNeedInsertSpaceBefore(0, 2), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec3Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(2), HexDataCharCountH_U(2), blnInsertModeH_U(2), blnNeedInsertSpaceBehind_U(0, 2), blnNeedInsertSpaceBefore_U(0, 2), blnInsertNum)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as Sec2Context_KeyDown, with DataEnter given section number 3 and each state array
    ''' indexed 2.
    ''' </summary>
    Private Sub Sec3Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec3Context.KeyDown
        If e.KeyCode = Keys.Enter Then
            DataEnter(Sec3Context, 3)
        End If
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Section 3 keeps its own paste flag at index 2, so a pending paste in one section
                ' does not affect the other.
                blnCUBCtrlV(2) = True
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC(2), HexDataCharCountC(2), deleteCountC(2), blnInsertModeC(2), Sec3Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(2) = True
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(2), HexDataCharCountC_U(2), deleteCountC_U(2), blnInsertModeC_U(2), Sec3Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_A.Checked Then
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(2) = True
            ElseIf e.KeyCode = Keys.Insert Then
                blnInsertModeC_A(2) = Not blnInsertModeC_A(2)
            End If
        End If
    End Sub

    Private Sub Sec3Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec3Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec3Context, e, TextNowPositionC(2), HexDataCharCountC(2), blnHasNeedAppendSpaceC(2))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec3Context, e, TextNowPositionC_U(2), HexDataCharCountC_U(2), blnHasNeedAppendSpaceC_U(2))
        ElseIf rbSend_A.Checked Then
            ' bData3 is section 3's byte data, the same variable the paste block in
            ' Sec3Context_KeyUp overwrites.
            MakeOneAMem(Sec3Context, e.KeyChar, Sec3Context.SelectionStart, blnInsertModeC(2), bData3, blnASCIIMemEstablish(2))
        End If
    End Sub

    Private Sub Sec3Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec3Context.KeyUp
        If blnBinaryContex Then
            If blnCUBCtrlV(2) Then
                HexData_CharPasteUp(TextNowPositionC(2), HexDataCharCountC(2), blnInsertModeC(2), Sec3Context)
                blnCUBCtrlV(2) = False
            Else
                ' First index 1 marks the context box and second index 2 marks section 3.
                HexDataChar_KeyUp(Sec3Context, e.KeyCode, e.KeyValue, TextNowPositionC(2), HexDataCharCountC(2), blnInsertModeC(2), blnNeedInsertSpaceBehind(1, 2), blnNeedInsertSpaceBefore(1, 2), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec3Context)
            End If
        ElseIf rbSend_U.Checked Then
            If blnCUBCtrlV(2) Then
                HexData_CharPasteUp(TextNowPositionC_U(2), HexDataCharCountC_U(2), blnInsertModeC_U(2), Sec3Context)
                blnCUBCtrlV(2) = False
            Else
                HexDataChar_KeyUp(Sec3Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(2), HexDataCharCountC_U(2), blnInsertModeC_U(2), blnNeedInsertSpaceBehind_U(1, 2), blnNeedInsertSpaceBefore_U(1, 2), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec3Context)
            End If
        ElseIf rbSend_A.Checked Then
            If blnCACtrlV(2) Then
                blnCACtrlV(2) = False
                MakeACtrlVMem(Sec3Context, Sec3Context.SelectionStart, blnInsertModeC(2), bData3, blnASCIIMemEstablish(2))
                ' Same order of tests as section 2: Traditional, Simplified, ASCII, then Unicode
                ' as the fallback, with the result stored in bData3.
                If isTraditional(CStr2TBinA(Sec3Context.Text)) Then
                    bData3 = CStr2TBinA(Sec3Context.Text)
                    rbSend_T.Checked = True
                ElseIf isSimplified(CStr2SBinA(Sec3Context.Text)) Then
                    bData3 = CStr2SBinA(Sec3Context.Text)
                    rbSend_S.Checked = True
                ElseIf isASCII(CStr2ABinA(Sec3Context.Text)) Then
                    bData3 = CStr2ABinA(Sec3Context.Text)
                Else
                    bData3 = CStr2UBinA(Sec3Context.Text)
                    rbSend_U.Checked = True
                End If
            End If
        End If
    End Sub

    Private Sub Sec3End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec3End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                ' Section 3's end box uses the E arrays at index 2; Return is suppressed and
                ' Ctrl+V empties the clipboard before this call.
                OneLineHexDataChar_KeyDown(TextNowPositionE(2), HexDataCharCountE(2), deleteCountE(2), blnInsertModeE(2), Sec3End, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(2), HexDataCharCountE_U(2), deleteCountE_U(2), blnInsertModeE_U(2), Sec3End, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub
    Private Sub Sec3End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec3End.KeyPress
        If blnBinaryContex Then
            ' Filters typed characters with section 3's end-box position, count and append-space
            ' flag.
            HexDataChar_KeyPress(Sec3End, e, TextNowPositionE(2), HexDataCharCountE(2), blnHasNeedAppendSpaceE(2))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec3End, e, TextNowPositionE_U(2), HexDataCharCountE_U(2), blnHasNeedAppendSpaceE_U(2))
        End If
    End Sub

End Class
