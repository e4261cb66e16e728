' Routes keyboard events from the head, content and end text boxes of sections 14, 15 and 16 to
' shared hex-entry and text-capture helpers. Each handler first picks a mode. blnBinaryContex
' selects the plain state arrays; otherwise rbSend_U selects the _U copies; for content boxes
' rbSend_A selects the text-memory helpers; in any other mode the handlers add nothing. Section N
' uses slot N-1 of every per-section array, and the first index of the two-dimensional space flags
' is 0 for head, 1 for content and 2 for end. KeyDown, KeyPress and KeyUp share state only through
' these arrays, so a paste flag raised on KeyDown is acted on and cleared by a later KeyUp.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    '发送内容是二进制时，H010内容不允许输入空格
    '发送栏文本的当前位置
    '发送栏收入的’二进制数据所占位
    '记录Backspace删除后的焦点，用于文本不是二进制时，Backspace删除后焦点重新定位到前一个字符
    '二进制状态下插入的状态
    '文本非二进制状态是，发送栏CONTENT插入状态
    '是否已粘贴到文本内容
    '二进制录入时末尾一个字节后是否需要追加一个空格


    '是否已MAKE了HEX数据基础

    Private Sub Sec14Context_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec14Context.KeyUp
        ' KeyUp runs after the text box has handled the key, so any pasted characters are already
        ' in the text. A pending paste flag is processed once and then cleared. Otherwise the key
        ' goes to HexDataChar_KeyUp with slot 13's content-row state and the index 1 space flags.
        If blnBinaryContex Then
            If blnCUBCtrlV(13) Then
                HexData_CharPasteUp(TextNowPositionC(13), HexDataCharCountC(13), blnInsertModeC(13), Sec14Context)
                blnCUBCtrlV(13) = False
            Else
                HexDataChar_KeyUp(Sec14Context, e.KeyCode, e.KeyValue, TextNowPositionC(13), HexDataCharCountC(13), blnInsertModeC(13), blnNeedInsertSpaceBehind(1, 13), blnNeedInsertSpaceBefore(1, 13), blnInsertNum)
                ' When nKeyDown reports iKeyDown of 2 or more with bKeyInMiddle set, the text to
                ' the right of the caret is rescanned by HexData_CharScanToRight.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    Call HexData_CharScanToRight(Sec14Context)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            ' Same flow as the binary branch, but using the _U state arrays. blnCUBCtrlV is one
            ' flag shared by both modes.
            If blnCUBCtrlV(13) Then
                HexData_CharPasteUp(TextNowPositionC_U(13), HexDataCharCountC_U(13), blnInsertModeC_U(13), Sec14Context)
                blnCUBCtrlV(13) = False
            Else
                HexDataChar_KeyUp(Sec14Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(13), HexDataCharCountC_U(13), blnInsertModeC_U(13), blnNeedInsertSpaceBehind_U(1, 13), blnNeedInsertSpaceBefore_U(1, 13), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    Call HexData_CharScanToRight(Sec14Context)
                End If
            End If
        ElseIf rbSend_A.Checked Then
            If blnCACtrlV(13) Then
                ' The flag is cleared before the rebuild so this block runs once for each time it
                ' is raised.
                blnCACtrlV(13) = False
                MakeACtrlVMem(Sec14Context, Sec14Context.SelectionStart, blnInsertModeC(13), bData14, blnASCIIMemEstablish(13))
                ' The whole text is re-encoded to pick a send mode, trying traditional,
                ' simplified, ASCII and then Unicode. The first candidate accepted becomes
                ' bData14, so the order decides the result for text more than one test would
                ' accept. The ASCII outcome keeps the current radio button; the other outcomes
                ' check rbSend_T, rbSend_S or rbSend_U instead.
                If isTraditional(CStr2TBinA(Sec14Context.Text)) Then
                    bData14 = CStr2TBinA(Sec14Context.Text)
                    rbSend_T.Checked = True
                ElseIf isSimplified(CStr2SBinA(Sec14Context.Text)) Then
                    bData14 = CStr2SBinA(Sec14Context.Text)
                    rbSend_S.Checked = True
                ElseIf isASCII(CStr2ABinA(Sec14Context.Text)) Then
                    bData14 = CStr2ABinA(Sec14Context.Text)
                Else
                    bData14 = CStr2UBinA(Sec14Context.Text)
                    rbSend_U.Checked = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Head and end rows take no paste: Ctrl+V empties the clipboard before the box handles the
    ''' paste. Enter is suppressed so the row stays one line and no KeyPress is raised for it. Exit
    ''' Sub keeps the _U branch from also running in binary mode.
    ''' </summary>
    Private Sub Sec14End_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec14End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                ' All other keys update slot 13's end-row position, character count, delete count
                ' and insert mode through OneLineHexDataChar_KeyDown.
                OneLineHexDataChar_KeyDown(TextNowPositionE(13), HexDataCharCountE(13), deleteCountE(13), blnInsertModeE(13), Sec14End, e.KeyCode, e.KeyValue)
            End If
            Exit Sub
        End If
        ' In modes other than binary and Unicode nothing is done, so the key reaches the text box
        ' unfiltered.
        If rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(13), HexDataCharCountE_U(13), deleteCountE_U(13), blnInsertModeE_U(13), Sec14End, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub

    Private Sub Sec14End_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec14End.KeyPress
        If blnBinaryContex Then
            ' HexDataChar_KeyPress gets the same position and count entries as KeyDown, plus the
            ' end row's append-space flag for slot 13.
            HexDataChar_KeyPress(Sec14End, e, TextNowPositionE(13), HexDataCharCountE(13), blnHasNeedAppendSpaceE(13))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec14End, e, TextNowPositionE_U(13), HexDataCharCountE_U(13), blnHasNeedAppendSpaceE_U(13))
        End If
    End Sub

    Private Sub Sec14End_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec14End.KeyUp
        If blnBinaryContex Then
            ' Index 2 of the space-flag arrays belongs to the end row; head rows use 0 and content
            ' rows 1.
            HexDataChar_KeyUp(Sec14End, e.KeyCode, e.KeyValue, TextNowPositionE(13), HexDataCharCountE(13), blnInsertModeE(13), blnNeedInsertSpaceBehind(2, 13), blnNeedInsertSpaceBefore(2, 13), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec14End, e.KeyCode, e.KeyValue, TextNowPositionE_U(13), HexDataCharCountE_U(13), blnInsertModeE_U(13), blnNeedInsertSpaceBehind_U(2, 13), blnNeedInsertSpaceBefore_U(2, 13), blnInsertNum)
        End If
    End Sub

    Private Sub Sec15Head_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec15Head.KeyDown
        ' Same handling as the section 14 end row, using slot 14 of the head-row arrays.
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(14), HexDataCharCountH(14), deleteCountH(14), blnInsertModeH(14), Sec15Head, e.KeyCode, e.KeyValue)
            End If
            Exit Sub
        End If
        If rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH_U(14), HexDataCharCountH_U(14), deleteCountH_U(14), blnInsertModeH_U(14), Sec15Head, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub

    Private Sub Sec15Head_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec15Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec15Head, e, TextNowPositionH(14), HexDataCharCountH(14), blnHasNeedAppendSpaceH(14))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec15Head, e, TextNowPositionH_U(14), HexDataCharCountH_U(14), blnHasNeedAppendSpaceH_U(14))
        End If
    End Sub

    Private Sub Sec15Head_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec15Head.KeyUp
        If blnBinaryContex Then
            ' Head rows pass index 0 of the space flags, with slot 14 for section 15.
            HexDataChar_KeyUp(Sec15Head, e.KeyCode, e.KeyValue, TextNowPositionH(14), HexDataCharCountH(14), blnInsertModeH(14), blnNeedInsertSpaceBehind(0, 14), blnNeedInsertSpaceBefore(0, 14), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec15Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(14), HexDataCharCountH_U(14), blnInsertModeH_U(14), blnNeedInsertSpaceBehind_U(0, 14), blnNeedInsertSpaceBefore_U(0, 14), blnInsertNum)
        End If
    End Sub

    Private Sub Sec15Context_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec15Context.KeyDown
        ' DataEnter runs for Enter before any mode check, so it runs in every mode. In binary and
        ' Unicode modes the key is then suppressed; in text mode it still reaches the box.
        If e.KeyCode = Keys.Enter Then
            Call DataEnter(Sec15Context, 15)
        End If
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' In the content row Ctrl+V is allowed through. The flag only records that a paste
                ' is under way, and KeyUp handles it after the box has inserted the text.
                blnCUBCtrlV(14) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC(14), HexDataCharCountC(14), deleteCountC(14), blnInsertModeC(14), Sec15Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(14) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(14), HexDataCharCountC_U(14), deleteCountC_U(14), blnInsertModeC_U(14), Sec15Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_A.Checked Then
            ' The text-mode flag is raised when the Ctrl key itself goes down. Because of this,
            ' KeyUp rebuilds the memory on releasing Ctrl or any key pressed while the flag is
            ' set, even if no paste took place.
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(14) = True
            ElseIf e.KeyCode = Keys.Insert Then
                ' Insert flips the text-mode insert flag for slot 14 on each press.
                blnInsertModeC_A(14) = Not blnInsertModeC_A(14)
            End If
        End If
    End Sub

    Private Sub Sec15Context_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec15Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec15Context, e, TextNowPositionC(14), HexDataCharCountC(14), blnHasNeedAppendSpaceC(14))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec15Context, e, TextNowPositionC_U(14), HexDataCharCountC_U(14), blnHasNeedAppendSpaceC_U(14))
        ElseIf rbSend_A.Checked Then
            ' Each typed character is folded into bData15. KeyPress fires before the character is
            ' inserted, so SelectionStart is still the position where it will land.
            MakeOneAMem(Sec15Context, e.KeyChar, Sec15Context.SelectionStart, blnInsertModeC(14), bData15, blnASCIIMemEstablish(14))
        End If
    End Sub

    Private Sub Sec15Context_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec15Context.KeyUp
        ' Mirrors the section 14 content KeyUp, using slot 14 and bData15.
        If blnBinaryContex Then
            If blnCUBCtrlV(14) Then
                HexData_CharPasteUp(TextNowPositionC(14), HexDataCharCountC(14), blnInsertModeC(14), Sec15Context)
                blnCUBCtrlV(14) = False
            Else
                HexDataChar_KeyUp(Sec15Context, e.KeyCode, e.KeyValue, TextNowPositionC(14), HexDataCharCountC(14), blnInsertModeC(14), blnNeedInsertSpaceBehind(1, 14), blnNeedInsertSpaceBefore(1, 14), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    Call HexData_CharScanToRight(Sec15Context)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            If blnCUBCtrlV(14) Then
                HexData_CharPasteUp(TextNowPositionC_U(14), HexDataCharCountC_U(14), blnInsertModeC_U(14), Sec15Context)
                blnCUBCtrlV(14) = False
            Else
                HexDataChar_KeyUp(Sec15Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(14), HexDataCharCountC_U(14), blnInsertModeC_U(14), blnNeedInsertSpaceBehind_U(1, 14), blnNeedInsertSpaceBefore_U(1, 14), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    Call HexData_CharScanToRight(Sec15Context)
                End If
            End If
        ElseIf rbSend_A.Checked Then
            If blnCACtrlV(14) Then
                ' The flag is cleared first, so a second KeyUp before Ctrl is pressed again does
                ' nothing here.
                blnCACtrlV(14) = False
                MakeACtrlVMem(Sec15Context, Sec15Context.SelectionStart, blnInsertModeC(14), bData15, blnASCIIMemEstablish(14))
                ' Example: if both the traditional and the simplified tests reject the text but
                ' the ASCII test accepts it, bData15 becomes CStr2ABinA(text) and the radio
                ' buttons stay as they were. If all three tests reject it, the Unicode bytes are
                ' used and rbSend_U is checked.
                If isTraditional(CStr2TBinA(Sec15Context.Text)) Then
                    bData15 = CStr2TBinA(Sec15Context.Text)
                    rbSend_T.Checked = True
                ElseIf isSimplified(CStr2SBinA(Sec15Context.Text)) Then
                    bData15 = CStr2SBinA(Sec15Context.Text)
                    rbSend_S.Checked = True
                ElseIf isASCII(CStr2ABinA(Sec15Context.Text)) Then
                    bData15 = CStr2ABinA(Sec15Context.Text)
                Else
                    bData15 = CStr2UBinA(Sec15Context.Text)
                    rbSend_U.Checked = True
                End If
            End If
        End If
    End Sub

    Private Sub Sec15End_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec15End.KeyDown
        ' End row of section 15: same rules as the other one-line rows, with slot 14 of the
        ' end-row arrays.
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE(14), HexDataCharCountE(14), deleteCountE(14), blnInsertModeE(14), Sec15End, e.KeyCode, e.KeyValue)
            End If
            Exit Sub
        End If
        If rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(14), HexDataCharCountE_U(14), deleteCountE_U(14), blnInsertModeE_U(14), Sec15End, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub

    Private Sub Sec15End_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec15End.KeyPress
        ' Only characters not suppressed in KeyDown arrive here. Enter never does in binary or
        ' Unicode mode.
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec15End, e, TextNowPositionE(14), HexDataCharCountE(14), blnHasNeedAppendSpaceE(14))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec15End, e, TextNowPositionE_U(14), HexDataCharCountE_U(14), blnHasNeedAppendSpaceE_U(14))
        End If
    End Sub

    Private Sub Sec15End_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec15End.KeyUp
        ' Passes the end row's space flags at index 2 for slot 14.
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec15End, e.KeyCode, e.KeyValue, TextNowPositionE(14), HexDataCharCountE(14), blnInsertModeE(14), blnNeedInsertSpaceBehind(2, 14), blnNeedInsertSpaceBefore(2, 14), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec15End, e.KeyCode, e.KeyValue, TextNowPositionE_U(14), HexDataCharCountE_U(14), blnInsertModeE_U(14), blnNeedInsertSpaceBehind_U(2, 14), blnNeedInsertSpaceBefore_U(2, 14), blnInsertNum)
        End If
    End Sub

    Private Sub Sec16Head_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec16Head.KeyDown
        ' Head row of section 16 uses slot 15. The clipboard is emptied on Ctrl+V and Enter is
        ' suppressed, as for every one-line row.
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(15), HexDataCharCountH(15), deleteCountH(15), blnInsertModeH(15), Sec16Head, e.KeyCode, e.KeyValue)
            End If
            Exit Sub
        End If
        If rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH_U(15), HexDataCharCountH_U(15), deleteCountH_U(15), blnInsertModeH_U(15), Sec16Head, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub

    Private Sub Sec16Head_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec16Head.KeyPress
        ' Binary mode uses blnHasNeedAppendSpaceH(15) and Unicode mode uses its _U copy; other
        ' modes leave the character to the box.
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec16Head, e, TextNowPositionH(15), HexDataCharCountH(15), blnHasNeedAppendSpaceH(15))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec16Head, e, TextNowPositionH_U(15), HexDataCharCountH_U(15), blnHasNeedAppendSpaceH_U(15))
        End If
    End Sub

    Private Sub Sec16Head_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec16Head.KeyUp
        ' Last handler in the set: head-row KeyUp for slot 15, with index 0 of the plain or _U
        ' space flags chosen by mode.
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec16Head, e.KeyCode, e.KeyValue, TextNowPositionH(15), HexDataCharCountH(15), blnInsertModeH(15), blnNeedInsertSpaceBehind(0, 15), blnNeedInsertSpaceBefore(0, 15), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec16Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(15), HexDataCharCountH_U(15), blnInsertModeH_U(15), blnNeedInsertSpaceBehind_U(0, 15), blnNeedInsertSpaceBefore_U(0, 15), blnInsertNum)
        End If
    End Sub
End Class
