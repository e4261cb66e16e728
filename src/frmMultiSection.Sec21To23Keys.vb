Imports System.IO.Ports
Imports RS_232_Communication.PublicSubAndFunction
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    '第二十一节_文本内容
    Private Sub Sec21Context_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec21Context.KeyUp
        ' blnBinaryContex is tested first, so in binary mode the radio buttons are ignored. Under
        ' rbSend_T or rbSend_S no branch here runs, and the box behaves as a plain TextBox.
        If blnBinaryContex = True Then
            ' A pending paste is reformatted as a whole, not key by key. The flag is cleared
            ' afterwards so the next key goes back to per-key handling.
            If blnCUBCtrlV(20) = True Then
                ' Index 20 is section 21's slot in the content arrays. The paste reformat gets the
                ' same cursor, count and insert-mode slots as the per-key call below, so both
                ' paths work from one caret record.
                Call HexData_CharPasteUp(TextNowPositionC(20), HexDataCharCountC(20), blnInsertModeC(20), Sec21Context)
                ' The flag is cleared only after the reformat returns. If HexData_CharPasteUp
                ' throws, the flag stays set and the next key release in this field is handled as
                ' a paste again.
                blnCUBCtrlV(20) = False
            Else
                ' VB's And evaluates both operands, so nKeyDown.iKeyDown and bKeyInMiddle are both
                ' read on every release. The rightward rescan needs a count of at least two with
                ' the key in the middle.
                Call HexDataChar_KeyUp(Sec21Context, e.KeyCode, e.KeyValue, TextNowPositionC(20), HexDataCharCountC(20), blnInsertModeC(20), Me.blnNeedInsertSpaceBehind(1, 20), Me.blnNeedInsertSpaceBefore(1, 20), blnInsertNum)
                '连续按双击删除键有BUG
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then Call HexData_CharScanToRight(Sec21Context)
            End If
        ElseIf rbSend_U.Checked = True Then
            ' The _U arrays hold a separate cursor, count and insert-mode set for rbSend_U, so
            ' binary and Unicode editing keep apart positions. The blnCUBCtrlV(20) paste flag is
            ' shared by both modes.
            If blnCUBCtrlV(20) = True Then
                Call HexData_CharPasteUp(TextNowPositionC_U(20), HexDataCharCountC_U(20), blnInsertModeC_U(20), Sec21Context)
                blnCUBCtrlV(20) = False
            Else
                Call HexDataChar_KeyUp(Sec21Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(20), HexDataCharCountC_U(20), blnInsertModeC_U(20), Me.blnNeedInsertSpaceBehind_U(1, 20), Me.blnNeedInsertSpaceBefore_U(1, 20), blnInsertNum)
                '连续按双击删除键有BUG。
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then Call HexData_CharScanToRight(Sec21Context)
            End If
        ElseIf rbSend_A.Checked Then
            If blnCACtrlV(20) = True Then
                ' Here the flag is cleared before the rebuild, the reverse of the hex branches, so
                ' an exception in the calls below leaves no paste pending for the next key.
                blnCACtrlV(20) = False
                ' Each of the four detection outcomes below assigns bData21, so whatever this call
                ' stores there is overwritten before the handler ends.
                Call MakeACtrlVMem(Sec21Context, Sec21Context.SelectionStart, blnInsertModeC(20), bData21, blnASCIIMemEstablish(20))
                Dim bCA1 As Byte()
                ' bCA1 is only a probe: it is refilled with each candidate encoding and tested.
                ' bData21 gets a fresh conversion of the same text once a test passes.
                bCA1 = CStr2TBinA(Sec21Context.Text)
                ' Detection order decides the result when more than one check would accept the
                ' text: Traditional first, then Simplified, then ASCII, with Unicode as the
                ' fallback. Each candidate encoding is rebuilt from the current text, not from
                ' bData21.
                If isTraditional(bCA1) = True Then
                    bData21 = CStr2TBinA(Sec21Context.Text)
                    rbSend_T.Checked = True
                Else
                    ' Reached only when the Traditional test rejects. The text is re-encoded as
                    ' Simplified instead of testing the Traditional bytes again.
                    bCA1 = CStr2SBinA(Sec21Context.Text)
                    If isSimplified(bCA1) = True Then
                        bData21 = CStr2SBinA(Sec21Context.Text)
                        rbSend_S.Checked = True
                    Else
                        bCA1 = CStr2ABinA(Sec21Context.Text)
                        ' Pure ASCII leaves rbSend_A checked. Every other outcome changes the
                        ' checked send-mode button, which changes which branch later key events
                        ' take.
                        If isASCII(bCA1) = True Then
                            bData21 = CStr2ABinA(Sec21Context.Text)
                        Else
                            ' Unicode has no test of its own; it is taken when all three checks
                            ' reject. So every pasted text ends with some encoding in bData21.
                            bData21 = CStr2UBinA(Sec21Context.Text)
                            ' While binary mode stays off, later keys in this field go through the
                            ' hex branch with the _U slots and blnCUBCtrlV instead of the ASCII
                            ' branch.
                            rbSend_U.Checked = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Head and end fields are single-line hex entry. Clearing the clipboard on Ctrl+V leaves the
    ''' paste that follows with nothing to insert, so these fields only take typed keys.
    ''' </summary>
    Private Sub Sec21End_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec21End.KeyDown
        ' Ctrl is read from the live keyboard state through My.Computer.Keyboard, not from
        ' e.Control. The check sees whether Ctrl is down at the moment V arrives.
        If blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                ' Clipboard.Clear empties the system clipboard, so the copied data is gone for
                ' every other field and program as well, not only this box.
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                ' Suppressing Enter keeps the field on one line.
                e.SuppressKeyPress = True
            Else
                ' deleteCountE is passed only in KeyDown. KeyPress and KeyUp for this field take
                ' the cursor and count slots but not the delete count.
                OneLineHexDataChar_KeyDown(TextNowPositionE(20), HexDataCharCountE(20), deleteCountE(20), blnInsertModeE(20), Sec21End, e.KeyCode, e.KeyValue)
            End If
        Else
            ' The only mode handled outside binary mode is rbSend_U; other send modes leave the
            ' key to the TextBox.
            If rbSend_U.Checked = True Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                Else
                    ' The _U slots are used here, so position state built while binary mode was on
                    ' stays in the plain E slots, untouched by this call.
                    OneLineHexDataChar_KeyDown(TextNowPositionE_U(20), HexDataCharCountE_U(20), deleteCountE_U(20), blnInsertModeE_U(20), Sec21End, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' KeyPress runs between KeyDown and KeyUp and uses the same cursor and count entries, so all
    ''' three handlers of a field must pass the same index and the same plain or _U set.
    ''' </summary>
    Private Sub Sec21End_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec21End.KeyPress
        If blnBinaryContex = True Then
            ' Of this field's three handlers, only KeyPress passes blnHasNeedAppendSpaceE. KeyUp
            ' uses the blnNeedInsertSpace arrays instead.
            Call HexDataChar_KeyPress(Sec21End, e, TextNowPositionE(20), HexDataCharCountE(20), blnHasNeedAppendSpaceE(20))
        ElseIf rbSend_U.Checked = True Then
            Call HexDataChar_KeyPress(Sec21End, e, TextNowPositionE_U(20), HexDataCharCountE_U(20), blnHasNeedAppendSpaceE_U(20))
        End If
    End Sub
    ''' <summary>
    ''' The end field's KeyUp has no paste branch. Its KeyDown clears the clipboard on Ctrl+V
    ''' instead of setting a flag, so there is never a pending paste to reformat.
    ''' </summary>
    Private Sub Sec21End_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec21End.KeyUp
        If blnBinaryContex = True Then
            ' The first index 2 selects the end field's space flags. Head handlers pass 0 and
            ' content handlers pass 1.
            Call HexDataChar_KeyUp(Sec21End, e.KeyCode, e.KeyValue, TextNowPositionE(20), HexDataCharCountE(20), blnInsertModeE(20), Me.blnNeedInsertSpaceBehind(2, 20), Me.blnNeedInsertSpaceBefore(2, 20), blnInsertNum)
        ElseIf rbSend_U.Checked = True Then
            Call HexDataChar_KeyUp(Sec21End, e.KeyCode, e.KeyValue, TextNowPositionE_U(20), HexDataCharCountE_U(20), blnInsertModeE_U(20), Me.blnNeedInsertSpaceBehind_U(2, 20), Me.blnNeedInsertSpaceBefore_U(2, 20), blnInsertNum)
        End If
    End Sub

    '第二十二节_域头头部
    Private Sub Sec22Head_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec22Head.KeyDown
        ' Section 22's head uses index 21 of the H arrays. Its KeyPress, KeyUp and MouseDown
        ' handlers use the same slot.
        If blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                ' Cursor, count, delete count and insert mode all come from the H set. Passing
                ' slots from the C or E set here would move this field's caret by another field's
                ' state.
                OneLineHexDataChar_KeyDown(TextNowPositionH(21), HexDataCharCountH(21), deleteCountH(21), blnInsertModeH(21), Sec22Head, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked = True Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionH_U(21), HexDataCharCountH_U(21), deleteCountH_U(21), blnInsertModeH_U(21), Sec22Head, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Head and end KeyPress handlers have no rbSend_A branch. Outside the hex modes, typed
    ''' characters in these fields are left entirely to the TextBox.
    ''' </summary>
    Private Sub Sec22Head_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec22Head.KeyPress
        If blnBinaryContex = True Then
            Call HexDataChar_KeyPress(Sec22Head, e, TextNowPositionH(21), HexDataCharCountH(21), blnHasNeedAppendSpaceH(21))
        ElseIf rbSend_U.Checked = True Then
            Call HexDataChar_KeyPress(Sec22Head, e, TextNowPositionH_U(21), HexDataCharCountH_U(21), blnHasNeedAppendSpaceH_U(21))
        End If
    End Sub
    Private Sub Sec22Head_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec22Head.KeyUp
        If blnBinaryContex = True Then
            ' blnInsertNum is one form-wide value handed to every field's KeyUp. The Leave
            ' handlers set it back to 0, so its value does not follow focus into another field.
            Call HexDataChar_KeyUp(Sec22Head, e.KeyCode, e.KeyValue, TextNowPositionH(21), HexDataCharCountH(21), blnInsertModeH(21), Me.blnNeedInsertSpaceBehind(0, 21), Me.blnNeedInsertSpaceBefore(0, 21), blnInsertNum)
        ElseIf rbSend_U.Checked = True Then
            Call HexDataChar_KeyUp(Sec22Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(21), HexDataCharCountH_U(21), blnInsertModeH_U(21), Me.blnNeedInsertSpaceBehind_U(0, 21), Me.blnNeedInsertSpaceBefore_U(0, 21), blnInsertNum)
        End If
    End Sub

    '第二十二节_文本内容
    Private Sub Sec22Context_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec22Context.KeyDown
        ' DataEnter runs on Enter in every mode, before the mode checks. In the hex modes the
        ' Enter key press is then suppressed; in rbSend_A mode it is not.
        If e.KeyCode = Keys.Enter Then DataEnter(Sec22Context, 22)
        ' Ctrl+V is tested before Enter, so Ctrl+Enter still reaches the Enter branch and is
        ' suppressed after DataEnter has run.
        If blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                ' Unlike head and end fields, the content field keeps the clipboard and only marks
                ' the paste for KeyUp.
                blnCUBCtrlV(21) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                ' In both hex modes, Enter never reaches OneLineHexDataChar_KeyDown, so DataEnter
                ' above is its only handling there.
                OneLineHexDataChar_KeyDown(TextNowPositionC(21), HexDataCharCountC(21), deleteCountC(21), blnInsertModeC(21), Sec22Context, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked = True Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    ' The flag is shared with binary mode. If the mode changes between KeyDown and
                    ' KeyUp, whichever KeyUp branch runs consumes it with its own slot set.
                    blnCUBCtrlV(21) = True
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionC_U(21), HexDataCharCountC_U(21), deleteCountC_U(21), blnInsertModeC_U(21), Sec22Context, e.KeyCode, e.KeyValue)
                End If
            ElseIf rbSend_A.Checked = True Then
                ' Any Control key press sets the flag, so KeyUp treats the next key release after
                ' it as a paste.
                If e.KeyCode = Keys.ControlKey Then
                    blnCACtrlV(21) = True
                ElseIf e.KeyCode = Keys.Insert Then
                    blnInsertModeC_A(21) = Not blnInsertModeC_A(21)
                ElseIf e.KeyCode = Keys.ControlKey Then
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the content field's KeyPress has an rbSend_A branch, and this is where typed characters
    ''' enter the byte record that a later paste rebuilds.
    ''' </summary>
    Private Sub Sec22Context_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec22Context.KeyPress
        If blnBinaryContex = True Then
            Call HexDataChar_KeyPress(Sec22Context, e, TextNowPositionC(21), HexDataCharCountC(21), blnHasNeedAppendSpaceC(21))
        ElseIf rbSend_U.Checked = True Then
            Call HexDataChar_KeyPress(Sec22Context, e, TextNowPositionC_U(21), HexDataCharCountC_U(21), blnHasNeedAppendSpaceC_U(21))
        ElseIf rbSend_A.Checked Then
            ' Each typed character is recorded into bData22 at the caret, using
            ' blnInsertModeC(21), not blnInsertModeC_A(21), as the insert-or-overwrite switch.
            Call MakeOneAMem(Sec22Context, e.KeyChar, Sec22Context.SelectionStart, blnInsertModeC(21), bData22, blnASCIIMemEstablish(21))
        End If
    End Sub
    ''' <summary>
    ''' This mirrors Sec21Context_KeyUp with index 21 and bData22. The paste flags it reads are set
    ''' in Sec22Context_KeyDown above.
    ''' </summary>
    Private Sub Sec22Context_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec22Context.KeyUp
        If blnBinaryContex = True Then
            ' This branch runs only after a KeyDown saw Ctrl+V in binary or rbSend_U mode. An
            ' ordinary key release goes to per-key handling.
            If blnCUBCtrlV(21) = True Then
                Call HexData_CharPasteUp(TextNowPositionC(21), HexDataCharCountC(21), blnInsertModeC(21), Sec22Context)
                blnCUBCtrlV(21) = False
            Else
                Call HexDataChar_KeyUp(Sec22Context, e.KeyCode, e.KeyValue, TextNowPositionC(21), HexDataCharCountC(21), blnInsertModeC(21), Me.blnNeedInsertSpaceBehind(1, 21), Me.blnNeedInsertSpaceBefore(1, 21), blnInsertNum)
                '连续按双击删除键有BUG
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then Call HexData_CharScanToRight(Sec22Context)
            End If
        ElseIf rbSend_U.Checked = True Then
            If blnCUBCtrlV(21) = True Then
                Call HexData_CharPasteUp(TextNowPositionC_U(21), HexDataCharCountC_U(21), blnInsertModeC_U(21), Sec22Context)
                blnCUBCtrlV(21) = False
            Else
                Call HexDataChar_KeyUp(Sec22Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(21), HexDataCharCountC_U(21), blnInsertModeC_U(21), Me.blnNeedInsertSpaceBehind_U(1, 21), Me.blnNeedInsertSpaceBefore_U(1, 21), blnInsertNum)
                '连续按双击删除键有BUG。
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then Call HexData_CharScanToRight(Sec22Context)
            End If
        ElseIf rbSend_A.Checked Then
            ' Any Control press sets this flag, and the detection below can change the send mode.
            ' So in rbSend_A even a shortcut like Ctrl+C can move the form to another send mode.
            If blnCACtrlV(21) = True Then
                blnCACtrlV(21) = False
                ' The byte record is rebuilt for the pasted text before the detection below
                ' replaces bData22.
                Call MakeACtrlVMem(Sec22Context, Sec22Context.SelectionStart, blnInsertModeC(21), bData22, blnASCIIMemEstablish(21))
                Dim bCA2 As Byte()
                bCA2 = CStr2TBinA(Sec22Context.Text)
                ' As in section 21, the first test that passes fixes both bData22 and the checked
                ' send-mode button. Text that both Traditional and Simplified accept is stored as
                ' Traditional.
                If isTraditional(bCA2) = True Then
                    bData22 = CStr2TBinA(Sec22Context.Text)
                    rbSend_T.Checked = True
                Else
                    bCA2 = CStr2SBinA(Sec22Context.Text)
                    If isSimplified(bCA2) = True Then
                        bData22 = CStr2SBinA(Sec22Context.Text)
                        rbSend_S.Checked = True
                    Else
                        bCA2 = CStr2ABinA(Sec22Context.Text)
                        If isASCII(bCA2) = True Then
                            ' Only this outcome keeps rbSend_A checked, so text that passes the
                            ' ASCII check stays on the ASCII branches.
                            bData22 = CStr2ABinA(Sec22Context.Text)
                        Else
                            ' In the fallback, bData22 comes from CStr2UBinA. Checking rbSend_U
                            ' sends later keys in this field to the hex branches with the _U
                            ' slots.
                            bData22 = CStr2UBinA(Sec22Context.Text)
                            rbSend_U.Checked = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    '第二十二节_域尾部
    Private Sub Sec22End_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec22End.KeyDown
        ' Section 22's end field uses index 21 of the E arrays, matching Sec22End_MouseDown.
        If blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE(21), HexDataCharCountE(21), deleteCountE(21), blnInsertModeE(21), Sec22End, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked = True Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionE_U(21), HexDataCharCountE_U(21), deleteCountE_U(21), blnInsertModeE_U(21), Sec22End, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub
    Private Sub Sec22End_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec22End.KeyPress
        If blnBinaryContex = True Then
            Call HexDataChar_KeyPress(Sec22End, e, TextNowPositionE(21), HexDataCharCountE(21), blnHasNeedAppendSpaceE(21))
        ElseIf rbSend_U.Checked = True Then
            Call HexDataChar_KeyPress(Sec22End, e, TextNowPositionE_U(21), HexDataCharCountE_U(21), blnHasNeedAppendSpaceE_U(21))
        End If
    End Sub
    Private Sub Sec22End_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec22End.KeyUp
        If blnBinaryContex = True Then
            ' Row 2 at index 21 selects section 22's end-field space flags. These must match the
            ' slot set used by its KeyDown and KeyPress.
            Call HexDataChar_KeyUp(Sec22End, e.KeyCode, e.KeyValue, TextNowPositionE(21), HexDataCharCountE(21), blnInsertModeE(21), Me.blnNeedInsertSpaceBehind(2, 21), Me.blnNeedInsertSpaceBefore(2, 21), blnInsertNum)
        ElseIf rbSend_U.Checked = True Then
            Call HexDataChar_KeyUp(Sec22End, e.KeyCode, e.KeyValue, TextNowPositionE_U(21), HexDataCharCountE_U(21), blnInsertModeE_U(21), Me.blnNeedInsertSpaceBehind_U(2, 21), Me.blnNeedInsertSpaceBefore_U(2, 21), blnInsertNum)
        End If
    End Sub

    '第二十三节_域头
    Private Sub Sec23Head_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec23Head.KeyDown
        ' Section 23's head follows the same pattern with index 22 of the H arrays. Its KeyPress
        ' and KeyUp below must use the same index and set.
        If blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(22), HexDataCharCountH(22), deleteCountH(22), blnInsertModeH(22), Sec23Head, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked = True Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionH_U(22), HexDataCharCountH_U(22), deleteCountH_U(22), blnInsertModeH_U(22), Sec23Head, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub
    Private Sub Sec23Head_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec23Head.KeyPress
        If blnBinaryContex = True Then
            Call HexDataChar_KeyPress(Sec23Head, e, TextNowPositionH(22), HexDataCharCountH(22), blnHasNeedAppendSpaceH(22))
        ElseIf rbSend_U.Checked = True Then
            Call HexDataChar_KeyPress(Sec23Head, e, TextNowPositionH_U(22), HexDataCharCountH_U(22), blnHasNeedAppendSpaceH_U(22))
        End If
    End Sub
    Private Sub Sec23Head_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec23Head.KeyUp
        If blnBinaryContex = True Then
            ' Row 0 at index 22 selects section 23's head space flags, the same index as the H
            ' slots passed beside them.
            Call HexDataChar_KeyUp(Sec23Head, e.KeyCode, e.KeyValue, TextNowPositionH(22), HexDataCharCountH(22), blnInsertModeH(22), Me.blnNeedInsertSpaceBehind(0, 22), Me.blnNeedInsertSpaceBefore(0, 22), blnInsertNum)
        ElseIf rbSend_U.Checked = True Then
            Call HexDataChar_KeyUp(Sec23Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(22), HexDataCharCountH_U(22), blnInsertModeH_U(22), Me.blnNeedInsertSpaceBehind_U(0, 22), Me.blnNeedInsertSpaceBefore_U(0, 22), blnInsertNum)
        End If
    End Sub

End Class
