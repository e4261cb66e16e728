' Routes keyboard events from the head, content and end text boxes of channel 18, and from the
' head and content boxes of channel 19, to shared editing helpers. Each handler picks its state by
' mode: blnBinaryContex uses the plain per-box arrays, otherwise a checked rbSend_U uses the _U
' arrays, and the content boxes also handle rbSend_A through the A-mode helpers that fill the
' channel's byte array. Array index 17 serves channel 18 and index 18 serves channel 19. A key
' goes through KeyDown, KeyPress and KeyUp in that order, so flags set in KeyDown, such as the
' Ctrl+V markers, are read and cleared in KeyUp.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

#Region "定义和声明的常量变量数组"

    '当前数据是十六进制数还是字符

#End Region
#Region "各数据通道控件UI"

    '***********十八*****路*****BEGIN

    Private Sub Sec18Head_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec18Head.KeyDown

        ' Binary mode is tested before rbSend_U, so it wins when both hold; if neither holds, the
        ' head box gets no special handling and keys reach the TextBox unchanged.
        If blnBinaryContex Then
            ' Ctrl+V in a head box empties the clipboard during KeyDown, before the control's own
            ' paste runs, so the paste finds nothing to insert; this also wipes whatever the user
            ' had copied.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                ' Suppressing Enter stops it from reaching KeyPress and the control, so no line
                ' break enters the hex field.
                e.SuppressKeyPress = True
            Else
                ' Slot 17 of each head-box array holds channel 18's cursor position, hex character
                ' count, delete count and insert mode, which OneLineHexDataChar_KeyDown receives
                ' together with the key.
                OneLineHexDataChar_KeyDown(TextNowPositionH(17), HexDataCharCountH(17), deleteCountH(17), blnInsertModeH(17), Sec18Head, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                ' The _U arrays are separate from the binary-mode ones, so switching modes does
                ' not carry cursor or count state from one mode to the other.
                OneLineHexDataChar_KeyDown(TextNowPositionH_U(17), HexDataCharCountH_U(17), deleteCountH_U(17), blnInsertModeH_U(17), Sec18Head, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub
    ''' <summary>
    ''' KeyPress fires only for keys that KeyDown did not suppress, so Enter never arrives here in
    ''' these two modes.
    ''' </summary>
    Private Sub Sec18Head_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec18Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec18Head, e, TextNowPositionH(17), HexDataCharCountH(17), blnHasNeedAppendSpaceH(17))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec18Head, e, TextNowPositionH_U(17), HexDataCharCountH_U(17), blnHasNeedAppendSpaceH_U(17))
        End If
    End Sub
    Private Sub Sec18Head_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec18Head.KeyUp
        If blnBinaryContex Then
            ' The first index of blnNeedInsertSpaceBehind and blnNeedInsertSpaceBefore selects the
            ' box: 0 for head, 1 for content, 2 for end. blnInsertNum is one shared flag for all
            ' boxes and channels.
            HexDataChar_KeyUp(Sec18Head, e.KeyCode, e.KeyValue, TextNowPositionH(17), HexDataCharCountH(17), blnInsertModeH(17), blnNeedInsertSpaceBehind(0, 17), blnNeedInsertSpaceBefore(0, 17), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec18Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(17), HexDataCharCountH_U(17), blnInsertModeH_U(17), blnNeedInsertSpaceBehind_U(0, 17), blnNeedInsertSpaceBefore_U(0, 17), blnInsertNum)
        End If
    End Sub

    Private Sub Sec18Context_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec18Context.KeyDown

        ' DataEnter runs before any mode test, so Enter reaches it in every mode, including A mode
        ' and no mode. It takes the channel number 18, one more than the array index 17 used
        ' below.
        If e.KeyCode = Keys.Enter Then
            DataEnter(Sec18Context, 18)
        End If

        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Unlike the head box, the content box lets the paste go ahead and only records
                ' it, so KeyUp can run paste handling after the pasted text is in the box.
                blnCUBCtrlV(17) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC(17), HexDataCharCountC(17), deleteCountC(17), blnInsertModeC(17), Sec18Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(17) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(17), HexDataCharCountC_U(17), deleteCountC_U(17), blnInsertModeC_U(17), Sec18Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_A.Checked Then
            ' In A mode the flag is set when the Ctrl key itself goes down, so any Ctrl
            ' combination, or Ctrl pressed alone, leads KeyUp into the paste and re-encoding path.
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(17) = True  'Ctrl+v按下  Click
            ElseIf e.KeyCode = Keys.Insert Then
                ' Each Insert press flips channel 18's A-mode insert flag.
                blnInsertModeC_A(17) = Not blnInsertModeC_A(17)
            End If

        End If

    End Sub
    Private Sub Sec18Context_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec18Context.KeyPress

        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec18Context, e, TextNowPositionC(17), HexDataCharCountC(17), blnHasNeedAppendSpaceC(17))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec18Context, e, TextNowPositionC_U(17), HexDataCharCountC_U(17), blnHasNeedAppendSpaceC_U(17))
        ElseIf rbSend_A.Checked Then
            ' KeyPress fires before the TextBox inserts the character, so SelectionStart is the
            ' position where the typed character is about to go; MakeOneAMem gets that position,
            ' channel 18's byte array bData18 and its blnASCIIMemEstablish slot.
            MakeOneAMem(Sec18Context, e.KeyChar, Sec18Context.SelectionStart, blnInsertModeC(17), bData18, blnASCIIMemEstablish(17))
        End If
    End Sub
    Private Sub Sec18Context_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec18Context.KeyUp
        If blnBinaryContex Then
            ' The paste branch is checked before normal key-up handling and clears its flag
            ' afterwards, so each recorded paste is handled once, on the next key release.
            If blnCUBCtrlV(17) Then
                HexData_CharPasteUp(TextNowPositionC(17), HexDataCharCountC(17), blnInsertModeC(17), Sec18Context)
                blnCUBCtrlV(17) = False
            Else
                HexDataChar_KeyUp(Sec18Context, e.KeyCode, e.KeyValue, TextNowPositionC(17), HexDataCharCountC(17), blnInsertModeC(17), blnNeedInsertSpaceBehind(1, 17), blnNeedInsertSpaceBefore(1, 17), blnInsertNum)
                ' When the shared nKeyDown record shows two or more key-downs with bKeyInMiddle
                ' set, HexData_CharScanToRight is also run on the box after the normal key-up
                ' handling.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Sec18Context)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            If blnCUBCtrlV(17) Then
                HexData_CharPasteUp(TextNowPositionC_U(17), HexDataCharCountC_U(17), blnInsertModeC_U(17), Sec18Context)
                blnCUBCtrlV(17) = False
            Else
                HexDataChar_KeyUp(Sec18Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(17), HexDataCharCountC_U(17), blnInsertModeC_U(17), blnNeedInsertSpaceBehind_U(1, 17), blnNeedInsertSpaceBefore_U(1, 17), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Sec18Context)
                End If
            End If
        ElseIf rbSend_A.Checked Then
            ' The flag is cleared first, so the re-encoding below runs once per Ctrl press.
            If blnCACtrlV(17) Then
                blnCACtrlV(17) = False
                MakeACtrlVMem(Sec18Context, Sec18Context.SelectionStart, blnInsertModeC(17), bData18, blnASCIIMemEstablish(17))
                ' The box text is tested against the encodings in a fixed order: Traditional, then
                ' Simplified, then ASCII, and otherwise the U conversion is used. The first test
                ' that passes decides the contents of bData18 and which send button is checked.
                ' For example, text that passes isTraditional gets bData18 from CStr2TBinA and
                ' rbSend_T is checked, and the later tests are never reached.
                If Not isTraditional(CStr2TBinA(Sec18Context.Text)) Then  'Tr Vs Sm
                    If Not isSimplified(CStr2SBinA(Sec18Context.Text)) Then
                        If Not isASCII(CStr2ABinA(Sec18Context.Text)) Then
                            ' Checking rbSend_U changes the mode, so later keys in this box go
                            ' through the _U branches and their separate state arrays instead of
                            ' the A-mode path.
                            bData18 = CStr2UBinA(Sec18Context.Text)
                            rbSend_U.Checked = True
                        Else
                            ' Text that passes isASCII leaves rbSend_A checked and only replaces
                            ' the contents of bData18.
                            bData18 = CStr2ABinA(Sec18Context.Text)
                        End If
                    Else
                        bData18 = CStr2SBinA(Sec18Context.Text)
                        ' Checking rbSend_S or rbSend_T switches the form out of A mode. The
                        ' content-box handlers have no branch for those modes, so after the switch
                        ' they pass keys on unchanged.
                        rbSend_S.Checked = True
                    End If
                Else
                    bData18 = CStr2TBinA(Sec18Context.Text)
                    rbSend_T.Checked = True
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' The end box follows the head box's rules, using the E arrays and row 2 of the space-flag
    ''' arrays, and Ctrl+V again empties the clipboard.
    ''' </summary>
    Private Sub Sec18End_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec18End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                ' deleteCountE(17) and the other E-array slots belong only to channel 18's end
                ' box, so edits here do not disturb the head or content state at the same index.
                OneLineHexDataChar_KeyDown(TextNowPositionE(17), HexDataCharCountE(17), deleteCountE(17), blnInsertModeE(17), Sec18End, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(17), HexDataCharCountE_U(17), deleteCountE_U(17), blnInsertModeE_U(17), Sec18End, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub
    Private Sub Sec18End_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec18End.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec18End, e, TextNowPositionE(17), HexDataCharCountE(17), blnHasNeedAppendSpaceE(17))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec18End, e, TextNowPositionE_U(17), HexDataCharCountE_U(17), blnHasNeedAppendSpaceE_U(17))
        End If
    End Sub
    ''' <summary>
    ''' Only binary mode and rbSend_U are handled here; in other modes releasing a key does nothing
    ''' extra.
    ''' </summary>
    Private Sub Sec18End_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec18End.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec18End, e.KeyCode, e.KeyValue, TextNowPositionE(17), HexDataCharCountE(17), blnInsertModeE(17), blnNeedInsertSpaceBehind(2, 17), blnNeedInsertSpaceBefore(2, 17), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec18End, e.KeyCode, e.KeyValue, TextNowPositionE_U(17), HexDataCharCountE_U(17), blnInsertModeE_U(17), blnNeedInsertSpaceBehind_U(2, 17), blnNeedInsertSpaceBefore_U(2, 17), blnInsertNum)
        End If
    End Sub
    '***********十八*****路*****END

    '***********十九*****路*****BEGIN
    Private Sub Sec19Head_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec19Head.KeyDown
        ' Channel 19 repeats channel 18's logic, using index 18 for every per-box array.
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                ' The same head-box arrays as channel 18 are used, at slot 18 instead of 17.
                OneLineHexDataChar_KeyDown(TextNowPositionH(18), HexDataCharCountH(18), deleteCountH(18), blnInsertModeH(18), Sec19Head, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH_U(18), HexDataCharCountH_U(18), deleteCountH_U(18), blnInsertModeH_U(18), Sec19Head, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub
    Private Sub Sec19Head_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec19Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec19Head, e, TextNowPositionH(18), HexDataCharCountH(18), blnHasNeedAppendSpaceH(18))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec19Head, e, TextNowPositionH_U(18), HexDataCharCountH_U(18), blnHasNeedAppendSpaceH_U(18))
        End If
    End Sub
    Private Sub Sec19Head_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec19Head.KeyUp
        If blnBinaryContex Then
            ' Row 0 marks the head box, as for channel 18.
            HexDataChar_KeyUp(Sec19Head, e.KeyCode, e.KeyValue, TextNowPositionH(18), HexDataCharCountH(18), blnInsertModeH(18), blnNeedInsertSpaceBehind(0, 18), blnNeedInsertSpaceBefore(0, 18), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec19Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(18), HexDataCharCountH_U(18), blnInsertModeH_U(18), blnNeedInsertSpaceBehind_U(0, 18), blnNeedInsertSpaceBefore_U(0, 18), blnInsertNum)
        End If
    End Sub

    Private Sub Sec19Context_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec19Context.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Channel number 19 goes to DataEnter before any mode test, so Enter reaches it in
            ' every mode.
            DataEnter(Sec19Context, 19)
        End If
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' The paste is recorded rather than blocked; the KeyUp below handles it once the
                ' text is in the box.
                blnCUBCtrlV(18) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC(18), HexDataCharCountC(18), deleteCountC(18), blnInsertModeC(18), Sec19Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(18) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(18), HexDataCharCountC_U(18), deleteCountC_U(18), blnInsertModeC_U(18), Sec19Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_A.Checked Then
            ' Any Ctrl press sets the A-mode paste flag, not only Ctrl+V.
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(18) = True  'Ctrl+v按下  Click
            ElseIf e.KeyCode = Keys.Insert Then
                blnInsertModeC_A(18) = Not blnInsertModeC_A(18)
            End If

        End If
    End Sub
    Private Sub Sec19Context_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec19Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec19Context, e, TextNowPositionC(18), HexDataCharCountC(18), blnHasNeedAppendSpaceC(18))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec19Context, e, TextNowPositionC_U(18), HexDataCharCountC_U(18), blnHasNeedAppendSpaceC_U(18))
        ElseIf rbSend_A.Checked Then
            ' The character and its insertion position are recorded into bData19 before the
            ' TextBox shows the character.
            MakeOneAMem(Sec19Context, e.KeyChar, Sec19Context.SelectionStart, blnInsertModeC(18), bData19, blnASCIIMemEstablish(18))
        End If
    End Sub
    Private Sub Sec19Context_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec19Context.KeyUp
        If blnBinaryContex Then
            If blnCUBCtrlV(18) Then
                ' A pending paste is handled in place of the normal key-up handling and then
                ' cleared.
                HexData_CharPasteUp(TextNowPositionC(18), HexDataCharCountC(18), blnInsertModeC(18), Sec19Context)
                blnCUBCtrlV(18) = False
            Else
                HexDataChar_KeyUp(Sec19Context, e.KeyCode, e.KeyValue, TextNowPositionC(18), HexDataCharCountC(18), blnInsertModeC(18), blnNeedInsertSpaceBehind(1, 18), blnNeedInsertSpaceBefore(1, 18), blnInsertNum)
                ' Same nKeyDown condition as channel 18; nKeyDown is shared, not kept per channel.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Sec19Context)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            If blnCUBCtrlV(18) Then
                HexData_CharPasteUp(TextNowPositionC_U(18), HexDataCharCountC_U(18), blnInsertModeC_U(18), Sec19Context)
                blnCUBCtrlV(18) = False
            Else
                HexDataChar_KeyUp(Sec19Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(18), HexDataCharCountC_U(18), blnInsertModeC_U(18), blnNeedInsertSpaceBehind_U(1, 18), blnNeedInsertSpaceBefore_U(1, 18), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Sec19Context)
                End If
            End If
        ElseIf rbSend_A.Checked Then
            ' The flag is cleared before conversion, so a failure inside the helpers does not
            ' leave it set for the next key.
            If blnCACtrlV(18) Then
                blnCACtrlV(18) = False
                MakeACtrlVMem(Sec19Context, Sec19Context.SelectionStart, blnInsertModeC(18), bData19, blnASCIIMemEstablish(18))
                ' Same order as channel 18: Traditional, then Simplified, then ASCII, and U
                ' otherwise. The first match sets bData19 and may change the checked send button,
                ' and with it the mode used for later keys.
                If Not isTraditional(CStr2TBinA(Sec19Context.Text)) Then  'Tr Vs Sm
                    If Not isSimplified(CStr2SBinA(Sec19Context.Text)) Then
                        If Not isASCII(CStr2ABinA(Sec19Context.Text)) Then
                            bData19 = CStr2UBinA(Sec19Context.Text)
                            rbSend_U.Checked = True
                        Else
                            bData19 = CStr2ABinA(Sec19Context.Text)
                        End If
                    Else
                        bData19 = CStr2SBinA(Sec19Context.Text)
                        rbSend_S.Checked = True
                    End If
                Else
                    bData19 = CStr2TBinA(Sec19Context.Text)
                    rbSend_T.Checked = True
                End If

            End If
        End If

    End Sub

#End Region

End Class
